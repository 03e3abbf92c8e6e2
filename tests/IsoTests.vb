''' <summary>002: create the ISO, delete the work area, close.</summary>
Public Class IsoTests

    ''' <summary>
    ''' Standard error is read asynchronously while standard output is read to its end, so neither
    ''' redirected pipe can fill and stall xorriso. The result is the output followed by the errors.
    ''' </summary>
    Private Shared Function Xorriso(arguments As String) As String
        Dim info As New ProcessStartInfo("xorriso", arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using run As Process = Process.Start(info)
            Dim errors = run.StandardError.ReadToEndAsync()
            Dim output As String = run.StandardOutput.ReadToEnd()
            run.WaitForExit()
            Return output & errors.Result
        End Using
    End Function

    ''' <summary>
    ''' A successful build removes the whole Setuppi_Temp folder and hides the create button.
    ''' xorriso then lists the ISO's files and its El Torito catalogue, which needs a BIOS entry
    ''' booting /boot/etfsboot.com and a UEFI entry.
    ''' </summary>
    <Fact>
    Sub CreatesTheIsoWithBothBootEntriesThenDeletesTheWorkArea()
        Using p As New SetupPatchium()
            p.Extract()
            Dim iso As String = Path.Combine(p.Folder, "new.iso")
            p.App.DialogPath = iso
            p.Click(p.Form.BtnCreateISO)
            p.App.Until(Function() p.Form.TxtCons.Text.Contains("Information : ISO terminée !"))
            Assert.False(Directory.Exists(Path.Combine(p.Folder, "Setuppi_Temp")))
            Assert.False(p.App.Get(Function() p.Form.BtnCreateISO.Visible))
            Dim files As String = Xorriso("-indev """ & iso & """ -find / -type f")
            For Each file In {"/setup.exe", "/sources/boot.wim", "/sources/install.wim", "/efi/microsoft/boot/efisys.bin"}
                ' xorriso's find listing shows each path in single quotes, so the expected names
                ' are quoted the same way.
                Assert.Contains("'" & file & "'", files)
            Next
            Dim boot As String = Xorriso("-indev """ & iso & """ -report_el_torito plain")
            Assert.Matches("El Torito boot img :\s+1\s+BIOS\s+y\s+none", boot)
            Assert.Matches("El Torito boot img :\s+2\s+UEFI\s+y\s+none", boot)
            Assert.Matches("El Torito img path :\s+1\s+/boot/etfsboot.com", boot)
        End Using
    End Sub

    <Fact>
    Sub FailedBuildShowsTheErrorAndKeepsTheWorkArea()
        Using p As New SetupPatchium()
            p.Extract()
            ' The target lies inside a folder that does not exist, so the build fails. The release
            ' must remain and the create button stay enabled for another try.
            p.App.DialogPath = Path.Combine(p.Folder, "missing", "new.iso")
            p.Click(p.Form.BtnCreateISO)
            p.App.Until(Function() p.Form.LbStatus.Text.StartsWith("Erreur lors de la création de l'ISO"))
            Assert.StartsWith("Assurez-vous qu'il a y assez d'espace", p.App.MessagesText())
            Assert.True(p.App.Get(Function() p.Form.BtnCreateISO.Enabled))
            Assert.True(Directory.Exists(p.Release))
        End Using
    End Sub

    ''' <summary>
    ''' Closing while boot.wim is mounted must be refused with a message while the window stays
    ''' open. After a discard unmount, closing must ask about deleting the work area by its path,
    ''' and the folder must then be gone.
    ''' </summary>
    <Fact>
    Sub ClosingWhileMountedIsCancelledThenDeletesTheWorkAreaWhenAsked()
        Using p As New SetupPatchium()
            p.Extract()
            p.Click(p.Form.BtnMNT)
            p.App.Until(Function() p.Form.LbStatus.Text = "Mount OK" AndAlso p.Form.BtnUNMNT.Enabled)
            p.App.Run(Sub() p.Form.Close())
            AppRunner.WaitFor(Function() p.App.MessagesText() <> "")
            Assert.StartsWith("Vérifiez qu'il n'y ait aucune opération en cours", p.App.MessagesText())
            Assert.True(p.App.Get(Function() p.Form.Visible))
            p.App.Run(Sub() p.Form.RdBtn_Discard.Checked = True)
            p.Click(p.Form.BtnUNMNT)
            p.App.Until(Function() p.Form.LbStatus.Text = "Operation completed successfully")
            ' Messages is cleared so that the check below sees only what the second close showed.
            p.App.Messages.Clear()
            p.App.Run(Sub() p.Form.Close())
            AppRunner.WaitFor(Function() p.App.Form.IsDisposed)
            Assert.Contains("Voulez vous supprimer la zone de travail ? " & p.Folder & "\Setuppi_Temp\", p.App.MessagesText())
            Assert.False(Directory.Exists(Path.Combine(p.Folder, "Setuppi_Temp")))
        End Using
    End Sub

End Class
