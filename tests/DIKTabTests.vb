Imports System.Net
Imports System.Reflection

''' <summary>002: DIK tab and English captions.</summary>
Public Class DIKTabTests

    ''' <summary>
    ''' After an extraction, clicking BtnAddDIK must unpack the kit under the release's
    ''' sources\$OEM$\$1\install folder and remove the downloaded SFX archive. It must also disable
    ''' the button, so the kit cannot be added a second time from this window.
    ''' </summary>
    <Fact>
    Sub AddsTheKitToTheReleaseThroughTheDownloadServer()
        Using p As New SetupPatchium()
            p.Extract()
            p.Click(p.Form.BtnAddDIK)
            ' Until waits for the final status text, which is set only after both the download and
            ' the unpacking have run.
            p.App.Until(Function() p.Form.LbStatus.Text = "Ajout Setup DIK terminé")
            Dim install As String = Path.Combine(p.Release, "sources", "$OEM$", "$1", "install")
            Assert.True(File.Exists(Path.Combine(install, "Deployment_Ium_Kit", "README.txt")))
            Assert.False(File.Exists(Path.Combine(install, "Deployment_IumKit_x64_SFX.exe")))
            Assert.EndsWith("Setup DIK Offline décompressé", p.App.Get(Function() p.Form.TxtCons.Text))
            Assert.False(p.App.Get(Function() p.Form.BtnAddDIK.Enabled))
        End Using
    End Sub

    <Fact>
    Sub FailedDownloadDeletesThePartialFileAndEnablesTheButton()
        Using p As New SetupPatchium()
            p.Extract()
            ' The form's private _wClient field is read by reflection so the test holds the same
            ' WebClient instance the click uses, and can cancel that download.
            Dim client = CType(GetType(RALDETRO.Form1).GetField("_wClient", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p.Form), WebClient)
            ' Selecting the tab, clicking and cancelling share one Run call, so the cancel is
            ' issued straight after the click starts the download.
            p.App.Run(Sub()
                          p.Form.TabControl1.SelectedTab = p.Form.TabDIK
                          p.Form.BtnAddDIK.PerformClick()
                          client.CancelAsync()
                      End Sub)
            p.App.Until(Function() p.Form.LbStatus.Text = "Échec du téléchargement Setup DIK")
            ' An empty install folder shows that the partial file was deleted instead of being
            ' left behind.
            Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(p.Release, "sources", "$OEM$", "$1", "install")))
            Assert.EndsWith("Téléchargement Setup DIK Offline échoué", p.App.Get(Function() p.Form.TxtCons.Text))
            Assert.True(p.App.Get(Function() p.Form.BtnAddDIK.Enabled))
        End Using
    End Sub

    ''' <summary>
    ''' A fr-FR start keeps the French captions. Choosing English in CmbLng must rename the tabs and
    ''' buttons, then disable the combo, so the language cannot be changed again in this window.
    ''' </summary>
    <Fact>
    Sub FrenchStartKeepsFrenchAndChoosingEnglishSetsTheCaptions()
        Using p As New SetupPatchium("fr-FR")
            Assert.Equal("Créer ISO", p.App.Get(Function() p.Form.BtnCreateISO.Text))
            p.App.Run(Sub() p.Form.CmbLng.SelectedItem = "English")
            Assert.Equal({"Home", "About", "Create ISO", "3 - Unmount", "Add DIK Wizard"},
                         p.App.Get(Function() {p.Form.TabAcc.Text, p.Form.TabAbout.Text, p.Form.BtnCreateISO.Text, p.Form.BtnUNMNT.Text, p.Form.BtnAddDIK.Text}))
            ' Carriage returns are stripped so the check holds whether the caption's line break is
            ' CRLF or LF.
            Assert.Equal("Online setup" & vbLf & "(download assistant)", p.App.Get(Function() p.Form.CkLnkDIK.Text).Replace(vbCr, ""))
            Assert.False(p.App.Get(Function() p.Form.CmbLng.Enabled))
        End Using
    End Sub

    ''' <summary>
    ''' A culture other than French, here de-DE, must start with English captions and with English
    ''' already shown in the combo.
    ''' </summary>
    <Fact>
    Sub OtherCulturesStartInEnglish()
        Using p As New SetupPatchium("de-DE")
            Assert.Equal("Browse...", p.App.Get(Function() p.Form.BtnBrowseISO.Text))
            Assert.Equal("English", p.App.Get(Function() p.Form.CmbLng.Text))
        End Using
    End Sub

End Class
