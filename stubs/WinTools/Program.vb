' Stand-in for the Windows tools that the two programs call (dism.exe, 7z.exe, oscdimg.exe, cmd.exe,
' reg.exe) and for the kit's self-extractor (Deployment_IumKit_x64_SFX.exe). It is one console
' program copied under each of these names; the name it is started under chooses the tool. The
' real work is handed on to Debian's wimlib-imagex, 7z and xorriso.
Module Program

    Function Main(args As String()) As Integer
        Dim name As String = Path.GetFileNameWithoutExtension(Environment.GetCommandLineArgs()(0)).ToLowerInvariant()
        Select Case name
            Case "dism" : Return Dism.Run(args)
            Case "7z" : Return HandOn("7z", args.Select(AddressOf ToUnixPath).ToArray())
            Case "oscdimg" : Return Oscdimg.Run(args)
            Case "cmd" : Return Cmd.Run(args)
            Case "reg" : Return Reg.Run(args)
            Case "deployment_iumkit_x64_sfx" : Return KitSfx.Run(args)
        End Select
        Console.WriteLine("WinTools: unknown tool name " & name)
        Return 1
    End Function

    ''' <summary>Turns a Windows path (backslashes) into the path of this machine.</summary>
    Function ToUnixPath(p As String) As String
        Return p.Replace("\"c, "/"c)
    End Function

    ''' <summary>Quotes one argument for a process command line.</summary>
    Function Quote(a As String) As String
        Return """" & a.Replace("\", "\\").Replace("""", "\""") & """"
    End Function

    ''' <summary>
    ''' Runs a program of this machine and writes what it prints to this program's standard output
    ''' and standard error, or collects both in output. Returns its exit code.
    ''' </summary>
    Function HandOn(program As String, args As IEnumerable(Of String), Optional output As Text.StringBuilder = Nothing) As Integer
        Dim info As New ProcessStartInfo(program, String.Join(" ", args.Select(AddressOf Quote))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Dim sink As Action(Of String, IO.TextWriter) = Sub(line, stream)
                                                          If line Is Nothing Then Return
                                                          SyncLock info
                                                              If output Is Nothing Then stream.WriteLine(line) Else output.AppendLine(line)
                                                          End SyncLock
                                                      End Sub
        Using p As Process = Process.Start(info)
            AddHandler p.OutputDataReceived, Sub(s, e) sink(e.Data, Console.Out)
            AddHandler p.ErrorDataReceived, Sub(s, e) sink(e.Data, Console.Error)
            p.BeginOutputReadLine()
            p.BeginErrorReadLine()
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

End Module
