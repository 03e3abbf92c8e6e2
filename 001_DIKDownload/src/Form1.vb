Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation

Public Class Form1

    Private _startTime As Long
    ''' <summary>
    ''' One WebClient is kept for the form's lifetime and reused by every click, so its event
    ''' handlers must not be attached more than once.
    ''' </summary>
    Private _webClient As New WebClient()

    ''' <summary>
    ''' Returns True only when a request to the portal gets a response without throwing. Any
    ''' exception yields False, including the WebException that GetResponse raises for HTTP error
    ''' statuses.
    ''' </summary>
    Public Function IsConnectionAvailable() As Boolean

        Dim url As Uri = New Uri("https://www.kitportal.example")

        ' Request create for check connectivity
        Dim request As WebRequest = WebRequest.Create(url)

        Dim response As WebResponse

        Try
            response = request.GetResponse()
            response.Close()
            response = Nothing

            Return True
        Catch ex As Exception
            response = Nothing
            request = Nothing

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Later checks overwrite earlier ones, and each limit is strictly greater than. For example,
    ''' 1024 stays "1024 o", 1536 gives Math.Round(1.5) = "2 Ko", and 3145728 gives "3 Mo".
    ''' </summary>
    Private Function ConvertLen(ByRef fileLen As Long) As String
        Dim fileSize As String = fileLen & " o"
        If fileLen > 1024 Then fileSize = Math.Round(fileLen / 1024) & " Ko"
        If fileLen > 1024 * 1024 Then fileSize = Math.Round((fileLen / (1024 * 1024)), 1) & " Mo"
        If fileLen > 1024 * 1024 * 1024 Then fileSize = Math.Round((fileLen / (1024 * 1024 * 1024)), 1) & " Go"

        Return fileSize
    End Function

    Private Sub webClientDownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        Dim totalFileSize As Long = e.TotalBytesToReceive
        Dim totalBytesReceive As Long = e.BytesReceived
        Dim percentage As Int32 = e.ProgressPercentage

        Dim bytesPerSecond As Long
        Dim type As DateInterval, span As Double, dateAdded As Date

        Try
            PgBar.Value = percentage
            ' Ticks are 100 ns units, so 10,000,000 ticks make one second. For example, 5,000,000
            ' bytes received over 20,000,000 ticks gives 2,500,000 bytes per second.
            bytesPerSecond = totalBytesReceive * 10000000 / (Date.Now.Ticks - _startTime)

            ' TotalBytesToReceive is -1 when the server sends no length, and a zero rate would
            ' divide by zero below, so the labels are only updated when both values are usable.
            If bytesPerSecond <> 0 AndAlso totalFileSize >= 0 Then
                type = DateInterval.Second
                span = Math.Round((totalFileSize - totalBytesReceive) / (bytesPerSecond))
                ' dateAdded is never assigned, so it holds the default Date. Adding the remaining
                ' seconds gives a value whose time of day shows the time left, for example 90 s
                ' becomes 00:01:30.
                LbTempsRestant.Text = CStr(LbTempsRestant.Tag) & DateAdd(type, span, dateAdded)
                LbProgression.Text = ConvertLen(totalBytesReceive) & CStr(LbProgression.Tag) &
                        ConvertLen(totalFileSize) & " (" & ConvertLen(bytesPerSecond) & "/s)"
            End If

        Catch OverEx As OverflowException
            MsgBox(OverEx.Message)
        Catch Ex As Exception
            MsgBox("Erreur: " & Ex.Message)
        End Try
    End Sub

    Private Sub webClientDownloadFileCompleted(
        sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        ' On failure the button is enabled again and any partly written file is deleted, so a
        ' retry starts clean.
        If e.Error IsNot Nothing Then
            MsgBox("Une erreur est survenue pendant le téléchargement !" + vbCrLf +
                   "Veuillez réessayer ultérieurement")
            BtnDLDIK.Enabled = True
            If File.Exists(LbChemin.Text & "\Deployment_IumKit_x64_SFX.exe") Then
                File.Delete(LbChemin.Text & "\Deployment_IumKit_x64_SFX.exe")
            End If
            Return
        End If
        PgBar.Style = ProgressBarStyle.Continuous

        Threading.Thread.Sleep(1555)

        ' Démarre le fichier téléchargé
        If File.Exists(LbChemin.Text & "\Deployment_IumKit_x64_SFX.exe") Then
            ' The self-extractor is run with "-y", and the handler waits until it exits.
            Process.Start(LbChemin.Text & "\Deployment_IumKit_x64_SFX.exe", "-y").WaitForExit()
        Else
            ' If the file is not there yet, the handler waits six seconds and checks once more. If
            ' it is still missing, unchecking CkLauncher sends the flow to the completion message
            ' instead of opening the folder.
            Threading.Thread.Sleep(6000)
            If File.Exists(LbChemin.Text & "\Deployment_IumKit_x64_SFX.exe") Then
                Process.Start(LbChemin.Text & "\Deployment_IumKit_x64_SFX.exe", "-y").WaitForExit()
            Else
                CkLauncher.Checked = False
            End If
        End If

        Threading.Thread.Sleep(100)

        If CkLauncher.Checked Then
            Threading.Thread.Sleep(1000)
            ' This opens the folder the extractor is expected to produce, inside the chosen path,
            ' and then closes the form.
            Process.Start("explorer.exe", """" & LbChemin.Text & "\Deployment_Ium_Kit""")

            Threading.Thread.Sleep(100)
            Close()
        Else
            MessageBox.Show("Téléchargement terminé : " & LbChemin.Text)
        End If

    End Sub

    Private Sub BtnDLDIK_Click(sender As Object, e As EventArgs) Handles BtnDLDIK.Click
        If IsConnectionAvailable() Then
            Dim SaveDialog As FolderBrowserDialog = New FolderBrowserDialog()
            Dim SelectedPath As String = ""

            Dim fileName As String = "Deployment_IumKit_x64_SFX.exe"
            Dim url As String = "https://www.kitportal.example/portail/download/2/"

            If SaveDialog.ShowDialog() = DialogResult.OK Then
                SelectedPath = SaveDialog.SelectedPath
            Else
                Return
            End If

            If My.Computer.Network.IsAvailable Then
                Dim downloadLocation As String = Path.Combine(SelectedPath, fileName)
                ' This start time is the baseline for the speed computed in the progress handler.
                _startTime = DateTime.Now.Ticks
                ' Removing the handlers before adding them keeps each one attached only once, even
                ' after repeated clicks on the shared WebClient.
                RemoveHandler _webClient.DownloadProgressChanged, AddressOf webClientDownloadProgressChanged
                RemoveHandler _webClient.DownloadFileCompleted, AddressOf webClientDownloadFileCompleted
                AddHandler _webClient.DownloadProgressChanged, AddressOf webClientDownloadProgressChanged
                AddHandler _webClient.DownloadFileCompleted, AddressOf webClientDownloadFileCompleted
                _webClient.DownloadFileAsync(New Uri(url), downloadLocation)
            End If

            LbChemin.Visible = True
            ' This is set after the download starts. The completion handler still reads it
            ' correctly, because WebClient raises its events on the UI thread only after this
            ' click handler returns.
            LbChemin.Text = SelectedPath
            ' The button stays disabled while the download runs. It remains enabled if no download
            ' was started.
            BtnDLDIK.Enabled = Not _webClient.IsBusy
        Else
            MsgBox("Vérifiez votre connexion internet !")
        End If
    End Sub

End Class
