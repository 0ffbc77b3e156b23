Imports System.Text
Imports System.Security.Cryptography

Public Class frmMain
    Dim lastLen As Integer = 0      ' Last code len.
    Dim cmplCode As String = ""     ' Homemade compiled code. ^_^
    Dim CompileSuccess As Boolean = False   ' Success or Fail.
    Private Sub txtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        Dim decr As String = "Protected by copyright... :)"
        ' Поставил защиту от копипаста. :)
        If txtCode.TextLength - lastLen > 5 And txtCode.Enabled = True Then
            txtCode.Enabled = False
            txtCode.Text = DecryptString("Nf~-x'ubrwe({fe)floh#&tbnbvg'")
        Else
            lastLen = txtCode.TextLength
        End If
    End Sub

    Private Sub btnCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        CheckCode(StrReverse(txtCode.Text))
    End Sub

    Private Sub CheckCode(ByVal strCode As String)
        Dim decr As String = "Checking... :)"
        ' Проверяем ключ, имя, компилируем. )
        ' Проверка длины ключа.
        If strCode.Length > 8 Then
            If CheckCodeCRC(strCode) = True Then
                ' Пришли. ^_^.
                If CheckUserNameLength(txtUserName.Text) = True Then
                    Dim intStrIndex As Integer = GetStartIndex(txtUserName.Text)
                    Dim bytes() As Double = GetByteArray(intStrIndex, cmplCode.Length)
                    If CompileThis(DecryptCode(cmplCode, bytes)) = True Then
                        ' Компиляция успешна, заново проверяем на дипбдебаг.
                        If CompileSuccess = True Then
                            ' Успех. :)
                            MsgBox(DecryptString("") + txtUserName.Text, MsgBoxStyle.Information, DecryptString("Mf" & ChrW(127) & "n,Mja"))
                        End If
                    Else
                        ' Не смогли скомпилировать. :(
                        CompileSuccess = False
                        Call BadCode()
                    End If


                Else
                    CompileSuccess = False
                    Call BadCode()
                End If
            Else
                CompileSuccess = False
                Call BadCode()
            End If
        Else
            ' До вторника уже не поедешь. :)
            CompileSuccess = False
            Call BadCode()
        End If
    End Sub

    Private Function CheckCodeCRC(ByVal strCodeWithCRC As String) As Boolean
        ' Check code CRC.
        Dim decr As String = "And then why CRC? No one knows... :)"
        Try
            Dim strCodeWoCRC As String = Strings.Left(strCodeWithCRC, strCodeWithCRC.Length - 8)   ' Обрезали код. Пока вроде все так. :)
            Dim strCRC As String = Hex(Convert.ToInt64(Strings.Right(strCodeWithCRC, 8), 16))       ' CRC код в Hex представлении.
            strCRC = Nothing
            Dim CrcStr As String = Strings.Right(strCodeWithCRC, 8)
            cmplCode = strCodeWoCRC
            Dim strCurCRC As String = GetCRC32(strCodeWoCRC)
            If strCurCRC = "" Then
                Return False
            End If
            ' По идиее, все правильно. :)
            If UCase(strCurCRC) = UCase(CrcStr) Then
                If IsValidateCRC(StrReverse(CrcStr)) Then
                    ' Get! :)
                    Return True
                Else
                    CompileSuccess = False
                    Return False
                End If
            Else
                CompileSuccess = False
                Return False
            End If
        Catch ex As Exception
            CompileSuccess = False
            Return False
        End Try
    End Function

    Private Sub BadCode()
        Dim decr As String = "Very bad code... :)"
        cmplCode = ""
        lastLen = 0
        CompileSuccess = False
        ' Очищаем. *_*
        If txtCode.Enabled = True Then
            txtUserName.Text = ""
            txtCode.Text = ""
        End If
        MsgBox(DecryptString("Sfe*dfsf!fn|j|em%be-fhgayq`ar,egcn- "), MsgBoxStyle.Critical, DecryptString("O{be~"))
    End Sub

    Private Function GetStartIndex(ByVal strName As String) As Integer
        ' Get start index. Характер. :)
        Dim Ind As Integer = CInt(CLng(DecryptString(",A") + Hex(strName.Length) + DecryptString("LO#N=F")))
        Dim XCount As Integer = Ind
        For i As Integer = 2 To strName.Length
            XCount = XCount Xor ((Asc(Mid(strName, i, 1)) Xor (Ind Mod (XCount Or Asc(Mid(strName, i - 1, 1))))) + (Ind And (16727322 \ XCount)))
        Next
        Return XCount
    End Function

    Private Function GetCRC32(ByVal strCodeWithoutCRC As String) As String
        Dim decr As String = "Simply math... :)"
        Try
            Dim crc32Result As Integer = &HFFFFFFFF
            Dim b As Byte() = Encoding.ASCII.GetBytes(strCodeWithoutCRC)
            Dim n As Integer = strCodeWithoutCRC.Length
            Dim crc32Table As Integer() = New Integer(256) {}
            Dim ulPolynomial As Integer = &HEDB88320
            Dim dwCrc As Integer
            For i As Integer = 0 To 255
                dwCrc = i
                For j As Integer = 8 To 1 Step -1
                    If (dwCrc And 1) <> 0 Then
                        dwCrc = CInt(CLng((dwCrc And &HFFFFFFFE)) \ 2 And &H7FFFFFFF)
                        dwCrc = dwCrc Xor ulPolynomial
                    Else
                        dwCrc = CInt(CLng((dwCrc And &HFFFFFFFE)) \ 2 And &H7FFFFFFF)
                    End If
                Next
                crc32Table(i) = dwCrc
            Next
            For i As Integer = 0 To n - 1
                Dim bTableIndex As Integer = (crc32Result And &HFF) Xor b(i)
                crc32Result = (crc32Result And &HFFFFFF00) \ &H100 And &HFFFFFF
                crc32Result = crc32Result Xor crc32Table(bTableIndex)
            Next
            Return Hex(Not (crc32Result))
        Catch ex As Exception
            CompileSuccess = False
            Return ""
        End Try
    End Function

    Private Function IsValidateCRC(ByVal strCRCbyCode As String) As Boolean
        Dim decr As String = "To be... or not to be... :)"
        If strCRCbyCode.Length = 8 Then
            Dim c As Char
            Dim i As Integer
            Dim CRCMask1 As Boolean = False
            For i = 1 To 8
                ' Проверка маской.
                ' 95-111 — TRUE, 37-90 — FALSE, ...
                c = Mid(strCRCbyCode, i, 1)
                If Not IsNumeric(c) Then
                    If CRCMask1 = False Then
                        If Asc(c) >= 95 And Asc(c) <= 111 Then
                            ' OK.
                            CRCMask1 = True
                        Else
                            CompileSuccess = False
                            Return False
                        End If
                    Else
                        If Asc(c) >= 37 And Asc(c) <= 90 Then
                            ' OK.
                            CRCMask1 = False
                        Else
                            CompileSuccess = False
                            Return False
                        End If
                    End If
                End If
            Next
            Return True
        Else
            CompileSuccess = False
            Return False
        End If
    End Function

    Private Function CheckUserNameLength(ByVal strUserName As String) As Boolean
        ' Проверка длинны имени. :)
        Dim decr As String = "Check for lice... :)"
        Dim l As Integer = strUserName.Length
        If l < 3 Then
            Return False
        ElseIf l > 10 Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Function CompileThis(ByVal strCode As String) As Boolean
        ' Компиляция.
        Dim decr As String = "Compile this... :)"
        Dim compiler As System.CodeDom.Compiler.ICodeCompiler = New Microsoft.VisualBasic.VBCodeProvider().CreateCompiler
        Dim parametr As New System.CodeDom.Compiler.CompilerParameters
        Dim result As System.CodeDom.Compiler.CompilerResults
        Dim ass As System.Reflection.Assembly
        With parametr
            .ReferencedAssemblies.Add(DecryptString("Ypc~ij+gmo"))
            .ReferencedAssemblies.Add(DecryptString("Ypc~ij+Thmdgx}.Ojqf~!bhb"))
            .ReferencedAssemblies.Add(DecryptString(""))
            .GenerateInMemory = True
        End With
        result = compiler.CompileAssemblyFromSource(parametr, strCode)
        If (result.Errors.HasErrors) Then
            Return False
        End If
        ass = result.CompiledAssembly
        Dim obj As Object = ass.CreateInstance(DecryptString("AliMii`q`weEjQCedpx"))
        If obj Is Nothing Then
            CompileSuccess = False
            Return False
        End If
        Try
            obj.GetType.InvokeMember(DecryptString("NfY~"), System.Reflection.BindingFlags.InvokeMethod, Nothing, obj, Nothing)
            Return True
        Catch e As Exception
            CompileSuccess = False
            Return False
        End Try
    End Function

    Private Function GetByteArray(ByVal StartIndex As Integer, ByVal intLength As Integer) As Double()
        ' Получаем массив байт для дешифровки кода. Да бы тяжелая жизнь. :)
        Dim decr As String = "Getting an array of random bytes... Why?? :)"
        Dim bytes(Math.Max(intLength, 1)) As Double   ' Room for bytes(1) when the string is empty.
        If StartIndex > 0 Then
            ' Можно потрошить жизнь каждый раз по другому. :)
            bytes(1) = Rnd(bytes(0) - StartIndex)
            For i As Integer = 2 To intLength
                Randomize() ' Сброс таймера генератора случайного числа. :)
                bytes(i) = Rnd(bytes(0) - bytes(i - 1))
            Next
            Return bytes
        Else
            CompileSuccess = False
            Return Nothing
        End If

    End Function

    Private Function DecryptString(ByVal [String] As String) As String
        Dim decr As String = "Getting the strings of the strings... Good... :)"
        Dim byteStartIndex As Integer = Asc(Text.Substring(0, 1))
        For i As Integer = 1 To Text.Length - 1
            byteStartIndex += Asc(Text.Substring(i, 1)) Xor Asc(Text.Substring(i - 1, 1)) * (byteStartIndex \ 512)
        Next
        Dim Bytes() As Double = GetByteArray(byteStartIndex, [String].Length)
        For i As Integer = 1 To [String].Length
            Mid([String], i, 1) = Chr(Asc(Mid([String], i, 1)) Xor (Bytes(i) * 16))
        Next
        Return [String]
    End Function

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim decr As String = "And there is nothing interesting here :)"
        ' Проверяем ветку.
        If Not IsNothing(My.Computer.Registry.CurrentUser.OpenSubKey(DecryptString("Yfv~{fwf]Qel/Ia}`"))) Then
            txtCode.Enabled = False
            txtCode.Text = DecryptString("_gyd" & ChrW(127) & "sdom#RMIBEJQLY!/vhkjp`#")
        ElseIf Not IsNothing(My.Computer.Registry.CurrentUser.OpenSubKey(DecryptString(""))) Then
            txtCode.Enabled = False
            txtCode.Text = DecryptString("_gyd" & ChrW(127) & "sdom#Rm\fa{ufy!/vhkjp`#")
        ElseIf IsNothing(My.Computer.Registry.CurrentUser.OpenSubKey(DecryptString("Yfv~{fwf]Kep") + DecryptString(""))) = False Then
            txtCode.Enabled = False
            txtCode.Text = DecryptString("_gyd" & ChrW(127) & "sdom#ILN") + DecryptString("&)`fifvf ")
        Else
            For Each Proc As Process In Process.GetProcesses
                If InStr(UCase(Proc.MainWindowTitle), UCase(DecryptString("DLD*^bcod`tg}")), CompareMethod.Binary) > 0 Or InStr(UCase(Proc.MainWindowTitle), UCase(DecryptString("Nfddis%JM")), CompareMethod.Binary) > 0 Then
                    txtCode.Enabled = False
                    txtCode.Text = DecryptString("")
                End If
                If InStr(UCase(Proc.MainWindowTitle), UCase(DecryptString("CECzu")), CompareMethod.Binary) > 0 Or InStr(UCase(Proc.MainWindowTitle), UCase(DecryptString("CMQ")), CompareMethod.Binary) > 0 Then
                    txtCode.Enabled = False
                    txtCode.Text = DecryptString("")
                End If
                If InStr(UCase(Proc.MainWindowTitle), UCase(DecryptString("cgdo~ffwhue(kgszdp")), CompareMethod.Binary) > 0 Or InStr(UCase(Proc.MainWindowTitle), UCase(DecryptString("CMQ")), CompareMethod.Binary) > 0 Then
                    txtCode.Enabled = False
                    txtCode.Text = DecryptString("")
                End If
            Next
        End If
    End Sub

    Private Function DecryptCode(ByVal CODE As String, ByVal byteArray() As Double) As String
        ' Еще более непонятная, примитивная "защита". :)
        Dim decr As String = "Completely incomprehensible to anyone not required function :)"
        Dim bytes(byteArray.Length - 1) As Byte
        For i As Integer = 0 To byteArray.Length - 1
            Dim p As Byte = byteArray(i) * 100
            bytes(i) = p
        Next
        bytes = SHA1.Create.ComputeHash(bytes)
        For Each Proc As Process In Process.GetProcesses
            If InStr(UCase(Proc.MainWindowTitle), UCase(DecryptString("DLD*^bcod`tg}")), CompareMethod.Binary) > 0 Or InStr(UCase(Proc.MainWindowTitle), UCase(DecryptString("Nfddis%JM")), CompareMethod.Binary) > 0 Then
                txtCode.Enabled = False
                txtCode.Text = DecryptString("")
                CODE = "ERROR"
            End If
            If InStr(UCase(Proc.MainWindowTitle), UCase(DecryptString("CECzu")), CompareMethod.Binary) > 0 Or InStr(UCase(Proc.MainWindowTitle), UCase(DecryptString("CMQ")), CompareMethod.Binary) > 0 Then
                txtCode.Enabled = False
                txtCode.Text = DecryptString("")
                CODE = "ERROR"
            End If
            If InStr(UCase(Proc.MainWindowTitle), UCase(DecryptString("cgdo~ffwhue(kgszdp")), CompareMethod.Binary) > 0 Or InStr(UCase(Proc.MainWindowTitle), UCase(DecryptString("CMQ")), CompareMethod.Binary) > 0 Then
                txtCode.Enabled = False
                txtCode.Text = DecryptString("")
                CODE = "ERROR"
            End If
        Next
        For i As Integer = 1 To CODE.Length
            'decrypt
            Mid(CODE, i, 1) = Chr(Asc(Mid(CODE, i, 1)) Xor (byteArray(i) * 32))
        Next

        Return CODE
    End Function

    Private Sub lnkExeLab_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExeLab.LinkClicked
        Dim decr As String = "Go FAR :)"
        Process.Start("http://exelab.ru/f/")
    End Sub
End Class
