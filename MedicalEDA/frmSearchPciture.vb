' Lets the user pick a picture group, lists that group's pictures in a grid with thumbnails, and
' opens or drags out the selected file. Load fills the group combo box from s_texte. Picking a
' group binds a DataTable to the grid, and the binding-complete handler then adds thumbnail, file
' date and patient text to each row. It also hides rows whose file is missing. Button1 opens the
' selected row's file by its extension: in a video viewer, in an image viewer, or with
' Process.Start. The selected-images control is created only once the form is shown.
Imports System.Collections.Specialized
Imports System.IO
Imports System.Windows.Forms
Imports Leadtools.WinForms
Imports System.Data.SqlClient
Imports Leadtools
Imports Leadtools.Codecs

Public Class frmSearchPciture
    ''' <summary>
    ''' Created in the Shown handler and hosted filling SplitContainer2.Panel2, so it is Nothing
    ''' until the form has been shown.
    ''' </summary>
    Private UcoSelectedImages1 As UcoSelectedImages
    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel1.Paint


    End Sub

    Private Sub frmSearchPciture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = _ConfigIniItemlesen("Pos_Main_Left", False)
        Me.Top = _ConfigIniItemlesen("Pos_Main_Top", False)


        WindowState = FormWindowState.Maximized


        Dim sqlx As String = ""
        Dim b_s As New DataTable
        ' Art 1001 picks the group texts, and sortierung sets their order in the combo box.
        sqlx = "Select stext,nummer from s_texte where Art = 1001 order by sortierung"
        DB_Open()
        DB_Command(sqlx, "S", b_s)
        Try
            comb_gruppe.Items.Clear()
            For Each patzeile As DataRow In b_s.Rows
                ' Only stext goes into the combo box. The group is later looked up by this text,
                ' not by nummer.
                comb_gruppe.Items.Add(patzeile("stext").ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub comb_gruppe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comb_gruppe.SelectedIndexChanged
        Dim dt As New DataTable()

        _pic_infos_lesen_GRUPPE_Global(comb_gruppe.Text, dt)

        ' Setting the DataSource raises DataBindingComplete, which adds the thumbnails and derived
        ' columns to the new rows.
        SucheDataGridView.DataSource = dt

    End Sub

    Private Sub SucheDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SucheDataGridView.CellContentClick

    End Sub

    Private Sub SucheDataGridView_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles SucheDataGridView.DataBindingComplete
        ' Any failing statement is skipped and the loop goes on. For example, a missing .small
        ' file leaves that row without a thumbnail, but the row is still dated or hidden below.
        On Error Resume Next
        Dim herkunftspfad As String = ""
        Dim PB As New PictureBox
        Dim fs As FileStream
        Dim rows = Me.SucheDataGridView.Rows
        Dim z As Long
        Dim Info As String = ""
        Dim fileUpdateTime As String = ""
        Dim pbsmall As New PictureBox

        For z = 0 To rows.Count - 1

            ' The thumbnail is the picture path with ".small" appended, unless the path already
            ' ends that way. For example, "x.jpg" loads "x.jpg.small", while "x.jpg.small" is used
            ' as is.
            If rows(z).Cells("PfadFile").Value.ToString.Substring(rows(z).Cells("PfadFile").Value.ToString.Length - 6, 6) = ".small" Then
                herkunftspfad = _BELLATIA_Main_Config.Datenpfad_bilder & rows.Item(z).Cells("PfadFile").Value
            Else
                herkunftspfad = _BELLATIA_Main_Config.Datenpfad_bilder & rows.Item(z).Cells("PfadFile").Value & ".small"
            End If

            fs = New FileStream(herkunftspfad, FileMode.Open, FileAccess.Read)
            pbsmall.Image = Nothing
            Dim streamBild As Image = Image.FromStream(fs)
            ' Copying into a new Bitmap lets the stream image be disposed and the file closed,
            ' while the cell keeps an independent picture.
            pbsmall.Image = New Bitmap(streamBild)
            streamBild.Dispose()
            Me.SucheDataGridView.Rows(z).Cells("Column1").Value = pbsmall.Image
            fs.Close()

            Me.SucheDataGridView.Rows(z).Height = 50

            Dim fileInfo As System.IO.FileInfo
            fileInfo = Nothing
            ' Visibility depends on the file named in PfadFile itself, not on its thumbnail.
            fileInfo = New System.IO.FileInfo(_BELLATIA_Main_Config.Datenpfad_bilder & rows.Item(z).Cells("PfadFile").Value)

            If fileInfo.Exists = False Then
                ' The grid refuses to hide the row holding the current cell, so that cell is
                ' cleared first.
                If Me.SucheDataGridView.CurrentCell IsNot Nothing AndAlso Me.SucheDataGridView.CurrentCell.RowIndex = z Then Me.SucheDataGridView.CurrentCell = Nothing
                Me.SucheDataGridView.Rows(z).Visible = False
            Else
                fileUpdateTime = ""
                fileUpdateTime = fileInfo.LastWriteTime.Date
                Me.SucheDataGridView.Rows(z).Cells("FileDatum").Value = fileUpdateTime


                Info = ""
                Info = rows.Item(z).Cells("nachName").Value
                Info = Info & rows.Item(z).Cells("vorName").Value
                Info = Info & rows.Item(z).Cells("titel").Value
                ' The name parts are joined without separators. Cell values "A", "B", "C" and 7
                ' give "ABC (7)".
                Info = Info & " (" & rows.Item(z).Cells("patnummer").Value & ")"
                Me.SucheDataGridView.Rows(z).Cells("patient").Value = Info
            End If
        Next

    End Sub

    Private Sub SucheDataGridView_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SucheDataGridView.MouseDown
        On Error Resume Next

        ' A press within the top 20 pixels of the grid starts no drag.
        If e.Y > 20 Then
            Dim fileinfo As String = _BELLATIA_Main_Config.Datenpfad_bilder & Me.SucheDataGridView.SelectedRows(0).Cells("PfadFile").Value
            Dim d As New DataObject()
            Dim files As New StringCollection()
            files.Add(fileinfo)
            ' A file drop list lets drop targets that accept files, such as Explorer, copy the
            ' full path of the selected picture.
            d.SetFileDropList(files)
            Dim dropEffect As DragDropEffects = DoDragDrop(d, DragDropEffects.Copy)

        End If

    End Sub

    Private Sub SplitContainer2_Panel2_Paint(sender As Object, e As PaintEventArgs) Handles SplitContainer2.Panel2.Paint

    End Sub

    Private Sub frmSearchPciture_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        UcoSelectedImages1 = New UcoSelectedImages
        Me.SplitContainer2.Panel2.Controls.Add(UcoSelectedImages1)
        UcoSelectedImages1.Dock = DockStyle.Fill
        UcoSelectedImages1.BringToFront()
        ' _init runs before _Refresh on the freshly docked control.
        UcoSelectedImages1._init()
        UcoSelectedImages1._Refresh()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        On Error Resume Next

        Dim codecs As New RasterCodecs
        Dim fileitem As Integer
        Dim image1 As RasterImage

        Dim rasterImageList1 As New RasterImageList()
        ' The selected row's file is loaded through LEADTOOLS so it can be handed to the viewers
        ' as a RasterImageListItem.
        image1 = codecs.Load(_BELLATIA_Main_Config.Datenpfad_bilder & Me.SucheDataGridView.SelectedRows(0).Cells("PfadFile").Value)
        Dim item1 As New RasterImageListItem(image1, 1, _BELLATIA_Main_Config.Datenpfad_bilder & Me.SucheDataGridView.SelectedRows(0).Cells("PfadFile").Value)
        item1.FileName = _BELLATIA_Main_Config.Datenpfad_bilder & Me.SucheDataGridView.SelectedRows(0).Cells("PfadFile").Value
        rasterImageList1.Items.Add(item1)

        ' The same item goes into the list and into this collection, and fileitem 0 always picks
        ' it for the extension check.
        Dim myitemCollection As New RasterImageListItemCollection(rasterImageList1)
        myitemCollection.Add(item1)
        fileitem = 0
        ' The extension from _find_ext is upper-cased, so ".jpg" and ".JPG" both match the image
        ' case.
        Select Case UCase(_find_ext(myitemCollection(fileitem).FileName))
            Case "AVI", "MPG", "MP4", "DVI", "MSV"
                If _BELLATIA_Main_Config.Videoexternerplayer = True Then

                    Dim myProcess As New Process             ' Prozessobjekt erzeugen
                    ' With the external-player setting on, the path after ThumNailExtentfernen
                    ' goes to Process.Start, so the shell's associated program plays it.
                    System.Diagnostics.Process.Start(ThumNailExtentfernen(myitemCollection(fileitem).FileName))
                Else

                    Dim frm_Viwer As New frm_VideoViewer
                    ' The same collection is passed as both list arguments.
                    frm_Viwer._createImageViewer(myitemCollection, myitemCollection, Nothing)
                    frm_Viwer.Show()
                End If


            Case "JPG", "TIF", "IMG", "PNG", "JPEG", "TIFF"
                ' The image viewer takes its files from BELLATIA_SelFileListBox.
                BELLATIA_SelFileListBox.Items.Clear()
                BELLATIA_SelFileListBox.Items.Add(myitemCollection(fileitem).FileName)
                Dim frm_Viwer As New frm_ImageViewer
                frm_Viwer._createImageViewer(myitemCollection, myitemCollection, Nothing)
                frm_Viwer.Show()
            Case Else
                Dim myProcess As New Process             ' Prozessobjekt erzeugen
                ' Unknown extensions are handed to the shell, so the system's associated program
                ' opens the file.
                System.Diagnostics.Process.Start(ThumNailExtentfernen(myitemCollection(fileitem).FileName))

        End Select
    End Sub
End Class
