Imports Leadtools.Multimedia

''' <summary>
''' Converts the recorded video TxtSource into TxtTarget, the compression after a recording. It
''' starts by itself when shown: frm_VideoConvert_Detail shows the progress and closes at the end
''' or on an error, and this form closes after it.
''' </summary>
Public Class frm_VideoConvert
    Private WithEvents _Convert As ConvertCtrl
    Private _Detail As frm_VideoConvert_Detail

    Private Sub frm_VideoConvert_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        _Convert = New ConvertCtrl
        _Convert.SourceFile = TxtSource.Text
        _Convert.TargetFile = TxtTarget.Text
        _Detail = New frm_VideoConvert_Detail
        _Detail.ConvertCtrl2 = _Convert
        _Detail.ShowDialog(Me)
        Close()
    End Sub

    Private Sub _Convert_Progress(ByVal sender As Object, ByVal e As ProgressEventArgs) Handles _Convert.Progress
        _Detail.Convert_Progress(e)
    End Sub

    Private Sub _Convert_ErrorAbort(ByVal sender As Object, ByVal e As ErrorAbortEventArgs) Handles _Convert.ErrorAbort
        _Detail.Convert_Error(e)
    End Sub

    Private Sub _Convert_Complete(ByVal sender As Object, ByVal e As EventArgs) Handles _Convert.Complete
        _Detail.Convert_Complete()
    End Sub

End Class
