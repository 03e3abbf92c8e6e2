' cmd.exe stand-in: /c rmdir (or rd) "<path>" [/s] [/q] deletes that folder, with /s its whole tree,
' as cmd does; anything else is refused.
Module Cmd

    Function Run(args As String()) As Integer
        Dim words As List(Of String) = args.SkipWhile(Function(a) a.ToLowerInvariant() <> "/c").Skip(1).ToList()
        If words.Count = 0 OrElse (words(0).ToLowerInvariant() <> "rmdir" AndAlso words(0).ToLowerInvariant() <> "rd") Then
            Console.WriteLine("cmd stand-in: only /c rmdir is known")
            Return 1
        End If
        Dim flags = words.Skip(1).Select(Function(w) w.ToLowerInvariant()).Where(Function(w) w = "/s" OrElse w = "/q").ToList()
        Dim target As String = words.Skip(1).FirstOrDefault(Function(w) Not flags.Contains(w.ToLowerInvariant()) AndAlso w.Trim() <> "")
        If target Is Nothing Then
            Console.WriteLine("The syntax of the command is incorrect.")
            Return 1
        End If
        target = ToUnixPath(target)
        If Not Directory.Exists(target) Then
            Console.WriteLine("The system cannot find the file specified.")
            Return 2
        End If
        If Not flags.Contains("/s") AndAlso Directory.EnumerateFileSystemEntries(target).Any() Then
            Console.WriteLine("The directory is not empty.")
            Return 145
        End If
        ' With /s but without /q, real rmdir asks for confirmation first; this stub deletes
        ' without asking.
        Directory.Delete(target, True)
        Return 0
    End Function

End Module
