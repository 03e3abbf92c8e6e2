' Unmounts the boot image, builds the bootable ISO, and handles driver integration and image
' listings for the form. Click handlers on the UI thread lock the relevant controls and start a
' BackgroundWorker. The worker runs dism.exe or oscdimg.exe, writes the tool's output into TxtCons
' (or TxtDet), then uses Invoke to run a completion routine back on the UI thread. Those routines
' scan the console text for error words to decide between re-enabling the form for a retry and
' moving on. Projet_path, kept in step with TxtProjetPath, roots the MOUNT folder and the hive
' files, while TxtProjet points at the extracted ISO tree. BtnUNMNT.Enabled serves as the marker
' that an image is still mounted, and unmounting must come before the ISO is built.
Imports System.IO
Imports Microsoft.Win32

Imports System.Threading
Imports System.Drawing.Text
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Locks the editing groups. When saving, it writes the chosen boot tweaks into the image's
    ''' SYSTEM hive, loaded as HKLM\WIM_SYSTEM, unloads the three WIM_ hives and starts the commit
    ''' worker. Otherwise it only unloads the hives and starts the discard worker. Each reg unload
    ''' is waited for, so the hive files inside the mount folder are released before dism tries to
    ''' unmount. The method returns while dism is still running.
    ''' </summary>
    Private Sub BtnUNMNT_Click(sender As Object, e As EventArgs) Handles BtnUNMNT.Click

        TxtCons.BackColor = Color.Black
        TabControl1.Enabled = False
        BtnUNMNT.Enabled = False
        GrpDrivers.Enabled = False
        GrpPatchs.Enabled = False
        GrpAcronis.Enabled = False
        ComboLang1.Text = ""
        ComboLang2.Text = ""
        GrpLangs.Enabled = False
        GrpModifsBoot.Enabled = False
        GrpReseau.Enabled = False
        GrpAutres.Enabled = False

        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.MarqueeAnimationSpeed = 10
        TxtCons.Text = ""

        LbStatus.Text = "Unmount boot.wim file..."

        'save changes
        If RdBtn_Save.Checked Then
            ' Both branches write all six values, so clearing the box resets earlier bypass flags
            ' to 0 rather than leaving them set in the image.
            If CkBootCompatib.Checked = True Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassTPMCheck", 1)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassSecureBootCheck", 1)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassCPUCheck", 1)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassRAMCheck", 1)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassStorageCheck", 1)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\MoSetup", "AllowUpgradesWithUnsupportedTPMOrCPU", 1)

                TxtCons.Text = TxtCons.Text & Environment.NewLine & " "
                TxtCons.Text = TxtCons.Text & Environment.NewLine & "Compatibility settings applied."
                LbStatus.Text = "Compatibility settings applied"

            ElseIf CkBootCompatib.Checked = False Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassTPMCheck", 0)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassSecureBootCheck", 0)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassCPUCheck", 0)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassRAMCheck", 0)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassStorageCheck", 0)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\MoSetup", "AllowUpgradesWithUnsupportedTPMOrCPU", 0)
            End If

            ' Setup\CmdLine names the program the booted environment starts first: checked points
            ' it at setup.exe on the X: drive, unchecked restores winpeshl.exe.
            If CkBootOldSetup.Checked = True Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup", "CmdLine", "X:\sources\setup.exe")

                TxtCons.Text = TxtCons.Text & Environment.NewLine & " "
                TxtCons.Text = TxtCons.Text & Environment.NewLine & "Enable Old Setup"
                LbStatus.Text = "Enable Old Setup applied"

            ElseIf CkBootOldSetup.Checked = False Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup", "CmdLine", "winpeshl.exe")
            End If

            If CkBootDisableBL.Checked = True Then

                TxtCons.Text = TxtCons.Text & Environment.NewLine & " "
                TxtCons.Text = TxtCons.Text & Environment.NewLine & "Disable Bitlocker"
                TxtCons.Text = TxtCons.Text & Environment.NewLine & " "
                LbStatus.Text = "Disable Bitlocker applied"

            ElseIf CkBootDisableBL.Checked = False Then

            End If

            Threading.Thread.Sleep(900)

            LbStatus.Text = "Unmounting boot.wim with saving changes..."

            Shell("reg unload HKEY_LOCAL_MACHINE\WIM_DEFAULT", AppWinStyle.NormalNoFocus, True)
            Shell("reg unload HKEY_LOCAL_MACHINE\WIM_SOFTWARE", AppWinStyle.NormalNoFocus, True)
            Shell("reg unload HKEY_LOCAL_MACHINE\WIM_SYSTEM", AppWinStyle.NormalNoFocus, True)

            BWorkUNMNT.RunWorkerAsync()

        Else
            'do not save state

            LbStatus.Text = "Unmounting boot.wim without saving changes"

            Shell("reg unload HKEY_LOCAL_MACHINE\WIM_DEFAULT", AppWinStyle.NormalNoFocus, True)
            Shell("reg unload HKEY_LOCAL_MACHINE\WIM_SOFTWARE", AppWinStyle.NormalNoFocus, True)
            Shell("reg unload HKEY_LOCAL_MACHINE\WIM_SYSTEM", AppWinStyle.NormalNoFocus, True)

            BWorkUnMnt_Discard.RunWorkerAsync()

        End If

    End Sub

    ''' <summary>
    ''' Runs on a worker thread. dism /Unmount-Wim /Commit writes the mounted folder's changes back
    ''' into the WIM and unmounts it. The output replaces the console text, and UnMntOK, invoked on
    ''' the UI thread through LbDestUnzip, then scans it for errors.
    ''' </summary>
    Private Sub BWorkUNMNT_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BWorkUNMNT.DoWork
        Dim mon_args As String = ""

        mon_args = " /UNMOUNT-WIM /MountDir:""" & Projet_path & "\MOUNT"" " & "/COMMIT"
        TxtCons.Text = StartProcess("dism.exe", mon_args)
        LbDestUnzip.Invoke(New Action(Of String)(AddressOf UnMntOK), "")
    End Sub

    ''' <summary>
    ''' Same as the commit worker but with /Discard, so every change made in MOUNT since mounting is
    ''' thrown away.
    ''' </summary>
    Private Sub BWorkUNMNT_DoWork_Discard(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BWorkUnMnt_Discard.DoWork
        Dim mon_args As String = ""

        mon_args = " /UNMOUNT-WIM /MountDir:""" & Projet_path & "\MOUNT"" " & "/discard"
        TxtCons.Text = StartProcess("dism.exe", mon_args)
        LbDestUnzip.Invoke(New Action(Of String)(AddressOf UnMntOK), "")
    End Sub

    ''' <summary>
    ''' Decides from the console text alone whether the unmount worked; the texte argument is not
    ''' read. On failure it re-enables only BtnUNMNT and the tabs so the user can retry. On success
    ''' it enables mounting and ISO creation.
    ''' </summary>
    Sub UnMntOK(ByVal texte As String)

        ' The ChrW(160) is a non-breaking space, as French typography places before a colon, so a
        ' match with a plain space would miss this text.
        If InStr(1, TxtCons.Text, "Erreur" & ChrW(160) & ": ", CompareMethod.Text) > 0 Then

            MsgBox("Assurez-vous qu'il y a aucun processus ouvert dans 'Mount' et que l'éditeur du registre soit fermé, puis ré-essayez. Le journal se trouve dans la console.", MsgBoxStyle.Exclamation, "Une erreur est survenue.")
            TxtCons.BackColor = Color.Maroon
            BtnUNMNT.Enabled = True
            TabControl1.Enabled = True
            LbStatus.Text = "Erreur lors du démontage du WIM. Veuillez lire les informations de la console."
            ProgressBar1.Style = ProgressBarStyle.Blocks

        Else

            TabControl1.Enabled = True

            GrpVersMnt.Enabled = True

            LbStatus.Text = "Operation completed successfully"

            ProgressBar1.Style = ProgressBarStyle.Blocks
            ProgressBar1.Value = 0


            BtnCreateISO.Enabled = True
            BtnMNT.Enabled = True

        End If
        ' This runs whatever the first check found. The match is case-insensitive and looks
        ' anywhere in the console text, so any line containing "error" counts. For English output
        ' the success branch above has already run, so this block also turns off what it enabled.
        If InStr(1, TxtCons.Text, "Error", CompareMethod.Text) > 0 Then
            MsgBox("Make sure there are no open processes in 'Mount' and the registry editor is closed, then try again. The log is in the console.", MsgBoxStyle.Exclamation, "ERROR:")
            TxtCons.BackColor = Color.Maroon
            BtnUNMNT.Enabled = True
            TabControl1.Enabled = True
            LbStatus.Text = "Error while unmounting the WIM. Please read the console information."
            ProgressBar1.Style = ProgressBarStyle.Blocks
            GrpVersMnt.Enabled = False
            BtnCreateISO.Enabled = False
            BtnMNT.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' N_INDEX holds the image index used for mounting: the x64 choice selects 1 and the x86 choice
    ''' 2. Each choice also points TxtMOUNT at the project's MOUNT folder and enables mounting.
    ''' </summary>
    Private Sub Rd64_CheckedChanged(sender As Object, e As EventArgs) Handles Rd64.CheckedChanged
        N_INDEX.Text = 1
        BtnMNT.Enabled = True
        TxtMOUNT.Text = Projet_path & "\MOUNT"
        LbInfInteg.Text = "Des fichiers 64-bits (x64) sont requis !"
    End Sub

    Private Sub Rd86_CheckedChanged(sender As Object, e As EventArgs) Handles Rd86.CheckedChanged
        N_INDEX.Text = 2
        BtnMNT.Enabled = True
        TxtMOUNT.Text = Projet_path & "\MOUNT"
        LbInfInteg.Text = "Des fichiers 32-bits (x86) sont requis !"
    End Sub

    ''' <summary>
    ''' The single-edition choice uses index 1, the first image in the WIM.
    ''' </summary>
    Private Sub Rd1ED_CheckedChanged(sender As Object, e As EventArgs) Handles Rd1ED.CheckedChanged
        N_INDEX.Text = 1
        BtnMNT.Enabled = True
        TxtMOUNT.Text = Projet_path & "\MOUNT"
        LbInfInteg.Text = "Des fichiers selon l'architecture (32 ou 64) montée sont requis !"
    End Sub


    Private Sub BKWorkDelVers_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BKWorkDelVers.DoWork
        Dim mon_args As String = ""

        TxtCons.Text = StartProcess("dism.exe", mon_args)


    End Sub


    ''' <summary>
    ''' Swaps the rewritten WIM in: the old install.wim is deleted, install2.wim takes its name, and
    ''' the listing worker refreshes TxtDet. RunWorkerAsync returns at once, so the final status
    ''' text is set before the listing finishes. The delete or rename throws if its file is missing.
    ''' </summary>
    Sub DelVersOK(ByVal texte As String)
        My.Computer.FileSystem.DeleteFile(TxtProjet.Text & "\sources\install.wim")
        My.Computer.FileSystem.RenameFile(TxtProjet.Text & "\sources\install2.wim", "install.wim")
        LbStatus.Text = "La version vient d'être supprimé !"
        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Value = 0

        BWorkDet.RunWorkerAsync()

        LbStatus.Text = "Version supprimée"
        TabControl1.Enabled = True
    End Sub
    Private Sub BtnAffiXML_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub BtnEditXML_Click(sender As Object, e As EventArgs)
        ' Opens the answer file in Notepad; the call does not wait for the editor to close.
        System.Diagnostics.Process.Start("notepad.exe", TxtProjet.Text & "\autounattend.xml")
    End Sub

    ''' <summary>
    ''' Checks whether an image is still mounted, going by BtnUNMNT.Enabled. After that the save
    ''' dialog fixes SaveISO.FileName, the ISO inputs are locked, and the oscdimg worker starts.
    ''' </summary>
    Private Sub BtnCreateISO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCreateISO.Click

        If Me.BtnUNMNT.Enabled = True Then
            Dim Confirm As MsgBoxResult = MsgBox("Une image est actuellement montée, avant de continuer, vous devez la démonter. Démonter ?" & TxtMOUNT.Text & "\", vbYesNo, "Ium PE Modder")

            If Confirm = vbYes Then
                MsgBox("L'image va être démontée")
                ' This returns as soon as the unmount worker is started, so the ISO waits for dism.
                BtnUNMNT_Click(Nothing, Nothing)
                ' Invoke blocks each unmount worker until UnMntOK has run here through DoEvents,
                ' so once both workers are idle BtnUNMNT already reflects the result that the
                ' check below reads.
                Do While BWorkUNMNT.IsBusy Or BWorkUnMnt_Discard.IsBusy
                    Application.DoEvents()
                    Threading.Thread.Sleep(100)
                Loop
            ElseIf Confirm = vbNo Then

            End If
            ' The image is still mounted (No, or the unmount failed): no ISO is built from it.
            If Me.BtnUNMNT.Enabled Then Return
        End If
        BtnSaveISO_Click(Nothing, Nothing)

        Me.GrpPE.Enabled = False
        Me.TxtLABEL.Enabled = False
        Me.TxtNameISO.Enabled = False
        Me.BtnCreateISO.Enabled = False
        Me.ProgressBar1.Style = ProgressBarStyle.Marquee
        Me.ProgressBar1.MarqueeAnimationSpeed = 10
        Me.TxtCons.Text = ""
        Me.LbStatus.Text = "Create ISO..."
        Me.BWorkCiso.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Proposes the ISO label as the file name. Cancelling opens the dialog again, so the method
    ''' returns only after a file has been chosen, which gives the oscdimg call an output path.
    ''' </summary>
    Sub BtnSaveISO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveISO.Click
        Me.SaveISO.FileName = Me.TxtLABEL.Text
        If (Me.SaveISO.ShowDialog() = DialogResult.Cancel) Then
            BtnSaveISO_Click(Nothing, Nothing)
        End If
        Me.LbStatus.Text = "Merci d'avoir utilisé Setup Patchium !"

    End Sub

    ''' <summary>
    ''' Builds an oscdimg command with two boot entries taken from the project tree: BIOS (platform
    ''' 0, etfsboot.com) and UEFI (platform EF, efisys.bin). It adds the -u1 -udfver102 UDF options,
    ''' and the quoted source folder and output file come last. Spaces or accents in these paths can
    ''' make the tool fail, as IsoOK's message warns.
    ''' </summary>
    Private Sub BWorkCiso_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWorkCiso.DoWork

        Dim mon_args As String = ""

        mon_args = " -bootdata:2#p0,e,b""" + Me.TxtProjet.Text + "\boot\etfsboot.com""#pEF,e,b""" + Me.TxtProjet.Text + "\efi\microsoft\boot\efisys.bin"" -u1 -udfver102 """ + Me.TxtProjet.Text + """ """ + Me.SaveISO.FileName + """"
        Me.TxtCons.Text = Me.StartProcess(Application.StartupPath & "\bin\oscdimg.exe", mon_args)

        Me.Label5.Invoke(New Action(Of String)(AddressOf IsoOK), "")

    End Sub


    ''' <summary>
    ''' Any case-insensitive "error" in oscdimg's output counts as failure and re-enables the ISO
    ''' inputs for another try. On success the optional cleanup removes the project and temp folders
    ''' with rmdir /s /q, waiting for each. The create button is then hidden so the build cannot be
    ''' started twice.
    ''' </summary>
    Sub IsoOK(ByVal texte As String)

        If InStr(1, Me.TxtCons.Text, "error", CompareMethod.Text) > 0 Then
            MsgBox("Assurez-vous qu'il a y assez d'espace pour enregistrer l'image ISO ; que le dossier/nom de sortie ne comporte pas d'accent ou d'espace. Le journal se trouve dans la console", vbExclamation, "Une erreur est survenue.")
            Me.GrpPE.Enabled = True
            Me.TxtLABEL.Enabled = True
            Me.TxtNameISO.Enabled = True
            Me.BtnCreateISO.Enabled = True
            Me.ProgressBar1.Style = ProgressBarStyle.Blocks
            Me.LbStatus.Text = "Erreur lors de la création de l'ISO. Veuillez lire les informations de la console."

        Else
            Me.LbStatus.Text = ""
            If Me.CkDelZT_IsoC.Checked Then
                Shell("cmd.exe /c rmdir """ + Me.Projet_path + """ /s /q", AppWinStyle.Hide, True)
                Shell("cmd.exe /c rmdir """ + Me.DiumTemp_path + """ /s /q", AppWinStyle.Hide, True)
                Me.TxtCons.Text = Me.TxtCons.Text & Environment.NewLine & "Information : " + "Zone de travail supprimée (" + Me.TxtProjetPath.Text & ")."

                ' With the work area gone, both cleanup boxes are locked and CkDelZT_ClApps is
                ' forced on.
                Me.CkDelZT_ClApps.Checked = True
                Me.CkDelZT_ClApps.Enabled = False
                Me.CkDelZT_IsoC.Enabled = False
            End If

            Me.TxtCons.Text = Me.TxtCons.Text & Environment.NewLine & "Information : ISO terminée !"
            Me.TxtCons.Text = Me.TxtCons.Text & Environment.NewLine & "Information : Vous pouvez quitter et utiliser votre nouvelle ISO avec Ventoy, Rufus..."
            Me.TxtCons.Text = Me.TxtCons.Text & Environment.NewLine & " "

            Me.ProgressBar1.Style = ProgressBarStyle.Blocks
            Me.ProgressBar1.Value = 0

            Me.BtnCreateISO.Visible = False
            Me.TxtCons.BackColor = Color.Navy

        End If
    End Sub

    Public Sub TxtNameISO_Key(sender As System.Object, e As KeyPressEventArgs) Handles TxtNameISO.KeyPress
        ' Swapping a space for the null character drops the key. Pasted text does not raise
        ' KeyPress, so it can still bring spaces in.
        If e.KeyChar = " "c Then
            MsgBox("Espace interdit", MsgBoxStyle.Critical, "Nom de l'ISO")
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the ISO name; the label also becomes the suggested file name in the save
    ''' dialog.
    ''' </summary>
    Public Sub TxtLABEL_Key(sender As System.Object, e As KeyPressEventArgs) Handles TxtLABEL.KeyPress
        If e.KeyChar = " "c Then
            MsgBox("Espace interdit", MsgBoxStyle.Critical, "Label de l'ISO")
            e.KeyChar = ControlChars.NullChar
        End If
    End Sub


    Private Sub BtnDet_Click(sender As Object, e As EventArgs) Handles BtnDet.Click

        ' RunWorkerAsync throws if a listing is still running, so a second click during one is not
        ' queued.
        Me.BWorkDet.RunWorkerAsync()
    End Sub

    Private Sub BWorkDet_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BWorkDet.DoWork
        Dim mon_args As String = ""

        mon_args = " /Get-WimInfo /WIMFILE:""" & TxtProjet.Text & "\sources\install.wim"""
        Me.TxtDet.Text = Me.StartProc("dism.exe", mon_args)


        If Me.TxtDet.Lines.Length >= 7 Then
            Dim copyarray As String() = New String(Me.TxtDet.Lines.Length - 8) {}
            Array.Copy(Me.TxtDet.Lines, 5, copyarray, 0, Me.TxtDet.Lines.Length - 7)
            Me.TxtDet.Lines = copyarray
        End If


    End Sub

    ''' <summary>
    ''' Projet_path mirrors this box on every edit, and the MOUNT folder, hive paths and cleanup
    ''' folders are all built from it.
    ''' </summary>
    Private Sub TxtProjetPath_TextChanged(sender As Object, e As EventArgs) Handles TxtProjetPath.TextChanged
        Projet_path = TxtProjetPath.Text
    End Sub

    Private Sub BtnDrivers_Click(sender As Object, e As EventArgs) Handles BtnDrivers.Click
        If FolderDrivers.ShowDialog = Windows.Forms.DialogResult.OK Then
            TxtDrivers.Text = FolderDrivers.SelectedPath
        End If
    End Sub

    Private Sub BtnMSU_Click(sender As Object, e As EventArgs)
        If FolderMSU.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If
    End Sub

    ''' <summary>
    ''' Locks the mount, version and ISO controls so nothing else touches the image while dism adds
    ''' drivers; IntegOK gives back the tabs and unmounting.
    ''' </summary>
    Private Sub BtnIntegDrivers_Click(sender As Object, e As EventArgs) Handles BtnIntegDrivers.Click

        TabControl1.Enabled = False
        BtnMNT.Enabled = False
        GrpVersMnt.Enabled = False
        BtnCreateISO.Enabled = False


        ProgressBar1.Style = ProgressBarStyle.Marquee
        ProgressBar1.MarqueeAnimationSpeed = 10
        TxtCons.Text = ""

        LbStatus.Text = "Intégration"

        BWorkINTEG.RunWorkerAsync()
    End Sub


    ''' <summary>
    ''' Adds drivers only when CkDrivers is checked, which choosing a folder does. /Recurse searches
    ''' subfolders of TxtDrivers, and /ForceUnsigned lets unsigned drivers in. IntegOK is invoked at
    ''' the end even when nothing was added.
    ''' </summary>
    Private Sub BWorkINTEG_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BWorkINTEG.DoWork

        If CkDrivers.Checked = True Then

            LbStatus.Text = "Intégration Drivers..."
            TabControl1.Invoke(Sub() TabControl1.Enabled = False)
            Dim mon_args As String = ""

            mon_args = " /Image:""" & Projet_path & "\MOUNT"" /Add-Driver /Driver:""" & TxtDrivers.Text & """ /Recurse /ForceUnsigned"
            TxtCons.Text = StartProcess("dism.exe", mon_args)

            Sleep(5000)

        End If


        Label8.Invoke(New Action(Of String)(AddressOf IntegOK), "")
    End Sub


    Sub IntegOK(ByVal texte As String)
        TabControl1.Enabled = True

        BtnUNMNT.Enabled = True

        ProgressBar1.Style = ProgressBarStyle.Blocks
        ProgressBar1.Value = 0
        LbStatus.Text = "Intégration OK"

        ' Clearing the path raises TxtDrivers_TextChanged, which re-enables and checks the driver
        ' options. The three lines below undo that, so they must stay after this one.
        TxtDrivers.Text = ""

        CkDrivers.Enabled = False
        CkDrivers.Checked = False
        BtnIntegDrivers.Enabled = False
    End Sub


    ''' <summary>
    ''' Any edit, including clearing, arms driver integration; the text is not checked to be a
    ''' folder.
    ''' </summary>
    Private Sub TxtDrivers_TextChanged(sender As Object, e As EventArgs) Handles TxtDrivers.TextChanged
        BtnIntegDrivers.Enabled = True
        CkDrivers.Enabled = True
        CkDrivers.Checked = True
    End Sub


    Private Sub TxtMSU_TextChanged(sender As Object, e As EventArgs)
        BtnIntegDrivers.Enabled = True
    End Sub


    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        ' The Decimal value is converted to text, so the spin box overrides the 1 or 2 set by the
        ' radio buttons.
        N_INDEX.Text = NumericUpDown1.Value

    End Sub


    Private Sub NumericUpDown2_ValueChanged(sender As Object, e As EventArgs)

    End Sub


    Private Sub BtnAriumUpdate_Click(sender As Object, e As EventArgs)

        If OpenFileAriumUpdate.ShowDialog() = Windows.Forms.DialogResult.OK Then

            TxtISO.Text = OpenFileAriumUpdate.FileName
            TxtProjet.Text = Projet_path & "\" & Path.GetFileNameWithoutExtension(OpenISO.SafeFileName)
        End If

        BW_AriumUpdate.RunWorkerAsync()

        LbStatus.Text = "Décompression en cours. Veuillez patienter..."
    End Sub


    Private Sub Label19_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("http://www.setup-tools.example/SIUM64")
    End Sub


    Private Sub Label20_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("http://www.setup-tools.example/SIUM32")
    End Sub


    ''' <summary>
    ''' Copies the chosen script into the mount root as scriptisomod.cmd, runs it and waits, then
    ''' deletes it. From On Error Resume Next onward, a failing start or delete is passed over and
    ''' the status still reports that the batch ran.
    ''' </summary>
    Private Sub BtnBatch_Click(sender As Object, e As EventArgs)
        If OpenBatch.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileCopy(OpenBatch.FileName, TxtMOUNT.Text & "\scriptisomod.cmd")
        End If
        On Error Resume Next

        Process.Start(TxtMOUNT.Text & "\scriptisomod.cmd").WaitForExit()

        On Error Resume Next
        My.Computer.FileSystem.DeleteFile(TxtMOUNT.Text & "\scriptisomod.cmd")
        LbStatus.Text = "Batch éxécuté !"
    End Sub


    Private Sub Label22_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("http://www.setup-tools.example")
    End Sub


    Private Sub BtnAjMikit_Click(sender As Object, e As EventArgs)
        If OpenFileMIKIT.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.BW_AddIumOOBE.RunWorkerAsync()

        End If

        On Error Resume Next
    End Sub


    Private Sub BtnIntATImage_Click(sender As Object, e As EventArgs) Handles BtnIntATImage.Click
        ' RunWorkerAsync throws while BW_AddIumOOBE is still busy; with On Error Resume Next, such
        ' a click is simply ignored.
        On Error Resume Next
        Me.BW_AddIumOOBE.RunWorkerAsync()

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub


    ''' <summary>
    ''' Loads the mounted image's SOFTWARE and SYSTEM hives under the same WIM_ names that
    ''' BtnUNMNT_Click writes to and unloads, imports ATIm.reg silently, then unloads them so dism
    ''' can later unmount the folder.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Shell("reg load HKEY_LOCAL_MACHINE\WIM_SOFTWARE """ & Projet_path & "\MOUNT\Windows\System32\config\SOFTWARE""", AppWinStyle.NormalNoFocus, True)
        Shell("reg load HKEY_LOCAL_MACHINE\WIM_SYSTEM """ & Projet_path & "\MOUNT\Windows\System32\config\SYSTEM""", AppWinStyle.NormalNoFocus, True)
        ' The import is waited for, so the hives are unloaded only once it is in them.
        Shell("regedit /s " & Application.StartupPath & "\bin\ATIm.reg", CType(-1, AppWinStyle), True)
        Shell("reg unload HKEY_LOCAL_MACHINE\WIM_SOFTWARE", AppWinStyle.NormalNoFocus, True)
        Shell("reg unload HKEY_LOCAL_MACHINE\WIM_SYSTEM", AppWinStyle.NormalNoFocus, True)

    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Imports the same file silently, but unlike Button3 it loads no image hives first.
        Shell("regedit /s " & Application.StartupPath & "\bin\ATIm.reg", AppWinStyle.Hide, True)
    End Sub


    Private Sub ComboLang1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboLang1.SelectedIndexChanged

        If ComboLang1.Text = "France (AZERTY) - 40C" Then

        ElseIf ComboLang1.Text = "Anglais (QUERTY) - 409" Then


        ElseIf ComboLang1.Text = "Arium iMod" Then


        ElseIf ComboLang1.Text = "Personnalisé" Then


        End If
    End Sub

End Class
