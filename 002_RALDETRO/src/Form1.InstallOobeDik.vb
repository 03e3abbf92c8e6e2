Imports System.IO
Imports System.Threading
Imports System.Net
Imports System.ComponentModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub BW_AriumUpdate_DoWork(sender As Object, e As DoWorkEventArgs) Handles BW_AriumUpdate.DoWork
        Dim Args As String = ""
        ' Worked example: for a package at C:\pkg\patch.7z and Projet_path C:\P, Args is x -y
        ' "C:\pkg\patch.7z" -o"C:\P\". The 7-Zip x command extracts with folder paths kept, -y
        ' answers yes to every prompt, and -o, written with no space, sets the output folder to
        ' Projet_path.
        Args = " x -y """ & OpenFileAriumUpdate.FileName & """ -o""" & Projet_path & "\"""
        ' 7z.exe is looked up in the bin folder beside the executable. Whatever StartProcess
        ' returns replaces the whole console text instead of being appended to it.
        TxtCons.Text = StartProcess(Application.StartupPath & "\bin\7z.exe", Args)
        LbStatus.Text = "Décompression terminée."

        On Error Resume Next
        ' The status is set twice in a row, so "Décompression terminée." is replaced at once and
        ' only "Patch intégré !" stays visible.
        LbStatus.Text = "Patch intégré !"

    End Sub

    Private Sub CkRemoveUpgrade_CheckedChanged(sender As Object, e As EventArgs) Handles CkRemoveUpgrade.CheckedChanged
        ' Checking CkRemoveUpgrade forces CkUpgradeW11 off and locks it. Unchecking always turns
        ' CkUpgradeW11 back on and unlocks it, whatever its earlier state, so the user must clear
        ' it again by hand to skip appraiserres.dll.
        If CkRemoveUpgrade.Checked = True Then
            CkUpgradeW11.Enabled = False
            CkUpgradeW11.Checked = False
        Else
            CkUpgradeW11.Checked = True
            CkUpgradeW11.Enabled = True
        End If

    End Sub

    Private Sub BtnOKInstallSett_Click(sender As Object, e As EventArgs) Handles BtnOKInstallSett.Click
        ' The kept files are parked in Release under a tmp prefix while everything else is cleared
        ' from sources, and then they move back. The net result is a sources folder holding only
        ' boot.wim, install.wim or install.esd, setup.exe, ei.cfg and $OEM$, plus autounattend.xml
        ' at the Release root, with no support folder and no Release\setup.exe.
        If CkRemoveUpgrade.Checked = True Then
            ' This move runs before any On Error Resume Next in the procedure, so a missing
            ' boot.wim or a failed move throws out of the handler before anything has changed.
            ' From the next statement on, every error in the procedure is skipped.
            My.Computer.FileSystem.MoveFile(Projet_path & "\Release\sources\boot.wim", Projet_path & "\Release\tmpboot.wim")
            On Error Resume Next
            My.Computer.FileSystem.MoveFile(Projet_path & "\Release\sources\install.wim", Projet_path & "\Release\tmpinstall.wim")
            On Error Resume Next
            My.Computer.FileSystem.MoveFile(Projet_path & "\Release\sources\install.esd", Projet_path & "\Release\tmpinstall.esd")
            My.Computer.FileSystem.MoveFile(Projet_path & "\Release\sources\setup.exe", Projet_path & "\Release\tmpsetup.exe")
            On Error Resume Next
            My.Computer.FileSystem.MoveFile(Projet_path & "\Release\sources\ei.cfg", Projet_path & "\Release\tmpei.cfg")
            On Error Resume Next
            My.Computer.FileSystem.MoveDirectory(Projet_path & "\Release\sources\$OEM$", Projet_path & "\Release\tmp$OEM$")
            ' Pauses the UI thread for 1000 ms before the existence checks; the form neither
            ' repaints nor responds meanwhile.
            Thread.Sleep(1000)
            ' What is still in sources failed to move, so sources is not emptied below.
            Dim moveFailed As Boolean = File.Exists(Projet_path & "\Release\sources\install.wim") OrElse File.Exists(Projet_path & "\Release\sources\install.esd") OrElse
                File.Exists(Projet_path & "\Release\sources\setup.exe") OrElse File.Exists(Projet_path & "\Release\sources\ei.cfg") OrElse Directory.Exists(Projet_path & "\Release\sources\$OEM$")

            ' Overwrite is True, so an autounattend.xml left by an earlier run is replaced.
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\bin\autounattend.xml", Projet_path & "\Release\autounattend.xml", True)

            TxtCons.Text = TxtCons.Text & Environment.NewLine & "Ajout autounattend.xml"
            LbStatus.Text = "Ajout autounattend.xml terminé"

            Dim myFolder As String = Projet_path & "\Release\support"
            ' Deletes support together with everything in it. If the folder is already gone, the
            ' exception is skipped.
            System.IO.Directory.Delete(myFolder, True)

            My.Computer.FileSystem.DeleteFile(Projet_path & "\Release\setup.exe")
            If moveFailed Then
                MsgBox("Un fichier de sources n'a pas pu être déplacé : les fichiers de mise à niveau y restent.", MsgBoxStyle.Exclamation, "Setup Patchium")
            Else
                ' This runs only when every moved item really left sources, so deleting all
                ' subfolders and files here cannot remove the files that are to be kept.
                For Each foldertodelete In Directory.GetDirectories(Projet_path & "\Release\sources")
                    Directory.Delete(foldertodelete, True)
                Next

                For Each filetodelete In Directory.GetFiles(Projet_path & "\Release\sources")
                    File.Delete(filetodelete)
                Next
            End If

            'restore ms files
            Thread.Sleep(1500)
            ' Errors in the restore are skipped as well, so a kept file that never moved out, or
            ' that does not exist, simply stays where it is.
            My.Computer.FileSystem.MoveFile(Projet_path & "\Release\tmpboot.wim", Projet_path & "\Release\sources\boot.wim")
            On Error Resume Next
            My.Computer.FileSystem.MoveFile(Projet_path & "\Release\tmpinstall.wim", Projet_path & "\Release\sources\install.wim")
            On Error Resume Next
            My.Computer.FileSystem.MoveFile(Projet_path & "\Release\tmpinstall.esd", Projet_path & "\Release\sources\install.esd")
            My.Computer.FileSystem.MoveFile(Projet_path & "\Release\tmpsetup.exe", Projet_path & "\Release\sources\setup.exe")
            On Error Resume Next
            My.Computer.FileSystem.MoveFile(Projet_path & "\Release\tmpei.cfg", Projet_path & "\Release\sources\ei.cfg")

            On Error Resume Next
            My.Computer.FileSystem.MoveDirectory(Projet_path & "\Release\tmp$OEM$", Projet_path & "\Release\sources\$OEM$")

            TxtCons.Text = TxtCons.Text & Environment.NewLine & "Nettoyage fichiers mise à niveau"
            LbStatus.Text = "Nettoyage fichiers mise à niveau terminé"
        End If
        If CkdispAllEd.Checked = True Then
            ' This runs after the restore, so on a case-insensitive Windows file system EI.CFG
            ' replaces the ei.cfg moved back above. When the CkRemoveUpgrade branch did not run,
            ' no On Error Resume Next is active, and a failure here throws out of the handler.
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\bin\EI.CFG", Projet_path & "\Release\sources\EI.CFG", True)
            TxtCons.Text = TxtCons.Text & Environment.NewLine & "Ajout ei.cfg"
            LbStatus.Text = "Ajout ei.cfg terminé"
        End If
        If CkUpgradeW11.Checked = True Then
            ' Overwrite True replaces any appraiserres.dll already in sources.
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\bin\appraiserres.dll", Projet_path & "\Release\sources\appraiserres.dll", True)
            TxtCons.Text = TxtCons.Text & Environment.NewLine & "Ajout appraiserres.dll"
            LbStatus.Text = "Ajout appraiserres.dll terminé"

        End If
    End Sub

    Private Sub BtnOkCmpt_Click(sender As Object, e As EventArgs) Handles BtnOkCmpt.Click

        If CkBootCompatib.Checked = True Then
            ' Passing an Integer makes SetValue store a REG_DWORD value of 1, creating the
            ' LabConfig and MoSetup keys under the WIM_SYSTEM hive if they are missing. The
            ' closing status reminds the user to unmount boot.wim afterwards.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassTPMCheck", 1)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassSecureBootCheck", 1)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassCPUCheck", 1)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassRAMCheck", 1)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassStorageCheck", 1)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\MoSetup", "AllowUpgradesWithUnsupportedTPMOrCPU", 1)
        Else

            ' This test is always true inside Else. Turning the option off writes 0 to the same
            ' six values rather than deleting them, so the keys exist afterwards in both states,
            ' and errors are skipped only in this branch.
            If CkBootCompatib.Checked = False Then
                On Error Resume Next
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassTPMCheck", 0)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassSecureBootCheck", 0)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassCPUCheck", 0)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassRAMCheck", 0)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\LabConfig", "BypassStorageCheck", 0)
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_SYSTEM\Setup\MoSetup", "AllowUpgradesWithUnsupportedTPMOrCPU", 0)
            End If
        End If
        TxtCons.Text = TxtCons.Text & Environment.NewLine & " "
        TxtCons.Text = TxtCons.Text & Environment.NewLine & "Paramètres compatibilités appliqués."
        LbStatus.Text = "Paramètres compatibilités appliqués, n'oubliez pas de démonter boot.wim"

    End Sub

    Private Sub BtnAddIumOOBE_Click(sender As Object, e As EventArgs) Handles BtnAddIumOOBE.Click
        ' If the worker is still running, RunWorkerAsync throws InvalidOperationException and On
        ' Error Resume Next skips it, so a second click does nothing.
        On Error Resume Next
        BW_AddIumOOBE.RunWorkerAsync()

    End Sub

    Private Sub BW_AddIumOOBE_DoWork(sender As Object, e As DoWorkEventArgs) Handles BW_AddIumOOBE.DoWork

        ' The warning does not stop the work: once the box is closed, the files below are copied
        ' again. Invoke shows the box on the UI thread, and the worker waits until it is closed.
        If File.Exists(Projet_path & "\Release\sources\$OEM$\$$\Setup\Scripts\setupcomplete.cmd") Then


            Invoke(Sub() MessageBox.Show("Your disk image (iso) is already customized.", "Setup Patchium: UPGRADE with user intervention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation))

        End If


        LbStatus.Text = "Copy in progress..."

        LbStatus.Text = "Copy in progress... (System32\Sys\unattendXML)"

        ' With UIOption.AllDialogs, this FileIO.FileSystem overload shows the shell's progress and
        ' overwrite dialogs. UICancelOption.DoNothing makes a cancel in them end that file's copy
        ' without an exception.
        FileIO.FileSystem.CopyFile(Application.StartupPath & "\bin\Windows\System32\Sysprep\unattend.xml",
                                        Projet_path & "\Release\sources\$OEM$\$$\System32\Sysprep\unattend.xml", Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)


        LbStatus.Text = "Copy in progress... (IumOOBE)"

        ' This copy and the langs folder copy pass True instead, so they overwrite without asking
        ' and show no dialog.
        My.Computer.FileSystem.CopyFile(Application.StartupPath & "\bin\Windows\Setup\Scripts\IumOOBEAssist.exe",
                                        Projet_path & "\Release\sources\$OEM$\$$\Setup\Scripts\IumOOBEAssist.exe", True)

        LbStatus.Text = "Copy in progress... (SetupComplete)"

        FileIO.FileSystem.CopyFile(Application.StartupPath & "\bin\Windows\Setup\Scripts\setupcomplete.cmd",
                                        Projet_path & "\Release\sources\$OEM$\$$\Setup\Scripts\setupcomplete.cmd", Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

        LbStatus.Text = "Copy in progress... (Batch_Runonce)"

        FileIO.FileSystem.CopyFile(Application.StartupPath & "\bin\Windows\Setup\Scripts\bin\batch_runonce.cmd",
                                        Projet_path & "\Release\sources\$OEM$\$$\Setup\Scripts\bin\batch_runonce.cmd", Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

        LbStatus.Text = "Copy in progress... (Regedit)"

        FileIO.FileSystem.CopyFile(Application.StartupPath & "\bin\Windows\Setup\Scripts\bin\regedit.reg",
                                        Projet_path & "\Release\sources\$OEM$\$$\Setup\Scripts\bin\regedit.reg", Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

        LbStatus.Text = "Copy in progress... (Regedit_Runonce)"

        FileIO.FileSystem.CopyFile(Application.StartupPath & "\bin\Windows\Setup\Scripts\bin\regedit_runonce.reg",
                                        Projet_path & "\Release\sources\$OEM$\$$\Setup\Scripts\bin\regedit_runonce.reg", Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

        LbStatus.Text = "Copy in progress... (IumOOBE Langs)"

        ' CopyDirectory with True merges into an existing langs folder and replaces files of the
        ' same name.
        My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\bin\Windows\Setup\Scripts\bin\langs",
                                        Projet_path & "\Release\sources\$OEM$\$$\Setup\Scripts\bin\langs", True)


        TxtCons.Text = TxtCons.Text & Environment.NewLine & "Copy necessary files"
        TxtCons.Text = TxtCons.Text & Environment.NewLine & "Integration completed!"
        LbStatus.Text = "Integration completed!"

        TxtCons.Text = TxtCons.Text & Environment.NewLine & " "

        ' Both buttons are disabled on the UI thread, through Invoke, only after the last copy, so
        ' a run that throws earlier leaves them enabled.
        Invoke(Sub()
                   BtnAddIumOOBE.Enabled = False
                   BtnIntATImage.Enabled = False
               End Sub)

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        ' Shows DiumTemp_path as it currently stands.
        MsgBox(DiumTemp_path)

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        ' Shows Projet_path as it currently stands.
        MsgBox(Projet_path)
    End Sub


    Private Sub BtnAddDIK_Click(sender As Object, e As EventArgs) Handles BtnAddDIK.Click
        If IsConnectionAvailable() = True Then
            Dim PathDIK As String = ""
            Dim Namefile As String = "Deployment_IumKit_x64_SFX.exe"
            Dim MySourceUri As String = "https://www.deploykit.example/downloads/Deployment_IumKit_x64_SFX.exe"
            ' The downloaded kit is placed, and later unpacked, in $OEM$\$1\install under sources.
            PathDIK = Projet_path & "\Release\sources\$OEM$\$1\install\"
            If My.Computer.Network.IsAvailable Then
                LbStatus.Text = "Ajout Setup DIK"
                BtnAddDIK.Enabled = False
                ' CreateDirectory creates every missing level and does nothing if the folder
                ' already exists. The button stays disabled from here on, and only a failed
                ' download re-enables it.
                My.Computer.FileSystem.CreateDirectory(PathDIK)
                ' With CkFullDIK unchecked, the folder is created and the button disabled, but
                ' nothing is downloaded.
                If CkFullDIK.Checked = True Then
                    LbStatus.Text = "Téléchargement du Setup DIK Wizard en cours"
                    ProgressBar1.Style = ProgressBarStyle.Marquee
                    ProgressBar1.MarqueeAnimationSpeed = 10
                    Dim MyDestinationFilePath As String = Path.Combine(PathDIK, Namefile)
                    ' DownloadFileAsync returns at once. The result is handled in
                    ' wClient_DownloadFileCompleted, which rebuilds the same destination path from
                    ' Projet_path rather than receiving it.
                    wClient.DownloadFileAsync(New Uri(MySourceUri), MyDestinationFilePath)
                End If

            End If
            ' This runs whether or not the network check passed, so the path is shown even when no
            ' download started.
            LbChemin.Visible = True
            LbChemin.Text = PathDIK
        Else

            MsgBox("Vérifiez votre connexion internet.")
        End If
    End Sub
    Private Sub wClient_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles wClient.DownloadFileCompleted
        ProgressBar1.Style = ProgressBarStyle.Continuous
        Dim DIKSFX_exe As String = Projet_path & "\Release\sources\$OEM$\$1\install\Deployment_IumKit_x64_SFX.exe"
        ' A cancelled or failed download may leave a partial file, so it is removed. IO and access
        ' errors while removing it are ignored, so the failure message still shows and the button
        ' is enabled again.
        If e.Cancelled OrElse e.Error IsNot Nothing Then
            Try
                If File.Exists(DIKSFX_exe) Then File.Delete(DIKSFX_exe)
            Catch ex As IOException
            Catch ex As UnauthorizedAccessException
            End Try
            TxtCons.Text = TxtCons.Text & Environment.NewLine & "Téléchargement Setup DIK Offline échoué"
            LbStatus.Text = "Échec du téléchargement Setup DIK"
            BtnAddDIK.Enabled = True
            Return
        End If
        TxtCons.Text = TxtCons.Text & Environment.NewLine & "Téléchargement Setup DIK Offline terminé"
        Threading.Thread.Sleep(1300)

        LbStatus.Text = "Decompress"
        Dim p As System.Diagnostics.Process
        ' The program's path is given with this system's separators: Mono reads "\$" in it as "$".
        p = System.Diagnostics.Process.Start(DIKSFX_exe.Replace("\"c, IO.Path.DirectorySeparatorChar), "-y")
        ' WaitForExit blocks this handler until the self-extractor ends, and only then is the
        ' archive deleted below.
        p.WaitForExit()

        Threading.Thread.Sleep(1200)

        LbStatus.Text = "Cleanup"
        ' Deletes the same file as DIKSFX_exe once it has been unpacked. BtnAddDIK is not
        ' re-enabled on success.
        My.Computer.FileSystem.DeleteFile(Projet_path & "\Release\sources\$OEM$\$1\install\Deployment_IumKit_x64_SFX.exe")
        TxtCons.Text = TxtCons.Text & Environment.NewLine & "Setup DIK Offline décompressé"
        LbStatus.Text = "Ajout Setup DIK terminé"

    End Sub



    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.deploykit.example/")
    End Sub

    Private Sub CmbLng_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbLng.SelectedIndexChanged
        ' Only the exact text "English" acts. CmbLng is then disabled, so the switch happens once
        ' and cannot be undone from this combo.
        If CmbLng.Text = "English" Then
            Language.english()
            CmbLng.Enabled = False
        End If

    End Sub

    Private Sub BtnDecompISO_Click(sender As Object, e As EventArgs) Handles BtnDecompISO.Click

    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even when disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
