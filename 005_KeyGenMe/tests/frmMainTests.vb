Imports System.Reflection
Imports System.Windows.Forms
Imports KeyGenMe
Imports Xunit

' No test reads what DecryptString decodes: the program's hidden texts are only checked to be there.
Public Class frmMainTests
    ''' <summary>
    ''' Calls a private instance method of frmMain by name. The form's helpers can then be checked
    ''' without going through its buttons.
    ''' </summary>
    Private Shared Function Run(form As frmMain, method As String, ParamArray args() As Object) As Object
        Return GetType(frmMain).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, args)
    End Function

    ''' <summary>
    ''' Appends one character at a time, so each change fires TextChanged as typing would. Assigning
    ''' the whole text at once would fire it only once.
    ''' </summary>
    Private Shared Sub Type(box As Control, text As String)
        For Each c In text
            box.Text &= c
        Next
    End Sub

    <Fact>
    Public Sub StartRunsTheProbesThatLockTheCodeBox()
        Dim enabled = True, code = ""
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim form = Application.OpenForms(0)
                    ' The tick reads the code box after the startup checks have run, then closes
                    ' the form so the entry point returns.
                    enabled = form.Controls("grpMain").Controls("txtCode").Enabled
                    code = form.Controls("grpMain").Controls("txtCode").Text
                    form.Close()
                End Sub
            timer.Start()
            GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        End Using
        ' The current user's key, named by an empty literal, exists.
        Assert.False(enabled)
        ' The code box is expected to hold some text, whatever it decodes to.
        Assert.NotEmpty(code)
    End Sub

    <Fact>
    Public Sub CheckCodeRefusesAFailingCodeAndClearsOnlyAnEnabledCodeBox()
        Using form As New frmMain()
            form.Show()
            Dim name = form.Controls("grpMain").Controls("txtUserName"), code = form.Controls("grpMain").Controls("txtCode")
            name.Text = "abc"
            ' With the code box disabled, the check shows an Error box and keeps the name.
            Assert.Equal("Error", Boxes.Field(Boxes.Click(form.Controls("btnCheck")).Single(), "alert_type").ToString())
            Assert.Equal("abc", name.Text)

            code.Enabled = True
            ' After each failing code is typed into an enabled box, the check shows an Error box
            ' and empties both the name and the code.
            For Each failing In {"12345678", "123456789"}  ' 8 characters; a wrong CRC
                code.Text = ""
                Type(code, failing)
                name.Text = "abc"
                Assert.Equal("Error", Boxes.Field(Boxes.Click(form.Controls("btnCheck")).Single(), "alert_type").ToString())
                Assert.Equal("", name.Text)
                Assert.Equal("", code.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PastingMoreThanFiveCharactersLocksTheCodeBox()
        Using form As New frmMain()
            form.Show()
            Dim code = form.Controls("grpMain").Controls("txtCode")
            code.Enabled = True
            code.Text = ""
            ' Seven characters typed one by one leave the box enabled and kept as typed.
            Type(code, "1234567")
            Assert.True(code.Enabled)
            Assert.Equal("1234567", code.Text)

            ' Six characters added in a single change, as a paste would add them, disable the box,
            ' and those characters are not kept.
            code.Text &= "890123"
            Assert.False(code.Enabled)
            Assert.DoesNotContain("890123", code.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CompileThisRunsTheCompilerAndAnswers()
        ' Runs the compiler on a two-line class source and expects False back.
        Assert.Equal(False, Run(New frmMain(), "CompileThis", "Public Class A" & vbLf & "End Class"))
    End Sub

    <Theory>
    <InlineData("test", "D87F7E0C")>
    <InlineData("c", "6B9DF6F")>      ' no leading zero
    Public Sub GetCRC32GivesUpperCaseHex(text As String, crc As String)
        ' The result is compared as a string. It must be in upper case, and it has fewer than
        ' eight digits when the CRC's leading hex digit is zero.
        Assert.Equal(crc, Run(New frmMain(), "GetCRC32", text))
    End Sub

    <Theory>
    <InlineData("12345678", True)>
    <InlineData("a1B2c3D4", True)>    ' 95-111, then 37-90, in turn
    <InlineData("A1234567", False)>
    <InlineData("ab123456", False)>
    <InlineData("1234567", False)>
    Public Sub IsValidateCRCChecksTheMask(crc As String, valid As Boolean)
        ' Seven characters fail on length alone. Of the eight-character codes, only those whose
        ' characters fall in the expected ranges at each place pass.
        Assert.Equal(valid, Run(New frmMain(), "IsValidateCRC", crc))
    End Sub

    <Theory>
    <InlineData("ab", False)>
    <InlineData("abc", True)>
    <InlineData("abcdefghij", True)>
    <InlineData("abcdefghijk", False)>
    Public Sub CheckUserNameLengthTakesThreeToTen(name As String, valid As Boolean)
        ' Names of 2 and 11 characters fail while 3 and 10 pass, so both bounds are inclusive.
        Assert.Equal(valid, Run(New frmMain(), "CheckUserNameLength", name))
    End Sub

    <Theory>
    <InlineData("abczzzzzzzz")>    ' not hex
    <InlineData("abc352441C3")>    ' the wrong CRC
    <InlineData("abc352441C2")>    ' abc's CRC, which fails the mask reversed
    Public Sub CheckCodeCRCRefuses(code As String)
        ' Each code is the name abc followed by eight characters. CheckCodeCRC answers False
        ' whichever of its checks fails.
        Assert.Equal(False, Run(New frmMain(), "CheckCodeCRC", code))
    End Sub
End Class
