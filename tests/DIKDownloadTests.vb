Imports System.Net
Imports System.Reflection
Imports DIK_Download

''' <summary>001: Télécharger downloads the kit from the download server stand-in and unpacks it.</summary>
Public Class DIKDownloadTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance per test, so each test gets its own folder, created by the
    ''' constructor and deleted with its contents by Dispose.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "dik-" & Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    Private Function Start() As AppRunner
        ' Every file or folder dialog is answered with Folder, so downloads go there unless a test
        ' changes DialogPath.
        Return New AppRunner(AddressOf DIK_Download.My.MyApplication.Main) With {.DialogPath = Folder}
    End Function

    <Fact>
    Sub DownloadsUnpacksAndSaysDone()
        Using app = Start()
            Dim form = CType(app.Form, Form1)
            app.Run(Sub()
                        ' With the box cleared the window stays open after the download, so its
                        ' labels and message can be read.
                        form.CkLauncher.Checked = False
                        form.BtnDLDIK.PerformClick()
                    End Sub)
            ' AppRunner records the text of each message box it answers; this waits up to 60
            ' seconds for the first.
            AppRunner.WaitFor(Function() app.MessagesText() <> "")
            Assert.Equal("Téléchargement terminé : " & Folder, app.MessagesText())
            Assert.True(File.Exists(Path.Combine(Folder, "Deployment_Ium_Kit", "README.txt")))
            Assert.Equal(New FileInfo(Path.Combine(Folder, "Deployment_IumKit_x64_SFX.exe")).Length,
                         New FileInfo("../../../../stubs/bin/Deployment_IumKit_x64_SFX.exe").Length)
            Assert.Equal(100, app.Get(Function() form.PgBar.Value))
            Assert.Matches("^Temps restant - \d\d:\d\d:\d\d$", app.Get(Function() form.LbTempsRestant.Text))
            ' For example "2048 Ko / 2048 Ko (1,5 Mo/s)"; the speed may use a comma or a point as
            ' decimal separator.
            Assert.Matches("^\d+ Ko / \d+ Ko \([\d,.]+ [KMG]o/s\)$", app.Get(Function() form.LbProgression.Text))
            Assert.False(app.Get(Function() form.BtnDLDIK.Enabled))
        End Using
    End Sub

    <Fact>
    Sub CheckedBoxOpensTheKitFolderAndCloses()
        Dim log As String = SetupPatchium.Record("explorer.exe")
        Using app = Start()
            ' CkLauncher keeps the state the program gives it, so the program is expected to open
            ' the kit folder and close.
            app.Run(Sub() CType(app.Form, Form1).BtnDLDIK.PerformClick())
            AppRunner.WaitFor(Function() app.Form.IsDisposed)
            Assert.True(Directory.Exists(Path.Combine(Folder, "Deployment_Ium_Kit")))
            Assert.Equal(Folder & "\Deployment_Ium_Kit", File.ReadAllText(log).Trim())
            Assert.Empty(app.Messages)
        End Using
    End Sub

    <Fact>
    Sub FailedDownloadDeletesThePartialFile()
        Using app = Start()
            Dim form = CType(app.Form, Form1)
            Dim client = CType(GetType(Form1).GetField("_webClient", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), WebClient)
            app.Run(Sub()
                        form.CkLauncher.Checked = False
                        form.BtnDLDIK.PerformClick()
                        ' Cancelling in the same step as the click comes before the window thread
                        ' can handle any progress of the download.
                        client.CancelAsync()
                    End Sub)
            AppRunner.WaitFor(Function() app.MessagesText() <> "")
            Assert.StartsWith("Une erreur est survenue pendant le téléchargement", app.MessagesText())
            ' Neither the partial file nor an unpacked kit may remain in the chosen folder.
            Assert.Empty(Directory.GetFileSystemEntries(Folder))
        End Using
    End Sub

    <Fact>
    Sub CancelledFolderChoiceDownloadsNothing()
        Using app = Start()
            Dim form = CType(app.Form, Form1)
            Dim client = CType(GetType(Form1).GetField("_webClient", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), WebClient)
            app.DialogPath = Nothing
            app.Run(Sub() form.BtnDLDIK.PerformClick())
            ' The click step has returned, so an idle client here means the cancelled choice
            ' started no download.
            Assert.False(client.IsBusy)
            Assert.True(app.Get(Function() form.BtnDLDIK.Enabled AndAlso Not form.LbChemin.Visible))
            Assert.False(File.Exists("Deployment_IumKit_x64_SFX.exe"))
        End Using
    End Sub

    <Fact>
    Sub NoConnectionDownloadsNothing()
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy
        ' DefaultWebProxy is shared by the whole process, so Finally restores it for other tests;
        ' this loopback proxy is expected to answer nothing.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9/")
        Try
            Using app = Start()
                app.Run(Sub() CType(app.Form, Form1).BtnDLDIK.PerformClick())
                AppRunner.WaitFor(Function() app.MessagesText() <> "")
                Assert.Equal("Vérifiez votre connexion internet !", app.MessagesText())
                Assert.True(app.Get(Function() CType(app.Form, Form1).BtnDLDIK.Enabled))
                Assert.Empty(Directory.GetFileSystemEntries(Folder))
            End Using
        Finally
            WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    <Fact>
    Sub ConvertLenGivesKoMoGo()
        Dim convert As MethodInfo = GetType(Form1).GetMethod("ConvertLen", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using form As New Form1()
            ' 3L keeps the product Long: 3 * 1024 * 1024 * 1024 is 3221225472, beyond Integer's
            ' 2147483647, while 5242881 fits.
            Dim sizes As Long() = {1024, 1536, 5 * 1024 * 1024 + 1, 3L * 1024 * 1024 * 1024 + 1}
            Dim texts = sizes.Select(Function(size) CStr(convert.Invoke(form, New Object() {size}))).ToArray()
            ' 1024 bytes still show in octets, and 1536 bytes, 1.5 Ko, show as 2 Ko, so values are
            ' rounded to whole units.
            Assert.Equal({"1024 o", "2 Ko", "5 Mo", "3 Go"}, texts)
        End Using
    End Sub

End Class
