' A WinForms user control that wraps a LEADTOOLS RasterThumbnailBrowser. The control shows the
' files of a data folder through companion ".small" thumbnail files, draws every item itself, and
' imports files and Outlook attachments that are dropped onto it. _LoadImages is the one path that
' fills the browser. It can first call _CreateThumbNails to write or refresh the ".small" files,
' and then loads either the whole folder or the entries queued in BELLATIA_Imagestoload or
' BELLATIA_ImagesSelected, which _LoadImagesTrvList and the drop handlers fill beforehand.
' Selection, double-click, key and loading changes reach the host form only through the public
' events.
Imports Leadtools
Imports Leadtools.WinForms
Imports Leadtools.ImageProcessing.Color
Imports Leadtools.Codecs
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Windows.Forms
Imports Leadtools.Twain
Imports System.Drawing.Drawing2D
Imports Leadtools.Drawing
Imports Outlook = Microsoft.Office.Interop.Outlook
Public Class UcoThumbnailBrowser

    ''' <summary>
    ''' Created in _CreateBrowser, which attaches all of its handlers with AddHandler rather than
    ''' Handles.
    ''' </summary>
    Private _browser As RasterThumbnailBrowser
    ''' <summary>
    ''' Copied into e.Cancel on every LoadThumbnail event. The host sets it through
    ''' _SetcancelLoading, and _LoadImages sets it back to False before each load.
    ''' </summary>
    Private _cancelLoading As Boolean
    ''' <summary>
    ''' The path last passed to _LoadImages. Every scan wraps it in FileInfo and reads .Directory. A
    ''' path ending in a separator therefore names the folder itself, while one without a separator
    ''' names its parent folder.
    ''' </summary>
    Private _currentFolder As String

    'drop and drag
    Private _DragDropStart As Boolean = False
    Public _CommonLogger As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.ToString)


    'Raise Events
    Public Event _LoadImagesEvent()
    Public Event _LoadImageListInfoEvent()
    ''' <summary>
    ''' Raised with True when _LoadImages starts and with False from
    ''' _browser_FinishedLoadingThumbnails, so the host can show a cancel control for that span.
    ''' </summary>
    Public Event _CancelLoadVisible(ByVal _Visible As Boolean)
    Public Event _BrowserDoubleclick(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised on every selection change. Unless exactly one item is selected, the three strings are
    ''' empty and the last argument is False.
    ''' </summary>
    Public Event _BrowserItemInfo_Infos(ByVal lbl_Fileinfo_text As String, ByVal lbl_Fileinfo_tag As String, ByVal lbl_kurzinfo_text As String, ByVal PanelFileinfoVisible As Boolean)
    Public Event _Browserclick(ByVal _BrowserInhalt As String)
    Public Event _keypress(ByVal _KeyCode As String)

    'Properties
    Dim _browser_MouseMove_x As Long
    Dim _browser_MouseMove_y As Long
    Dim _myDatenpfad_bilder As String
    Dim _myDatenpfad_aktuell As String
    Dim _mySortBrowserDesc As Boolean
    ''' <summary>
    ''' The patient number passed to every picture-info lookup in this control and written into new
    ''' database rows.
    ''' </summary>
    Dim _myPatientData_PAT_NUMMER As Long
    Dim _myBehandler As String
    Dim _myBrowserInhalt As String
    Dim _myAllowSort As Boolean

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' TextBox1 gets the focus back after loading and after each selection change. Its KeyDown
        ' handler therefore forwards keystrokes made while the browser is in use.
        AddHandler TextBox1.KeyDown, AddressOf TextBox1_KeyDown
        AddHandler ContextMenuStrip1.ItemClicked, AddressOf ContextMenuStrip1_ItemClicked
        ' The browser must be built after InitializeComponent, because it is added to _pnlBrowser
        ' and takes ContextMenuStrip1, both of which the designer code creates.
        _CreateBrowser()
    End Sub

    ''' <summary>
    ''' Creates the thumbnail browser in the panel and joins its handlers.
    ''' </summary>
    Private Sub _CreateBrowser()
        _browser = New RasterThumbnailBrowser
        _pnlBrowser.Controls.Add(_browser)
        _browser.Dock = DockStyle.Fill
        _browser.AllowDrop = True
        ' OwnerDraw makes the browser call _browser_DrawItem for each visible item and
        ' _browser_PaintBackground for the free area, so those two handlers produce everything the
        ' user sees.
        _browser.ViewStyle = RasterImageListViewStyle.OwnerDraw
        ' The owner-drawn look that _browser_DrawItem and _browser_PaintBackground read.
        With _BELLATIA_ThumbNailDesign_OwnerDraw
            ._item_edge = 5
            ._item_radius = 8
            ._item_selectedShift = 4
            ._item_darkerColor = 40
            ._item_startColor = Color.White
            ._item_endColor = Color.Gainsboro
            .BackgroundstartColor = Color.White
            .BackgroundendColor = Color.LightSteelBlue
            ._Item_Shadow = True
            ._SelectetBorder = True
            ._SelectetBorder_Color = Color.SteelBlue
            ._SelectetBorder_LineWidth = 2
        End With
        _browser.ContextMenuStrip = ContextMenuStrip1
        _browser.BringToFront()
        ' LoadThumbnail and FinishedLoadingThumbnails drive _pbLoading. DragOver and DragDrop on
        ' the browser route drops to the same import as the panel underneath.
        AddHandler _browser.LoadThumbnail, AddressOf _browser_LoadThumbnail
        AddHandler _browser.FinishedLoadingThumbnails, AddressOf _browser_FinishedLoadingThumbnails
        AddHandler _browser.SelectedIndexChanged, AddressOf _browser_SelectedIndexChanged
        AddHandler _browser.DrawItem, AddressOf _browser_DrawItem
        AddHandler _browser.PaintBackground, AddressOf _browser_PaintBackground
        AddHandler _browser.DoubleClick, AddressOf _browser_DoubleClick
        AddHandler _browser.MouseUp, AddressOf _browser_MouseUp
        AddHandler _browser.MouseMove, AddressOf _browser_MouseMove
        AddHandler _browser.DragOver, AddressOf _browser_Dragover
        AddHandler _browser.DragDrop, AddressOf _browser_DragDrop
    End Sub

    ''' <summary>
    ''' The root of the picture data. Imported paths are stored relative to it, and dropped
    ''' attachments are written here for a moment before they are imported.
    ''' </summary>
    Public Property _Datenpfad_bilder() As String
        Get
            Return _myDatenpfad_bilder
        End Get
        Set(ByVal Value As String)
            _myDatenpfad_bilder = Value
        End Set
    End Property
    ''' <summary>
    ''' The folder into which _Fileimport_DragDrop_Click copies imported files and from which a drop
    ''' reloads the browser.
    ''' </summary>
    Public Property _Datenpfad_aktuell() As String
        Get
            Return _myDatenpfad_aktuell
        End Get
        Set(ByVal Value As String)
            _myDatenpfad_aktuell = Value
        End Set
    End Property
    Public Property _SortBrowserDesc() As Boolean
        Get
            Return _mySortBrowserDesc
        End Get
        Set(ByVal Value As Boolean)
            _mySortBrowserDesc = Value
        End Set
    End Property
    Public Property _PatientData_PAT_NUMMER() As Long
        Get
            Return _myPatientData_PAT_NUMMER
        End Get
        Set(ByVal Value As Long)
            _myPatientData_PAT_NUMMER = Value
        End Set
    End Property
    ''' <summary>
    ''' Written by _CreateDbDatarows into the mandant column of new rows.
    ''' </summary>
    Public Property _Behandler() As Integer
        Get
            Return _myBehandler
        End Get
        Set(ByVal Value As Integer)
            _myBehandler = Value
        End Set
    End Property
    ''' <summary>
    ''' "Selection" makes drops and reloads use the selection list instead of the folder. "DEMO"
    ''' makes _browser_DrawItem add the search picture to each item.
    ''' </summary>
    Public Property _BrowserInhalt() As String
        Get
            Return _myBrowserInhalt
        End Get
        Set(ByVal Value As String)
            _myBrowserInhalt = Value
        End Set
    End Property
    Public Property _AllowSort() As Boolean
        Get
            Return _myAllowSort
        End Get
        Set(ByVal Value As Boolean)
            _myAllowSort = Value
        End Set
    End Property

#Region "_browser"

    Private Sub _browser_LoadThumbnail(ByVal sender As Object, ByVal e As RasterThumbnailBrowserLoadThumbnailEventArgs)
        ' Index 0 marks the start of each LoadThumbnails run. For example, a Total of 12 gives a
        ' Maximum of 11, so the last index fills the bar. _LoadImages makes one Block call per
        ' file in some modes, so the bar restarts for each of those calls.
        If e.Index = 0 Then
            _pbLoading.Minimum = 0
            _pbLoading.Maximum = e.Total - 1
        End If
        _pbLoading.Value = e.Index
        ' A cancel request from _SetcancelLoading takes effect at the next thumbnail.
        e.Cancel = _cancelLoading
    End Sub
    Private Sub _browser_FinishedLoadingThumbnails(ByVal sender As Object, ByVal e As EventArgs)

        ' Hides the bar once loading ends. _LoadImages shows it again at the start of the next
        ' load.
        _pbLoading.Visible = False

        RaiseEvent _CancelLoadVisible(False)

        TextBox1.Focus()

    End Sub
    Private Sub _browser_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim selected As RasterImageListItemCollection = _browser.SelectedItems
        Dim fileName As String = ""
        Dim kurzfilename As String = ""
        Dim Str_File_Namen As String = ""
        Dim PictInfo As _PictInfo_Struct = New _PictInfo_Struct
        Dim lbl_Fileinfo_Text As String
        Dim lbl_Fileinfo_tag As String
        Dim lbl_kurzinfo_text As String
        Dim PanelFileinfoVisible As Boolean
        ' The info panel describes one file only. Zero or several selected items clear and hide
        ' it.
        If selected.Count = 1 Then
            Dim item As RasterImageListItem = selected(selected.Count - 1)

            ' The selected file's full path is published in the shared configuration for code
            ' outside this control.
            _BELLATIA_Main_Config._currentFileName = item.FileName

            fileName = item.FileName

            kurzfilename = ""
            Dim fi As New FileInfo(fileName)
            Str_File_Namen = ""

            kurzfilename = filenamefromfilepath(fileName)

            Str_File_Namen = ThumNailExtentfernen(kurzfilename)

            lbl_Fileinfo_Text = "Filename: " & ThumNailExtentfernen(kurzfilename) & "  Erstellt am: " & fi.LastWriteTime
            lbl_Fileinfo_tag = fileName

            ' The lookup key is filenamefromfilepath applied to ThumNailExtentfernen of the item
            ' path. _browser_DrawItem and _CreateDbDatarows use the same key, so all three read
            ' the same picture record.
            Call _pic_infos_lesen_Result(filenamefromfilepath(ThumNailExtentfernen(item.FileName)), "", PictInfo, _myPatientData_PAT_NUMMER)

            lbl_kurzinfo_text = PictInfo.kurzinfo
            PanelFileinfoVisible = True

        Else
            PanelFileinfoVisible = False
            lbl_Fileinfo_Text = ""
            lbl_Fileinfo_tag = ""
            lbl_kurzinfo_text = ""
        End If
        RaiseEvent _BrowserItemInfo_Infos(lbl_Fileinfo_Text, lbl_Fileinfo_tag, lbl_kurzinfo_text, PanelFileinfoVisible)

        ' Gives the focus back to TextBox1 so that key presses keep reaching the _keypress event
        ' after a click in the browser.
        TextBox1.Focus()
    End Sub
    Private Sub _browser_DrawItem(ByVal sender As Object, ByVal e As RasterImageListDrawItemEventArgs)

        Dim item As RasterImageListItem = e.Item
        Dim myImageList As RasterImageList = item.ImageList

        Dim gfx As Graphics = e.Graphics
        ' The whole cell of this item. Everything below is laid out inside it.
        Dim itemBounds As Rectangle = myImageList.GetItemRectangle(item)
        Dim shadowBounds As Rectangle
        Dim bounds_textRectangle As Rectangle
        Dim PictInfo As _PictInfo_Struct = New _PictInfo_Struct
        Dim tmpBrush As Brush

        'We will use the IsRotated property to avoid a problem with dicom images 
        Dim tmpInfo As New CodecsImageInfo

        Try
            ' Reads only the first page's information. Any failure is ignored, and the fresh
            ' CodecsImageInfo created above is used instead.
            tmpInfo = _browser.Codecs.GetInformation(e.Item.FileName, True, 1)
        Catch
        End Try

        ' An empty rectangle means the item has no cell to draw into, so nothing is painted.
        If itemBounds.IsEmpty Then
            Return
        End If

        Dim item_edge As Integer = _BELLATIA_ThumbNailDesign_OwnerDraw._item_edge
        Dim item_radius As Single = _BELLATIA_ThumbNailDesign_OwnerDraw._item_radius
        Dim item_selectedShift As Integer = _BELLATIA_ThumbNailDesign_OwnerDraw._item_selectedShift
        Dim item_darkerColor As Integer = _BELLATIA_ThumbNailDesign_OwnerDraw._item_darkerColor

        Dim _SelectetBorder_Pen As Pen = New Pen(_BELLATIA_ThumbNailDesign_OwnerDraw._SelectetBorder_Color, _BELLATIA_ThumbNailDesign_OwnerDraw._SelectetBorder_LineWidth)


        ' While the DEMO folder is open, untagged items are tagged "_DEMO" on their first paint.
        ' Later paints see the tag and keep it.
        If (_BELLATIA_Main_Config.Aktueller_Ordner = "DEMO") And (item.Tag = "") Then
            item.Tag = "_DEMO"
        End If

        ' The shadow is the cell shrunk by item_edge on every side. For example, a 100x120 cell
        ' with an edge of 5 gives (5,5)-(95,115). A selected item is moved by 4 to (9,9) and
        ' shrinks to 88x108.
        shadowBounds = Rectangle.FromLTRB(itemBounds.Left + item_edge, itemBounds.Top + item_edge, itemBounds.Right - item_edge, itemBounds.Bottom - item_edge)
        If item.Selected Then
            ' If the item is selected, we add both an offset
            ' and an increase the rectangle size in the
            ' final horizontal and vertical bounds
            shadowBounds.Offset(item_selectedShift, item_selectedShift)
            shadowBounds.Width -= item_selectedShift \ 2
            shadowBounds.Height -= item_selectedShift \ 2
        End If

        ' Draw the item shadow
        Dim pth As GraphicsPath = _CreateRoundRectanglePath(shadowBounds, item_radius)
        tmpBrush = New SolidBrush(Color.FromArgb(128, 0, 0, 0))
        ' A half-transparent black fill, drawn only when _Item_Shadow is set. The brush and the
        ' path are disposed in either case.
        If _BELLATIA_ThumbNailDesign_OwnerDraw._Item_Shadow Then gfx.FillPath(tmpBrush, pth)
        tmpBrush.Dispose()
        pth.Dispose()

        ' Get the actual item bounds
        bounds_textRectangle = Rectangle.FromLTRB(itemBounds.Left, itemBounds.Top, itemBounds.Right - item_edge - item_selectedShift, itemBounds.Bottom - item_edge - item_selectedShift)
        If item.Selected Then bounds_textRectangle.Offset(item_selectedShift, item_selectedShift)

        ' Draw the actual item
        pth = _CreateRoundRectanglePath(bounds_textRectangle, item_radius)
        Dim c1 As Color = _BELLATIA_ThumbNailDesign_OwnerDraw._item_startColor
        Dim c2 As Color = _BELLATIA_ThumbNailDesign_OwnerDraw._item_endColor
        ' Items tagged "_PATIENT" get a flat RosyBrown face instead of the design gradient.
        If (item.Tag = "_PATIENT") Then
            c1 = Color.RosyBrown
            c2 = Color.RosyBrown
        End If

        If item.Selected Then
            ' Selection darkens each channel by item_darkerColor. White becomes 215,215,215 with
            ' the value 40, and RosyBrown becomes 148,103,103. FromArgb needs results from 0 to
            ' 255, so every channel of both colours must be at least item_darkerColor.
            c1 = Color.FromArgb(c1.R - item_darkerColor, c1.G - item_darkerColor, c1.B - item_darkerColor)
            c2 = Color.FromArgb(c2.R - item_darkerColor, c2.G - item_darkerColor, c2.B - item_darkerColor)
        End If
        tmpBrush = New LinearGradientBrush(bounds_textRectangle, c1, c2, LinearGradientMode.Vertical)
        gfx.FillPath(tmpBrush, pth)
        tmpBrush.Dispose()
        pth.Dispose()

        ' If selected, draw the rectangle edges
        If item.Selected Then
            If _BELLATIA_ThumbNailDesign_OwnerDraw._SelectetBorder Then
                ' Growing the rectangle by 1 and drawing Width-1 by Height-1 puts the border line
                ' just around the face.
                bounds_textRectangle.Inflate(1, 1)
                gfx.DrawRectangle(_SelectetBorder_Pen, bounds_textRectangle.Left, bounds_textRectangle.Top, bounds_textRectangle.Width - 1, bounds_textRectangle.Height - 1)
            End If

        End If
        _SelectetBorder_Pen.Dispose()

        ' Add some info below the image
        If myImageList.ShowItemText Then
            Dim selectionStyle As FontStyle = FontStyle.Regular
            If item.Selected Then selectionStyle = selectionStyle Or FontStyle.Italic
            Dim fExtended As Font = New Font(_browser.Font.FontFamily, _browser.Font.Size, selectionStyle)
            ' One text line plus a margin of 4 pixels. This height is the strip taken from the
            ' bottom of the face for the info row.
            Dim _lineHeight As Integer = gfx.MeasureString("WWW", fExtended).Height + 4
            Dim r As Rectangle = Rectangle.FromLTRB(bounds_textRectangle.Left, bounds_textRectangle.Bottom - _lineHeight, bounds_textRectangle.Right, bounds_textRectangle.Bottom)
            If Not r.IsEmpty Then
                Dim textFormat As StringFormat = New StringFormat()
                textFormat.Alignment = StringAlignment.Far
                textFormat.LineAlignment = StringAlignment.Center
                ' The date is drawn right-aligned on one line, and a text too long for the strip
                ' is shortened with an ellipsis.
                textFormat.Trimming = StringTrimming.EllipsisPath
                textFormat.FormatFlags = StringFormatFlags.NoWrap
                Dim layoutRectangle As RectangleF = New RectangleF(r.Left, r.Top, r.Width, r.Height)
                ' The info icon is a square of r.Height/1.3 placed 5 pixels from the left, so a
                ' strip 20 high gives a square of about 15.4. The group text starts right after it
                ' and uses half the strip width minus the icon.
                Dim layoutRectangle_pic_gruppe_in_Datestring As RectangleF = New RectangleF(r.Left + 5, r.Top, r.Height / 1.3, r.Height / 1.3)
                Dim layoutRectangle_pic_gruppe As RectangleF = New RectangleF(layoutRectangle_pic_gruppe_in_Datestring.Left + layoutRectangle_pic_gruppe_in_Datestring.Width, layoutRectangle_pic_gruppe_in_Datestring.Top, r.Width / 2 - layoutRectangle_pic_gruppe_in_Datestring.Width, r.Height)

                Dim fi As New FileInfo(item.FileName)
                ' Items tagged "_BLANK" show no date. All other items show the date part of the
                ' file's LastWriteTime.
                If item.Tag = "_BLANK" Then
                    gfx.DrawString("", fExtended, Brushes.Black, layoutRectangle, textFormat)
                    fi = Nothing
                Else
                    gfx.DrawString(Format(fi.LastWriteTime.Date.ToString, "Short Date"), fExtended, Brushes.Black, layoutRectangle, textFormat)
                    fi = Nothing
                End If


                Dim Picturegruppe As String = ""
                Call _pic_infos_lesen_Result(filenamefromfilepath(ThumNailExtentfernen(item.FileName)), "", PictInfo, _myPatientData_PAT_NUMMER)

                Picturegruppe = PictInfo.gruppe
                textFormat.Alignment = StringAlignment.Near
                textFormat.Trimming = StringTrimming.EllipsisCharacter
                gfx.DrawString(Picturegruppe, fExtended, Brushes.Blue, layoutRectangle_pic_gruppe, textFormat)

                textFormat.Dispose()

                Dim Picturetext As String = PictInfo.kurzinfo
                ' The short info wins over the long text. The icon appears when either of them is
                ' non-empty.
                If Picturetext.Length = 0 Then Picturetext = PictInfo.texte
                If Picturetext.Length <> 0 Then
                    ' the item has a text: show the info icon in the info area
                    gfx.DrawImage(V_ImageList1.Images("about_32.png"), layoutRectangle_pic_gruppe_in_Datestring)
                End If

                ' Removes the info strip from the face, so the picture below is centred only in
                ' what is left.
                bounds_textRectangle.Height -= r.Height

            End If

            fExtended.Dispose()
        End If

        If Not bounds_textRectangle.IsEmpty Then
            ' Figure out the image to display
            Dim selectedPage As Integer = -1
            ' A multipage image may be showing another page than this item. The item's page is set
            ' with events disabled so that the change causes no repaint, and the Finally block
            ' puts the old page back.
            If item.Image.Page <> item.Page Then
                selectedPage = item.Image.Page
                item.Image.DisableEvents()
                item.Image.Page = item.Page
            End If

            Try
                Dim itemImageSize As System.Drawing.Size = myImageList.ItemImageSize
                ' Centres a box of ItemImageSize in the face. For example, a face 91 wide and an
                ' image size of 80 give a left offset of (91-80)\2 = 5.
                Dim imageBounds As Rectangle = New Rectangle((bounds_textRectangle.Left + ((bounds_textRectangle.Width - itemImageSize.Width) \ 2)), (bounds_textRectangle.Top + ((bounds_textRectangle.Height - itemImageSize.Height) \ 2)), itemImageSize.Width, itemImageSize.Height)

                ' For rotated images, width and height are passed swapped, so the aspect ratio
                ' matches the picture as it is shown.
                If tmpInfo.IsRotated Then
                    imageBounds = RasterImageList.GetFixedAspectRatioImageRectangle(item.Image.ImageHeight, item.Image.ImageWidth, imageBounds)
                Else
                    imageBounds = RasterImageList.GetFixedAspectRatioImageRectangle(item.Image.ImageWidth, item.Image.ImageHeight, imageBounds)
                End If

                Dim properties As RasterPaintProperties = myImageList.PaintProperties

                ' Transparent images are painted with the GDI+ engine, and all other images with
                ' the list's own paint properties.
                If item.Image.Transparent Then
                    properties.PaintEngine = RasterPaintEngine.GdiPlus
                End If
                RasterImagePainter.Paint(item.Image, gfx, LeadtoolsFunctions.Functions.Converters.ConvertRect(imageBounds), properties)

                ' Draws a one-pixel black frame just outside the picture.
                imageBounds.Inflate(1, 1)
                gfx.DrawRectangle(Pens.Black, imageBounds.Left, imageBounds.Top, imageBounds.Width - 1, imageBounds.Height - 1)


                'Picture_linke_Seite_Suchen
                If _BrowserInhalt = "DEMO" Then
                    Dim lineheigth As Integer = gfx.MeasureString("WWW", Me.Font).Height + 4
                    Dim r As Rectangle = Rectangle.FromLTRB(bounds_textRectangle.Right - lineheigth - 1, bounds_textRectangle.Top + 10, bounds_textRectangle.Right - 1, bounds_textRectangle.Top + 10 + lineheigth)
                    Dim layoutRectangle As RectangleF = New RectangleF(r.Left, r.Top, r.Width, r.Height)
                    gfx.DrawImage(PictureBox_Suche.Image, layoutRectangle)
                End If


            Finally
                ' Runs even when painting fails, so the image is never left on the item's page
                ' with its events disabled.
                If selectedPage <> -1 Then
                    item.Image.Page = selectedPage
                    item.Image.EnableEvents()
                End If
            End Try
        End If

    End Sub
    Private Sub _browser_PaintBackground(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' Paints only in OwnerDraw, and then the gradient covers the whole client area behind the
        ' items.
        If _browser.ViewStyle = RasterImageListViewStyle.OwnerDraw Then

            Dim bgBrush As LinearGradientBrush = New LinearGradientBrush(_browser.ClientRectangle, _BELLATIA_ThumbNailDesign_OwnerDraw.BackgroundstartColor, _BELLATIA_ThumbNailDesign_OwnerDraw.BackgroundendColor, LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(bgBrush, _browser.ClientRectangle)
            bgBrush.Dispose()
        End If
    End Sub

    Private Sub _browser_WatcherChanged(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs)

    End Sub

    Private Sub _browser_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ' The host hears of the double-click before the viewer opens.
        RaiseEvent _BrowserDoubleclick(sender, e)
        _OpenSelectedItems()
    End Sub

    ''' <summary>
    ''' Opens the selection: pictures in the image viewer (which takes its files from
    ''' BELLATIA_SelFileListBox, "UNSELECT" for the items not selected), a video in the video viewer
    ''' or the external player, any other file with its own program.
    ''' </summary>
    Private Sub _OpenSelectedItems()
        Dim selected As RasterImageListItemCollection = _browser.SelectedItems
        If selected.Count = 0 Then Exit Sub
        ' Only the first selected item's extension picks the viewer, so a mixed selection opens as
        ' that file's type.
        Select Case UCase(_find_ext(selected(0).FileName))
            Case "AVI", "MPG", "MP4", "DVI", "MSV"
                If _BELLATIA_Main_Config.Videoexternerplayer = True Then
                    ' The external player is started on the path returned by ThumNailExtentfernen,
                    ' the same call used on item paths for every file handed outside the browser.
                    Process.Start(ThumNailExtentfernen(selected(0).FileName))
                Else
                    Dim frm_Viwer As New frm_VideoViewer
                    frm_Viwer._createImageViewer(selected, _browser.Items, Nothing)
                    frm_Viwer.Show()
                End If
            Case "JPG", "TIF", "IMG", "PNG", "JPEG", "TIFF", "BMP"
                ' The list gets one entry per browser item, in browser order, so an entry's
                ' position matches the item's index in _browser.Items.
                BELLATIA_SelFileListBox.Items.Clear()
                For Each item As RasterImageListItem In _browser.Items
                    BELLATIA_SelFileListBox.Items.Add(If(item.Selected, item.FileName, "UNSELECT"))
                Next
                Dim frm_Viwer As New frm_ImageViewer
                frm_Viwer._createImageViewer(selected, _browser.Items, Nothing)
                frm_Viwer.Show()
            Case Else
                ' Any other type is opened with the program that Windows associates with it.
                Process.Start(ThumNailExtentfernen(selected(0).FileName))
        End Select
    End Sub

#Region " OLE / drag & drop "

    Private Sub _browser_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    End Sub

    ''' <summary>
    ''' Dragging the selected pictures hands them on as a list of their files (to a tab button, the
    ''' selection list or another program). _browser_MouseMove_x/_y hold where the button went down.
    ''' </summary>
    Private Sub _browser_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Without the left button, the position is only recorded, so it holds the point where the
        ' next press starts.
        If e.Button <> MouseButtons.Left Then
            _browser_MouseMove_x = e.X
            _browser_MouseMove_y = e.Y
            Exit Sub
        End If
        ' The drag starts only after the pointer leaves the system drag rectangle on either axis.
        ' With a DragSize of 4x4, a move of 3 pixels in both directions still counts as a click.
        If Math.Abs(e.X - _browser_MouseMove_x) < SystemInformation.DragSize.Width And Math.Abs(e.Y - _browser_MouseMove_y) < SystemInformation.DragSize.Height Then Exit Sub
        If _browser.SelectedItems.Count = 0 Then Exit Sub
        Dim files As New List(Of String)
        For Each item As RasterImageListItem In _browser.SelectedItems
            ' The drag carries one path per selected item, each passed through
            ' ThumNailExtentfernen, the same call used on item paths before opening them
            ' externally.
            files.Add(ThumNailExtentfernen(item.FileName))
        Next
        Dim d As New DataObject(DataFormats.FileDrop, files.ToArray)
        _DragDropStart = True
        ' DoDragDrop blocks until the drop is finished, so _DragDropStart stays True for the whole
        ' drag and is cleared even when the drop is refused.
        _browser.DoDragDrop(d, DragDropEffects.Copy)
        _DragDropStart = False
    End Sub

    ''' <summary>
    ''' The browser accepts file drop lists and Outlook items. The panel's handler imports what is
    ''' dropped, unless the drag started in this browser (_DragDropStart).
    ''' </summary>
    Private Sub _browser_Dragover(ByVal sender As Object, ByVal e As DragEventArgs)
        ' A DataObject with a file drop list or an "Object Descriptor" format is accepted as Copy.
        ' Any other data keeps its current effect.
        Dim data As DataObject = TryCast(e.Data, DataObject)
        If data IsNot Nothing AndAlso data.ContainsFileDropList Then
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent("Object Descriptor") Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub _browser_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
        ' Items dragged out of this browser and dropped back onto it are not imported again.
        If _DragDropStart Then Exit Sub
        _pnlBrowser_DragDrop(sender, e)
    End Sub

#End Region

#End Region

#Region " Internal helpers "

    ''' <summary>
    ''' Builds a closed rounded rectangle clockwise from the top edge, with each corner an arc in a
    ''' square of side 2*radius. For a 100x80 rectangle and a radius of 8, the top line runs from
    ''' x+8 to x+84, followed by a 90-degree arc starting at 270 degrees. The width and height must
    ''' be at least 2*radius for every segment to run forward.
    ''' </summary>
    Private Shared Function _CreateRoundRectanglePath(ByVal rc As Rectangle, ByVal radius As Single) As GraphicsPath
        Dim pth As GraphicsPath = New GraphicsPath()
        Dim x As Single = rc.Left
        Dim y As Single = rc.Top
        Dim w As Single = rc.Width
        Dim h As Single = rc.Height
        Dim d As Single = (radius * 2)

        ' Top Line + TopRight Corner
        pth.AddLine((x + radius), y, ((x + w) _
            - d), y)
        pth.AddArc(((x + w) _
                        - d), y, d, d, 270, 90)

        ' Right Line + BottomRight Corner
        pth.AddLine((x + w), (y + radius), 
        (x + w), ((y + h) _
            - d))
        pth.AddArc(((x + w) _
                        - d), ((y + h) _
                        - d), d, d, 0, 90)

        ' Bottom Line + BottomLeft Corner
        pth.AddLine(((x + w) _
                        - d), (y + h), (x + radius), (y + h))
        pth.AddArc(x, ((y + h) _
                        - d), d, d, 90, 90)

        ' Left Line + TopLeft Corner
        pth.AddLine(x, ((y + h) _
                        - d), x, (y + radius))
        pth.AddArc(x, y, d, d, 180, 90)
        ' Closes the figure so that FillPath fills the whole outline.
        pth.CloseFigure()

        Return pth
    End Function

#End Region

#Region " Methoden  "


    ''' <summary>
    ''' Art picks the source, CreateThumbNails refreshes the ".small" files first, and
    ''' SortBrowserDesc applies only when Art is "". Loading errors are shown and logged, and the
    ''' two events are still raised afterwards.
    ''' </summary>
    Public Sub _LoadImages(ByVal imageDirectory As String, ByVal Art As String, ByVal CreateThumbNails As Boolean, ByVal LoadImageListInfoEvent As Boolean, ByVal SortBrowserDesc As Boolean)
        Try
            Dim DateienTag As New ListBox
            ' A running load is cancelled, and the method waits for it in steps of 100 ms.
            ' DoEvents keeps messages flowing so the browser can finish; without the wait, the new
            ' items would mix with the old load.
            If _browser.IsLoadingThumbnails Then
                _browser.CancelLoadingThumbnails()

                While _browser.IsLoadingThumbnails
                    System.Windows.Forms.Application.DoEvents()
                    Thread.Sleep(100)
                End While
            End If

            ' The list is cleared in every mode, so each call shows only what it loads itself.
            _browser.Items().Clear()

            _currentFolder = imageDirectory


            _pbLoading.Visible = True

            RaiseEvent _CancelLoadVisible(True)


            ' Thumbnails are written before the browser loads, because the folder modes list only
            ' ".small" files.
            If CreateThumbNails Then _CreateThumbNails(_currentFolder)

            ' Reset after the thumbnail pass, so a cancel made during an earlier load does not
            ' stop this one.
            _cancelLoading = False

            If Art = "" Then
                If SortBrowserDesc Then
                    'Absteigend (Datum):
                    DateienTag.Items.Clear()

                    ' The names go into a hidden ListBox only so that its Sorted property can
                    ' order them.
                    Dim fidir As New System.IO.FileInfo(_currentFolder)
                    For Each fi As System.IO.FileInfo In fidir.Directory.GetFiles
                        If fi.Extension = ".small" Then
                            DateienTag.Items.Add(fi.Name)
                        End If
                    Next

                    DateienTag.Sorted = True
                    DateienTag.SelectionMode = SelectionMode.One

                    ' Walks the sorted names from the last to the first and loads each name as its
                    ' own pattern. For example, a.small, b.small and c.small load in the order c,
                    ' b, a.
                    For Temp As Integer = 1 To DateienTag.Items.Count
                        DateienTag.SetSelected(DateienTag.Items.Count - Temp, True)
                        _browser.LoadThumbnails(_currentFolder, DateienTag.SelectedItem, RasterThumbnailBrowserLoadFlags.Block)
                    Next
                Else
                    ' One call with a wildcard loads all ".small" files of the folder in the
                    ' browser's own order.
                    _browser.LoadThumbnails(_currentFolder, "*.small", RasterThumbnailBrowserLoadFlags.None)
                End If
            Else
                ' Art selects the source. "" loads the folder's .small files, the two list modes
                ' load the BELLATIA_Imagestoload queue, "Selection" loads the BELLATIA_ImagesSelected
                ' list, and anything else loads the files themselves.
                If Art = "_LoadImagesDate" Or Art = "_LoadImagesGroup" Then
                    ' Each queue entry is a folder and a pattern. Block makes every call finish
                    ' before the next one starts, so entries appear in queue order.
                    For i As Integer = 0 To BELLATIA_Imagestoload_count - 1
                        _browser.LoadThumbnails(BELLATIA_Imagestoload(i).loadpath, BELLATIA_Imagestoload(i).loadpattern, RasterThumbnailBrowserLoadFlags.Block)
                    Next
                ElseIf Art = "Selection" Then
                    For i As Integer = 0 To BELLATIA_ImagesSelected_count - 1
                        _browser.LoadThumbnails(BELLATIA_ImagesSelected(i).loadpath, BELLATIA_ImagesSelected(i).loadpattern, RasterThumbnailBrowserLoadFlags.Block)
                    Next
                Else

                    Dim video As String = System.Windows.Forms.Application.StartupPath & "\video.jpg"

                    'für Avi's einmal durchgehen und die kleinen Thumbnails löschen!
                    Dim fidir As New System.IO.FileInfo(_currentFolder)
                    Dim fileEntry As System.IO.FileInfo
                    ' This mode shows the files themselves, so the folder's ".small" files are
                    ' deleted first.
                    For Each fileEntry In fidir.Directory.GetFiles("*.small")
                        fileEntry.Delete()
                    Next fileEntry

                    fileEntry = Nothing

                    ' Each file matching "*.avi*" gets the video.jpg picture from the program
                    ' folder, while its FileName keeps the real path for opening.
                    For Each fileEntry In fidir.Directory.GetFiles("*.avi*")

                        Dim item As New RasterImageListItem
                        item.Image = _browser.Codecs.Load(video, 0, CodecsLoadByteOrder.BgrOrGray, 1, 1)

                        item.FileName = fileEntry.FullName
                        _browser.Items.Add(item)

                        item = Nothing
                    Next

                    ' JPG, TIF, BMP and IMG files are decoded directly, first page only, without
                    ' thumbnail files.
                    For Each fileEntry In fidir.Directory.GetFiles
                        Dim extension As String = fileEntry.Extension.ToUpper()
                        If (extension = ".JPG") OrElse (extension = ".TIF") OrElse (extension = ".BMP") OrElse (extension = ".IMG") Then
                            Dim item As New RasterImageListItem
                            item.Image = _browser.Codecs.Load(fileEntry.FullName, 0, CodecsLoadByteOrder.BgrOrGray, 1, 1)

                            item.FileName = fileEntry.FullName
                            _browser.Items.Add(item)

                            item = Nothing
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            ' The error is shown and logged, and control still reaches the events below.
            MsgBox(ex.Message)
            _CommonLogger.Debug(ex.Message, ex)
        Finally

        End Try

        RaiseEvent _LoadImagesEvent()
        If LoadImageListInfoEvent Then RaiseEvent _LoadImageListInfoEvent()
    End Sub


    ''' <summary>
    ''' Turns the checked tree nodes into load-queue entries for Datenpfad_aktuell and then reloads.
    ''' Every node that is not the "all files" node must have a Parent, because its Parent's text
    ''' decides whether it is a group node.
    ''' </summary>
    Public Sub _LoadImagesTrvList(ByVal xtreview As List(Of TreeNode), ByVal Datenpfad_aktuell As String, ByVal SortBrowserDesc As Boolean)


        Dim lbl_tmp As String = ""

        Dim lbl_grupp As String = ""
        Dim ImagesinGrouptoLoad As Boolean = False
        Dim dt As New DataTable
        Dim finden_gefunden As Boolean = False
        ' The two localized captions: lbl_tmp is the parent caption of group nodes, and lbl_grupp
        ' is the caption of the node that means all files.
        Sprache_lesen("EDAVMain_FileListeGruppe")
        lbl_tmp = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_FileListeAlle")
        lbl_grupp = _BELLATIA_Sprache.Text
        ' The queue is reset here and filled by the loop below. BELLATIA_Imagestoload must have room
        ' for every match.
        BELLATIA_Imagestoload_count = 0
        Dim DirFileImageFound As System.IO.FileInfo
        ' As in _LoadImages, .Directory of this FileInfo is the folder that is scanned.
        DirFileImageFound = New System.IO.FileInfo(Datenpfad_aktuell)


        For Each Trvknoten As TreeNode In xtreview
            ' The "all files" node wins. The loop stops, the entries queued so far are not used,
            ' and the whole folder is loaded at the end.
            If Trvknoten.Text = lbl_grupp Then
                ImagesinGrouptoLoad = True
                Exit For

            ElseIf Trvknoten.Parent.Text = lbl_tmp Then

                ' A group node with text: _pic_infos_lesen_GRUPPE fills dt with that group's rows,
                ' and each folder file whose name equals a Filenamen value is queued.
                If Len(Trvknoten.Text) <> 0 Then


                    Call _pic_infos_lesen_GRUPPE(Trvknoten.Text, dt)


                    For Each fileEntry As System.IO.FileInfo In DirFileImageFound.Directory.GetFiles

                        finden_gefunden = False


                        For Each r As DataRow In dt.Rows
                            Dim istmp As String = ""

                            istmp = r("Filenamen").ToString
                            If istmp = fileEntry.Name Then
                                finden_gefunden = True
                            End If

                        Next

                        If finden_gefunden = True Then
                            BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpath = Datenpfad_aktuell
                            ' The queue holds the thumbnail name, for example "x.jpg" becomes
                            ' "x.jpg.small", because the browser loads ".small" files.
                            BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpattern = fileEntry.Name & ".small"
                            BELLATIA_Imagestoload_count = BELLATIA_Imagestoload_count + 1
                        End If


                    Next

                End If
            Else
                For Each fileEntry As System.IO.FileInfo In DirFileImageFound.Directory.GetFiles

                    ' Any other node is taken as a date in short-date form. A ".small" file
                    ' matches when its LastWriteTime date gives the same text, which works because
                    ' _CreateThumbNails copies the source file's times onto its thumbnail.
                    If Trvknoten.Text = Format(fileEntry.LastWriteTime.Date, "Short Date") Then
                        If UCase(fileEntry.Extension) = UCase(".small") Then
                            BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpath = Datenpfad_aktuell
                            BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpattern = fileEntry.Name
                            BELLATIA_Imagestoload_count = BELLATIA_Imagestoload_count + 1
                        End If
                    End If
                Next


            End If

        Next


        ' Either the full folder is loaded with fresh thumbnails, or only the queued entries are
        ' loaded without writing thumbnails.
        If ImagesinGrouptoLoad Then
            _LoadImages(Datenpfad_aktuell, "", True, False, SortBrowserDesc)
        Else

            _LoadImages(Datenpfad_aktuell, "_LoadImagesDate", False, False, SortBrowserDesc)



        End If


    End Sub

    Private Sub _CreateThumbNails(ByVal _Folder As String)

        If IsNothing(_Folder) Then Return
        Dim idx As Integer = 0
        Dim cur As Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim ThmbnailPresent As Integer = 0
        Dim Str2Filename As String = ""

        Dim per As Double = 0.0
        Dim thumnailimage As Integer = 0

        Dim _thumb As System.Drawing.Image = Nothing

        Dim tmpInfo As CodecsThumbnailOptions = CodecsThumbnailOptions.Default

        Dim myLeadImage As RasterImage = Nothing


        Dim _myfidir As New System.IO.FileInfo(_Folder)

        For Each fi As System.IO.FileInfo In _myfidir.Directory.GetFiles

            idx += 1
            Try

                ' Thumbnail files themselves are never given thumbnails.
                If fi.Extension = ".small" = False Then
                    Str2Filename = ""
                    Dim inf As System.IO.FileInfo = Nothing


                    Str2Filename = fi.FullName & ".small"


                    ' These types jump straight to Continue_CreateThumbNails, which stamps the
                    ' source file's times on the copied picture.
                    Select Case fi.Extension.ToUpper
                        Case ".DOC", ".DOCX", ".RTF"
                            Dim fi_DOC As New System.IO.FileInfo(System.Windows.Forms.Application.StartupPath & "\doc.jpg")
                            fi_DOC.CopyTo(Str2Filename, True)
                            inf = New FileInfo(Str2Filename)
                            GoTo Continue_CreateThumbNails
                        Case ".XLS", ".XLSX"
                            Dim fi_xls As New System.IO.FileInfo(System.Windows.Forms.Application.StartupPath & "\xls.jpg")
                            fi_xls.CopyTo(Str2Filename, True)
                            inf = New FileInfo(Str2Filename)
                            GoTo Continue_CreateThumbNails
                        Case ".PPT", ".PPS"
                            Dim fi_ppt As New System.IO.FileInfo(System.Windows.Forms.Application.StartupPath & "\ppt.jpg")
                            fi_ppt.CopyTo(Str2Filename, True)
                            inf = New FileInfo(Str2Filename)
                            GoTo Continue_CreateThumbNails
                        Case ".PDF"
                            Dim fi_pdf As New System.IO.FileInfo(System.Windows.Forms.Application.StartupPath & "\pdf.jpg")
                            fi_pdf.CopyTo(Str2Filename, True)
                            inf = New FileInfo(Str2Filename)
                            GoTo Continue_CreateThumbNails
                        Case ".AVI", ".MPG", ".MP4", ".DVI", ".MSV"
                            Dim fi_avi As New System.IO.FileInfo(System.Windows.Forms.Application.StartupPath & "\video.jpg")
                            fi_avi.CopyTo(Str2Filename, True)
                            inf = New FileInfo(Str2Filename)
                            GoTo Continue_CreateThumbNails

                        Case ".DB"
                            GoTo Skip_CreateThumbNails
                        ' This empty Case sends the four picture types on to the code below the
                        ' Select, which builds a real thumbnail.
                        Case ".JPG", ".TIF", ".BMP", ".IMG"
                        Case Else
                            Dim fi_else As New System.IO.FileInfo(System.Windows.Forms.Application.StartupPath & "\blank.jpg")
                            fi_else.CopyTo(Str2Filename, True)
                            inf = New FileInfo(Str2Filename)
                            GoTo Continue_CreateThumbNails
                    End Select

                    ThmbnailPresent = 0
                    inf = New FileInfo(Str2Filename)


                    ' A thumbnail whose LastWriteTime equals the source's is treated as current
                    ' and is left alone. That equality holds because Continue_CreateThumbNails
                    ' copies the source time onto the thumbnail.
                    If (inf.Exists) And (DateTime.Compare(inf.LastWriteTime, fi.LastWriteTime) = 0) Then

                        GoTo Skip_CreateThumbNails
                    End If

                    per = 0.0

                    Try
                        tmpInfo.Height = 100
                        tmpInfo.Width = 150
                        tmpInfo.BitsPerPixel = 24
                        tmpInfo.Resample = True
                        thumnailimage = 1

                        ' A first full load only provides the picture size for the thumbnail box.
                        myLeadImage = _browser.Codecs.Load(fi.FullName, tmpInfo.BitsPerPixel, CodecsLoadByteOrder.Rgb, 1, 1)
                        ' Wide pictures keep a width of 150 and narrow ones a height of 100. For
                        ' example, 3000x1000 has a ratio of 3, so the height becomes 1000*150/3000
                        ' = 50. A 1000x1000 picture has a ratio of 1, so the width becomes
                        ' 1000*100/1000 = 100.
                        If (CDbl(myLeadImage.ImageWidth) / CDbl(myLeadImage.Height) > 1.5) Then
                            tmpInfo.Width = 150
                            tmpInfo.Height = 100
                            tmpInfo.Height = CInt(myLeadImage.Height * (CDbl(tmpInfo.Width) / CDbl(myLeadImage.ImageWidth)))
                        Else
                            tmpInfo.Width = 150
                            tmpInfo.Height = 100
                            tmpInfo.Width = CInt(myLeadImage.Width * (CDbl(tmpInfo.Height) / CDbl(myLeadImage.ImageHeight)))
                        End If

                        myLeadImage.Dispose()
                        myLeadImage = Nothing
                        ' The second load asks the codec for the computed size directly.
                        myLeadImage = _browser.Codecs.Load(fi.FullName, tmpInfo.Width, tmpInfo.Height, tmpInfo.BitsPerPixel, RasterSizeFlags.None, CodecsLoadByteOrder.Rgb, 1, 1)

                    Catch ex As Exception
                        ' When the LEADTOOLS load fails, GDI+ scales the longer side to 100. For
                        ' example, 400x200 gives a factor of 0.25 and a 100x50 thumbnail. If GDI+
                        ' cannot read the file either, the outer Catch reports it.
                        _CommonLogger.Debug(ex.Message, ex)
                        thumnailimage = 2
                        Dim bm As Bitmap = Nothing
                        bm = New Bitmap(fi.FullName)
                        If bm.Width > bm.Height Then
                            per = 100 / bm.Width
                        Else
                            per = 100 / bm.Height
                        End If

                        _thumb = bm.GetThumbnailImage(CInt(bm.Width * per), CInt(bm.Height * per), Nothing, New IntPtr)
                        bm.Dispose()

                    End Try

                    Dim gr As Graphics = Nothing

                    Try

                        ' thumnailimage records which path produced the picture, and the matching
                        ' writer saves it as JPEG under the ".small" name.
                        If thumnailimage = 2 Then
                            _thumb.Save(Str2Filename, Imaging.ImageFormat.Jpeg)
                        ElseIf thumnailimage = 1 Then
                            _browser.Codecs.Save(myLeadImage, Str2Filename, RasterImageFormat.Jpeg, 24)
                        End If

                    Catch ex As Exception
                        '=== OutOfMemory bei TIFs mit 600 DPI=== aber nur wenn letztes Image fehlerhaft war
                        _CommonLogger.Debug(ex.Message, ex)
                    End Try

                    ' Both images are released after every file, so nothing carries over to the
                    ' next iteration.
                    If Not IsNothing(_thumb) Then _thumb.Dispose()
                    _thumb = Nothing

                    If Not IsNothing(myLeadImage) Then myLeadImage.Dispose()
                    myLeadImage = Nothing

Continue_CreateThumbNails:

                    ' The thumbnail takes the source's creation and write times. This is what the
                    ' up-to-date check above and the date nodes of _LoadImagesTrvList depend on.
                    inf.CreationTime = fi.CreationTime
                    inf.LastWriteTime = fi.LastWriteTime
                    inf = Nothing
                    inf = New FileInfo(Str2Filename)
                    ' If the thumbnail is still missing, the loop waits one second.
                    ' ThmbnailPresent is reset only on the picture path, so across placeholder
                    ' files the waits stop after six.
                    If inf.Exists = False And ThmbnailPresent <= 5 Then
                        Sleep(1000)
                        ThmbnailPresent += 1
                    End If
Skip_CreateThumbNails:
                    inf = Nothing


                End If

            Catch ex As Exception
                ' The message names the failing file, and the loop goes on with the next one.
                MsgBox(ex.Message & Chr(13) & Chr(10) & "File: " & fi.FullName, , "CreateThumbNails")
                _CommonLogger.Debug(ex.Message, ex)
            End Try

        Next

        System.Windows.Forms.Cursor.Current = cur
    End Sub

    ''' <summary>
    ''' Adds a t_texte row for each file of the folder that has no picture record with a patient
    ''' number. ".small" and ".DB" files are skipped.
    ''' </summary>
    Private Sub _CreateDbDatarows(ByVal _Folder As String)

        If IsNothing(_Folder) Then Return
        Dim idx As Integer = 0
        Dim cur As Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim _PictInfo As _PictInfo_Struct = New _PictInfo_Struct

        Dim pat_nummer As String = ""

        Dim _myfidir As New System.IO.FileInfo(_Folder)
        For Each fidir As System.IO.FileInfo In _myfidir.Directory.GetFiles
            idx += 1
            Try
                ' Both ".small" and ".DB" files are left out.
                If fidir.Extension = ".small" = False Then
                    Dim Strextension As String = fidir.Extension.ToUpper()

                    If Strextension = ".DB" Then
                        GoTo continue_CreateDbDatarows
                    Else

                        Dim Picturetext As String
                        Dim Group As String
                        Call _pic_infos_lesen_Result(filenamefromfilepath(ThumNailExtentfernen(fidir.FullName)), "", _PictInfo, _myPatientData_PAT_NUMMER)

                        pat_nummer = ""
                        pat_nummer = _PictInfo.nummer

                        ' Only files whose record has an empty or "0" patient number get a new
                        ' row, so running the method again adds no second row for files that
                        ' already got one.
                        If Len(Trim(pat_nummer)) = 0 Or pat_nummer = "0" Then
                            Group = ""
                            ' Cuts the _myDatenpfad_bilder prefix from the path. If that prefix is
                            ' 8 characters long, Mid starts at character 9 and keeps the rest,
                            ' which is stored as PfadFile.
                            Group = Mid(ThumNailExtentfernen(fidir.FullName), Len(_myDatenpfad_bilder) + 1, Len(ThumNailExtentfernen(fidir.FullName)) - Len(_myDatenpfad_bilder))
                            '1. Insert Datarow with pic
                            Picturetext = "insert into t_texte(texte,kurzinfo,gruppe,pat_nummer,Filenamen,kategorie,mandant,PfadFile,sort) Select '',"
                            ' The values follow the column list: empty texte, kurzinfo and gruppe,
                            ' then the patient number, the file name, DOK_EDA as kategorie,
                            ' _myBehandler as mandant, the relative path and idx as sort.
                            Picturetext += "'',"
                            Picturetext += "'' ,"

                            Picturetext += _myPatientData_PAT_NUMMER & ","
                            ' Single quotes are doubled so that the name stays one SQL string
                            ' literal.
                            Picturetext += "'" & Replace(ThumNailExtentfernen(filenamefromfilepath(fidir.FullName)), "'", "''") & "',"
                            Picturetext += "" & DOK_EDA & ","
                            Picturetext += "" & _myBehandler & ","
                            Picturetext += "'" & Replace(Group, "'", "''") & "',"
                            ' idx counts every directory entry including skipped ones, so sort
                            ' values follow the directory order with gaps.
                            Picturetext &= idx
                            DB_Command(Picturetext, "I", Nothing)
                        Else
                            GoTo continue_CreateDbDatarows
                        End If


                    End If

                End If

            Catch ex As Exception
                _CommonLogger.Debug(ex.Message, ex)
            End Try
continue_CreateDbDatarows:

        Next
        System.Windows.Forms.Cursor.Current = cur
    End Sub

    Public Function _GetSelectedItems() As RasterImageListItemCollection
        Return _browser.SelectedItems
    End Function

    Public Function _GetItems() As RasterImageListItemCollection
        Return _browser.Items
    End Function

    ''' <summary>
    ''' Read only by the next LoadThumbnail event, which copies the value into e.Cancel.
    ''' </summary>
    Public Sub _SetcancelLoading(ByVal cancelLoading As Boolean)
        _cancelLoading = cancelLoading
    End Sub

    ''' <summary>
    ''' Imports one file: it is copied into Datenpfad_aktuell under a time-stamped name, the copy is
    ''' queued, and a database record is written with _text. An empty DragDropFilename does nothing,
    ''' and errors are only logged.
    ''' </summary>
    Private Sub _Fileimport_DragDrop_Click(ByVal DragDropFilename As String, ByVal _text As String, ByVal Datenpfad_aktuell As String, ByVal Datenpfad_bilder As String, ByVal PatientData_PAT_NUMMER As Long)
        '++++++++++(jeder fertige Datensatz wird erst hier importiert)+++++++++
        Dim import_present As String = ""
        Dim wait_before_load As Integer

        Dim _PatientData_PAT_NUMMER As Long = 0
        Dim fileName As String = ""
        Dim k As Integer = 0

        fileName = ""
        k = 0
        fileName = DragDropFilename

        'warten vor dem Einlesen (vorher wird ein "abgebrochen" angeklickt!
        '-----------------------------------------------------------------
        wait_before_load = Now.Second

        ' This name built from the current time is replaced below whenever a file name is given.
        import_present = ""
        import_present += fill0(Now.Year.ToString, 4)
        import_present += fill0(Now.Month.ToString, 2)
        import_present += fill0(Now.Day.ToString, 2)
        import_present += "-"
        import_present += fill0(Now.Hour.ToString, 2)
        import_present += fill0(Now.Minute.ToString, 2)
        import_present += fill0((wait_before_load + k).ToString, 2)

        '++++++++++++++++++++++++++++++
        import_present = Datenpfad_aktuell + import_present.ToString


        Try

            ' From here on, the name comes from the source file's LastWriteTime as year, month,
            ' day, "-", hour and minute, followed by a two-digit field and the original extension.
            If Len(Trim(fileName)) <> 0 Then
                Dim fi As System.IO.FileInfo
                fi = New System.IO.FileInfo(fileName)
                import_present = ""
                import_present += fill0(fi.LastWriteTime.Year.ToString, 4)
                import_present += fill0(fi.LastWriteTime.Month.ToString, 2)
                import_present += fill0(fi.LastWriteTime.Day.ToString, 2)
                import_present += "-"
                import_present += fill0(fi.LastWriteTime.Hour.ToString, 2)
                import_present += fill0(fi.LastWriteTime.Minute.ToString, 2)
                _PatientData_PAT_NUMMER = fi.CreationTime.Second
                ' The last field is the current second plus the queue count, each passed through
                ' fill0 with a width of 2. For example, second 42 with 3 queued files gives 45. It
                ' separates several files imported within the same minute.
                import_present += fill0((wait_before_load + BELLATIA_Imagestoload_count).ToString, 2)
                import_present = Datenpfad_aktuell & import_present.ToString
                import_present += fi.Extension

                Dim cur As Cursor = System.Windows.Forms.Cursor.Current
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' CopyTo does not overwrite. If the name already exists, the exception is logged
                ' and the file is neither queued nor recorded.
                fi.CopyTo(import_present)

                System.Windows.Forms.Cursor.Current = cur


            End If

            Dim GroupText As String = ""


            If Len(Trim(fileName)) <> 0 Then
                ' The copied file's own name is queued, and the same name is passed to the
                ' database record.
                BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpath = Datenpfad_aktuell
                BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpattern = filenamefromfilepath(import_present)
                Dim DragDroptoload As String = BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpattern
                BELLATIA_Imagestoload_count = BELLATIA_Imagestoload_count + 1

                '+++++++++++Datenbank schreiben++++++++++++++
                DB_Open()
                GroupText = ""
                ' The stored group is the import path minus the Datenpfad_bilder prefix, so
                ' Datenpfad_aktuell is expected to lie below Datenpfad_bilder.
                GroupText = Mid(import_present, Len(Datenpfad_bilder) + 1, Len(import_present) - Len(Datenpfad_bilder))
                '=++++++++++++++++++++++++

                _Bild_in_db_eintragen("", "", PatientData_PAT_NUMMER, DragDroptoload, GroupText, _text)


                DB_close()
            End If

        Catch ex As Exception
            _CommonLogger.Debug(ex.Message, ex)
        Finally

        End Try

    End Sub

#End Region

#Region " controls "

    ''' <summary>
    ''' Handles every drop on the control. Outlook mail gives its attachments together with the mail
    ''' text, a single virtual file is written out and imported, and otherwise the file drop list is
    ''' imported or added to the selection. The browser is always reloaded at the end.
    ''' </summary>
    Private Sub _pnlBrowser_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles _pnlBrowser.DragDrop

        Dim lbl_tmp As String = ""


        Dim lbl_grupp As String = ""


        Dim Pfad_file_Mail As String = ""

        ' Files dropped from this mail folder are skipped, so they are not imported a second time.
        Pfad_file_Mail = _BELLATIA_Main_Config.Datenpfad & _BELLATIA_Main_Config.Behandler & "\SAM"

        If e.Data.GetDataPresent("Object Descriptor") Then
            ' get the stream - and the data
            Dim descriptorStream As New MemoryStream
            Dim tempstring As String = ""
            descriptorStream = DirectCast(e.Data.GetData("Object Descriptor"), MemoryStream)
            Dim bytes() As Byte = descriptorStream.ToArray

            ' This will give some info
            descriptorStream.Close()

            ' Every non-zero byte becomes one character. This is only used to search the
            ' descriptor text for "outlook".
            For i As Integer = 0 To bytes.Length - 1
                If bytes(i) > 0 Then
                    tempstring &= Convert.ToChar(bytes(i))
                End If
            Next

            If LCase(tempstring).IndexOf("outlook") <> -1 Then

                Dim op As Outlook.Application = New Outlook.Application() 'Needs Outlook to be referenced as a COM type library. 
                Dim mi As Outlook.MailItem
                Dim olExp As Outlook.Explorer
                olExp = op.ActiveExplorer
                Dim Attachment As Outlook.Attachment
                ' Only the first item selected in the active Outlook window is read, and it must
                ' be a MailItem.
                mi = olExp.Selection(1)
                lbl_tmp = mi.SenderEmailAddress & " " & mi.SenderName
                lbl_tmp &= vbCrLf & vbCrLf
                lbl_tmp &= mi.Subject
                lbl_tmp &= vbCrLf & vbCrLf
                lbl_tmp &= mi.Body

                ' Each attachment is saved under its own name in the picture root, imported with
                ' the mail text, and the saved copy is then deleted, so only the time-stamped
                ' import remains.
                For Each Attachment In mi.Attachments
                    Dim Attachment_filename As String = Path.GetFileName(Attachment.FileName)
                    Attachment.SaveAsFile(_myDatenpfad_bilder & Attachment_filename)
                    _Fileimport_DragDrop_Click(_myDatenpfad_bilder & Attachment_filename, lbl_tmp, _myDatenpfad_aktuell, _myDatenpfad_bilder, _myPatientData_PAT_NUMMER)
                    Dim DateInfoFilename As New System.IO.FileInfo(_myDatenpfad_bilder & Attachment_filename)
                    DateInfoFilename.Delete()
                    DateInfoFilename = Nothing
                Next
                olExp = Nothing
                mi = Nothing
                op = Nothing
            End If
        Else
            Dim streamFile As MemoryStream
            'Bytes 76 to 332 contain the filename.
            streamFile = DirectCast(e.Data.GetData("FileGroupDescriptor"), MemoryStream)
            ' A drop without "FileGroupDescriptor" data fails in this block, and the Catch below
            ' then treats it as a plain file drop list.
            Try

                streamFile.Seek(76, SeekOrigin.Begin)

                Dim bytes As Byte()
                Dim Zeichen As String
                ReDim bytes(256)

                streamFile.Read(bytes, 0, 256)
                Dim data As Byte() = bytes
                Dim tmp_fname As String


                Zeichen = System.Text.Encoding.ASCII.GetString(data)
                tmp_fname = Path.GetFileName(Zeichen.TrimEnd(vbNullChar))

                ' The contents of the virtual file are written under the name from the descriptor,
                ' imported, and the temporary file is deleted.
                streamFile = DirectCast(e.Data.GetData("FileContents"), MemoryStream)
                Dim fs As New FileStream(_myDatenpfad_bilder & tmp_fname, FileMode.Create)
                streamFile.WriteTo(fs)
                fs.Close()

                _Fileimport_DragDrop_Click(_myDatenpfad_bilder & tmp_fname, "", _myDatenpfad_aktuell, _myDatenpfad_bilder, _myPatientData_PAT_NUMMER)
                Dim DateInfoFilename As New System.IO.FileInfo(_myDatenpfad_bilder & tmp_fname)
                DateInfoFilename.Delete()
                DateInfoFilename = Nothing

            Catch ex As Exception
                'reset imagestoload_count in Falle Fehler beim einlesen
                BELLATIA_Imagestoload_count = 0
                ' The queue count was reset before this line so that the failed attempt leaves no
                ' entry. A drop without a file list gives an empty array and changes nothing.
                Dim data() As String = e.Data.GetData("FileDrop")
                If data Is Nothing Then data = New String() {}
                ' In selection mode, the dropped files are only added to the selection list, by
                ' their ".small" names, and are not copied.
                If _myBrowserInhalt = "Selection" Then
                    For Each s As String In data
                        BELLATIA_ImagesSelected(BELLATIA_ImagesSelected_count).loadpath = pathfromfilepath(s)
                        BELLATIA_ImagesSelected(BELLATIA_ImagesSelected_count).loadpattern = filenamefromfilepath(s) & ".small"
                        BELLATIA_ImagesSelected_count = BELLATIA_ImagesSelected_count + 1
                    Next
                Else
                    For Each s As String In data
                        ' Files from the mail folder are skipped, and every other dropped path is
                        ' imported one by one.
                        If InStr(s, Pfad_file_Mail) <> 0 Then Continue For
                        _Fileimport_DragDrop_Click(s, "", _myDatenpfad_aktuell, _myDatenpfad_bilder, _myPatientData_PAT_NUMMER)

                    Next
                End If
            Finally

            End Try

        End If
        ' Selection mode reloads from the selection list. Otherwise the queue is emptied and the
        ' current folder is reloaded with fresh thumbnails and the list-info event.
        If _myBrowserInhalt = "Selection" Then
            _LoadImages(_BELLATIA_Main_Config.Datenpfad_aktuell, _myBrowserInhalt, True, False, False)
        Else
            BELLATIA_Imagestoload_count = 0
            _LoadImages(_myDatenpfad_aktuell, "", True, True, _mySortBrowserDesc)
        End If
    End Sub
    Private Sub _pnlBrowser_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles _pnlBrowser.DragEnter
        ' Determine whether the MAPI Message Store is present
        If e.Data.GetDataPresent("Object Descriptor") Then
            ' Every branch allows Copy, so the panel accepts any drag, and the DragDrop handler
            ' sorts out the data.
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    Private Sub _pnlBrowser_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pnlBrowser.Paint

    End Sub
    Private Sub _pbLoading_Click(sender As Object, e As EventArgs) Handles _pbLoading.Click

    End Sub

#End Region

#Region "suche"

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' The key name is sent as text, for example Keys.Delete becomes "Delete".
        RaiseEvent _keypress(e.KeyCode.ToString)
    End Sub

    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)
        ' Closes the menu after any item is clicked.
        ContextMenuStrip1.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Appends the given pictures to the selection list, by their thumbnail, as a drop on a
    ''' selection browser does.
    ''' </summary>
    Public Sub _AddSelectedItemsSelectedImages(ByVal _selitems As RasterImageListItemCollection)
        ' Adding stops once the count passes BELLATIA_ImagesSelected_MAXcount. Each entry stores
        ' the folder and the name with ThumbNailExtension appended, so _LoadImages in "Selection"
        ' mode loads the thumbnail.
        If IsNothing(_selitems) Then Exit Sub
        For Each item As RasterImageListItem In _selitems
            If BELLATIA_ImagesSelected_count > BELLATIA_ImagesSelected_MAXcount Then Exit For
            Dim s As String = ThumNailExtentfernen(item.FileName)
            BELLATIA_ImagesSelected(BELLATIA_ImagesSelected_count).loadpath = pathfromfilepath(s)
            BELLATIA_ImagesSelected(BELLATIA_ImagesSelected_count).loadpattern = filenamefromfilepath(s) & ThumbNailExtension
            BELLATIA_ImagesSelected_count = BELLATIA_ImagesSelected_count + 1
        Next
    End Sub

End Class
