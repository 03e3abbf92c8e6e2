''' <summary>002: mount boot.wim's image 2, boot modifications, unmount with save or discard.</summary>
Public Class MountTests

    ''' <summary>A file of image 2 of the release's boot.wim, read with wimlib-imagex.</summary>
    Private Shared Function ImageFile(p As SetupPatchium, name As String) As String
        ' Each call extracts into a new random folder under the test's folder, so an earlier copy
        ' is never read. The file is then read by its base name inside that folder.
        Dim dest As String = Path.Combine(p.Folder, "image-" & Path.GetRandomFileName())
        ' Index 2 is the boot.wim image the form mounts, and --no-acls leaves out security data.
        Process.Start("wimlib-imagex", "extract """ & Path.Combine(p.Release, "sources", "boot.wim") & """ 2 """ & name & """ --no-acls --dest-dir=""" & dest & """").WaitForExit()
        Return File.ReadAllText(Path.Combine(dest, Path.GetFileName(name)))
    End Function

    ''' <summary>
    ''' Waits for both Mount OK and a filled second layout combo, so the layouts read from the
    ''' mounted image are present before any check.
    ''' </summary>
    Private Shared Sub Mount(p As SetupPatchium)
        p.Extract()
        p.Click(p.Form.BtnMNT)
        p.App.Until(Function() p.Form.LbStatus.Text = "Mount OK" AndAlso p.Form.ComboLang2.Text <> "")
    End Sub

    ''' <summary>
    ''' The discard radio is set to the opposite of save. The wait ends once the progress bar is
    ''' back to Blocks and the status has left the discard text, covering both a saved and a
    ''' discarded unmount.
    ''' </summary>
    Private Shared Sub Unmount(p As SetupPatchium, save As Boolean)
        p.App.Run(Sub() p.Form.RdBtn_Discard.Checked = Not save)
        p.Click(p.Form.BtnUNMNT)
        p.App.Until(Function() p.Form.ProgressBar1.Style = ProgressBarStyle.Blocks AndAlso p.Form.LbStatus.Text <> "Unmounting boot.wim without saving changes")
    End Sub

    <Fact>
    Sub MountReadsTheLayoutsAndSaveWritesTheBootOptions()
        Using p As New SetupPatchium()
            Mount(p)
            Assert.True(File.Exists(Path.Combine(p.Folder, "Setuppi_Temp", "MOUNT", "Windows", "Media", "Startup.mp3")))
            ' ComboLang1 is found by name among GrpLangs' combo boxes. Each expected text is the
            ' layout's hex code, a space, a tab and the layout's name.
            Assert.Equal("0000040c " & vbTab & "Français (AZERTY)", p.App.Get(Function() p.Form.GrpLangs.Controls.OfType(Of ComboBox).Single(Function(c) c.Name = "ComboLang1").Text))
            Assert.Equal("00000409 " & vbTab & "English (United States)", p.App.Get(Function() p.Form.ComboLang2.Text))
            p.App.Run(Sub()
                          p.Form.CkBootCompatib.Checked = True
                          p.Form.CkBootOldSetup.Checked = True
                      End Sub)
            Unmount(p, save:=True)
            Assert.Equal("Operation completed successfully", p.App.Get(Function() p.Form.LbStatus.Text))
            ' The MOUNT folder must be empty after a saved unmount.
            Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(p.Folder, "Setuppi_Temp", "MOUNT")))
            ' The image's SYSTEM file must then hold a dword set to 1 for each of the five bypass
            ' checks and for the upgrade allowance. It must also set CmdLine to setup.exe and
            ' SystemSetupInProgress to 1.
            Dim system As String = ImageFile(p, "/Windows/System32/config/SYSTEM")
            For Each check In {"BypassTPMCheck", "BypassSecureBootCheck", "BypassCPUCheck", "BypassRAMCheck", "BypassStorageCheck"}
                Assert.Contains("""" & check & """=dword:00000001", system)
            Next
            Assert.Contains("""AllowUpgradesWithUnsupportedTPMOrCPU""=dword:00000001", system)
            Assert.Contains("""CmdLine""=""X:\\sources\\setup.exe""", system)
            Assert.Contains("""SystemSetupInProgress""=dword:00000001", system)
        End Using
    End Sub

    ''' <summary>
    ''' Unchecked options must still be written, with the values 0 and CmdLine set to winpeshl.exe.
    ''' </summary>
    <Fact>
    Sub UncheckedBootOptionsAreWrittenOff()
        Using p As New SetupPatchium()
            Mount(p)
            p.App.Run(Sub()
                          p.Form.CkBootCompatib.Checked = False
                          p.Form.CkBootOldSetup.Checked = False
                      End Sub)
            Unmount(p, save:=True)
            Dim system As String = ImageFile(p, "/Windows/System32/config/SYSTEM")
            Assert.Contains("""BypassTPMCheck""=dword:00000000", system)
            Assert.Contains("""AllowUpgradesWithUnsupportedTPMOrCPU""=dword:00000000", system)
            Assert.Contains("""CmdLine""=""winpeshl.exe""", system)
        End Using
    End Sub

    <Fact>
    Sub DiscardLeavesTheImageAsItWas()
        Using p As New SetupPatchium()
            Mount(p)
            ' The bytes are taken after mounting and before the change. A discard must leave
            ' boot.wim byte for byte the same and without any Bypass value.
            Dim before As Byte() = File.ReadAllBytes(Path.Combine(p.Release, "sources", "boot.wim"))
            p.App.Run(Sub() p.Form.CkBootCompatib.Checked = True)
            Unmount(p, save:=False)
            Assert.Equal("Operation completed successfully", p.App.Get(Function() p.Form.LbStatus.Text))
            Assert.Equal(before, File.ReadAllBytes(Path.Combine(p.Release, "sources", "boot.wim")))
            Assert.DoesNotContain("Bypass", ImageFile(p, "/Windows/System32/config/SYSTEM"))
        End Using
    End Sub

    <Fact>
    Sub DismErrorOnUnmountShowsTheErrorAndKeepsUnmountOn()
        Using p As New SetupPatchium()
            Mount(p)
            ' Pointing TxtProjetPath elsewhere makes the unmount fail. The original path is
            ' restored afterwards and the unmount repeated, so the test ends with the image
            ' unmounted.
            Dim workArea As String = p.App.Get(Function() p.Form.TxtProjetPath.Text)
            p.App.Run(Sub() p.Form.TxtProjetPath.Text = p.Folder & "\elsewhere")
            Unmount(p, save:=False)
            p.App.Until(Function() p.Form.LbStatus.Text = "Error while unmounting the WIM. Please read the console information.")
            Assert.StartsWith("Make sure there are no open processes in 'Mount'", p.App.MessagesText())
            Assert.True(p.App.Get(Function() p.Form.BtnUNMNT.Enabled))
            ' After the failure only unmount stays available; creating the ISO and mounting again
            ' remain disabled.
            Assert.False(p.App.Get(Function() p.Form.BtnCreateISO.Enabled OrElse p.Form.BtnMNT.Enabled))
            p.App.Run(Sub() p.Form.TxtProjetPath.Text = workArea)
            Unmount(p, save:=False)
        End Using
    End Sub

End Class
