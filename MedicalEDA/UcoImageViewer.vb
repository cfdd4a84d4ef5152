' Hosts one image viewer that loads a file from disk and forwards its input and paint events to a
' parent, tagged with a caller-chosen name. _CreateViewer must run first, because it builds the
' viewer and codec objects that _loadViewer and the mouse-wheel handler reuse. Both load methods
' apply the same display settings, read the file's page count, load every page and then raise
' _ImageLoadet. The wheel handler zooms around the cursor within fixed scale limits.
' Double-clicking, or pressing Return in the text box, switches the size mode between ScaleToFit
' and Fit.
Imports Leadtools.WinForms

Public Class UcoImageViewer

    ''' <summary>
    ''' Set only by _CreateViewer; it stays Nothing until then, so calling _loadViewer or scrolling
    ''' the wheel earlier throws, and those errors are caught and discarded.
    ''' </summary>
    Public _viewer As RasterImageViewer
    ' Raster code used to load/save image
    Dim _codec As Leadtools.Codecs.RasterCodecs

    ''' <summary>
    ''' Sent with every event raised here, so a parent that holds several of these controls can tell
    ''' which one raised it.
    ''' </summary>
    Public _ViewerName As String

    ' Minimum and maximum scale factor
    Const _minScaleFactor As Single = 0.009F
    Const _maxScaleFactor As Single = 11.0F

    Public Event _MouseMove(ByVal _ViewerName As String, ByVal e As MouseEventArgs)
    Public Event _MouseClick(ByVal _ViewerName As String, ByVal e As MouseEventArgs)
    Public Event _keydown(ByVal _ViewerName As String, ByVal e As KeyEventArgs)
    Public Event _doubleclick(ByVal _ViewerName As String, ByVal e As EventArgs)
    Public Event _PostImagePaint(ByVal _ViewerName As String, ByVal e As PaintEventArgs)
    Public Event _ImageLoadet(ByVal _ViewerName As String)

    Private Sub UcoImageViewer_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' Builds a new viewer, wires its events and docks it to fill this control. Any exception while
    ''' building or loading is swallowed, and then _ImageLoadet is not raised.
    ''' </summary>
    Public Sub _CreateViewer(ByVal SelectedFileName As String, ByVal _CreateViewerName As String, Optional ByVal isDEMO As Boolean = False)

        Dim pageNumber As Integer = 1
        Dim pages As Integer = 1

        Me._ViewerName = _CreateViewerName

        Try
            ' Create raster codec to load/save/convert image
            Me._codec = New Leadtools.Codecs.RasterCodecs

            Me._viewer = New RasterImageViewer()
            Me._viewer.BackColor = Color.Black
            ' The shared configuration flag picks the initial size mode; the double-click handler
            ' can toggle it later.
            If (mdlVariablen._BELLATIA_Main_Config.Viewergroessemaximieren) Then
                Me._viewer.SizeMode = Leadtools.RasterPaintSizeMode.ScaleToFit
            Else
                Me._viewer.SizeMode = Leadtools.RasterPaintSizeMode.Fit
            End If

            Me._viewer.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Center
            Me._viewer.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Center
            Me._viewer.BorderStyle = BorderStyle.FixedSingle
            Me._viewer.FrameSize = New Drawing.SizeF(1, 1)
            Me._viewer.FrameShadowSize = New Drawing.SizeF(2, 2)
            Me._viewer.BorderPadding.All = 10
            ' BackColor is assigned several times; the last assignment below leaves it black.
            Me._viewer.BackColor = Me.BackColor

            'Binding Event
            Me.Controls.Add(Me._viewer)
            Me._viewer.BringToFront()
            Me._viewer.Dock = DockStyle.Fill
            ' These handlers are also bound with Handles to this control's own events, so input
            ' over either this control or the viewer reaches them.
            AddHandler _viewer.DoubleClick, AddressOf _viewer_doubleclick
            AddHandler _viewer.KeyDown, AddressOf _viewer_keydown
            AddHandler _viewer.MouseMove, AddressOf _viewer_MouseMove
            AddHandler _viewer.MouseClick, AddressOf _viewer_MouseClick
            AddHandler _viewer.PostImagePaint, AddressOf _viewer_PostImagePaint
            AddHandler _viewer.MouseWheel, AddressOf _viewer_Mousewheel
            Me._viewer.TabStop = False
            ' Region mode with no region type is set before the load, and the viewer switches to
            ' Pan once the image is in place.
            Me._viewer.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.Region
            Me._viewer.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.None
            Me._viewer.BackColor = Color.Black
            'Erst Laden
            Dim _ImageInfo As Leadtools.Codecs.CodecsImageInfo = _codec.GetInformation(SelectedFileName, True)
            ' Used as the last page to load. For a 3-page file, pages 1 to 3 are loaded into one
            ' image.
            pages = _ImageInfo.TotalPages
            ' Keeps the source path on the viewer so handlers of the forwarded events can read it
            ' back.
            _viewer.Tag = SelectedFileName
            _viewer.Image = _codec.Load(SelectedFileName, 0, Leadtools.Codecs.CodecsLoadByteOrder.BgrOrGray, pageNumber, pages)
            _viewer.InteractiveMode = RasterViewerInteractiveMode.Pan

            ' Raised above the viewer so the overlay stays visible over the docked image.
            Me.PictureBoxDEMO.Visible = isDEMO
            Me.PictureBoxDEMO.BringToFront()

            RaiseEvent _ImageLoadet(Me._ViewerName)
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reloads a file into the viewer that already exists, with the same settings as _CreateViewer.
    ''' It adds no control and no handlers, so repeated calls do not duplicate event delivery.
    ''' </summary>
    Public Sub _loadViewer(ByVal SelectedFileName As String, ByVal _CreateViewerName As String, Optional ByVal isDEMO As Boolean = False)
        Dim pageNumber As Integer = 1
        Dim pages As Integer = 1

        Me._ViewerName = _CreateViewerName
        Try


            Me._viewer.BackColor = Color.Black
            If (mdlVariablen._BELLATIA_Main_Config.Viewergroessemaximieren) Then
                Me._viewer.SizeMode = Leadtools.RasterPaintSizeMode.ScaleToFit
            Else
                Me._viewer.SizeMode = Leadtools.RasterPaintSizeMode.Fit
            End If
            Me._viewer.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Center
            Me._viewer.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Center
            Me._viewer.BorderStyle = BorderStyle.FixedSingle
            Me._viewer.FrameSize = New Drawing.SizeF(1, 1)
            Me._viewer.FrameShadowSize = New Drawing.SizeF(2, 2)
            Me._viewer.BorderPadding.All = 10
            Me._viewer.BackColor = Me.BackColor

            Me._viewer.BringToFront()
            Me._viewer.Dock = DockStyle.Fill
            Me._viewer.TabStop = False
            Me._viewer.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.Region
            Me._viewer.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.None
            Me._viewer.BackColor = Color.Black
            'Erst Laden
            Dim _ImageInfo As Leadtools.Codecs.CodecsImageInfo = _codec.GetInformation(SelectedFileName, True)
            pages = _ImageInfo.TotalPages
            _viewer.Tag = SelectedFileName
            _viewer.Image = _codec.Load(SelectedFileName, 0, Leadtools.Codecs.CodecsLoadByteOrder.BgrOrGray, pageNumber, pages)
            _viewer.InteractiveMode = RasterViewerInteractiveMode.Pan

            Me.PictureBoxDEMO.Visible = isDEMO
            Me.PictureBoxDEMO.BringToFront()

            RaiseEvent _ImageLoadet(Me._ViewerName)
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Highlights the viewer that is marked current by giving it a coral background; every other
    ''' viewer shows black.
    ''' </summary>
    Public Sub _MakeCurrentViewer(ByVal _isCurrent As Boolean)
        If _isCurrent Then
            Me._viewer.BackColor = Color.Coral
        Else
            Me._viewer.BackColor = Color.Black
        End If
    End Sub

    Private Sub _viewer_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        RaiseEvent _MouseMove(Me._ViewerName, e)
    End Sub


    Private Sub _viewer_Mousewheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        Try
            ' Predicts the next scale so the limits can be checked before zooming. For example,
            ' 10.5 × 1.1 = 11.55 exceeds 11, so the scroll is ignored. Likewise, 0.0095 × 0.9 =
            ' 0.00855 is below 0.009.
            Dim i As Double = _viewer.ScaleFactor
            If e.Delta > 0 Then
                i *= 1.1
            Else
                i *= 0.9
            End If
            If (e.Delta > 0 AndAlso i > _maxScaleFactor) OrElse (e.Delta <= 0 AndAlso i < _minScaleFactor) Then
                Return
            End If
            Me._viewer.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.Pan
            ' Clears any selected region so that it does not remain on the image after the zoom.
            Me._viewer.Image.MakeRegionEmpty()
            If e.Delta > 0 Then
                ' The zoom factor here must match the 1.1 and 0.9 factors used in the prediction
                ' above, otherwise the limit check would test a different scale than the one
                ' applied.
                Me._viewer.ZoomAtPoint(e.Location, 1.1)
            Else
                Me._viewer.ZoomAtPoint(e.Location, 0.9)
            End If
        Catch ex As System.Exception

        End Try

    End Sub

    Private Sub _viewer_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        RaiseEvent _MouseClick(Me._ViewerName, e)
    End Sub

    Private Sub _viewer_keydown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        RaiseEvent _keydown(Me._ViewerName, e)
    End Sub

    Private Sub _viewer_doubleclick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only these two modes toggle; any other size mode is left unchanged, but the event is
        ' still raised.
        If Me._viewer.SizeMode = Leadtools.RasterPaintSizeMode.ScaleToFit Then
            Me._viewer.SizeMode = Leadtools.RasterPaintSizeMode.Fit
        ElseIf Me._viewer.SizeMode = Leadtools.RasterPaintSizeMode.Fit Then
            Me._viewer.SizeMode = Leadtools.RasterPaintSizeMode.ScaleToFit
        End If

        RaiseEvent _doubleclick(Me._ViewerName, e)
    End Sub

    Private Sub _viewer_PostImagePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        RaiseEvent _PostImagePaint(Me._ViewerName, e)
    End Sub

    ''' <summary>
    ''' Forwards every key press first. Return then acts like a double-click, which toggles the size
    ''' mode and also raises _doubleclick.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        RaiseEvent _keydown(Me._ViewerName, e)
        If e.KeyData = Keys.Return Then
            _viewer_doubleclick(sender, e)
        End If

    End Sub

End Class
