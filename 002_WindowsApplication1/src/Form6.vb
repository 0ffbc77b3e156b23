' This is the final serial check. An exact match shows a success message and closes the form,
' while anything else shows an error and leaves the form open for another try.
Imports System.Windows.Forms
Public Class Form6

    Private Sub checkbtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkbtn2.Click
        Dim enteredserial, correctserial As String
        enteredserial = serialtxt2.Text
        correctserial = "r2a6p4t8u9r6e3"

        ' The typed serial must equal the fixed string in full, with no trimming applied.
        If enteredserial = correctserial Then
            Dim enteredname, correctname As String
            enteredname = nametxt.Text
            correctname = "rapture-crackme"

            MsgBox("Good Job", MsgBoxStyle.Information, "This CrackMe is Officially Solved")

            Me.Close()
        Else
            MsgBox("Try It Again", MsgBoxStyle.Critical, "Wrong Serial/Name")
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
