''' <summary>002: work area, ISO extraction, release folder, installation settings and OOBE files.</summary>
Public Class ExtractionTests

    ''' <summary>
    ''' Extraction puts the work area at Setuppi_Temp inside the chosen folder and the release at
    ''' Setuppi_Temp\Release, copies the boot files and enables the tabs and install settings.
    ''' </summary>
    <Fact>
    Sub ExtractsTheIsoIntoTheWorkArea()
        Using p As New SetupPatchium()
            p.Extract()
            Assert.Equal(p.Folder & "\Setuppi_Temp", p.App.Get(Function() p.Form.TxtProjetPath.Text))
            Assert.Equal(p.Folder & "\Setuppi_Temp\Release", p.App.Get(Function() p.Form.TxtProjet.Text))
            Assert.True(File.Exists(Path.Combine(p.Release, "sources", "boot.wim")))
            Assert.True(File.Exists(Path.Combine(p.Release, "efi", "microsoft", "boot", "efisys.bin")))
            ' The sample is far below one GiB, so the label must show its exact byte count
            ' followed by a trailing space and no unit.
            Assert.Equal("Size ISO ~ " & New FileInfo(SetupPatchium.Sample()).Length & " ", p.App.Get(Function() p.Form.LbSizeIso.Text))
            Assert.True(p.App.Get(Function() p.Form.TabControl1.Enabled AndAlso p.Form.GrpInstall.Enabled AndAlso p.Form.BtnOpenRelease.Enabled))
            Dim details As String = p.App.Get(Function() p.Form.TxtDet.Text)
            ' The details must begin with the first image's index and name. CR is removed so only
            ' LF line breaks are compared.
            Assert.StartsWith(vbLf & "Index : 1" & vbLf & "Name : Windows 10 Pro" & vbLf, details.Replace(vbCr, ""))
            ' The tool's closing success line must be filtered out of the details text.
            Assert.DoesNotContain("The operation completed successfully.", details)
            ' Record places a logging explorer.exe first on PATH, so clicking BtnOpenRelease
            ' writes the target folder to the returned log instead of opening a window.
            Dim log As String = SetupPatchium.Record("explorer.exe")
            p.Click(p.Form.BtnOpenRelease)
            AppRunner.WaitFor(Function() File.Exists(log))
            ' The button opens the Setuppi_Temp work area itself, not its Release subfolder.
            Assert.Equal(p.Folder & "\Setuppi_Temp", File.ReadAllText(log).Trim())
        End Using
    End Sub

    ''' <summary>
    ''' Typing into TxtProjet must be undone: the box keeps the path derived from the browsed
    ''' folder. Button6 and Button5 each report a path as a message.
    ''' </summary>
    <Fact>
    Sub WorkAreaFollowsTheChosenFolderAndThePathButtonsShowIt()
        Using p As New SetupPatchium()
            p.App.DialogPath = p.Folder
            p.Click(p.Form.BtnBrowsePrjt)
            p.App.Run(Sub() p.Form.TxtProjet.Text = "elsewhere")
            Assert.Equal(p.Folder & "\Setuppi_Temp\Release", p.App.Get(Function() p.Form.TxtProjet.Text))
            p.Click(p.Form.Button6)
            ' Messages arrive asynchronously, so each wait finishes before its check. Button5's
            ' text is the second entry in Messages, and it must equal the Temp environment
            ' variable.
            AppRunner.WaitFor(Function() p.App.MessagesText() <> "")
            Assert.Equal(p.Folder & "\Setuppi_Temp", p.App.MessagesText())
            p.Click(p.Form.Button5)
            AppRunner.WaitFor(Function() p.App.Messages.Count = 2)
            Assert.Equal(Environment.GetEnvironmentVariable("Temp"), p.App.Messages(1))
        End Using
    End Sub

    <Fact>
    Sub CancelledIsoChoiceExtractsNothingAndLetsTheUserChooseAgain()
        Using p As New SetupPatchium()
            p.App.DialogPath = p.Folder
            p.Click(p.Form.BtnBrowsePrjt)
            ' With no DialogPath the ISO dialog yields no file. No extraction may start, and the
            ' tabs and browse buttons stay usable; the later Extract call proves a new choice
            ' still works.
            p.App.DialogPath = Nothing
            p.Click(p.Form.BtnBrowseISO)
            Assert.False(p.App.Get(Function() p.Form.BWorkDecom.IsBusy OrElse p.Form.LbStatus.Text = "Extract OK"))
            Assert.True(p.App.Get(Function() p.Form.TabControl1.Enabled AndAlso p.Form.BtnBrowseISO.Enabled AndAlso p.Form.BtnBrowsePrjt.Enabled))
            p.Extract()
            Assert.True(File.Exists(Path.Combine(p.Release, "sources", "boot.wim")))
        End Using
    End Sub

    <Fact>
    Sub DamagedIsoShowsTheToolsErrorInTheConsole()
        Using p As New SetupPatchium()
            Dim damaged As String = Path.Combine(p.Folder, "damaged.iso")
            ' A text file named .iso makes the extractor fail, and its own error text must be
            ' copied into the console.
            File.WriteAllText(damaged, "not an ISO image")
            p.Extract(damaged)
            Assert.Contains("Cannot open the file as archive", p.App.Get(Function() p.Form.TxtCons.Text))
        End Using
    End Sub

    ''' <summary>
    ''' An ISO larger than one GiB switches the size label from a byte count to whole Go.
    ''' </summary>
    <Fact>
    Sub IsoFromOneGioIsSizedInGo()
        Using p As New SetupPatchium()
            Dim big As String = Path.Combine(p.Folder, "big.iso")
            File.Copy(SetupPatchium.Sample(), big)
            Using f As New FileStream(big, FileMode.Open)
                ' SetLength grows the copy to 5,100,000,000 bytes, which the label must show as "5
                ' Go".
                f.SetLength(5100000000)
            End Using
            p.Extract(big)
            Assert.Equal("Size ISO ~ 5 Go", p.App.Get(Function() p.Form.LbSizeIso.Text))
        End Using
    End Sub

    ''' <summary>
    ''' With CkRemoveUpgrade checked, confirming the settings must clear and disable the Windows 11
    ''' upgrade option. It also trims sources to boot.wim, install.wim and setup.exe, and the
    ''' release root to autounattend.xml, boot, efi and sources.
    ''' </summary>
    <Fact>
    Sub RemovingUpgradeKeepsOnlyTheInstallFilesAndAddsAutounattend()
        Using p As New SetupPatchium()
            p.Extract()
            p.App.Run(Sub() p.Form.CkRemoveUpgrade.Checked = True)
            p.Click(p.Form.BtnOKInstallSett)
            Assert.False(p.App.Get(Function() p.Form.CkUpgradeW11.Checked OrElse p.Form.CkUpgradeW11.Enabled))
            ' Names are sorted so the check does not depend on the order in which the file system
            ' lists them.
            Assert.Equal({"boot.wim", "install.wim", "setup.exe"}, Directory.GetFileSystemEntries(Path.Combine(p.Release, "sources")).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
            Assert.Equal({"autounattend.xml", "boot", "efi", "sources"}, Directory.GetFileSystemEntries(p.Release).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
            Assert.Contains("<unattend", File.ReadAllText(Path.Combine(p.Release, "autounattend.xml")))
        End Using
    End Sub

    <Fact>
    Sub RemovingUpgradeKeepsSourcesWhenTheInstallImageDoesNotMove()
        Using p As New SetupPatchium()
            p.Extract()
            ' A leftover tmpinstall.wim in the release root occupies the name the install image is
            ' moved to. The removal must then stop with a message and leave install.wim and
            ' boot.wim in sources.
            File.WriteAllText(Path.Combine(p.Release, "tmpinstall.wim"), "left from an earlier run")
            p.App.Run(Sub() p.Form.CkRemoveUpgrade.Checked = True)
            p.Click(p.Form.BtnOKInstallSett)
            Assert.StartsWith("Un fichier de sources n'a pas pu être déplacé", p.App.MessagesText())
            Assert.True(File.Exists(Path.Combine(p.Release, "sources", "install.wim")))
            Assert.True(File.Exists(Path.Combine(p.Release, "sources", "boot.wim")))
        End Using
    End Sub

    ''' <summary>
    ''' With upgrade removal left unchecked, confirming must put appraiserres.dll and setupprep.exe
    ''' in sources and write no autounattend.xml.
    ''' </summary>
    <Fact>
    Sub Windows11UpgradeAddsAppraiserres()
        Using p As New SetupPatchium()
            p.Extract()
            p.Click(p.Form.BtnOKInstallSett)
            Assert.True(File.Exists(Path.Combine(p.Release, "sources", "appraiserres.dll")))
            Assert.True(File.Exists(Path.Combine(p.Release, "sources", "setupprep.exe")))
            Assert.False(File.Exists(Path.Combine(p.Release, "autounattend.xml")))
        End Using
    End Sub

    <Fact>
    Sub AddsIumOOBEFiles()
        Using p As New SetupPatchium()
            p.Extract()
            p.Click(p.Form.BtnAddIumOOBE)
            p.App.Until(Function() p.Form.LbStatus.Text = "Integration completed!")
            Dim oem As String = Path.Combine(p.Release, "sources", "$OEM$", "$$")
            ' Each OOBE file is checked under $OEM$\$$, and its relative path is passed as the
            ' failure message so a failing run names the missing file.
            For Each file In {"System32/Sysprep/unattend.xml", "Setup/Scripts/IumOOBEAssist.exe", "Setup/Scripts/setupcomplete.cmd",
                              "Setup/Scripts/bin/batch_runonce.cmd", "Setup/Scripts/bin/regedit.reg", "Setup/Scripts/bin/regedit_runonce.reg",
                              "Setup/Scripts/bin/langs/english.xml"}
                Assert.True(IO.File.Exists(Path.Combine(oem, file)), file)
            Next
            ' The button is disabled after integration, so the files are not added twice.
            Assert.False(p.App.Get(Function() p.Form.BtnAddIumOOBE.Enabled))
        End Using
    End Sub

End Class
