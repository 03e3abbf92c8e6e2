' Builds a Windows-image workspace from the main form. On load it checks the culture, NTFS
' compression and the OS version. The user then picks a workspace folder and an ISO, and a
' BackgroundWorker extracts the ISO with the bundled 7z.exe into Projet_path\Release before
' EnableCTRL re-enables the form. Mounting runs DISM on TxtProjet\sources\boot.wim in another
' worker, and MntOK then loads the mounted image's DEFAULT, SOFTWARE and SYSTEM hives under HKLM
' and reads settings from them into the controls. External tools run through StartProcess, which
' streams their output into the TxtCons console and blocks its caller until they exit, and
' Projet_path is the shared workspace root that every step builds its paths from.
Imports System
Imports System.IO
Imports System.Reflection
Imports System.Security
Imports System.Net
Imports System.Text
Imports Microsoft.Win32
Imports System.Xml
Imports System.ComponentModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Déclarations"

    ''' <summary>
    ''' Value of the Temp environment variable as read when the form is constructed.
    ''' </summary>
    Private DiumTemp_path As String = System.Environment.GetEnvironmentVariable("Temp")
    Private SystemDrive_path As String = System.Environment.GetEnvironmentVariable("SystemDrive")
    ''' <summary>
    ''' Major and minor version only, joined with a dot, so Windows 10 gives "10.0" with no build
    ''' number.
    ''' </summary>
    Private osVersion As String = Environment.OSVersion.Version.Major & "." & Environment.OSVersion.Version.Minor
    ''' <summary>
    ''' Full version string including the build; Form_Load compares it as text against "10.0.17760".
    ''' </summary>
    Private osVersionOS As String = My.Computer.Info.OSVersion ' example 10.0.17760
    ''' <summary>
    ''' Path of the English language file, resolved under the application's bin\langs folder at
    ''' construction time.
    ''' </summary>
    Friend XML_English As String = Application.StartupPath & "\bin\langs\english.xml"
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Déclarations Clients"
    ''' <summary>
    ''' Returns True only when a request to a fixed URL yields a response; any exception while
    ''' getting it, such as a DNS failure, a timeout or an HTTP error status raised as WebException,
    ''' returns False.
    ''' </summary>
    Public Function IsConnectionAvailable() As Boolean
        Dim objUrl As New System.Uri("https://www.connectivity-check.example")
        Dim objWebReq As System.Net.WebRequest
        objWebReq = System.Net.WebRequest.Create(objUrl)
        Dim objResp As System.Net.WebResponse
        Try
            objResp = objWebReq.GetResponse
            ' The response is closed at once because only its arrival matters, not its content.
            objResp.Close()
            objResp = Nothing
            Return True
        Catch ex As Exception
            objResp = Nothing
            objWebReq = Nothing
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Declared WithEvents so its events can be bound with Handles clauses.
    ''' </summary>
    Private WithEvents wClient As New WebClient

#End Region

#Region "Loading Setup Patchium"
    ' At lauchement - Séquence
    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' These three tabs are taken out of the TabControl at startup, so the user never sees them
        ' unless other code adds them back.
        TabControl1.TabPages.Remove(TabATI)
        TabControl1.TabPages.Remove(TabSettings)
        TabControl1.TabPages.Remove(TabInt)
        ' The three French cultures select Français; every other culture selects English and also
        ' calls Language.english.
        If (My.Application.Culture.ToString = "fr-FR") Then
            CmbLng.Text = "Français"
        ElseIf (My.Application.Culture.ToString = "fr-BE") Then
            CmbLng.Text = "Français"
        ElseIf (My.Application.Culture.ToString = "fr-CA") Then
            CmbLng.Text = "Français"
        Else
            CmbLng.Text = "English"
            Call Language.english()
        End If

        'Version du titre de la fenêtre principale via le manifest
        Me.Text = String.Format("Setup Patchium {0}", My.Application.Info.Version.ToString)

        ' Writes a console header with the OS name and the console banner.
        TxtCons.Text &= Environment.NewLine & My.Computer.Info.OSFullName
        TxtCons.Text &= Environment.NewLine & "© Console Setup Patchium [vers. 2024-10-18]" & Environment.NewLine
        ' DISM /Cleanup-Wim removes the resources left by abandoned mounted images, so stale
        ' mounts from an earlier run are released before any new mount; the True argument makes
        ' Form_Load wait for it.
        Shell("DISM.exe /Cleanup-Wim", AppWinStyle.NormalNoFocus, True)
        ' From here to the end of the method, any runtime error moves on to the next statement
        ' instead of aborting the load, for example when the key or value below cannot be read.
        On Error Resume Next
        Dim registryKey As Microsoft.Win32.RegistryKey
        registryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\FileSystem")

        Dim NtfsCompres As String = registryKey.GetValue("NtfsDisableCompression")
        ' When compression is disabled (value 1), it is set to 0 and a restart is offered; both
        ' answers close the form, so the patcher never runs with compression still disabled.
        If NtfsCompres = 1 Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Control\FileSystem", "NtfsDisableCompression", 0)
            Dim Resultat = MsgBox("Vous devez redémarrer votre ordinateur, car votre configuration actuelle ne correspond pas aux éxigences du Patcheur. Redémarrer maintenant ?", MsgBoxStyle.YesNo, "Setup Patchium")
            Select Case Resultat
                Case vbYes
                    System.Diagnostics.Process.Start("ShutDown", "/r /t 1")
                    Me.Close()
                Case vbNo
                    Me.Close()
            End Select

        Else

        End If
        registryKey.Close()

        ' This is a string comparison, not a numeric one: "10.0.19045" is greater than
        ' "10.0.17760" because '9' beats '7' at the first differing character, so no warning is
        ' shown.
        Select Case osVersionOS
            Case Is > "10.0.17760"
            Case Else
                MsgBox("Not tested with your version of Windows! Preferably use Windows 10 21H2 or higher")
        End Select

        ' Projet_path starts from the text box here; TxtProjetPath_TextChanged keeps it in step with
        ' later changes.
        Projet_path = TxtProjetPath.Text
    End Sub
#End Region

#Region "Console Setup Patchium"
    ''' <summary>
    ''' Runs a console tool hidden and blocks until it exits. Standard output and standard error
    ''' lines stream into TxtCons through DisplayOutput while it runs. The return value is the whole
    ''' console text plus a French reminder line, and the callers assign it back to TxtCons.Text.
    ''' </summary>
    Public Function StartProcess(ByVal filename As String, ByVal arguments As String) As String


        Dim myProcess = New System.Diagnostics.Process()
        AddHandler myProcess.OutputDataReceived, AddressOf DisplayOutput
        AddHandler myProcess.ErrorDataReceived, AddressOf DisplayOutput

        myProcess.StartInfo.CreateNoWindow = True
        myProcess.StartInfo.UseShellExecute = False
        ' Both streams are decoded with code page 850 rather than the default encoding, so the
        ' text the tool writes is read with that code page.
        myProcess.StartInfo.StandardOutputEncoding = System.Text.Encoding.GetEncoding(850)
        myProcess.StartInfo.StandardErrorEncoding = System.Text.Encoding.GetEncoding(850)
        myProcess.StartInfo.RedirectStandardInput = True
        myProcess.StartInfo.RedirectStandardOutput = True
        myProcess.StartInfo.RedirectStandardError = True
        myProcess.StartInfo.FileName = filename
        myProcess.StartInfo.Arguments = arguments
        myProcess.Start()
        ' Set after Start but before the asynchronous reads begin, so every OutputDataReceived and
        ' ErrorDataReceived event is raised through TxtCons's thread.
        myProcess.SynchronizingObject = Me.TxtCons
        myProcess.BeginOutputReadLine()
        myProcess.BeginErrorReadLine()

        Dim mywriter = myProcess.StandardInput
        ' Sends one empty line on standard input, so a child that reads a line does not wait for a
        ' keyboard that is not there.
        mywriter.WriteLine()

        ' The parameterless WaitForExit also waits for the asynchronous output readers to reach
        ' end of stream, so all output has been appended before the text is returned.
        myProcess.WaitForExit()
        myProcess.Close()
        Return TxtCons.Text & "Vérifiez à l'aide de cette console qu'il n'y ait aucune erreur." & Environment.NewLine

    End Function


    ''' <summary>
    ''' Also called with Data set to Nothing when a stream ends; in that case only a line break is
    ''' appended.
    ''' </summary>
    Private Sub DisplayOutput(ByVal sendingProcess As Object, ByVal output As DataReceivedEventArgs)
        TxtCons.AppendText(output.Data & vbCrLf)
    End Sub

    ''' <summary>
    ''' Each change moves the caret to the end and scrolls to it, so the console always shows the
    ''' newest output; Refresh repaints on every append.
    ''' </summary>
    Private Sub TxtCons_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TxtCons.TextChanged
        TxtCons.ScrollBars = ScrollBars.Vertical
        TxtCons.SelectionStart = TxtCons.Text.Length
        TxtCons.SelectionLength = TxtCons.Text.Length
        TxtCons.ScrollToCaret()
        TxtCons.Refresh()
    End Sub

    ''' <summary>
    ''' Synchronous variant: it captures standard output only and returns it instead of writing to
    ''' the console. Standard error is not redirected.
    ''' </summary>
    Function StartProc(ByVal FileName As String, ByVal Arguments As String) As String
        Dim Info As New ProcessStartInfo()
        Dim Result As String = String.Empty

        Info.FileName = FileName
        Info.Arguments = Arguments
        Info.UseShellExecute = False
        Info.StandardOutputEncoding = System.Text.Encoding.GetEncoding(850)

        Info.RedirectStandardOutput = True
        Info.CreateNoWindow = True

        Try
            Dim Proc As Process = Process.Start(Info)

            ' Reading to the end before WaitForExit matters: waiting first could hang if the child
            ' blocks on a full output pipe.
            Result = Proc.StandardOutput.ReadToEnd()

            Proc.WaitForExit()
            Proc.Close()

        Catch Ex As Exception
            ' On failure the exception text is shown and whatever was collected is returned, which
            ' is an empty string when the process never started.
            MessageBox.Show(Ex.ToString())
        End Try

        Return Result

    End Function


#End Region

#Region "Zone de travail"
    ''' <summary>
    ''' Closing is refused while BtnUNMNT is enabled (an image is mounted) or the TabControl is
    ''' disabled (a worker is running). The warning offers only OK, so its result always cancels the
    ''' close.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If BtnUNMNT.Enabled = True Or Me.TabControl1.Enabled = False Then
            Dim Msg As String = "Vérifiez qu'il n'y ait aucune opération en cours, ou attendez qu'elle se finisse. Il est aussi possible qu'une image ne soit pas démontée, alors démontez la!"
            Dim Reponse As Integer
            Reponse = MessageBox.Show(Msg, "Fermer Setup Patchium", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)

            Select Case Reponse
                Case vbCancel

                Case vbOK
                    e.Cancel = True ' Annule la fermeture de la fenêtre
            End Select
        Else

            ' GrpCloseApp becomes enabled only after an extraction finishes (EnableCTRL). When its
            ' box is unchecked, the user is asked whether to delete the workspace.
            If GrpCloseApp.Enabled = True Then
                If CkDelZT_ClApps.Checked = False Then
                    Dim Resultat = MsgBox("Voulez vous supprimer la zone de travail ? " & TxtProjetPath.Text & "\", MsgBoxStyle.YesNo, "Setup Patchium : Fermeture")
                    Select Case Resultat
                        Case vbYes
                            ' rmdir /s /q removes the whole Projet_path tree without prompting,
                            ' and Shell waits for it before the confirmation message appears.
                            Shell("cmd.exe /c rmdir """ & Projet_path & """ /s /q", vbHide, True)
                            MsgBox("Zone de travail supprimée " & TxtProjetPath.Text & "\", vbInformation, "Setup Patchium : Fermeture")

                        Case vbNo

                    End Select
                End If

            End If
        End If
    End Sub


    Private Sub BtnBrowsePrjt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowsePrjt.Click

        If (Prjt.ShowDialog() = DialogResult.OK) Then
            ' The chosen folder always gets a Setuppi_Temp subfolder appended, so the workspace is
            ' never the selected folder itself.
            TxtProjetPath.Text = Prjt.SelectedPath & "\Setuppi_Temp"
        End If

        ' Only the exact text C:\Windows is refused. The method then calls itself to reopen the
        ' dialog, and repeats until a different folder is selected.
        Select Case "C:\Windows"
            Case Prjt.SelectedPath
                MsgBox("Choisissez un autre emplacement pour la Zone de travail !")
                Call BtnBrowsePrjt_Click(Nothing, Nothing)
        End Select
    End Sub

    ''' <summary>
    ''' Locks the form and starts extraction of the chosen ISO on BWorkDecom. If the dialog is
    ''' cancelled, every control locked here is re-enabled and no worker starts.
    ''' </summary>
    Private Sub BtnBrowseISO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowseISO.Click
        TabControl1.Enabled = False
        CmbLng.Enabled = False
        Dim Size As Int64
        Dim SizeUnit As String
        TxtMOUNT.Text = Projet_path & "\MOUNT"
        CkDelZT_IsoC.Checked = True
        BtnBrowsePrjt.Enabled = False
        BtnBrowseISO.Enabled = False
        If (OpenISO.ShowDialog() = DialogResult.OK) Then
            TxtISO.Text = OpenISO.FileName
            If TxtISO.Text <> " " Then
                Size = FileLen(TxtISO.Text)
            End If
            ' Sizes from 1 GiB (1024^3 bytes) up are shown in Go; for example 4,700,000,000 bytes
            ' / 1,073,741,824 ≈ 4.38, stored in the Int64 as 4. Smaller files keep their byte
            ' count and show no unit.
            If Size >= 1073741824 Then
                SizeUnit = "Go"
                Size = Size / 1024 ^ 3
            End If
            LbSizeIso.Text = "Size ISO ~ " & Size & " " & SizeUnit
            ' TxtProjet becomes Projet_path plus the ISO's name without extension; BWorkMNT later
            ' looks for sources\boot.wim under this path.
            TxtProjet.Text = Projet_path & "\" & System.IO.Path.GetFileNameWithoutExtension(OpenISO.SafeFileName)
            ProgressBar1.Style = ProgressBarStyle.Marquee
            ProgressBar1.MarqueeAnimationSpeed = 10
            LbStatus.Text = "Extract ISO Image..."
        Else
            TabControl1.Enabled = True
            CmbLng.Enabled = True
            BtnBrowsePrjt.Enabled = True
            BtnBrowseISO.Enabled = True
            Return
        End If

        BWorkDecom.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so it blocks there while 7z.exe extracts. It then starts BWorkDet
    ''' and marshals EnableCTRL onto the UI thread through Label1.Invoke.
    ''' </summary>
    Private Sub BWorkDecom_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWorkDecom.DoWork
        Dim Args_Extract As String = ""
        ' The ISO is extracted into Projet_path\Release. The -y switch answers every prompt with yes,
        ' so files already there are overwritten without asking.
        Args_Extract = " x -y """ & OpenISO.FileName & """ -o""" & Projet_path & "\Release"""
        ' x keeps the archive's folder structure, and -o names the output folder, written with no
        ' space after the switch.
        TxtCons.Text = StartProcess(Application.StartupPath & "\bin\7z.exe", Args_Extract)
        BWorkDet.RunWorkerAsync()
        Label1.Invoke(New Action(Of String)(AddressOf EnableCTRL), "")
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after extraction and unlocks the controls that need extracted files.
    ''' It also enables GrpCloseApp, which turns on the workspace-deletion prompt at close.
    ''' </summary>
    Public Sub EnableCTRL(ByVal texte As String)
        TabControl1.Enabled = True

        BtnOpenRelease.Enabled = True
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Value = 0
        GrpPE.Enabled = True
        GrpInstall.Enabled = True
        BtnAddDIK.Enabled = True
        GrpOOBE.Enabled = True
        GrpCloseApp.Enabled = True
        GrpIsoC.Enabled = True
        BtnCreateISO.Enabled = True
        BtnSaveISO.Enabled = True
        LbStatus.Text = "Extract OK"
    End Sub

    ''' <summary>
    ''' Enables the editing groups, locks the tabs and starts the boot.wim mount on BWorkMNT. It
    ''' also disables BtnMNT so a second mount cannot start while one is in progress.
    ''' </summary>
    Private Sub BtnMNT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMNT.Click

        TabControl1.Enabled = False
        GrpDrivers.Enabled = True
        GrpPatchs.Enabled = True
        GrpPatchs.Enabled = True
        GrpAcronis.Enabled = True
        GrpLangs.Enabled = True
        GrpReseau.Enabled = True
        GrpModifsBoot.Enabled = True
        GrpAutres.Enabled = True
        BtnMNT.Enabled = False
        ' DISM needs the mount folder to exist before it can mount into it, so the folder is
        ' created here on the UI thread before the worker starts.
        Directory.CreateDirectory(Projet_path & "\MOUNT")
        GrpVersMnt.Enabled = False
        BtnCreateISO.Enabled = False
        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.MarqueeAnimationSpeed = 10
        TxtCons.Text = ""
        LbStatus.Text = "Mount boot.wim file..."
        BWorkMNT.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Mounts image index 2 of boot.wim into Projet_path\MOUNT through DISM, blocking the worker
    ''' until DISM exits. It then hands control to MntOK on the UI thread.
    ''' </summary>
    Private Sub BWorkMNT_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWorkMNT.DoWork

        Dim Args_MNT As String = ""
        Args_MNT = " /MOUNT-WIM /WIMFILE:""" & TxtProjet.Text & "\sources\boot.wim"" /INDEX:2 /MountDir:""" & Projet_path & "\MOUNT"""

        TxtCons.Text = StartProcess("dism.exe", Args_MNT)

        LbChoosIso.Invoke(New Action(Of String)(AddressOf MntOK), "")

    End Sub
    ''' <summary>
    ''' Runs on the UI thread after the mount. Enabling BtnUNMNT here is what makes Form1_Closing
    ''' refuse to close until the image is unmounted.
    ''' </summary>
    Public Sub MntOK(ByVal texte As String)

        TabControl1.Enabled = True

        BtnUNMNT.Enabled = True
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Value = 0
        If CkOpenMnt.Checked = True Then
            Diagnostics.Process.Start("explorer.exe", Projet_path & "\MOUNT")
        End If
        LbStatus.Text = "Mount OK"

        ' Each reg load waits for completion, so the WIM_DEFAULT, WIM_SOFTWARE and WIM_SYSTEM
        ' hives exist under HKLM before the reads below; they stay loaded after this method
        ' returns.
        Shell("reg load HKEY_LOCAL_MACHINE\WIM_DEFAULT """ & Projet_path & "\MOUNT\Windows\System32\config\DEFAULT""", AppWinStyle.NormalNoFocus, True)
        Shell("reg load HKEY_LOCAL_MACHINE\WIM_SOFTWARE """ & Projet_path & "\MOUNT\Windows\System32\config\SOFTWARE""", AppWinStyle.NormalNoFocus, True)
        Shell("reg load HKEY_LOCAL_MACHINE\WIM_SYSTEM """ & Projet_path & "\MOUNT\Windows\System32\config\SYSTEM""", AppWinStyle.NormalNoFocus, True)

        Dim PreloadKey1 As RegistryKey
        Dim RetPreMier = ""
        ' Value "1" of Preload is the first keyboard layout. If the key is missing, the
        ' null-conditional leaves RetPreMier as Nothing, which matches no branch and leaves
        ' ComboLang1 unchanged.
        PreloadKey1 = Registry.LocalMachine.OpenSubKey("WIM_DEFAULT\Keyboard Layout\Preload")
        RetPreMier = PreloadKey1?.GetValue("1")
        ' A matched code is written as the code, a tab, then its label; for example "0000040c"
        ' becomes "0000040c<tab>Français (AZERTY)". Codes not in the list leave the combo as it
        ' was.
        If RetPreMier = "0000040c" Then
            ComboLang1.Text = "0000040c " & vbTab & "Français (AZERTY)"
        ElseIf RetPreMier = "00000402" Then
            ComboLang1.Text = "00000402 " & vbTab & "Bulgarian"
        ElseIf RetPreMier = "0000041a" Then
            ComboLang1.Text = "0000041a " & vbTab & "Croatian"
        ElseIf RetPreMier = "00000405" Then
            ComboLang1.Text = "00000405 " & vbTab & "Czech"
        ElseIf RetPreMier = "00000406" Then
            ComboLang1.Text = "00000406 " & vbTab & "Danish"
        ElseIf RetPreMier = "00000413" Then
            ComboLang1.Text = "00000413 " & vbTab & "Dutch (Standard)"
        ElseIf RetPreMier = "00000409" Then
            ComboLang1.Text = "00000409 " & vbTab & "English (United States)"
        ElseIf RetPreMier = "00001409" Then
            ComboLang1.Text = "00001409 " & vbTab & "English (New Zealand)"
        ElseIf RetPreMier = "00000c09" Then
            ComboLang1.Text = "00000c09 " & vbTab & "English (Australian)"
        ElseIf RetPreMier = "00001809" Then
            ComboLang1.Text = "00001809 " & vbTab & "English (Irish)"
        ElseIf RetPreMier = "0000080c" Then
            ComboLang1.Text = "0000080c " & vbTab & "French (Belgian)"
        ElseIf RetPreMier = "0000100c" Then
            ComboLang1.Text = "0000100c " & vbTab & "French (Swiss)"
        ElseIf RetPreMier = "00000c0c" Then
            ComboLang1.Text = "00000c0c " & vbTab & "French (Canadian)"
        ElseIf RetPreMier = "00000407" Then
            ComboLang1.Text = "00000407 " & vbTab & "German (Standard)"
        ElseIf RetPreMier = "00000807" Then
            ComboLang1.Text = "00000807 " & vbTab & "German (Swiss)"
        ElseIf RetPreMier = "00000c07" Then
            ComboLang1.Text = "00000c07 " & vbTab & "German (Austrian)"
        ElseIf RetPreMier = "00000408" Then
            ComboLang1.Text = "00000408 " & vbTab & "Greek"
        ElseIf RetPreMier = "0000040e" Then
            ComboLang1.Text = "0000040e " & vbTab & "Hungarian"
        ElseIf RetPreMier = "0000040f" Then
            ComboLang1.Text = "0000040f " & vbTab & "Icelandic"
        ElseIf RetPreMier = "00000410" Then
            ComboLang1.Text = "00000410 " & vbTab & "Italian (Standard)"
        ElseIf RetPreMier = "00000810" Then
            ComboLang1.Text = "00000810 " & vbTab & "Italian (Swiss)"
        ElseIf RetPreMier = "00000414" Then
            ComboLang1.Text = "00000414 " & vbTab & "Norwegian (Bokmal)"
        ElseIf RetPreMier = "00000814" Then
            ComboLang1.Text = "00000814 " & vbTab & "Norwegian (Nynorsk)"
        ElseIf RetPreMier = "00000415" Then
            ComboLang1.Text = "00000415 " & vbTab & "Polish"
        ElseIf RetPreMier = "00000816" Then
            ComboLang1.Text = "00000816 " & vbTab & "Portuguese (Standard)"
        ElseIf RetPreMier = "00000416" Then
            ComboLang1.Text = "00000416 " & vbTab & "Portuguese (Brazilian)"
        ElseIf RetPreMier = "00000418" Then
            ComboLang1.Text = "00000418 " & vbTab & "Romanian"
        ElseIf RetPreMier = "00000419" Then
            ComboLang1.Text = "00000419 " & vbTab & "Russian"
        ElseIf RetPreMier = "0000041b" Then
            ComboLang1.Text = "0000041b " & vbTab & "Slovak"
        ElseIf RetPreMier = "00000424" Then
            ComboLang1.Text = "00000424 " & vbTab & "Slovenian"
        ElseIf RetPreMier = "0000080a" Then
            ComboLang1.Text = "0000080a " & vbTab & "Spanish (Mexican)"
        ElseIf RetPreMier = "0000040a" Then
            ComboLang1.Text = "0000040a " & vbTab & "Spanish (Traditional Sort)"
        ElseIf RetPreMier = "00000c0a" Then
            ComboLang1.Text = "00000c0a " & vbTab & "Spanish (Modern Sort)"
        ElseIf RetPreMier = "0000041d" Then
            ComboLang1.Text = "0000041d " & vbTab & "Swedish"
        ElseIf RetPreMier = "0000041f" Then
            ComboLang1.Text = "0000041f " & vbTab & "Turkish"
        Else
            'No Found
        End If
        PreloadKey1?.Close()

        Dim PreloadKey2 As RegistryKey
        Dim RetPreSecond = ""
        ' Same lookup as above for the second layout (value "2") into ComboLang2; the key is
        ' opened and closed separately.
        PreloadKey2 = Registry.LocalMachine.OpenSubKey("WIM_DEFAULT\Keyboard Layout\Preload")
        RetPreSecond = PreloadKey2?.GetValue("2")
        If RetPreSecond = "0000040c" Then
            ComboLang2.Text = "0000040c " & vbTab & "Français (AZERTY)"
        ElseIf RetPreSecond = "00000402" Then
            ComboLang2.Text = "00000402 " & vbTab & "Bulgarian"
        ElseIf RetPreSecond = "0000041a" Then
            ComboLang2.Text = "0000041a " & vbTab & "Croatian"
        ElseIf RetPreSecond = "00000405" Then
            ComboLang2.Text = "00000405 " & vbTab & "Czech"
        ElseIf RetPreSecond = "00000406" Then
            ComboLang2.Text = "00000406 " & vbTab & "Danish"
        ElseIf RetPreSecond = "00000413" Then
            ComboLang2.Text = "00000413 " & vbTab & "Dutch (Standard)"
        ElseIf RetPreSecond = "00000409" Then
            ComboLang2.Text = "00000409 " & vbTab & "English (United States)"
        ElseIf RetPreSecond = "00001409" Then
            ComboLang2.Text = "00001409 " & vbTab & "English (New Zealand)"
        ElseIf RetPreSecond = "00000c09" Then
            ComboLang2.Text = "00000c09 " & vbTab & "English (Australian)"
        ElseIf RetPreSecond = "00001809" Then
            ComboLang2.Text = "00001809 " & vbTab & "English (Irish)"
        ElseIf RetPreSecond = "0000080c" Then
            ComboLang2.Text = "0000080c " & vbTab & "French (Belgian)"
        ElseIf RetPreSecond = "0000100c" Then
            ComboLang2.Text = "0000100c " & vbTab & "French (Swiss)"
        ElseIf RetPreSecond = "00000c0c" Then
            ComboLang2.Text = "00000c0c " & vbTab & "French (Canadian)"
        ElseIf RetPreSecond = "00000407" Then
            ComboLang2.Text = "00000407 " & vbTab & "German (Standard)"
        ElseIf RetPreSecond = "00000807" Then
            ComboLang2.Text = "00000807 " & vbTab & "German (Swiss)"
        ElseIf RetPreSecond = "00000c07" Then
            ComboLang2.Text = "00000c07 " & vbTab & "German (Austrian)"
        ElseIf RetPreSecond = "00000408" Then
            ComboLang2.Text = "00000408 " & vbTab & "Greek"
        ElseIf RetPreSecond = "0000040e" Then
            ComboLang2.Text = "0000040e " & vbTab & "Hungarian"
        ElseIf RetPreSecond = "0000040f" Then
            ComboLang2.Text = "0000040f " & vbTab & "Icelandic"
        ElseIf RetPreSecond = "00000410" Then
            ComboLang2.Text = "00000410 " & vbTab & "Italian (Standard)"
        ElseIf RetPreSecond = "00000810" Then
            ComboLang2.Text = "00000810 " & vbTab & "Italian (Swiss)"
        ElseIf RetPreSecond = "00000414" Then
            ComboLang2.Text = "00000414 " & vbTab & "Norwegian (Bokmal)"
        ElseIf RetPreSecond = "00000814" Then
            ComboLang2.Text = "00000814 " & vbTab & "Norwegian (Nynorsk)"
        ElseIf RetPreSecond = "00000415" Then
            ComboLang2.Text = "00000415 " & vbTab & "Polish"
        ElseIf RetPreSecond = "00000816" Then
            ComboLang2.Text = "00000816 " & vbTab & "Portuguese (Standard)"
        ElseIf RetPreSecond = "00000416" Then
            ComboLang2.Text = "00000416 " & vbTab & "Portuguese (Brazilian)"
        ElseIf RetPreSecond = "00000418" Then
            ComboLang2.Text = "00000418 " & vbTab & "Romanian"
        ElseIf RetPreSecond = "00000419" Then
            ComboLang2.Text = "00000419 " & vbTab & "Russian"
        ElseIf RetPreSecond = "0000041b" Then
            ComboLang2.Text = "0000041b " & vbTab & "Slovak"
        ElseIf RetPreSecond = "00000424" Then
            ComboLang2.Text = "00000424 " & vbTab & "Slovenian"
        ElseIf RetPreSecond = "0000080a" Then
            ComboLang2.Text = "0000080a " & vbTab & "Spanish (Mexican)"
        ElseIf RetPreSecond = "0000040a" Then
            ComboLang2.Text = "0000040a " & vbTab & "Spanish (Traditional Sort)"
        ElseIf RetPreSecond = "00000c0a" Then
            ComboLang2.Text = "00000c0a " & vbTab & "Spanish (Modern Sort)"
        ElseIf RetPreSecond = "0000041d" Then
            ComboLang2.Text = "0000041d " & vbTab & "Swedish"
        ElseIf RetPreSecond = "0000041f" Then
            ComboLang2.Text = "0000041f " & vbTab & "Turkish"
        Else
            'No Found
        End If
        PreloadKey2?.Close()

        ' Registry.GetValue returns the Nothing default both when the value and when the key is
        ' absent, so the box reflects only whether the PENetwork RunOnce entry exists.
        Dim result As Object = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Software\Microsoft\Windows\CurrentVersion\RunOnce", "PENetwork", Nothing)
        If result Is Nothing Then
            CkPeNet.Checked = False
        Else
            CkPeNet.Checked = True
        End If

        ' Startup.mp3 is tested after the .raldetro file, so the box ends up checked when both exist.
        ' When neither exists it keeps its previous state.
        If File.Exists(Projet_path & "\MOUNT\Windows\Media\Startup.mp3.raldetro") Then
            CkSoundBoot.Checked = False
        End If
        If File.Exists(Projet_path & "\MOUNT\Windows\Media\Startup.mp3") Then
            CkSoundBoot.Checked = True
        End If
        Exit Sub
    End Sub

#End Region

End Class
