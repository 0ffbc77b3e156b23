Imports System.Windows.Forms
Imports WindowsApplication1
Imports Xunit

Public Class FormsTests
    ''' <summary>
    ''' The serial that Form4 accepts. Both serial forms have it typed into them, and Form6 turns it
    ''' down.
    ''' </summary>
    Const Serial = "c60r4a26c4k89m6e3-rapture"

    ''' <summary>
    ''' Creates and shows a form of type T without making it modal. Its controls are then live, and
    ''' PerformClick reaches their handlers without blocking the test.
    ''' </summary>
    Private Shared Function Shown(Of T As {Form, New})() As T
        Dim form As New T()
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub StartShowsRulesThenSerialAndEndsWithTheLastWindow()
        Dim seen As New List(Of String)
        ' The timer's ticks run inside the modal loops of the started program, so each window the
        ' program opens is driven from this handler.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' The handler treats the last open form as the current window. While the same
                    ' window stays on top across ticks, it is recorded and clicked only once.
                    Dim form = Application.OpenForms(Application.OpenForms.Count - 1)
                    If seen.LastOrDefault() = form.Text Then Return
                    seen.Add(form.Text)
                    Select Case form.Text
                        Case "Rules" : CType(form.Controls("Button1"), Button).PerformClick()
                        Case "Serial"
                            form.Controls("serialtxt").Text = Serial
                            ' Posting the click lets this tick return before the check runs. The
                            ' message box the check opens is then met on a later tick by Case
                            ' Else.
                            form.BeginInvoke(Sub() CType(form.Controls("checkbtn"), Button).PerformClick())
                        Case "Serial/Name" : CType(form.Controls("Button1"), Button).PerformClick()
                        ' Any other window, such as a message box, is recorded by its caption and
                        ' closed.
                        Case Else : form.Close()
                    End Select
                End Sub
            timer.Start()
            ' Runs the program's entry point as if it had been launched. The call returns only
            ' when the application loop ends, after the last window has closed.
            GetType(Form4).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        End Using
        ' Form6 outlives Form4, which closes as it opens Form6.
        Assert.Equal({"Rules", "Serial", "Congradulations", "Serial/Name"}, seen)
    End Sub

    <Fact>
    Public Sub CheckTheSerialKeepsAWrongOneAndOpensForm6ForItsOwn()
        Dim form = Shown(Of Form4)()
        form.Controls("serialtxt").Text = "rapture"
        ' A wrong serial shows exactly one box. Form4 stays open with the text as it was typed.
        Assert.Equal("Wrong Serial", Boxes.Click(form.Controls("checkbtn")).Single().Text)
        Assert.False(form.IsDisposed)
        Assert.Equal("rapture", form.Controls("serialtxt").Text)

        form.Controls("serialtxt").Text = Serial
        ' The accepted serial disposes Form4 and leaves a Form6 open. That Form6 is closed so that
        ' no form outlives the test.
        Assert.Equal("Congradulations", Boxes.Click(form.Controls("checkbtn")).Single().Text)
        Assert.True(form.IsDisposed)
        Application.OpenForms.OfType(Of Form6)().Single().Close()
    End Sub

    <Fact>
    Public Sub HintWarnsThenShowsForm5UntilNoMoreHints()
        Dim form = Shown(Of Form4)()
        ' The hint button shows a single Warning box before a single Form5 appears.
        Assert.Equal("Warning", Boxes.Click(form.Controls("Button1")).Single().Text)
        Dim hint = Application.OpenForms.OfType(Of Form5)().Single()
        CType(hint.Controls("Button1"), Button).PerformClick()
        ' Closing the hint disposes only the hint window. Form4 stays open until the test closes
        ' it.
        Assert.True(hint.IsDisposed)
        Assert.False(form.IsDisposed)
        form.Close()
    End Sub

    <Theory>
    <InlineData(GetType(Form4), "closebtn")>
    <InlineData(GetType(Form6), "Button1")>
    <InlineData(GetType(Form3), "Button1")>
    Public Sub CloseButtonsCloseTheirWindow(type As Type, button As String)
        ' The type arrives as theory data, so the form is built by reflection. The named button
        ' must close and dispose its own form.
        Dim form = CType(Activator.CreateInstance(type), Form)
        form.Show()
        CType(form.Controls(button), Button).PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub CheckSerialNameTakesItsSerialWhateverTheName()
        Dim form = Shown(Of Form6)()
        form.Controls("nametxt").Text = "anyone"
        form.Controls("serialtxt2").Text = Serial
        ' Form6 refuses Form4's serial whatever the name is, and keeps both fields as typed.
        Assert.Equal("Wrong Serial/Name", Boxes.Click(form.Controls("checkbtn2")).Single().Text)
        Assert.Equal("anyone", form.Controls("nametxt").Text)
        Assert.Equal(Serial, form.Controls("serialtxt2").Text)

        ' The name is left as "anyone", so only this serial decides the result. Its success box
        ' also disposes Form6.
        form.Controls("serialtxt2").Text = "r2a6p4t8u9r6e3"
        Assert.Equal("This CrackMe is Officially Solved", Boxes.Click(form.Controls("checkbtn2")).Single().Text)
        Assert.True(form.IsDisposed)
    End Sub
End Class
