' A simple dialog whose single button closes the form when clicked.
Imports System.Windows.Forms
Public Class Form3

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
