Imports Leadtools.Multimedia


Public Class frm_VideoConvert_Detail
    ''' <summary>
    ''' The caller must set this before showing the form, because Load reads it at once and
    ''' would fail into the Catch if it is Nothing.
    ''' </summary>
    Public ConvertCtrl2 As ConvertCtrl
    Private Sub FrmConvert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim boolPreview As Boolean = False
            TxtDescription.Text = "Converting '" & ConvertCtrl2.SourceFile & "' to '" & ConvertCtrl2.TargetFile & "'. Press 'Cancel' to abort conversion."

            ' set the PreviewWindow to our window on the form
            ConvertCtrl2.Window = PreviewWnd.Handle

            ConvertCtrl2.Preview = True

            ' Setting CheckState below raises chkPreview_CheckedChanged, which writes this
            ' same value back to PreviewVisible.
            boolPreview = ConvertCtrl2.PreviewVisible
            If boolPreview = True Then
                chkPreview.CheckState = CheckState.Checked
            Else
                chkPreview.CheckState = CheckState.Unchecked
            End If

            ' Started last, so that the window and preview are attached first. If it throws,
            ' Close leads to Reset through the Closed handler.
            ConvertCtrl2.StartConvert()

        Catch ex As Exception

            MessageBox.Show(ex.Message)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Update progress bar
    ''' </summary>
    Public Sub Convert_Progress(ByVal e As ProgressEventArgs)
        lblStatus.Text = Convert.ToString(e.time) & "% complete"
        ' The ProgressBar keeps its default range of 0 to 100, so a value outside it throws.
        ctlProgress.Value = e.time
    End Sub
    ''' <summary>
    ''' An error has occured, display it and close the window
    ''' Closing the window will automatically reset everything.
    ''' </summary>
    Public Sub Convert_Error(ByVal e As ErrorAbortEventArgs)
        MessageBox.Show("Error: " & e.errorMessage, "Conversion Error")
        Me.Close()
    End Sub
    ''' <summary>
    ''' Conversion complete
    ''' </summary>
    Public Sub Convert_Complete()
        ' Close raises Closed, which calls Reset again, so Reset must tolerate a second call.
        Reset()
        Me.Close()
    End Sub
    ''' <summary>
    ''' User pressed 'Cancel' button
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Reset()
        Me.Close()
    End Sub
    ''' <summary>
    ''' User changed the state of the preview checkbox
    ''' </summary>
    Private Sub chkPreview_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPreview.CheckedChanged
        If chkPreview.CheckState = CheckState.Checked Then
            ConvertCtrl2.PreviewVisible = True
        Else
            ConvertCtrl2.PreviewVisible = False
            PreviewWnd.BackColor = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' Clear everything
    ''' </summary>
    Private Sub Reset()
        ' Detaches the preview from PreviewWnd, whose handle ends with this form.
        ConvertCtrl2.Window = IntPtr.Zero
        ConvertCtrl2.StopConvert()
        ConvertCtrl2.TargetFile = ""
        ConvertCtrl2.SourceFile = ""
    End Sub
    ''' <summary>
    ''' Reset everything if we get closed
    ''' </summary>
    Private Sub FrmConvert_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Every way out of the form, whether error, completion, cancel or a failed load,
        ' passes through here.
        Reset()
    End Sub

End Class
