Imports System.ComponentModel
Imports System.Net
Public Class Loading
    ''' <summary>
    ''' Shared client whose completion and progress events below drive this form through the menu
    ''' DLL download.
    ''' </summary>
    Private WithEvents WebCl As New WebClient

    ''' <summary>
    ''' On error the form closes without showing the main window; on success the main window's
    ''' default instance is shown and this form is only hidden, so MainWindow's FormClosing handler
    ''' closes it later.
    ''' </summary>
    Private Sub WebCl_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles WebCl.DownloadFileCompleted
        If e.Error IsNot Nothing Then
            MsgBox("The PS3 Live Menu could not be downloaded: " & e.Error.Message, MsgBoxStyle.Critical, "Download failed")
            Me.Close()
            Return
        End If
        MainWindow.Show()
        Me.Hide()
    End Sub

    Private Sub WebCl_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles WebCl.DownloadProgressChanged
        ' The reported percentage feeds the bar directly, e.g. 512 of 1024 bytes received gives
        ' 50.
        LoadingProgress.Value = e.ProgressPercentage
    End Sub

    Private Sub Loading_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Starts once the form is visible; the ServerAddress setting must end with a slash,
        ' because the path is appended without one.
        WebCl.DownloadFileAsync(New Uri(ConfigurationManager.AppSettings("ServerAddress") & "multitools/ps3/ps3-menu.dll"), ".\ps3-menu.dll")
    End Sub

End Class
