Imports System.Reflection
Imports System.Windows.Forms

Module Boxes
    ' Clicks the button with a timer running, which ticks inside each message box's modal loop,
    ' keeps the box and closes it.
    Function Click(button As Control) As List(Of Form)
        Dim found As New List(Of Form)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                        found.Add(box)
                        box.Close()
                    Next
                End Sub
            timer.Start()
            CType(button, Button).PerformClick()
        End Using
        Return found
    End Function

    ' A field of Mono's message box: msgbox_text, or alert_type for its icon.
    Function Field(box As Form, name As String) As Object
        Return box.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
    End Function
End Module
