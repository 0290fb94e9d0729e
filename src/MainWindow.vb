Imports System.Net
Imports System.ComponentModel
Imports System.IO
Public Class MainWindow
    ''' <summary>
    ''' Used only for the format.exe download; its completion is handled in the region below.
    ''' </summary>
    Private WithEvents wc As New WebClient
    Private Sub MultimanBox_MouseLeave(sender As Object, e As EventArgs) Handles MultiMANBox.MouseLeave
        MultiMANBox.Image = My.Resources.multiman1
    End Sub

    ''' <summary>
    ''' MouseMove fires repeatedly while hovering, setting the hover image each time; MouseLeave
    ''' restores the normal image.
    ''' </summary>
    Private Sub MultimanBox_MouseMove(sender As Object, e As MouseEventArgs) Handles MultiMANBox.MouseMove
        MultiMANBox.Image = My.Resources.multiman_hover1
    End Sub

    Private Sub FormatBox_MouseLeave(sender As Object, e As EventArgs) Handles FormatBox.MouseLeave
        FormatBox.Image = My.Resources.format_hdd
    End Sub

    Private Sub FormatBox_MouseMove(sender As Object, e As MouseEventArgs) Handles FormatBox.MouseMove
        FormatBox.Image = My.Resources.format_hdd_hover
    End Sub

    ''' <summary>
    ''' Shows guidance only and starts no download.
    ''' </summary>
    Private Sub MultiMANBox_Click(sender As Object, e As EventArgs) Handles MultiMANBox.Click
        MsgBox("To download the latest version of MultiMAN, please download it from the live menu under Homebrews->Backup Managers", vbOKOnly, "PS3 Lite Tools")
    End Sub

    Private Sub FormatBox_Click(sender As Object, e As EventArgs) Handles FormatBox.Click
        ' The relative name resolves against the current working directory, the same place the
        ' download below saves to.
        If IO.File.Exists("format.exe") Then
            Process.Start("format.exe")
        Else
            If MsgBox("format.exe could not be found! You can download it by clicking OK, otherwise click Cancel.", MsgBoxStyle.OkCancel, "Formatter not found") = MsgBoxResult.Ok Then
                ' Returns at once; the result arrives in wc_DownloadFileCompleted, and the file is
                ' launched only by a later click.
                wc.DownloadFileAsync(New Uri(ConfigurationManager.AppSettings("ServerAddress") & "format.exe"), "format.exe")
            End If
        End If
    End Sub
#Region "Download format.exe if not found"
    Private Sub wc_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles wc.DownloadFileCompleted
        If e.Error IsNot Nothing Then
            ' Removes any partial file so the Exists check does not later start an incomplete
            ' download.
            IO.File.Delete("format.exe")
            MsgBox("format.exe could not be downloaded: " & e.Error.Message, MsgBoxStyle.Critical, "Download failed")
            Return
        End If
        ' The downloaded file is not started automatically; the user must click again.
        MsgBox("Download finished, to start format.exe click on Windows Tools -> FAT32-Formater or on the HDD icon.", MsgBoxStyle.Information, "Download completed")
    End Sub
#End Region

    Private Sub MainWindow_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Loading was only hidden after its download, so it is closed here together with this
        ' window.
        Loading.Close()
    End Sub
End Class
