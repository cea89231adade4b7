' Stand-in for one member of Visual Basic's runtime, My.Computer.Registry, compiled into both
' programs. Under Mono, Registry.GetValue and SetValue leave their key open, and an open key is
' never read from disk again: a running program never saw what another one wrote (the Updater
' polls DeleteAU, which the Uninstaller sets). This one opens the key for each call and closes it.
Imports Microsoft.Win32

Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Registry As New RegistryProxy
    End Class

    Friend Class RegistryProxy
        Public ReadOnly Property CurrentUser As RegistryKey = Microsoft.Win32.Registry.CurrentUser

        ' keyName starts with HKEY_CURRENT_USER, the only root that the programs name.
        Public Function GetValue(keyName As String, valueName As String, defaultValue As Object) As Object
            Using key As RegistryKey = CurrentUser.OpenSubKey(SubKey(keyName))
                Return If(key Is Nothing, Nothing, key.GetValue(valueName, defaultValue))
            End Using
        End Function

        Public Sub SetValue(keyName As String, valueName As String, value As Object)
            Using key As RegistryKey = CurrentUser.CreateSubKey(SubKey(keyName))
                key.SetValue(valueName, value)
            End Using
        End Sub

        Private Function SubKey(keyName As String) As String
            Return keyName.Substring(keyName.IndexOf("\"c) + 1)
        End Function
    End Class
End Namespace
