Imports System.ComponentModel
Imports System.Net
''' <summary>
''' Shows download progress on a bar and closes with OK only when the download ended without error
''' or cancellation. Its handlers match the download progress and completion event signatures.
''' </summary>
Public Class frmDownloadUpdate

    Public Sub OnProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        ' ProgressPercentage runs from 0 to 100, which matches the bar's default Minimum and
        ' Maximum.
        ProgressBarDownloadStatus.Value = e.ProgressPercentage
    End Sub

    Public Sub OnDownloadCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        ' Errors and cancellations both end as Cancel, so the caller cannot tell them apart.
        If e.Error IsNot Nothing OrElse e.Cancelled Then
            DialogResult = DialogResult.Cancel
        Else
            DialogResult = DialogResult.OK
        End If
        Close()
    End Sub
End Class
