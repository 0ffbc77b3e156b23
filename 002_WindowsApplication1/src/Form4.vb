' This is the first serial check. It compares the typed text against a fixed string, and on a
' match it opens Form6 and closes itself. A hint button shows a warning and then opens Form5.
Imports System.Windows.Forms
Public Class Form4

    Private Sub checkbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkbtn.Click
        Dim enteredtxt1, correctserial1 As String
        enteredtxt1 = serialtxt.Text
        correctserial1 = "c60r4a26c4k89m6e3-rapture"

        ' The whole typed string must equal the fixed string, with no trimming applied first.
        If enteredtxt1 = correctserial1 Then
            MsgBox("You have cracked this part of the program good job", MsgBoxStyle.Information, "Congradulations")


            ' Form6 is shown through its default instance before this form closes.
            Form6.Show()
            Me.Close()
        Else
            MsgBox("Try Again", MsgBoxStyle.Critical, "Wrong Serial")
        End If
    End Sub

    Private Sub closebtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closebtn.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The message box offers only an OK button and its result is not checked, so Form5 opens
        ' whatever the user does.
        MsgBox("If You Proceed You Will Be Given A Hint, Click Ok If You Wish To Proceed", MsgBoxStyle.Critical, "Warning")
        Form5.Show()
    End Sub
End Class
