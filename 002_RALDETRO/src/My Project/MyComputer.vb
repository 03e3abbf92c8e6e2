Imports Microsoft.Win32

Namespace My

    ' Stand-in for My.Computer.Registry, with the members that the form calls. Mono's registry keeps
    ' a program's writes in memory and writes them to its files later, at the latest when the
    ' program ends; the hives of the mounted image are unloaded by reg.exe, another program, right
    ' after the boot options are written into them. SetValue here writes the key to the files at once.
    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property Registry As MyRegistry
            Get
                Return New MyRegistry()
            End Get
        End Property

    End Class

    Friend NotInheritable Class MyRegistry

        Public ReadOnly Property LocalMachine As RegistryKey
            Get
                Return Microsoft.Win32.Registry.LocalMachine
            End Get
        End Property

        Public Function GetValue(keyName As String, valueName As String, defaultValue As Object) As Object
            Return Microsoft.Win32.Registry.GetValue(keyName, valueName, defaultValue)
        End Function

        Public Sub SetValue(keyName As String, valueName As String, value As Object)
            Microsoft.Win32.Registry.SetValue(keyName, valueName, value)
            Dim parts As String() = keyName.Split({"\"c}, 2)
            Dim root As RegistryKey = If(parts(0) = "HKEY_CURRENT_USER", Microsoft.Win32.Registry.CurrentUser, Microsoft.Win32.Registry.LocalMachine)
            Using key As RegistryKey = root.OpenSubKey(parts(1))
                key.Flush()
            End Using
        End Sub

    End Class

End Namespace
