' My.Computer.Registry for this program. On Windows a key name that begins with a backslash names no
' key, so OpenSubKey answers Nothing; Mono's registry turns such a name into a path outside its store
' and throws. This answers Nothing for it too and hands every other name to the real key.
Namespace My

    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property Registry() As MyRegistry
            Get
                Return New MyRegistry
            End Get
        End Property

    End Class

    Friend Class MyRegistry

        Public ReadOnly Property CurrentUser() As MyRegistry
            Get
                Return Me
            End Get
        End Property

        Public Function OpenSubKey(ByVal name As String) As Microsoft.Win32.RegistryKey
            If name.StartsWith("\") Then Return Nothing
            Return Microsoft.Win32.Registry.CurrentUser.OpenSubKey(name)
        End Function

    End Class

End Namespace
