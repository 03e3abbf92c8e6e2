' Stand-in for the kit's self-extractor, Deployment_IumKit_x64_SFX.exe: started with -y, it unpacks
' a Deployment_Ium_Kit folder beside itself, with placeholder contents, without asking.
Module KitSfx

    Function Run(args As String()) As Integer
        If Not args.Any(Function(a) a.ToLowerInvariant() = "-y") Then
            Console.WriteLine("Deployment Ium Kit: start with -y to unpack beside this file.")
            Return 1
        End If
        Dim kit As String = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(ToUnixPath(Environment.GetCommandLineArgs()(0)))), "Deployment_Ium_Kit")
        Directory.CreateDirectory(Path.Combine(kit, "Tools"))
        File.WriteAllText(Path.Combine(kit, "README.txt"), "Deployment Ium Kit (placeholder contents of the stand-in)" & vbLf)
        File.WriteAllText(Path.Combine(kit, "Tools", "setup.cmd"), "@echo off" & vbCrLf & "echo Deployment Ium Kit" & vbCrLf)
        Console.WriteLine("Extracting to " & kit)
        Console.WriteLine("Everything is Ok")
        Return 0
    End Function

End Module
