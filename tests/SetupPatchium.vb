Imports RALDETRO

''' <summary>
''' 002 started as a user starts it, in a work folder of its own, with the sample ISO of
''' data/make-sample-iso.sh (made once for all the tests).
''' </summary>
Public Class SetupPatchium
    Implements IDisposable

    Private Shared SampleIso As String
    Public ReadOnly App As AppRunner
    Public ReadOnly Form As Form1
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "patchium-" & Path.GetRandomFileName())

    Public Sub New(Optional culture As String = Nothing)
        Directory.CreateDirectory(Folder)
        App = New AppRunner(AddressOf RALDETRO.My.MyApplication.Main, culture)
        Form = CType(App.Form, Form1)
    End Sub

    ''' <summary>Setuppi_Temp\Release in the work folder, in this machine's form.</summary>
    Public ReadOnly Property Release As String
        Get
            Return Path.Combine(Folder, "Setuppi_Temp", "Release")
        End Get
    End Property

    Public Shared Function Sample() As String
        If SampleIso Is Nothing Then
            Dim iso As String = Path.Combine(Path.GetTempPath(), "sample-" & Path.GetRandomFileName() & ".iso")
            Using script As Process = Process.Start("bash", "data/make-sample-iso.sh " & iso)
                script.WaitForExit()
            End Using
            SampleIso = iso
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() File.Delete(iso)
        End If
        Return SampleIso
    End Function

    ''' <summary>Chooses the work folder, then the ISO, and waits for the extraction and the version detection.</summary>
    Public Sub Extract(Optional iso As String = Nothing)
        App.DialogPath = Folder
        Click(Form.BtnBrowsePrjt)
        App.DialogPath = If(iso, Sample())
        Click(Form.BtnBrowseISO)
        App.Until(Function() Form.LbStatus.Text = "Extract OK" AndAlso Not Form.BWorkDet.IsBusy AndAlso Form.TxtDet.Text <> "")
    End Sub

    ''' <summary>Clicks a button as a user does, on its tab.</summary>
    Public Sub Click(button As Button)
        App.Run(Sub()
                    Dim page As Control = button.Parent
                    While page IsNot Nothing AndAlso Not TypeOf page Is TabPage
                        page = page.Parent
                    End While
                    If page IsNot Nothing Then Form.TabControl1.SelectedTab = CType(page, TabPage)
                    button.PerformClick()
                End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        App.Dispose()
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Puts a recorder named <paramref name="program"/> first on PATH, in place of the stand-in, and
    ''' returns the file where it writes the arguments of each start.
    ''' </summary>
    Public Shared Function Record(program As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "recorder-" & Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim script As String = Path.Combine(folder, program)
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "printf '%s\n' ""$*"" >> ""$0.log""" & vbLf)
        Process.Start("chmod", "+x " & script).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return script & ".log"
    End Function

End Class
