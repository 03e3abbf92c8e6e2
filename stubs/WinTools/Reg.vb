Imports Microsoft.Win32

' reg.exe stand-in for `reg load HKEY_LOCAL_MACHINE\<KEY> <hive file>` and
' `reg unload HKEY_LOCAL_MACHINE\<KEY>`, in the registry that Mono keeps in files (shared with the
' other programs through MONO_REGISTRY_PATH). The binary hive format is not rebuilt: here a hive file
' is .reg text (Windows Registry Editor Version 5.00, string and dword values) whose key names are
' relative to the hive's root. Loaded hives are listed under Control\hivelist, as Windows does.
Module Reg

    Private Const HiveList As String = "SYSTEM\CurrentControlSet\Control\hivelist"
    Private Const Header As String = "Windows Registry Editor Version 5.00"

    Function Run(args As String()) As Integer
        Try
            If args.Length = 3 AndAlso args(0).ToLowerInvariant() = "load" Then
                Load(KeyName(args(1)), ToUnixPath(args(2)))
            ElseIf args.Length = 2 AndAlso args(0).ToLowerInvariant() = "unload" Then
                Unload(KeyName(args(1)))
            Else
                Throw New ApplicationException("Invalid syntax. Type ""REG LOAD /?"" or ""REG UNLOAD /?"" for usage.")
            End If
        Catch ex As Exception When TypeOf ex Is ApplicationException OrElse TypeOf ex Is IOException
            Console.WriteLine("ERROR: " & ex.Message)
            Return 1
        End Try
        Console.WriteLine("The operation completed successfully.")
        Return 0
    End Function

    ''' <summary>The key below HKEY_LOCAL_MACHINE named by HKEY_LOCAL_MACHINE\KEY or HKLM\KEY.</summary>
    Private Function KeyName(full As String) As String
        Dim parts As String() = full.Split({"\"c}, 2)
        ' Real reg also loads hives under HKEY_USERS; this stub takes only one key directly below
        ' HKEY_LOCAL_MACHINE.
        If parts.Length <> 2 OrElse parts(1) = "" OrElse parts(1).Contains("\") OrElse
            (parts(0).ToUpperInvariant() <> "HKEY_LOCAL_MACHINE" AndAlso parts(0).ToUpperInvariant() <> "HKLM") Then
            Throw New ApplicationException("Invalid key name: " & full)
        End If
        Return parts(1)
    End Function

    Private Sub Load(name As String, file As String)
        Using list As RegistryKey = Registry.LocalMachine.CreateSubKey(HiveList)
            If list.GetValue("\REGISTRY\MACHINE\" & name) IsNot Nothing OrElse Registry.LocalMachine.OpenSubKey(name) IsNot Nothing Then
                Throw New ApplicationException("The process cannot access the file because it is being used by another process.")
            End If
            If Not IO.File.Exists(file) Then Throw New ApplicationException("The system cannot find the file specified.")
            Dim lines As String() = IO.File.ReadAllLines(file)
            If lines.Length = 0 OrElse lines(0).Trim() <> Header Then Throw New ApplicationException("The registry hive file is corrupt: " & file)
            Dim root As RegistryKey = Registry.LocalMachine.CreateSubKey(name)
            Dim key As RegistryKey = root
            For Each line In lines.Skip(1).Select(Function(l) l.Trim()).Where(Function(l) l <> "")
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    If key IsNot root Then key.Close()
                    Dim subKey As String = line.Substring(1, line.Length - 2).Trim("\"c)
                    key = If(subKey = "", root, root.CreateSubKey(subKey))
                Else
                    SetValue(key, line)
                End If
            Next
            If key IsNot root Then key.Close()
            root.Flush()
            root.Close()
            ' Windows stores a \Device\... path of the hive file in hivelist; here it is the
            ' file's full path on this machine.
            list.SetValue("\REGISTRY\MACHINE\" & name, Path.GetFullPath(file))
            list.Flush()
        End Using
    End Sub

    ''' <summary>One value line: "name"="text", "name"=dword:0000001f, or @= for the default value.</summary>
    Private Sub SetValue(key As RegistryKey, line As String)
        Dim rest As String = line
        Dim name As String = If(rest.StartsWith("@"), "", ReadQuoted(rest))
        If rest.StartsWith("@") Then rest = rest.Substring(1)
        If Not rest.StartsWith("=") Then Throw New ApplicationException("The registry hive file is corrupt at: " & line)
        rest = rest.Substring(1)
        If rest.StartsWith("dword:", StringComparison.OrdinalIgnoreCase) Then
            key.SetValue(name, Convert.ToInt32(rest.Substring(6), 16), RegistryValueKind.DWord)
        Else
            key.SetValue(name, ReadQuoted(rest), RegistryValueKind.String)
        End If
    End Sub

    ''' <summary>Reads a quoted .reg string (with \\ and \" escapes) from the start of text and cuts it off.</summary>
    Private Function ReadQuoted(ByRef text As String) As String
        If Not text.StartsWith("""") Then Throw New ApplicationException("The registry hive file is corrupt at: " & text)
        Dim result As New Text.StringBuilder()
        Dim i As Integer = 1
        While i < text.Length AndAlso text(i) <> """"c
            If text(i) = "\"c AndAlso i + 1 < text.Length Then i += 1
            result.Append(text(i))
            i += 1
        End While
        text = text.Substring(Math.Min(i + 1, text.Length))
        Return result.ToString()
    End Function

    Private Sub Unload(name As String)
        Using list As RegistryKey = Registry.LocalMachine.CreateSubKey(HiveList)
            Dim file As String = CStr(list.GetValue("\REGISTRY\MACHINE\" & name))
            If file Is Nothing Then Throw New ApplicationException("The parameter is incorrect.")
            Dim text As New Text.StringBuilder(Header & vbCrLf)
            Using root As RegistryKey = Registry.LocalMachine.OpenSubKey(name)
                If root IsNot Nothing Then Write(root, "", text)
            End Using
            IO.File.WriteAllText(file, text.ToString())
            Registry.LocalMachine.DeleteSubKeyTree(name, False)
            list.DeleteValue("\REGISTRY\MACHINE\" & name)
            list.Flush()
        End Using
    End Sub

    Private Sub Write(key As RegistryKey, path As String, text As Text.StringBuilder)
        If key.ValueCount > 0 OrElse path <> "" Then
            text.Append(vbCrLf & "[" & path & "]" & vbCrLf)
            For Each valueName In key.GetValueNames()
                text.Append(If(valueName = "", "@", Escape(valueName)) & "=")
                Dim value As Object = key.GetValue(valueName)
                If TypeOf value Is Integer Then text.Append("dword:" & CInt(value).ToString("x8")) Else text.Append(Escape(CStr(value)))
                text.Append(vbCrLf)
            Next
        End If
        For Each subName In key.GetSubKeyNames().OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase)
            Using subKey As RegistryKey = key.OpenSubKey(subName)
                Write(subKey, If(path = "", subName, path & "\" & subName), text)
            End Using
        Next
    End Sub

    Private Function Escape(s As String) As String
        Return """" & s.Replace("\", "\\").Replace("""", "\""") & """"
    End Function

End Module
