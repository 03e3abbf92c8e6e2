' dism.exe stand-in: /Get-WimInfo, /Mount-Wim, /Unmount-Wim (/Commit or /Discard) and
' /Cleanup-Wim, handed on to wimlib-imagex. It prints DISM's words. A mount is an apply of the image
' into the folder; the mounts are remembered in a file under the user's local application data.
Module Dism

    Private ReadOnly MountsFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "dism-stub", "mounts.txt")

    Function Run(args As String()) As Integer
        Dim opts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each a In args
            Dim colon As Integer = a.IndexOf(":"c)
            If colon > 0 Then opts(a.Substring(0, colon)) = a.Substring(colon + 1) Else opts(a) = ""
        Next
        Console.WriteLine()
        Console.WriteLine("Deployment Image Servicing and Management tool")
        Console.WriteLine("Version: 10.0.19041.3636")
        Console.WriteLine()
        Try
            If opts.ContainsKey("/Get-WimInfo") Then
                ' The /Index option is ignored here and every image is listed, whereas real DISM
                ' then shows the details of that one image.
                GetWimInfo(WimFile(opts))
            ElseIf opts.ContainsKey("/Mount-Wim") Then
                Mount(WimFile(opts), CInt(Value(opts, "/Index")), ToUnixPath(Value(opts, "/MountDir")))
            ElseIf opts.ContainsKey("/Unmount-Wim") Then
                ' Real DISM refuses an unmount without /Commit or /Discard; here a missing /Commit
                ' always discards.
                Unmount(ToUnixPath(Value(opts, "/MountDir")), opts.ContainsKey("/Commit"))
            ElseIf Not opts.ContainsKey("/Cleanup-Wim") Then
                Throw New ApplicationException("Error: 87" & vbLf & vbLf & "The option is unknown or missing.")
            End If
        Catch ex As ApplicationException
            Console.WriteLine(ex.Message)
            Console.WriteLine()
            Return 1
        End Try
        Console.WriteLine("The operation completed successfully.")
        Return 0
    End Function

    Private Function Value(opts As Dictionary(Of String, String), key As String) As String
        If Not opts.ContainsKey(key) OrElse opts(key) = "" Then Throw New ApplicationException("Error: 87" & vbLf & vbLf & "The " & key & " option is missing.")
        Return opts(key)
    End Function

    Private Function WimFile(opts As Dictionary(Of String, String)) As String
        Dim wim As String = ToUnixPath(Value(opts, "/WimFile"))
        If Not File.Exists(wim) Then Throw New ApplicationException("Error: 2" & vbLf & vbLf & "The system cannot find the file specified: " & wim)
        Return wim
    End Function

    ''' <summary>Runs wimlib-imagex; a failure becomes DISM's error with wimlib's words.</summary>
    Private Function Wimlib(ParamArray args As String()) As String
        Dim output As New Text.StringBuilder()
        If HandOn("wimlib-imagex", args, output) <> 0 Then Throw New ApplicationException("Error: 0xc1420117" & vbLf & vbLf & output.ToString().Trim())
        Return output.ToString()
    End Function

    ''' <summary>Index, name, description and size of each image, read from wimlib's info.</summary>
    Private Function Images(wim As String) As List(Of Dictionary(Of String, String))
        Dim list As New List(Of Dictionary(Of String, String))
        For Each line In Wimlib("info", wim).Split(ChrW(10))
            Dim colon As Integer = line.IndexOf(":"c)
            If colon < 0 Then Continue For
            Dim key As String = line.Substring(0, colon).Trim(), val As String = line.Substring(colon + 1).Trim()
            If key = "Index" Then list.Add(New Dictionary(Of String, String))
            If list.Count > 0 AndAlso Not list.Last().ContainsKey(key) Then list.Last()(key) = val
        Next
        Return list
    End Function

    Private Sub GetWimInfo(wim As String)
        Console.WriteLine("Details for image : " & wim)
        Console.WriteLine()
        For Each image In Images(wim)
            Console.WriteLine("Index : " & image("Index"))
            Console.WriteLine("Name : " & image("Name"))
            Console.WriteLine("Description : " & If(image.ContainsKey("Description"), image("Description"), "<undefined>"))
            Console.WriteLine("Size : " & CLng(image("Total Bytes")).ToString("N0", Globalization.CultureInfo.InvariantCulture) & " bytes")
            Console.WriteLine()
        Next
    End Sub

    Private Function Mounts() As List(Of String())
        If Not File.Exists(MountsFile) Then Return New List(Of String())
        Return File.ReadAllLines(MountsFile).Where(Function(l) l <> "").Select(Function(l) l.Split(ChrW(9))).ToList()
    End Function

    Private Sub SaveMounts(list As List(Of String()))
        Directory.CreateDirectory(Path.GetDirectoryName(MountsFile))
        File.WriteAllLines(MountsFile, list.Select(Function(m) String.Join(vbTab, m)))
    End Sub

    Private Function FullDir(dir As String) As String
        Return Path.GetFullPath(dir).TrimEnd("/"c)
    End Function

    Private Sub Mount(wim As String, index As Integer, dir As String)
        If Not Directory.Exists(dir) Then Throw New ApplicationException("Error: 3" & vbLf & vbLf & "The system cannot find the path specified: " & dir)
        Dim list = Mounts()
        If list.Any(Function(m) m(0) = FullDir(dir)) Then Throw New ApplicationException("Error: 0xc1420127" & vbLf & vbLf & "The specified image in the specified wim is already mounted for read/write access.")
        If Directory.EnumerateFileSystemEntries(dir).Any() Then Throw New ApplicationException("Error: 0xc1420116" & vbLf & vbLf & "The mount directory is not empty.")
        Console.WriteLine("Mounting image")
        Wimlib("apply", wim, CStr(index), dir)
        Console.WriteLine("[==========================100.0%==========================]")
        list.Add({FullDir(dir), Path.GetFullPath(wim), CStr(index)})
        SaveMounts(list)
    End Sub

    Private Sub Unmount(dir As String, commit As Boolean)
        Dim list = Mounts()
        Dim m As String() = list.FirstOrDefault(Function(x) x(0) = FullDir(dir))
        If m Is Nothing Then Throw New ApplicationException("Error: 0xc1420126" & vbLf & vbLf & "The specified directory is not a mount point: " & dir)
        If commit Then
            Console.WriteLine("Saving image")
            Save(m(1), CInt(m(2)), dir)
            Console.WriteLine("[==========================100.0%==========================]")
        End If
        Console.WriteLine("Unmounting image")
        For Each entry In Directory.GetDirectories(dir) : Directory.Delete(entry, True) : Next
        For Each entry In Directory.GetFiles(dir) : File.Delete(entry) : Next
        Console.WriteLine("[==========================100.0%==========================]")
        list.Remove(m)
        SaveMounts(list)
    End Sub

    ''' <summary>
    ''' Writes the folder back as image <paramref name="index"/> of the file: every image is exported
    ''' into a new file in its order, the folder captured in place of that one, with its name and
    ''' description.
    ''' </summary>
    Private Sub Save(wim As String, index As Integer, dir As String)
        Dim list = Images(wim)
        Dim rebuilt As String = wim & ".new", captured As String = wim & ".captured"
        Try
            For Each image In list
                If CInt(image("Index")) = index Then
                    Dim capture As New List(Of String) From {"capture", dir, captured, image("Name")}
                    If image.ContainsKey("Description") Then capture.Add(image("Description"))
                    Wimlib(capture.ToArray())
                    Wimlib("export", captured, "1", rebuilt)
                Else
                    Wimlib("export", wim, image("Index"), rebuilt)
                End If
            Next
            File.Copy(rebuilt, wim, True)
        Finally
            File.Delete(rebuilt)
            File.Delete(captured)
        End Try
    End Sub

End Module
