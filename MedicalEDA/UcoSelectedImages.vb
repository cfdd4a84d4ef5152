' Shows the current picture selection in an inner thumbnail browser and lets the user remove
' pictures, ask for more, open print details, or build a Word document from a template. State is
' shared through globals: the array BELLATIA_ImagesSelected with its count
' BELLATIA_ImagesSelected_count, and the settings in _BELLATIA_Main_Config. _init must run before
' any button is used, because it creates the browser and sets _Currentbrowser, which delete,
' refresh and add all dereference. After each change to the selection the browser is reloaded with
' the "Selection" content.
Imports Leadtools.WinForms
Partial Public Class UcoSelectedImages
    Private _Thumbnailbrowser As UcoThumbnailBrowser
    ''' <summary>
    ''' The browser that delete, refresh and add act on; Nothing until _init sets it to
    ''' _Thumbnailbrowser.
    ''' </summary>
    Private _Currentbrowser As UcoThumbnailBrowser
    ''' <summary>
    ''' Raised by ToolStripButton3; the handler outside this control decides how images get added.
    ''' </summary>
    Public Event _ImageAddButton()

    Public Sub New()
        InitializeComponent()
        ' btn_delete_Click has no Handles clause, so this line is what connects it to the button.
        AddHandler btn_delete.Click, AddressOf btn_delete_Click
    End Sub

    Private Sub UcoSelectedImages_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Public Sub _init()
        _CreateBrowser()
        _Currentbrowser = _Thumbnailbrowser
    End Sub

    Public Sub AddImage(ImageFilename As String)
    End Sub

    ''' <summary>
    ''' Creates the inner browser once; it shows the selection list.
    ''' </summary>
    Private Sub _CreateBrowser()
        ' A repeated _init call returns here, so no second browser is docked over the first.
        If Not IsNothing(_Thumbnailbrowser) Then Exit Sub
        _Thumbnailbrowser = New UcoThumbnailBrowser
        ' Same content name that _Refresh passes to _LoadImages.
        _Thumbnailbrowser._BrowserInhalt = "Selection"
        Me.Controls.Add(_Thumbnailbrowser)
        _Thumbnailbrowser.Dock = DockStyle.Fill
        _Thumbnailbrowser.BringToFront()
    End Sub

    ''' <summary>
    ''' Takes the pictures selected in this browser out of the selection list.
    ''' </summary>
    Private Sub btn_delete_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' An entry is removed when its path plus pattern equals a selected item's FileName,
        ' compared case-insensitively.
        Dim _selitems As RasterImageListItemCollection = _Currentbrowser._GetSelectedItems
        Dim j As Integer = 0
        ' Compacts the array in place, with j as the write index. Example: count 4 with entry 1
        ' selected copies entries 0, 2, 3 to positions 0, 1, 2 and sets the count to 3; slots past
        ' the new count keep their old contents.
        For i As Integer = 0 To BELLATIA_ImagesSelected_count - 1
            Dim _name As String = BELLATIA_ImagesSelected(i).loadpath & BELLATIA_ImagesSelected(i).loadpattern
            Dim _remove As Boolean = False
            For Each item As RasterImageListItem In _selitems
                If String.Compare(item.FileName, _name, True) = 0 Then _remove = True
            Next
            If Not _remove Then
                BELLATIA_ImagesSelected(j) = BELLATIA_ImagesSelected(i)
                j = j + 1
            End If
        Next
        BELLATIA_ImagesSelected_count = j
        _Refresh()
    End Sub
    Public Sub _Refresh()

        ' Reloads the Selection content from the current data path with the flags True, False,
        ' False on every call.
        _Currentbrowser._LoadImages(_BELLATIA_Main_Config.Datenpfad_aktuell, "Selection", True, False, False)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim pfad As String = ""
        Dim TempFilename As String = ""
        ' Cleared first, so if the dialog yields no template the output name stays empty.
        BELLATIA_WordPrint.WordFilename = ""
        Dim wName As frmWordFileAuswahl = New frmWordFileAuswahl


        wName.ShowDialog()

        pfad = BELLATIA_WordPrint.Vorlagenfile

        ' The template path is read from BELLATIA_WordPrint.Vorlagenfile after the dialog closes;
        ' an empty path skips everything below.
        If pfad.Length < 1 Then
            'abbruch
        Else
            Dim QueldateiInfos As IO.FileInfo = New IO.FileInfo(pfad)

            Dim Quellfile As String

            ' The name is year, month, day, a hyphen, then hour, minute, second, each passed to
            ' fill0 with length 4 for the year and 2 for the rest.
            TempFilename = ""
            TempFilename &= fill0(Now.Year.ToString, 4)
            TempFilename &= fill0(Now.Month.ToString, 2)
            TempFilename &= fill0(Now.Day.ToString, 2)

            TempFilename &= "-"
            TempFilename &= fill0(Now.Hour.ToString, 2)
            TempFilename &= fill0(Now.Minute.ToString, 2)
            TempFilename &= fill0(Now.Second.ToString, 2)


            ' With WordDruckeSpeichern set the copy goes into the current data path, otherwise
            ' into the user's Documents folder; the template's extension is appended after.
            If _BELLATIA_Main_Config.WordDruckeSpeichern = True Then
                TempFilename = _BELLATIA_Main_Config.Datenpfad_aktuell & TempFilename.ToString
            Else
                TempFilename = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\" & TempFilename.ToString
            End If

            TempFilename &= QueldateiInfos.Extension
            QueldateiInfos = Nothing

            BELLATIA_WordPrint.WordFilename = TempFilename

            Dim wordlink As Object


            ' Word is driven through late binding, so these member calls are resolved only at run
            ' time.
            wordlink = CreateObject("Word.Application")
            wordlink.Visible = True
            Dim doc As Object


            doc = wordlink.Documents.open(BELLATIA_WordPrint.Vorlagenfile)
            ' Saving under the new name before any edit means the later doc.save writes the copy
            ' and leaves the template file as it was.
            doc.saveas(BELLATIA_WordPrint.WordFilename)
            doc.activate()

            ' A bookmark is filled only if the template defines it; any exception here is
            ' swallowed, so the image step still runs.
            Try
                If doc.Bookmarks.Exists("LASTNAME") Then
                    doc.Bookmarks("LASTNAME").Range.Text = _BELLATIA_Main_Config.PatientData_NNAM
                End If

                If doc.Bookmarks.Exists("FIRSTNAME") Then
                    doc.Bookmarks("FIRSTNAME").Range.Text = _BELLATIA_Main_Config.PatientData_VNAM
                End If

                If doc.Bookmarks.Exists("TITLE") Then
                    doc.Bookmarks("TITLE").Range.Text = _BELLATIA_Main_Config.PatientData_TITLE
                End If

                If doc.Bookmarks.Exists("BIRTHDAY") Then
                    doc.Bookmarks("BIRTHDAY").Range.Text = _BELLATIA_Main_Config.PatientData_GEB
                End If
                If doc.Bookmarks.Exists("PATNUMBER") Then
                    doc.Bookmarks("PATNUMBER").Range.Text = _BELLATIA_Main_Config.PatientData_PAT_NUMMER
                End If
                If doc.Bookmarks.Exists("ZIP") Then
                    doc.Bookmarks("ZIP").Range.Text = _BELLATIA_Main_Config.PatientData_ZIP
                End If
                If doc.Bookmarks.Exists("STREET") Then
                    doc.Bookmarks("STREET").Range.Text = _BELLATIA_Main_Config.PatientData_STREET
                End If
                If doc.Bookmarks.Exists("CITY") Then
                    doc.Bookmarks("CITY").Range.Text = _BELLATIA_Main_Config.PatientData_CITY
                End If

                If doc.Bookmarks.Exists("SYSDATE") Then
                    doc.Bookmarks("SYSDATE").Range.Text = Format(Now, "Short Date")
                End If

            Catch ex As Exception

            End Try

            ' Bookmark Image_n receives the picture at array index n-1, embedded rather than
            ' linked; selected pictures without a matching bookmark are left out.
            For _bilder_anzahl As Integer = 1 To BELLATIA_ImagesSelected_count
                If doc.Bookmarks.Exists("Image_" & _bilder_anzahl) = True Then

                    Quellfile = BELLATIA_ImagesSelected(_bilder_anzahl - 1).loadpath
                    Quellfile &= ThumNailExtentfernen(BELLATIA_ImagesSelected(_bilder_anzahl - 1).loadpattern)

                    doc.Bookmarks("Image_" & _bilder_anzahl).Range.InlineShapes.AddPicture(FileName:=Quellfile, LinkToFile:= _
                        False, SaveWithDocument:=True)
                End If
            Next


            If _BELLATIA_Main_Config.WordDruckeSpeichern = True Then

                Dim tempname As String = ""
                Dim dateiname As String = filenamefromfilepath(TempFilename)
                tempname = ""
                ' Drops the first Len(Datenpfad_bilder) characters of the full name; the remainder
                ' is stored with the bare file name and patient number.
                tempname = Mid(TempFilename, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1, Len(TempFilename) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))


                _Bild_in_db_eintragen("", "", _BELLATIA_Main_Config.PatientData_PAT_NUMMER, dateiname, tempname, "")

            End If
            Try
                ' The filled copy is saved while Word stays open and visible; only the local
                ' references are released.
                doc.save()
                doc.activate()

                doc = Nothing
                wordlink = Nothing


            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Shown non-modally, with this control as owner.
        frm_PrintDetails.Show(Me)
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        RaiseEvent _ImageAddButton()
    End Sub

    Public Sub _AddSelectedItemsSelectedImages(_selitems As RasterImageListItemCollection)
        ' The browser does the adding, then _Refresh reloads the list so the new pictures appear.
        _Currentbrowser._AddSelectedItemsSelectedImages(_selitems)
        _Refresh()
    End Sub


    Private Sub UcoSelectedImages_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub
End Class
