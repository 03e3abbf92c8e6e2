Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Setting TxtProjet.Text here raises this event once more. That second pass ends because the
    ''' value no longer changes. Whatever is put into TxtProjet, by the user or by code, ends up as
    ''' TxtProjetPath plus "\Release".
    ''' </summary>
    Private Sub TxtProjet_TextChanged(sender As Object, e As EventArgs) Handles TxtProjet.TextChanged
        ' Only TxtProjetPath feeds the result, so text typed into TxtProjet is thrown away. With
        ' TxtProjetPath = "C:\Proj", any edit leaves "C:\Proj\Release"; with TxtProjetPath empty,
        ' it leaves "\Release". Editing TxtProjetPath alone does not raise this handler, so
        ' TxtProjet keeps its old value until TxtProjet itself is set again.
        TxtProjet.Text = TxtProjetPath.Text & "\Release"
    End Sub

    Public Sub OpenISO_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenISO.FileOk
    End Sub

    ''' <summary>
    ''' Writes the chosen layouts into the image's hive, which must already be loaded under
    ''' HKLM\WIM_DEFAULT. Writing under HKLM needs administrator rights. Registry.SetValue creates
    ''' the Preload key if it is missing. Value "1" holds the first layout and "2" the second, both
    ''' stored as strings. Each combo item must match exactly, including the space and tab after the
    ''' 8-digit identifier. For example, "00000409 " &amp; vbTab &amp; "English (United States)"
    ''' writes "00000409". If nothing matches, nothing is written and the old value stays, but the
    ''' success message below still appears.
    ''' </summary>
    Private Sub BtnLangOK_Click(sender As Object, e As EventArgs) Handles BtnLangOK.Click
        ' The chain is tried from top to bottom, and at most one branch runs because each text
        ' differs. The match is an exact string comparison, so a missing trailing space, a missing
        ' tab or a different accent, as in "Français", sends the text past every branch. The
        ' identifier written is always the eight characters that open the matched text.
        If ComboLang1.Text = "0000040c " & vbTab & "Français (AZERTY)" Then
            ' No error handling is active in this procedure. If SetValue throws, the click handler
            ' ends here: value "2" is not written, and neither the console lines nor the status
            ' text appear.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "0000040c")
        ElseIf ComboLang1.Text = "00000402 " & vbTab & "Bulgarian" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000402")
        ElseIf ComboLang1.Text = "0000041a " & vbTab & "Croatian" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "0000041a")
        ElseIf ComboLang1.Text = "00000405 " & vbTab & "Czech" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000405")
        ElseIf ComboLang1.Text = "00000406 " & vbTab & "Danish" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000406")
        ElseIf ComboLang1.Text = "00000413 " & vbTab & "Dutch (Standard)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000413")
        ElseIf ComboLang1.Text = "00000813 " & vbTab & "Dutch (Belgian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000813")
        ElseIf ComboLang1.Text = "00000409 " & vbTab & "English (United States)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000409")
        ElseIf ComboLang1.Text = "00000809 " & vbTab & "English (United Kingdom)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000809")
        ElseIf ComboLang1.Text = "00001009 " & vbTab & "English (Canadian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00001009")
        ElseIf ComboLang1.Text = "00001409 " & vbTab & "English (New Zealand)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00001409")
        ElseIf ComboLang1.Text = "00000c09 " & vbTab & "English (Australian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000c09")
        ElseIf ComboLang1.Text = "00001809 " & vbTab & "English (Irish)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00001809")
        ElseIf ComboLang1.Text = "0000040b " & vbTab & "Finnish" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "0000040b")
        ElseIf ComboLang1.Text = "0000080c " & vbTab & "French (Belgian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "0000080c")
        ElseIf ComboLang1.Text = "0000100c " & vbTab & "French (Swiss)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "0000100c")
        ElseIf ComboLang1.Text = "00000c0c " & vbTab & "French (Canadian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000c0c")
        ElseIf ComboLang1.Text = "00000407 " & vbTab & "German (Standard)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000407")
        ElseIf ComboLang1.Text = "00000807 " & vbTab & "German (Swiss)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000807")
        ElseIf ComboLang1.Text = "00000c07 " & vbTab & "German (Austrian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000c07")
        ElseIf ComboLang1.Text = "00000408 " & vbTab & "Greek" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000408")
        ElseIf ComboLang1.Text = "0000040e " & vbTab & "Hungarian" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "0000040e")
        ElseIf ComboLang1.Text = "0000040f " & vbTab & "Icelandic" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "0000040f")
        ElseIf ComboLang1.Text = "00000410 " & vbTab & "Italian (Standard)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000410")
        ElseIf ComboLang1.Text = "00000810 " & vbTab & "Italian (Swiss)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000810")
        ElseIf ComboLang1.Text = "00000414 " & vbTab & "Norwegian (Bokmal)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000414")
        ElseIf ComboLang1.Text = "00000814 " & vbTab & "Norwegian (Nynorsk)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000814")
        ElseIf ComboLang1.Text = "00000415 " & vbTab & "Polish" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000415")
        ElseIf ComboLang1.Text = "00000816 " & vbTab & "Portuguese (Standard)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000816")
        ElseIf ComboLang1.Text = "00000416 " & vbTab & "Portuguese (Brazilian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000416")
        ElseIf ComboLang1.Text = "00000418 " & vbTab & "Romanian" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000418")
        ElseIf ComboLang1.Text = "00000419 " & vbTab & "Russian" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000419")
        ElseIf ComboLang1.Text = "0000041b " & vbTab & "Slovak" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "0000041b")
        ElseIf ComboLang1.Text = "00000424 " & vbTab & "Slovenian" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000424")
        ElseIf ComboLang1.Text = "0000080a " & vbTab & "Spanish (Mexican)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "0000080a")
        ElseIf ComboLang1.Text = "0000040a " & vbTab & "Spanish (Traditional Sort)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "0000040a")
        ElseIf ComboLang1.Text = "00000c0a " & vbTab & "Spanish (Modern Sort)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "00000c0a")
        ElseIf ComboLang1.Text = "0000041d " & vbTab & "Swedish" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "0000041d")
        ElseIf ComboLang1.Text = "0000041f " & vbTab & "Turkish" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "1", "0000041f")
        End If

        ' This is the same table as for ComboLang1, so a new layout has to be added to both
        ' chains. Picking the same layout in both combos writes the same identifier to "1" and
        ' "2"; nothing here prevents that.
        If ComboLang2.Text = "0000040c " & vbTab & "Français (AZERTY)" Then
            ' Value "2" is written independently of value "1". If ComboLang1 matches and
            ' ComboLang2 does not, only "1" changes and any earlier "2" stays as it was.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "0000040c")
        ElseIf ComboLang2.Text = "00000402 " & vbTab & "Bulgarian" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000402")
        ElseIf ComboLang2.Text = "0000041a " & vbTab & "Croatian" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "0000041a")
        ElseIf ComboLang2.Text = "00000405 " & vbTab & "Czech" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000405")
        ElseIf ComboLang2.Text = "00000406 " & vbTab & "Danish" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000406")
        ElseIf ComboLang2.Text = "00000413 " & vbTab & "Dutch (Standard)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000413")
        ElseIf ComboLang2.Text = "00000813 " & vbTab & "Dutch (Belgian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000813")
        ElseIf ComboLang2.Text = "00000409 " & vbTab & "English (United States)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000409")
        ElseIf ComboLang2.Text = "00000809 " & vbTab & "English (United Kingdom)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000809")
        ElseIf ComboLang2.Text = "00001009 " & vbTab & "English (Canadian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00001009")
        ElseIf ComboLang2.Text = "00001409 " & vbTab & "English (New Zealand)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00001409")
        ElseIf ComboLang2.Text = "00000c09 " & vbTab & "English (Australian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000c09")
        ElseIf ComboLang2.Text = "00001809 " & vbTab & "English (Irish)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00001809")
        ElseIf ComboLang2.Text = "0000040b " & vbTab & "Finnish" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "0000040b")
        ElseIf ComboLang2.Text = "0000080c " & vbTab & "French (Belgian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "0000080c")
        ElseIf ComboLang2.Text = "0000100c " & vbTab & "French (Swiss)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "0000100c")
        ElseIf ComboLang2.Text = "00000c0c " & vbTab & "French (Canadian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000c0c")
        ElseIf ComboLang2.Text = "00000407 " & vbTab & "German (Standard)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000407")
        ElseIf ComboLang2.Text = "00000807 " & vbTab & "German (Swiss)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000807")
        ElseIf ComboLang2.Text = "00000c07 " & vbTab & "German (Austrian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000c07")
        ElseIf ComboLang2.Text = "00000408 " & vbTab & "Greek" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000408")
        ElseIf ComboLang2.Text = "0000040e " & vbTab & "Hungarian" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "0000040e")
        ElseIf ComboLang2.Text = "0000040f " & vbTab & "Icelandic" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "0000040f")
        ElseIf ComboLang2.Text = "00000410 " & vbTab & "Italian (Standard)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000410")
        ElseIf ComboLang2.Text = "00000810 " & vbTab & "Italian (Swiss)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000810")
        ElseIf ComboLang2.Text = "00000414 " & vbTab & "Norwegian (Bokmal)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000414")
        ElseIf ComboLang2.Text = "00000814 " & vbTab & "Norwegian (Nynorsk)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000814")
        ElseIf ComboLang2.Text = "00000415 " & vbTab & "Polish" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000415")
        ElseIf ComboLang2.Text = "00000816 " & vbTab & "Portuguese (Standard)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000816")
        ElseIf ComboLang2.Text = "00000416 " & vbTab & "Portuguese (Brazilian)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000416")
        ElseIf ComboLang2.Text = "00000418 " & vbTab & "Romanian" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000418")
        ElseIf ComboLang2.Text = "00000419 " & vbTab & "Russian" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000419")
        ElseIf ComboLang2.Text = "0000041b " & vbTab & "Slovak" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "0000041b")
        ElseIf ComboLang2.Text = "00000424 " & vbTab & "Slovenian" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000424")
        ElseIf ComboLang2.Text = "0000080a " & vbTab & "Spanish (Mexican)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "0000080a")
        ElseIf ComboLang2.Text = "0000040a " & vbTab & "Spanish (Traditional Sort)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "0000040a")
        ElseIf ComboLang2.Text = "00000c0a " & vbTab & "Spanish (Modern Sort)" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "00000c0a")
        ElseIf ComboLang2.Text = "0000041d " & vbTab & "Swedish" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "0000041d")
        ElseIf ComboLang2.Text = "0000041f " & vbTab & "Turkish" Then
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Keyboard Layout\Preload", "2", "0000041f")
        End If

        ' The console text is rebuilt by concatenation on each click: first a line holding one
        ' space, then the message. Repeated clicks keep adding such pairs of lines, while the
        ' status label is replaced rather than appended.
        TxtCons.Text = TxtCons.Text & Environment.NewLine & " "
        TxtCons.Text = TxtCons.Text & Environment.NewLine & "Paramètres du clavier appliqués."
        LbStatus.Text = "Paramètres du clavier appliqués."
    End Sub


    Private Sub BtnReseauOK_Click(sender As Object, e As EventArgs) Handles BtnReseauOK.Click
        ' Both If tests read the same checkbox, so exactly one of the two blocks runs on each
        ' click.
        If CkPeNet.Checked = True Then
            ' Passing a String makes SetValue store a plain REG_SZ value. %SystemDrive% is
            ' therefore written literally and is not expanded at write time. The path refers to
            ' the booted image's drive, not to the mounted copy on this machine.
            Dim fichier As String = "%SystemDrive%\Program Files\PENetwork\PENetwork.exe"
            ' SetValue creates the RunOnce key under the loaded hive if it is missing, and it
            ' overwrites any earlier PENetwork value. Clicking twice therefore still leaves a
            ' single entry.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\WIM_DEFAULT\Software\Microsoft\Windows\CurrentVersion\RunOnce", "PENetwork", fichier)
        End If
        If CkPeNet.Checked = False Then
            ' On Error Resume Next stays in force to the end of this procedure. It absorbs the
            ' failures of the next lines: OpenSubKey returns Nothing when the RunOnce key is
            ' absent, and DeleteValue throws when there is no PENetwork value. In both cases the
            ' value is absent afterwards, which is the wanted state. The key is closed, so it does
            ' not hold the hive open.
            On Error Resume Next
            ' True opens the key for writing. Opened read-only, DeleteValue would throw, and under
            ' On Error Resume Next the value would silently stay.
            Dim runOnce As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("WIM_DEFAULT\Software\Microsoft\Windows\CurrentVersion\RunOnce", True)
            runOnce.DeleteValue("PENetwork")
            runOnce.Close()
        End If

        ' These messages follow both branches and any skipped error, so they appear whether or not
        ' a value was actually removed.
        TxtCons.Text = TxtCons.Text & Environment.NewLine & " "
        TxtCons.Text = TxtCons.Text & Environment.NewLine & "Paramètres réseau appliqués."
        LbStatus.Text = "Paramètres réseau appliqués."
    End Sub

    ''' <summary>
    ''' Sound off is stored by renaming Windows\Media\Startup.mp3 inside the mounted image to
    ''' Startup.mp3.raldetro. Sound on renames it back. Each rename is a copy followed by a delete of
    ''' the source once the copy is there, and On Error Resume Next stays active for the rest of the
    ''' procedure.
    ''' </summary>
    Private Sub BtnAutresOK_Click(sender As Object, e As EventArgs) Handles BtnAutresOK.Click
        If CkSoundBoot.Checked = True Then
            ' Applying the same state twice leaves the files as they are. The copy fails on the
            ' missing source and the error is skipped, and File.Delete does not throw for a
            ' missing file.
            On Error Resume Next
            FileCopy(Projet_path & "\MOUNT\Windows\Media\Startup.mp3.raldetro", Projet_path & "\MOUNT\Windows\Media\Startup.mp3")
            On Error Resume Next
            ' The source is deleted only once the destination exists, so the sound is never left
            ' with no file at all. The repeated On Error Resume Next lines change nothing, since
            ' the first one already covers the rest of the procedure.
            If File.Exists(Projet_path & "\MOUNT\Windows\Media\Startup.mp3") Then System.IO.File.Delete(Projet_path & "\MOUNT\Windows\Media\Startup.mp3.raldetro")
        End If
        ' Worked case, unchecked with only Startup.mp3 present: the copy makes
        ' Startup.mp3.raldetro, the existence check then passes, and Startup.mp3 is deleted. Only
        ' the .raldetro file remains, and the checked branch later copies it back.
        If CkSoundBoot.Checked = False Then
            On Error Resume Next
            FileCopy(Projet_path & "\MOUNT\Windows\Media\Startup.mp3", Projet_path & "\MOUNT\Windows\Media\Startup.mp3.raldetro")
            On Error Resume Next
            If File.Exists(Projet_path & "\MOUNT\Windows\Media\Startup.mp3.raldetro") Then System.IO.File.Delete(Projet_path & "\MOUNT\Windows\Media\Startup.mp3")
        End If

        ' Because errors are skipped, these messages appear even when both file operations failed.
        TxtCons.Text = TxtCons.Text & Environment.NewLine & " "
        TxtCons.Text = TxtCons.Text & Environment.NewLine & "Paramètres 'Autres' appliqués."
        LbStatus.Text = "Paramètres 'Autres' appliqués."
    End Sub

    Private Sub BtnOpenRelease_Click(sender As Object, e As EventArgs) Handles BtnOpenRelease.Click
        ' Opens Projet_path itself, not its Release or MOUNT subfolder. The double quotes keep a
        ' path with spaces as one argument: for C:\My Proj, Explorer receives "C:\My Proj".
        Process.Start("explorer.exe", """" & Projet_path & """")
    End Sub

    Private Sub BtnOpenMount_Click(sender As Object, e As EventArgs) Handles BtnOpenMount.Click
        ' Opens the MOUNT folder under Projet_path, the same tree in which BtnAutresOK renames the
        ' startup sound. Process.Start returns at once and does not wait for Explorer.
        Process.Start("explorer.exe", Projet_path & "\MOUNT")
    End Sub

    Private Sub BtnIntegPatch_Click(sender As Object, e As EventArgs) Handles BtnIntegPatch.Click
        ' A click while the worker still runs does nothing.
        If BW_AriumUpdate.IsBusy Then Return
        ' The chosen package path goes into TxtISO, which is where the background worker is
        ' expected to read it.
        If (OpenFileAriumUpdate.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            TxtISO.Text = OpenFileAriumUpdate.FileName
            ' This value does not last: the TxtProjet.TextChanged handler replaces it at once with
            ' TxtProjetPath plus "\Release".
            TxtProjet.Text = Projet_path & "\" & Path.GetFileNameWithoutExtension(OpenISO.SafeFileName)
        Else
            ' Cancelling the dialog leaves TxtISO and TxtProjet unchanged and starts nothing.
            Return
        End If
        ' The worker starts only after the dialog returned OK, so BW_AriumUpdate_DoWork can read
        ' the chosen package from OpenFileAriumUpdate.FileName. The IsBusy check above keeps
        ' RunWorkerAsync from being called while the worker runs, where it would throw
        ' InvalidOperationException.
        BW_AriumUpdate.RunWorkerAsync()
        ' This is set right after RunWorkerAsync returns, while DoWork runs on a thread-pool
        ' thread and later writes its own status text.
        LbStatus.Text = "Décompression en cours. Veuillez patienter..."
    End Sub

End Class
