' Builds a registration serial from the name length, the primary screen size and the first
' processor's ID, and confirms registration when the entered serial matches it. Form1_Load fills
' hwidtext first, each name edit rebuilds sol and TextBox1, and Button1 compares serial against
' TextBox1.
Imports System.Management
Imports System.Math
Class Form1
    Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        If user.TextLength = 0 Then
            MsgBox("Name to short", , "Error!")
        End If
        ' Exact, case-sensitive match against the serial rebuilt on the last name change.
        If serial.Text = TextBox1.Text Then
            MsgBox("Thanks for registering, " + user.Text + "!", , "Registered!!!")
        End If
    End Sub

    Private Sub user_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles user.TextChanged
        ' Multiplication binds first, so a 4-letter name, a 1920x1080 screen and a 16-character ID
        ' give 4 + 18513 + 1920 + 1080*16 = 37717.
        sol.Text = user.TextLength + 18513 + Windows.Forms.Screen.PrimaryScreen.Bounds.Width + Windows.Forms.Screen.PrimaryScreen.Bounds.Height * hwidtext.TextLength
        ' The number, processor ID and fixed suffix are joined with dashes.
        TextBox1.Text = sol.Text + "-" + hwidtext.Text + "-SYTAREL"
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.youtube.com/watch?v=T3n0vBcW5fc&feature=related")
    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CPUId As String = String.Empty

        Dim query As ManagementClass = New ManagementClass("win32_processor")

        Dim queryCollection As ManagementObjectCollection = query.GetInstances

        Dim mo As ManagementObject

        ' Only the first processor's ID is kept, and Exit For ends the loop after it.
        For Each mo In queryCollection
            If CPUId = "" Then
                CPUId = mo.Properties("processorID").Value.ToString
                Exit For 'could loop through all if multi CPUs like servers but in a pc one is enough
            End If
        Next

        hwidtext.Text = CPUId


    End Sub

End Class
