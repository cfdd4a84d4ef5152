' Lets the user pick a printer, page setup and a layout of 1, 4, 8 or 16 images per page, then
' previews or prints the selected images. Every page is drawn by one PrintPage handler on m_pd,
' and the handler is called once per page. Shared state passes between calls: Startbilderdruck
' holds the zero-based index of the first image on the current page, and the handler moves it on
' by one page's worth whenever it asks for another page. Both print buttons reset Startbilderdruck
' and set AnzahlBilderDruck before printing starts, so those two values must be set before any
' page is rendered.
Imports Leadtools.Codecs

Imports Leadtools.WinForms.CommonDialogs.File
Imports System.Drawing.Printing
Public Class frm_PrintDetails
    ''' <summary>
    ''' Created and hooked to the page handler only when printers are installed; previewing and
    ''' printing in this form go through m_pd.
    ''' </summary>
    Private _printDocument As Printing.PrintDocument
    ''' <summary>
    ''' Set to 1 at the start of each run and increased once for each page the handler renders.
    ''' </summary>
    Private _printPage As Integer
    ''' <summary>
    ''' The document that the preview dialog and Print use; its PrinterSettings and
    ''' DefaultPageSettings take what the printer and page-setup dialogs return.
    ''' </summary>
    Dim m_pd As New PrintDocument()
    Private m_intCurrentPage As Integer

    ''' <summary>
    ''' Count of selected images, copied once when the form loads; the paging step compares against
    ''' this copy.
    ''' </summary>
    Dim AnzahlBilder As Integer
    ''' <summary>
    ''' Images per page, taken from the radio buttons: 1, 4, 8 or 16; the page handler's layout and
    ''' paging branches only handle these values.
    ''' </summary>
    Public AnzahlBilderDruck As Integer
    ''' <summary>
    ''' Zero-based index of the first image for the page now being rendered; the page handler moves
    ''' it forward between pages.
    ''' </summary>
    Public Startbilderdruck As Integer

    Private _codec As RasterCodecs

    ''' <summary>
    ''' When no printer is installed, a warning is shown and the form closes; otherwise the default
    ''' printer is preselected in the combo box.
    ''' </summary>
    Private Sub frm_PrintDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If PrinterSettings.InstalledPrinters IsNot Nothing AndAlso PrinterSettings.InstalledPrinters.Count > 0 Then
            _printDocument = New PrintDocument()
            AddHandler _printDocument.PrintPage, AddressOf _printDocument_PrintPage
            ' The same handler serves both documents, so the layout code lives in one place
            ' whichever document raises PrintPage.
            AddHandler m_pd.PrintPage, AddressOf _printDocument_PrintPage
        Else
            _printDocument = Nothing
        End If
        m_pd.DocumentName = "Imageprint"
        m_intCurrentPage = 0
        Sprache_setzen()
        AddPrinterNamesTocomboBox(cboPrinters)
        If cboPrinters.Items.Count > 0 Then
            SelectDefPrinter(cboPrinters)
        Else
            MessageBox.Show("No printers installed, quitting!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End If
        
        ' Later page-count decisions use this copy, while the per-slot check in the page handler
        ' reads BELLATIA_ImagesSelected_count again each time.
        AnzahlBilder = BELLATIA_ImagesSelected_count
    End Sub

    
    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each Sprache_lesen call is followed at once by a read of _BELLATIA_Sprache.Text, so every
    ''' key and its control stay paired in this order; moving a read away from its call would pick
    ''' up another key's text.
    ''' </summary>
    Sub Sprache_setzen()
        Sprache_lesen("Drucken_Text")
        Me.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Drucken_lbl_Printer")
        lbl_Printer.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Drucken_Label1")
        Label1.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Drucken_chk_mitBildinfo")
        chk_mitBildinfo.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Drucken_btn_close")
        btn_close.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Drucken_btn_Drucken")
        btn_Drucken.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Drucken_btn_drucker")
        btn_drucker.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Drucken_btnChoosePrinter")
        btnChoosePrinter.Text = _BELLATIA_Sprache.Text


        Sprache_lesen("Drucken_btnPageSetup")
        btnPageSetup.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Drucken_chk_mitBeschriftung")
        chk_mitBeschriftung.Text = _BELLATIA_Sprache.Text

    End Sub

    'fill the combo box with printer names
    Private Sub AddPrinterNamesTocomboBox(ByRef cboComboBox As ComboBox)
        For Each strPrinterName As String In PrinterSettings.InstalledPrinters
            cboComboBox.Items.Add(strPrinterName)
        Next
    End Sub

    'select the default printer in the combo box
    Private Sub SelectDefPrinter(ByRef cboComboBox As ComboBox)
        Dim i As Integer
        ' A new PrintDocument's PrinterSettings names the system default printer, which is what
        ' the loop looks for among the listed names.
        Dim pd As New PrintDocument()
        On Error Resume Next
        For i = 0 To cboComboBox.Items.Count - 1
            If cboComboBox.Items(i) = pd.PrinterSettings.PrinterName Then
                cboComboBox.SelectedIndex = i
                Return
            End If
        Next i
    End Sub

    'set the selected printer in the combo box
    Private Sub SelectPrinter(ByRef cboComboBox As ComboBox, ByRef strPrinterName As String)

        ' Items are compared to the name one by one; if no item matches, the current selection
        ' stays as it was.
        For i As Integer = 0 To cboComboBox.Items.Count - 1
            If cboComboBox.Items(i) = strPrinterName Then
                cboComboBox.SelectedIndex = i
                Return
            End If
        Next i

    End Sub

    Private Sub btnChoosePrinter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChoosePrinter.Click
        Dim dlgPrint As New PrintDialog()


        With dlgPrint
            ' The dialog starts from m_pd's current settings; on OK those settings are written
            ' back to m_pd and the combo box is moved to match, while on Cancel nothing changes.
            .Document = m_pd
            .PrinterSettings = m_pd.PrinterSettings
            .AllowPrintToFile = False
            'choose a printer
            If .ShowDialog(Me) = DialogResult.OK Then

                'update current selection reference
                Call SelectPrinter(cboPrinters, .PrinterSettings.PrinterName)

                'assign the printer that was selected.
                m_pd.PrinterSettings = .PrinterSettings
            Else
                'USER CLICKED CANCEL, BAIL OUT
                Exit Sub
            End If
        End With
    End Sub

    Private Sub btnPageSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPageSetup.Click
        Dim dlgPage As New PageSetupDialog()

        ' The dialog edits m_pd.DefaultPageSettings; after OK the margins are converted from
        ' thousandths of an inch to hundredths of a millimetre, which scales each one by 2.54, so
        ' a margin of 100 becomes 254.
        With dlgPage
            'assign the printer settings
            .PrinterSettings = m_pd.PrinterSettings
            'assign the default page settings
            .PageSettings = m_pd.DefaultPageSettings
            'show the dialog
            If .ShowDialog(Me) = DialogResult.OK Then
                'Convert Margins to Hundredths of a Millimeter
                .PageSettings.Margins = PrinterUnitConvert.Convert(.PageSettings.Margins, _
                PrinterUnit.ThousandthsOfAnInch, PrinterUnit.HundredthsOfAMillimeter)

                'update current selection reference
                Call SelectPrinter(cboPrinters, .PrinterSettings.PrinterName)

            Else
                'USER CLICKED CANCEL, BAIL OUT
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Prints straight to the printer and then closes the form. If no radio button is checked,
    ''' AnzahlBilderDruck keeps its previous value.
    ''' </summary>
    Private Sub btn_drucker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_drucker.Click
        Startbilderdruck = 0
        If r_AnzBilder_1.Checked = True Then AnzahlBilderDruck = 1
        If r_AnzBilder_4.Checked = True Then AnzahlBilderDruck = 4
        If r_AnzBilder_8.Checked = True Then AnzahlBilderDruck = 8
        If r_AnzBilder_16.Checked = True Then AnzahlBilderDruck = 16
        _Druckausgabe(0)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the preview and leaves the form open, so the user can change settings and preview
    ''' again; the image index restarts at 0 each time.
    ''' </summary>
    Private Sub btn_Drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Drucken.Click
        Startbilderdruck = 0
        If r_AnzBilder_1.Checked = True Then AnzahlBilderDruck = 1
        If r_AnzBilder_4.Checked = True Then AnzahlBilderDruck = 4
        If r_AnzBilder_8.Checked = True Then AnzahlBilderDruck = 8
        If r_AnzBilder_16.Checked = True Then AnzahlBilderDruck = 16
        _Druckausgabe(-1)
    End Sub

    ''' <summary>
    ''' A value of -1 opens a maximized preview dialog; any other value sends m_pd straight to the
    ''' printer. Exceptions raised along the way are caught here and not reported.
    ''' </summary>
    Private Sub _Druckausgabe(ByVal _prev As Integer)
        Try
            _printPage = 1

            If Not IsNothing(m_pd) Then
                If _prev = -1 Then
                    Dim _PrintPreview As New PrintPreviewDialog
                    _PrintPreview.Icon = Me.Icon
                    Dim _Print_controls As Control

                    ' The preview dialog's inner PrintPreviewControl is found by type and set to
                    ' show the first page when it opens.
                    For Each _Print_controls In _PrintPreview.Controls
                        If TypeOf _Print_controls Is PrintPreviewControl Then

                            Dim _PrintPreviewControl As PrintPreviewControl = CType(_Print_controls, PrintPreviewControl)
                            _PrintPreviewControl.StartPage = 0
                            Exit For

                        End If
                    Next
                    _PrintPreview.Document = m_pd
                    _PrintPreview.WindowState = Windows.Forms.FormWindowState.Maximized
                    _PrintPreview.ShowDialog(Me)
                Else
                    ' Print raises PrintPage once for each page until the handler leaves
                    ' HasMorePages false.
                    m_pd.Print()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page: it works out the image area from the printable area, draws an optional
    ''' patient line and the practice name as a footer, then places up to AnzahlBilderDruck images
    ''' starting at Startbilderdruck. It finally sets HasMorePages and moves Startbilderdruck
    ''' forward so the next call draws the next batch.
    ''' </summary>
    Private Sub _printDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Mono leaves PrintableArea empty; the whole page, upright as Windows gives it, stands for it
        ' then.
        Dim _PrintableArea As RectangleF = e.PageSettings.PrintableArea
        If _PrintableArea.IsEmpty Then
            _PrintableArea = If(e.PageSettings.Landscape, New RectangleF(0, 0, e.PageBounds.Height, e.PageBounds.Width), New RectangleF(0, 0, e.PageBounds.Width, e.PageBounds.Height))
        End If
        Dim Bildbreite_global As Integer = 350

        Dim _img As Image = Nothing
        Dim _Aspectratio As Boolean = False

        Dim _Space_TB As Integer = 50

        Dim _pWidth As Integer = 150
        Dim _pHeight As Integer

        Dim _titel As String = ""

        Dim Font As New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)
        Dim _Space_LR As Integer = 0
        Dim _line_kerning As Integer = 15
        ' The line step is the font height plus 5; if the height is 16, the step is 21, and it is
        ' used below as the margin around single images.
        _line_kerning = Font.GetHeight + 5
        Dim _Absatz_Maximalzeichen As Integer = 50
        Dim _characters_length As Integer

        Dim Faktor As Double = 1.0
        Dim x0 As Integer = 0
        Dim y0 As Integer = 0
        Dim NeueHoehe As Double = 0.0

        Dim Faktor2 As Single
        Dim _x_pos, _y_pos As Integer
        Dim Destinationsrechteck As RectangleF
        Dim _rasterImage As Leadtools.RasterImage

        Dim _rasterCodecs As RasterCodecs = New RasterCodecs()

        Select Case AnzahlBilderDruck
            Case 1
                Bildbreite_global = 350
            Case 4
                Bildbreite_global = Bildbreite_global / 1.25
        End Select

        Try
            ' Counts pages in the current run; it was reset to 1 by _Druckausgabe.
            _printPage += 1
            Try

                ' If this check fails, the handler returns before drawing anything, so the page
                ' stays blank and HasMorePages keeps its default of False, which ends the job.
                If Leadtools.WinForms.CommonDialogs.File.DialogUtilities.CanRunPrintPreview Then

                    Dim _Font_height As Integer = Font.GetHeight
                    Dim _img_sizeInfos As Integer
                    ' With image info turned on, five line heights are kept free under each grid
                    ' cell for the text from _find_pictinfo.
                    If chk_mitBildinfo.Checked = True Then
                        _img_sizeInfos = Font.GetHeight * 5 'Platz für die Header_Infos
                    Else
                        _img_sizeInfos = 0
                    End If

                    Dim _testdraw_x As Integer
                    Dim _testdraw_y As Integer
                    Dim _testdraw_x_pos_2 As Integer
                    Dim _testdraw_y_pos_2 As Integer
                    Dim _testdraw_neu_height As Integer

                    ' Portrait example: with a printable area of Left 25, Top 25, Right 825,
                    ' Bottom 1075, a font height of 16 and captions on, images start at y 41,
                    ' _pWidth is 800, _pHeight is 1075 - 41 - 42.4, which rounds to 992, and the
                    ' footer sits at 1075 - 42.4, which rounds to 1033.
                    If e.PageSettings.Landscape = False Then

                        If chk_mitBeschriftung.Checked = True Then
                            _testdraw_y = _PrintableArea.Top + Font.GetHeight
                            _testdraw_y_pos_2 = _PrintableArea.Top
                        Else
                            _testdraw_y = _PrintableArea.Top
                            _testdraw_y_pos_2 = _PrintableArea.Top
                        End If

                        _testdraw_x = _PrintableArea.Left
                        _testdraw_x_pos_2 = _PrintableArea.Bottom
                        _testdraw_neu_height = _PrintableArea.Bottom - (Font.GetHeight * 2.65)

                        Dim _kopfzeilen_x As Integer = _PrintableArea.Right
                        _pWidth = _kopfzeilen_x - _testdraw_x
                        _pHeight = _testdraw_x_pos_2 - _testdraw_y - (Font.GetHeight * 2.65)

                    Else
                        ' For landscape pages the printable area is read as an upright rectangle
                        ' with the axes swapped: its Top acts as the left edge, its Left as the
                        ' top edge, Bottom gives the width and Right gives the height.
                        If chk_mitBeschriftung.Checked = True Then
                            _testdraw_y = _PrintableArea.Left + Font.GetHeight
                            _testdraw_y_pos_2 = _PrintableArea.Left
                        Else
                            _testdraw_y = _PrintableArea.Left
                            _testdraw_y_pos_2 = _PrintableArea.Left
                        End If

                        _testdraw_x = _PrintableArea.Top
                        _testdraw_x_pos_2 = _PrintableArea.Right
                        _testdraw_neu_height = _PrintableArea.Right - (Font.GetHeight * 2.65)

                        Dim _kopfzeilen_x As Integer = _PrintableArea.Bottom
                        _pWidth = _kopfzeilen_x - _testdraw_x
                        _pHeight = _testdraw_x_pos_2 - _testdraw_y - (Font.GetHeight * 2.65)

                    End If

                    ' The patient line sits at the top edge of the area, one font height above
                    ' where the images start, because the image top was moved down by that much
                    ' when captions are on.
                    If chk_mitBeschriftung.Checked = True Then
                        'Patient Info ausgeben
                        Sprache_lesen("EDAVMain_btn_Patient")
                        e.Graphics.DrawString(_BELLATIA_Sprache.Text & ": " & _BELLATIA_Main_Config.PatientData_PNUM & "  " & _BELLATIA_Main_Config.PatientData_NNAM & " " & _BELLATIA_Main_Config.PatientData_VNAM, Font, Brushes.Black(), _testdraw_x, _testdraw_y_pos_2)
                    End If
                    If _BELLATIA_Main_Config.LizenzSerNr = 0 Then
                        _titel = "Nicht Lizenziert - DEMO"
                    Else
                        _titel = _BELLATIA_Main_Config.LizenzText
                    End If

                    Dim format1 As StringFormat = New StringFormat
                    format1.Alignment = StringAlignment.Center

                    ' With Center alignment the practice name is centred on the middle of the
                    ' image area, at the footer height reserved below the images.
                    e.Graphics.DrawString(_BELLATIA_Main_Config.ArztPraxisname, Font, Brushes.Black, _testdraw_x + (_pWidth / 2), _testdraw_neu_height, format1)

                    ' Slot i draws image Startbilderdruck + i - 1. Slots past the last selected
                    ' image are skipped, and so is their paging step.
                    For i As Integer = 1 To AnzahlBilderDruck
                        If Startbilderdruck + i <= BELLATIA_ImagesSelected_count Then

                            Dim _filename_img As String = ""
                            _filename_img = BELLATIA_ImagesSelected(Startbilderdruck + i - 1).loadpath & BELLATIA_ImagesSelected(Startbilderdruck + i - 1).loadpattern

                            _filename_img = ThumNailExtentfernen(_filename_img)

                            Try
                                Dim _dateipath As New System.Windows.Forms.PictureBox
                                ' Read through the file system, which takes the program's paths with
                                ' backslashes; PictureBox.Load hands the path to GDI+ itself.
                                _dateipath.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(_filename_img)))
                                _img = _dateipath.Image

                            Catch ex As Exception

                                ' A file that cannot be loaded leaves its slot empty and no
                                ' caption is drawn for it; the pages still move on.
                                GoTo Seitenwechsel
                            End Try

                            ' One image per page is scaled only by its longer side. A 1600x1200
                            ' image on an area 800 wide with a line step of 21 gets a factor of
                            ' (800 - 21) / 1600 = 0.486875, so it is drawn 779 by 584.25. Smaller
                            ' images keep a factor of 1.
                            Select Case AnzahlBilderDruck
                                Case 1
                                    Faktor2 = 1
                                    If _img.Width > _img.Height Then
                                        If _img.Width > _PrintableArea.Width Then
                                            Faktor2 = (_PrintableArea.Width - (1 * _line_kerning)) / _img.Width
                                        End If
                                    Else
                                        If _img.Height > _PrintableArea.Height Then
                                            Faktor2 = (_PrintableArea.Height - (1 * _line_kerning)) / _img.Height
                                        End If
                                    End If

                                    If Faktor2 > 1 Then Faktor2 = 1

                                    ' The scaled image is centred in the printable area: (800 -
                                    ' 779) / 2 + 25 gives 35.5, which rounds to 36. Landscape
                                    ' pages use the swapped axes described above.
                                    If e.PageSettings.Landscape = False Then
                                        _x_pos = (((_PrintableArea.Width - _img.Width * Faktor2) / 2) + _PrintableArea.Left)
                                        _y_pos = (((_PrintableArea.Height - _img.Height * Faktor2) / 2) + _PrintableArea.Top)
                                        If _x_pos < 0 Then _x_pos = _PrintableArea.Left
                                        ' Positions that come out too small are pulled back to the
                                        ' area's edge, with one line step kept at the top.
                                        If _y_pos < (0 + _line_kerning) Then _y_pos = ((_PrintableArea.Top + _line_kerning))
                                    Else
                                        _y_pos = (((_PrintableArea.Width - _img.Height * Faktor2) / 2) + _PrintableArea.Left)
                                        _x_pos = (((_PrintableArea.Height - _img.Width * Faktor2) / 2) + _PrintableArea.Top)
                                        If _x_pos < 0 Then _x_pos = _PrintableArea.Top
                                        If _y_pos < (0 + _line_kerning) Then _y_pos = (_PrintableArea.Left + _line_kerning)
                                    End If


                                    Destinationsrechteck = New RectangleF(_x_pos, _y_pos, (_img.Width * Faktor2), (_img.Width * Me.Height))

                                Case 4
                                    Faktor2 = 1

                                    ' Each cell of the 2x2 grid is given a 5:4 box whose width is
                                    ' half the area minus 25, unless the cell height, less one
                                    ' line and the info space, is the tighter limit. With _pWidth
                                    ' 800, _pHeight 992, a font height of 16 and no info, the
                                    ' first guess 480 by 600 is too wide, so the box becomes 375
                                    ' by 300.
                                    If _pWidth > _pHeight Then
                                        x0 = 0
                                        x0 = CInt(_pWidth / 2 - 25)
                                        y0 = 0
                                        y0 = x0 / 1.25
                                        If y0 > (_pHeight / 2) - _Font_height - _img_sizeInfos Then
                                            y0 = 0
                                            y0 = (_pHeight / 2) - _Font_height - _img_sizeInfos
                                            x0 = 0
                                            x0 = y0 * 1.25
                                        End If
                                    Else
                                        y0 = 0
                                        y0 = (_pHeight / 2) - _Font_height - _img_sizeInfos
                                        x0 = 0
                                        x0 = y0 * 1.25
                                        If x0 > (_pWidth / 2 - 25) Then
                                            x0 = 0
                                            x0 = CInt(_pWidth / 2 - 25)
                                            y0 = 0
                                            y0 = x0 / 1.25
                                        End If
                                    End If

                                    Dim _pWidth_Offset As Integer = 0
                                    ' Centres the box across its half-width column: (400 - 375) /
                                    ' 2 gives 12.5, which rounds to 12.
                                    _pWidth_Offset = ((_pWidth / 2) - x0) / 2
                                    If _pWidth_Offset < 0 Then _pWidth_Offset = 0

                                    Destinationsrechteck = New RectangleF(0, 0, x0, y0)
                                    Dim _drucker_y_Pos As Integer = 0


                                    ' Slots fill row by row: odd slots in the left column, even
                                    ' slots in the right, with the second row starting half of
                                    ' _pHeight lower.
                                    Select Case i
                                        Case 1
                                            _x_pos = _testdraw_x + _pWidth_Offset
                                            _y_pos = _testdraw_y

                                        Case 2
                                            _x_pos = ((_testdraw_x) + (_pWidth / 2)) + _pWidth_Offset
                                            _y_pos = _testdraw_y

                                        Case 3
                                            _x_pos = _testdraw_x + _pWidth_Offset
                                            _y_pos = (_testdraw_y) + (_pHeight / 2)

                                        Case 4
                                            _x_pos = ((_testdraw_x) + (_pWidth / 2)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + (_pHeight / 2))

                                    End Select

                                Case 8
                                    Faktor2 = 1

                                    ' Same sizing as the 2x2 case, but with four rows, so the
                                    ' height limit uses a quarter of _pHeight.
                                    If _pWidth > _pHeight Then
                                        x0 = 0
                                        x0 = CInt(_pWidth / 2 - 25)
                                        y0 = 0
                                        y0 = x0 / 1.25
                                        If y0 > (_pHeight / 4) - _Font_height - _img_sizeInfos Then
                                            y0 = 0
                                            y0 = (_pHeight / 4) - _Font_height - _img_sizeInfos
                                            x0 = 0
                                            x0 = y0 * 1.25
                                        End If
                                    Else
                                        y0 = 0
                                        y0 = (_pHeight / 4) - _Font_height - _img_sizeInfos
                                        x0 = 0
                                        x0 = y0 * 1.25
                                        If x0 > (_pWidth / 2 - 25) Then
                                            x0 = 0
                                            x0 = CInt(_pWidth / 2 - 25)
                                            y0 = 0
                                            y0 = x0 / 1.25
                                        End If
                                    End If

                                    Dim _pWidth_Offset As Integer = 0
                                    _pWidth_Offset = ((_pWidth / 2) - x0) / 2
                                    If _pWidth_Offset < 0 Then _pWidth_Offset = 0

                                    Destinationsrechteck = New RectangleF(0, 0, x0, y0)
                                    Dim _drucker_y_Pos As Integer = 0


                                    Select Case i
                                        Case 1
                                            _x_pos = _testdraw_x + _pWidth_Offset
                                            _y_pos = _testdraw_y

                                        Case 2
                                            _x_pos = ((_testdraw_x) + (_pWidth / 2)) + _pWidth_Offset
                                            _y_pos = _testdraw_y

                                        Case 3
                                            _x_pos = _testdraw_x + _pWidth_Offset
                                            _y_pos = (_testdraw_y) + ((_pHeight / 4) * 1)

                                        Case 4
                                            _x_pos = ((_testdraw_x) + (_pWidth / 2)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + ((_pHeight / 4) * 1))

                                        Case 5
                                            _x_pos = _testdraw_x + _pWidth_Offset
                                            _y_pos = (_testdraw_y) + ((_pHeight / 4) * 2)

                                        Case 6
                                            _x_pos = ((_testdraw_x) + (_pWidth / 2)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + ((_pHeight / 4) * 2))

                                        Case 7
                                            _x_pos = _testdraw_x + _pWidth_Offset
                                            _y_pos = (_testdraw_y) + ((_pHeight / 4) * 3)

                                        Case 8
                                            _x_pos = ((_testdraw_x) + (_pWidth / 2)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + ((_pHeight / 4) * 3))
                                    End Select

                                Case 16
                                    Faktor2 = 1

                                    ' A 4x4 grid: the box width limit is a quarter of _pWidth
                                    ' minus 25 and the height limit is a quarter of _pHeight, both
                                    ' less one line and the info space.
                                    If _pWidth > _pHeight Then
                                        x0 = 0
                                        x0 = CInt(_pWidth / 4 - 25)
                                        y0 = 0
                                        y0 = x0 / 1.25
                                        If y0 > (_pHeight / 4) - _Font_height - _img_sizeInfos Then
                                            y0 = 0
                                            y0 = (_pHeight / 4) - _Font_height - _img_sizeInfos
                                            x0 = 0
                                            x0 = y0 * 1.25
                                        End If
                                    Else
                                        y0 = 0
                                        y0 = (_pHeight / 4) - _Font_height - _img_sizeInfos
                                        x0 = 0
                                        x0 = y0 * 1.25
                                        If x0 > (_pWidth / 4 - 25) Then
                                            x0 = 0
                                            x0 = CInt(_pWidth / 4 - 25)
                                            y0 = 0
                                            y0 = x0 / 1.25
                                        End If
                                    End If

                                    Dim _pWidth_Offset As Integer = 0
                                    _pWidth_Offset = ((_pWidth / 4) - x0) / 2
                                    If _pWidth_Offset < 0 Then _pWidth_Offset = 0

                                    Destinationsrechteck = New RectangleF(0, 0, x0, y0)
                                    Dim _drucker_y_Pos As Integer = 0


                                    ' Slot i goes to column (i - 1) Mod 4 and row (i - 1) \ 4,
                                    ' each a quarter of the area's width or height apart.
                                    Select Case i
                                        Case 1
                                            _x_pos = _testdraw_x + _pWidth_Offset
                                            _y_pos = _testdraw_y

                                        Case 2
                                            _x_pos = ((_testdraw_x) + ((_pWidth / 4) * 1)) + _pWidth_Offset
                                            _y_pos = _testdraw_y

                                        Case 3
                                            _x_pos = ((_testdraw_x) + ((_pWidth / 4) * 2)) + _pWidth_Offset
                                            _y_pos = _testdraw_y

                                        Case 4
                                            _x_pos = ((_testdraw_x) + ((_pWidth / 4) * 3)) + _pWidth_Offset
                                            _y_pos = _testdraw_y

                                        Case 5
                                            _x_pos = _testdraw_x + _pWidth_Offset
                                            _y_pos = (_testdraw_y) + ((_pHeight / 4) * 1)

                                        Case 6
                                            _x_pos = ((_testdraw_x) + ((_pWidth / 4) * 1)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + ((_pHeight / 4) * 1))

                                        Case 7
                                            _x_pos = ((_testdraw_x) + ((_pWidth / 4) * 2)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + ((_pHeight / 4) * 1))

                                        Case 8
                                            _x_pos = ((_testdraw_x) + ((_pWidth / 4) * 3)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + ((_pHeight / 4) * 1))

                                        Case 9
                                            _x_pos = _testdraw_x + _pWidth_Offset
                                            _y_pos = (_testdraw_y) + ((_pHeight / 4) * 2)

                                        Case 10
                                            _x_pos = ((_testdraw_x) + ((_pWidth / 4) * 1)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + ((_pHeight / 4) * 2))

                                        Case 11
                                            _x_pos = ((_testdraw_x) + ((_pWidth / 4) * 2)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + ((_pHeight / 4) * 2))

                                        Case 12
                                            _x_pos = ((_testdraw_x) + ((_pWidth / 4) * 3)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + ((_pHeight / 4) * 2))

                                        Case 13
                                            _x_pos = _testdraw_x + _pWidth_Offset
                                            _y_pos = (_testdraw_y) + ((_pHeight / 4) * 3)

                                        Case 14
                                            _x_pos = ((_testdraw_x) + ((_pWidth / 4) * 1)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + ((_pHeight / 4) * 3))

                                        Case 15
                                            _x_pos = ((_testdraw_x) + ((_pWidth / 4) * 2)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + ((_pHeight / 4) * 3))

                                        Case 16
                                            _x_pos = ((_testdraw_x) + ((_pWidth / 4) * 3)) + _pWidth_Offset
                                            _y_pos = ((_testdraw_y) + ((_pHeight / 4) * 3))
                                    End Select

                            End Select

                            ' The grid cases built their box at the origin; here it is moved to
                            ' the slot position worked out above.
                            Dim _image_xy_Pos As PointF = New PointF(_x_pos, _y_pos)
                            Destinationsrechteck.Location = _image_xy_Pos

                            Dim _img_Src_rect As RectangleF = New RectangleF(0, 0, _img.Width, _img.Height)

                            Select Case AnzahlBilderDruck
                                Case 1
                                    ' The single image is drawn 3 units below its computed top,
                                    ' and its caption starts right under the scaled height.
                                    e.Graphics.DrawImage(_img, _x_pos, _y_pos + 3, _img.Width * Faktor2, _img.Height * Faktor2)
                                    Dim _pict_Info As String = _find_pictinfo(_filename_img)

                                    ' Draw beneath Picture
                                    If chk_mitBeschriftung.Checked = True Then e.Graphics.DrawString(_pict_Info, Font, Brushes.Black(), _x_pos, _y_pos + _img.Height * Faktor2)

                                Case 4, 8, 16


                                    ' The box is shrunk to the image's shape: for a wide image the
                                    ' width stays and the height becomes width divided by the
                                    ' ratio, so a 1600x1200 image in a 375x300 box is drawn 375 by
                                    ' 281.25; for a tall 1200x1600 image the height stays and the
                                    ' width becomes 225.
                                    If _img_Src_rect.Width > _img_Src_rect.Height Then
                                        Dim aspet_rat As Double = 0

                                        aspet_rat = _img_Src_rect.Width / _img_Src_rect.Height
                                        Destinationsrechteck.Height = Destinationsrechteck.Width / aspet_rat
                                    Else
                                        Dim aspet_rat As Double = 0

                                        aspet_rat = _img_Src_rect.Height / _img_Src_rect.Width
                                        Destinationsrechteck.Width = Destinationsrechteck.Height / aspet_rat
                                    End If

                                    e.Graphics.DrawImage(_img, Destinationsrechteck, _img_Src_rect, GraphicsUnit.Pixel)
                                    Dim _pict_Info As String = _find_pictinfo(_filename_img)

                                    ' Draw beneath Picture
                                    Dim _BeschrifungsBox As New RectangleF(_x_pos, _y_pos + y0, x0, (_line_kerning * _characters_length))
                                    ' The caption starts at y0, the full box height, not the
                                    ' adjusted image height, so captions in one row line up.
                                    If chk_mitBeschriftung.Checked = True Then e.Graphics.DrawString(_pict_Info, Font, Brushes.Black(), _BeschrifungsBox)

                            End Select

                            _rasterImage = Nothing
Seitenwechsel:
                            ' Paging example with 10 images at 4 per page: slot 4 of the first
                            ' page moves the start to 4 and asks for more, the second page moves
                            ' it to 8, and on the third page slots 1 and 2 print, slots 3 and 4
                            ' are skipped, and no further page is requested.
                            Select Case AnzahlBilderDruck
                                Case 1
                                    If Startbilderdruck + i < AnzahlBilder Then
                                        Startbilderdruck = Startbilderdruck + i
                                        e.HasMorePages = True
                                    Else
                                        e.HasMorePages = False

                                    End If
                                Case 4, 8, 16
                                    ' Only the last slot of a full page may ask for another page;
                                    ' earlier slots set HasMorePages to False, which the last slot
                                    ' then overrides.
                                    If i = AnzahlBilderDruck And Startbilderdruck + i < AnzahlBilder Then
                                        Startbilderdruck = Startbilderdruck + i
                                        e.HasMorePages = True
                                    Else
                                        e.HasMorePages = False
                                    End If
                            End Select
                        End If

                    Next

                Else

                    Exit Sub


                End If

            Catch ex As Exception
                ' Any failure while drawing is shown as a message, and the page ends with whatever
                ' was drawn up to that point.
                MsgBox(ex.Message)
            Finally


            End Try


        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Builds the caption text: the file's last-write date, followed, when image info is turned on,
    ''' by the stored short info and texts for the current patient's image, each on its own line.
    ''' </summary>
    Private Function _find_pictinfo(ByVal _Filename As String) As String
        _find_pictinfo = ""
        Dim _File_Info_ As _PictInfo_Struct = New _PictInfo_Struct


        _find_pictinfo = ""
        Dim _d_infos_ As IO.FileInfo = New IO.FileInfo(_Filename)
        Dim _filename_file As String = ""
        Dim Pick_infotext As String = ""

        ' The lookup uses only the file name, not the folder, together with the current patient
        ' number; kurzinfo and texte are then read from _File_Info_.
        If chk_mitBildinfo.Checked = True Then

            _filename_file = filenamefromfilepath(_Filename)
            _pic_infos_lesen_Result(_filename_file, "", _File_Info_, _BELLATIA_Main_Config.PatientData_PAT_NUMMER)
            Pick_infotext = _File_Info_.kurzinfo

            ' A line break goes between the short info and the texts only when the short info has
            ' visible characters. The leading break below keeps the block off the date line; if
            ' both parts are blank, the caption is the date alone.
            If Len(Trim(Pick_infotext)) > 0 Then Pick_infotext &= vbNewLine
            Pick_infotext &= _File_Info_.texte

            If Len(Trim(Pick_infotext)) > 0 Then Pick_infotext = Environment.NewLine & Pick_infotext

        End If

        ' The date is always first in the caption, using the named Short Date style applied to the
        ' date's string form.
        Pick_infotext = Format((_d_infos_.LastWriteTime.Date.ToString), "Short Date") & Pick_infotext

        _find_pictinfo = Pick_infotext


    End Function


End Class
