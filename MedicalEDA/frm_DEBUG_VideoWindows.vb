''' <summary>
''' Debug window that MedicalEDA /SHOWVIDEOWINDOW opens instead of the program: the capture
''' control with the configured picture source, so the camera can be checked alone.
''' </summary>
Public Class frm_DEBUG_VideoWindows

    Private Sub frm_DEBUG_VideoWindows_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        _CheckLokalSettingsfile()
        Dim _Quelle As String = _ConfigIniItemlesen("Videoquelle", False)
        For i As Integer = 0 To CaptureCtrl1.VideoDevices.Count - 1
            If CaptureCtrl1.VideoDevices(i).FriendlyName = _Quelle Then CaptureCtrl1.VideoDevices.Selection = i
        Next
        Me.Text = Me.Text & " - " & _Quelle
        CaptureCtrl1.Preview = True
    End Sub

End Class
