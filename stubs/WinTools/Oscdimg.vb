' oscdimg.exe stand-in, handed on to xorriso: -bootdata:N#entry#entry (p0 BIOS, pEF EFI; e no
' emulation; b the boot file), then the source folder and the ISO file. -u1 and -udfver102 are left
' to xorriso's ISO 9660 and Joliet.
Module Oscdimg

    Function Run(args As String()) As Integer
        Dim files As New List(Of String)
        Dim boot As New List(Of String())
        For Each a In args
            If a.StartsWith("-bootdata:", StringComparison.OrdinalIgnoreCase) Then
                For Each entry In a.Substring("-bootdata:".Length).Split("#"c).Skip(1)
                    Dim at As Integer = entry.IndexOf(",b", StringComparison.OrdinalIgnoreCase)
                    If at < 0 Then Return Fail("invalid -bootdata entry " & entry)
                    boot.Add({entry.Substring(0, at).ToLowerInvariant(), ToUnixPath(entry.Substring(at + 2))})
                Next
            ElseIf Not a.StartsWith("-") Then
                files.Add(ToUnixPath(a))
            End If
        Next
        If files.Count <> 2 Then Return Fail("a source folder and an ISO file are needed")
        Dim source As String = Path.GetFullPath(files(0)).TrimEnd("/"c), target As String = files(1)
        If Not Directory.Exists(source) Then Return Fail("could not open the source directory " & source)
        Console.WriteLine("OSCDIMG stand-in: scanning source tree " & source)
        Dim xorrisoArgs As New List(Of String) From {"-as", "mkisofs", "-iso-level", "3", "-J", "-joliet-long", "-V", "CDROM", "-o", target}
        For Each entry In boot
            Dim file As String = Path.GetFullPath(entry(1))
            ' Real oscdimg accepts a boot file anywhere; this stub refuses one outside the source
            ' folder.
            If Not IO.File.Exists(file) OrElse Not file.StartsWith(source & "/") Then Return Fail("could not open boot sector file " & entry(1))
            If xorrisoArgs.Contains("-b") OrElse xorrisoArgs.Contains("-e") Then xorrisoArgs.Add("-eltorito-alt-boot")
            xorrisoArgs.Add(If(entry(0).StartsWith("pef"), "-e", "-b"))
            xorrisoArgs.Add(file.Substring(source.Length + 1))
            If entry(0).Contains(",e") Then xorrisoArgs.Add("-no-emul-boot")
        Next
        xorrisoArgs.Add(source)
        Dim output As New Text.StringBuilder()
        If HandOn("xorriso", xorrisoArgs, output) <> 0 Then Return Fail(output.ToString().Trim())
        Console.WriteLine("Writing " & target)
        Console.WriteLine("Done.")
        Return 0
    End Function

    Private Function Fail(message As String) As Integer
        Console.WriteLine("ERROR: " & message)
        Return 1
    End Function

End Module
