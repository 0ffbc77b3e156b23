Imports System.Management
Imports System.Windows.Forms
Imports WindowsApplication1
Imports Xunit

Public Class Form1Tests
    Private Shared Function ProcessorId() As String
        ' Gives the processorID of the first Win32_Processor instance. The form is expected to
        ' show this value unchanged.
        Return New ManagementClass("win32_processor").GetInstances()(0).Properties("processorID").Value
    End Function

    <Fact>
    Public Sub StartOpensForm1WithTheProcessorId()
        Dim hwid As String = Nothing
        ' The first tick reads the hardware id box and closes the only form, which ends the loop
        ' the entry point runs.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    hwid = Application.OpenForms(0).Controls("hwidtext").Text
                    Application.OpenForms(0).Close()
                End Sub
            timer.Start()
            GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        End Using
        ' The id must be exactly 16 upper-case hex digits.
        Assert.Matches("^[0-9A-F]{16}$", hwid)
        Assert.Equal(ProcessorId(), hwid)
    End Sub

    <Fact>
    Public Sub TypingANameComputesTheSerialAndRegisterChecksIt()
        Using form As New Form1()
            form.Show()
            Assert.Equal("Error!", Boxes.Click(form.Controls("Button1")).Single().Text)

            form.Controls("user").Text = "Bob"
            Dim screen = Windows.Forms.Screen.PrimaryScreen.Bounds
            ' For Bob on a 1920x1080 screen the expected value is 3 + 18513 + 1920 + 1080 * 16 =
            ' 37716.
            Dim sol = 3 + 18513 + screen.Width + screen.Height * 16
            Assert.Equal(sol.ToString(), form.Controls("sol").Text)
            Assert.Equal(sol & "-" & ProcessorId() & "-SYTAREL", form.Controls("TextBox1").Text)

            form.Controls("serial").Text = sol & "-SYTAREL"
            ' A serial without the processor id in the middle shows no box at all.
            Assert.Empty(Boxes.Click(form.Controls("Button1")))

            form.Controls("serial").Text = form.Controls("TextBox1").Text
            Dim box = Boxes.Click(form.Controls("Button1")).Single()
            Assert.Equal("Registered!!!", box.Text)
            ' The box's caption is the title, so the greeting is read from its private text field.
            Assert.Equal("Thanks for registering, Bob!", Boxes.Field(box, "msgbox_text"))
        End Using
    End Sub
End Class
