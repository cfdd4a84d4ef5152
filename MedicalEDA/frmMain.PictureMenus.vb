' Moves, copies and exports the images selected in the main form's thumbnail viewer. It also
' colours ten section buttons by whether the current patient's numbered folders 01 to 10 hold any
' files. Moves between sections (_file_versch) relocate the full image, which ThumNailExtentfernen
' derives from the selected thumbnail path, then update its database record, then relocate the
' thumbnail. Copies to a sample patient or to a patient picked in a search dialog record each copy
' through _Bild_in_db_Patient_verschieben. The move and copy routines take their paths and patient
' numbers from the shared _BELLATIA_Main_Config and, unless they return early, recolour the
' buttons afterwards through _TabSytleCheckItems, which counts files per folder with PfadeInfo.
' The remaining handlers wire splitter sizes, list selections and menu entries to these routines
' and to the viewer's loaders.
Imports log4net
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.IsolatedStorage

Imports Leadtools
Imports Leadtools.WinForms
Imports Leadtools.ImageProcessing
Imports Leadtools.ImageProcessing.Core
Imports Leadtools.ImageProcessing.Color
Imports Leadtools.Codecs
Imports Leadtools.Drawing
Imports System.Drawing.Imaging
Imports System.Data.SqlClient

Imports Leadtools.WinForms.CommonDialogs.File


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Neu"
    '26.4.11 TouchToolStrip Ajustments


    Private Sub _TabSytleCheckItems()

        '    Die Menüpunkte Auwählen Unselectieren
        Dim _Data As Long = 0
        ' Recolours the ten section buttons from the file counts PfadeInfo returns for the current
        ' patient: a count above zero gives blue, and zero (also for a missing folder) gives
        ' black. It reads the disk on every call, so it is run again after moves, copies and image
        ' loads.
        Dim _ForegroundColorBlue As Color = Color.Blue
        Dim _ForegroundColorBlack As Color = Color.Black

        _Data = 0
        _Data = PfadeInfo(1)
        ' Button N is paired with folder number N; for example, PfadeInfo(3) counts the files in
        ' folder "03".
        If _Data > 0 Then btn_Menu_1.ForeColor = _ForegroundColorBlue Else btn_Menu_1.ForeColor = _ForegroundColorBlack
        _Data = 0
        _Data = PfadeInfo(2)
        If _Data > 0 Then btn_Menu_2.ForeColor = _ForegroundColorBlue Else btn_Menu_2.ForeColor = _ForegroundColorBlack
        _Data = 0
        _Data = PfadeInfo(3)
        If _Data > 0 Then btn_Menu_3.ForeColor = _ForegroundColorBlue Else btn_Menu_3.ForeColor = _ForegroundColorBlack
        _Data = 0
        _Data = PfadeInfo(4)
        If _Data > 0 Then btn_Menu_4.ForeColor = _ForegroundColorBlue Else btn_Menu_4.ForeColor = _ForegroundColorBlack
        _Data = 0
        _Data = PfadeInfo(5)
        If _Data > 0 Then btn_Menu_5.ForeColor = _ForegroundColorBlue Else btn_Menu_5.ForeColor = _ForegroundColorBlack
        _Data = 0
        _Data = PfadeInfo(6)
        If _Data > 0 Then btn_Menu_6.ForeColor = _ForegroundColorBlue Else btn_Menu_6.ForeColor = _ForegroundColorBlack
        _Data = 0
        _Data = PfadeInfo(7)
        If _Data > 0 Then btn_Menu_7.ForeColor = _ForegroundColorBlue Else btn_Menu_7.ForeColor = _ForegroundColorBlack
        _Data = 0
        _Data = PfadeInfo(8)
        If _Data > 0 Then btn_Menu_8.ForeColor = _ForegroundColorBlue Else btn_Menu_8.ForeColor = _ForegroundColorBlack
        _Data = 0
        _Data = PfadeInfo(9)
        If _Data > 0 Then btn_Menu_9.ForeColor = _ForegroundColorBlue Else btn_Menu_9.ForeColor = _ForegroundColorBlack
        _Data = 0
        _Data = PfadeInfo(10)
        If _Data > 0 Then btn_Menu_10.ForeColor = _ForegroundColorBlue Else btn_Menu_10.ForeColor = _ForegroundColorBlack

    End Sub
    ''' <summary>
    ''' Counts the files directly inside Datenpfad\&lt;Behandler&gt;\&lt;patient number padded to
    ''' six digits&gt;\&lt;Art as two digits&gt;\. Subfolders are not counted. Datenpfad here comes
    ''' from the config file via _ConfigIniItemlesen, not from _BELLATIA_Main_Config.
    ''' </summary>
    Private Function PfadeInfo(ByVal Art As Integer) As Long
        ' Errors do not reach the caller; if a step fails before the final assignment, the result
        ' stays at its initial 0.
        On Error Resume Next

        Dim Teilpfad_Bild As String = "01"
        Dim BehhandlerNummer As String = ""
        Dim _Datenpfad As String = ""
        Dim Datenpfad_bilder As String = ""
        Dim Art1Objekt As IO.FileInfo

        PfadeInfo = 0
        Teilpfad_Bild = "01"
        BehhandlerNummer = ""
        _Datenpfad = ""
        Datenpfad_bilder = ""
        Dim _Count As Long = 0

        ' Any Art outside 1 to 10 keeps the default "01", so it counts the first folder.
        Select Case Art
            Case 1 : Teilpfad_Bild = "01"
            Case 2 : Teilpfad_Bild = "02"
            Case 3 : Teilpfad_Bild = "03"
            Case 4 : Teilpfad_Bild = "04"
            Case 5 : Teilpfad_Bild = "05"
            Case 6 : Teilpfad_Bild = "06"
            Case 7 : Teilpfad_Bild = "07"
            Case 8 : Teilpfad_Bild = "08"
            Case 9 : Teilpfad_Bild = "09"
            Case 10 : Teilpfad_Bild = "10"
        End Select
        _Datenpfad = _ConfigIniItemlesen("Datenpfad", False)
        ' Ensures a separator before the therapist folder; for example, "D:\Daten" becomes
        ' "D:\Daten\".
        If Mid(_Datenpfad, Len(_Datenpfad), 1) <> "\" Then _Datenpfad = _Datenpfad & "\"

        BehhandlerNummer = ""

        BehhandlerNummer = _BELLATIA_Main_Config.PatientData_PNUM
        ' Left-pads the patient number with zeros to at least six characters, so "42" becomes
        ' "000042"; longer numbers stay unchanged.
        Do Until Len(BehhandlerNummer) >= 6
            BehhandlerNummer = "0" & BehhandlerNummer
        Loop
        Datenpfad_bilder = _Datenpfad & _BELLATIA_Main_Config.Behandler & "\" & BehhandlerNummer & "\"
        Datenpfad_bilder = Datenpfad_bilder & Teilpfad_Bild & "\"
        ' Because the path ends in "\", the FileInfo's Directory is the numbered folder itself, so
        ' Exists and GetFiles test that folder.
        Art1Objekt = New FileInfo(Datenpfad_bilder)
        If Art1Objekt.Directory.Exists Then
            _Count = Art1Objekt.Directory.GetFiles.Length
            Art1Objekt = Nothing
            PfadeInfo = _Count
        End If
    End Function
    ''' <summary>
    ''' Forwards the viewer's close request to the Beenden menu handler with the same sender and
    ''' arguments.
    ''' </summary>
    Private Sub UcoThumbnailViewer1_btnClose(ByVal sender As Object, ByVal e As System.EventArgs)

        BeendenToolStripMenuItem_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Collapses or shows the left panel of SplitContainer1 according to the flag; the second
    ''' image-list control is made visible and initialised in both cases.
    ''' </summary>
    Private Sub UcoThumbnailViewer1_btnSamplesClicked(ByVal _Show As Boolean)

        Me.SplitContainer1.Panel1Collapsed = Not _Show
        Me.UcoImageListInfo2.Visible = True
        Me.UcoImageListInfo2._Init(False, True, True)

    End Sub
    ''' <summary>
    ''' Moves each selected image and its thumbnail into another numbered section of the same
    ''' patient. _TabText is a button name that _GetSubDir turns into the section folder; _Tab is
    ''' not read here. The drop handlers call it with the current viewer selection, not with any
    ''' dropped data.
    ''' </summary>
    Public Sub _file_versch(ByVal _Tab As String, ByVal _TabText As String, ByVal _Refresh As Boolean)


        Dim _SelectedItems As Leadtools.WinForms.RasterImageListItemCollection = Nothing


        ' The selection entries are thumbnail files; ThumNailExtentfernen turns each name into the
        ' full image's path.
        _SelectedItems = Me.UcoThumbnailViewer1._GetSelectedItems
        Dim i As Integer
        Dim PfadOld As String = ""
        Dim PfadNew As String = ""
        Dim Art1Objekt As FileInfo
        Dim Art2Objekt As FileInfo
        Dim Bildpfad As String = ""

        PfadOld = _GetSubDir(0, _TabText)

        ' With nothing selected the method returns before recolouring or refreshing.
        If _SelectedItems.Count = 0 Then
            Exit Sub
        End If
        For i = 0 To _SelectedItems.Count - 1
            Art1Objekt = Nothing
            Art1Objekt = New FileInfo(ThumNailExtentfernen(_SelectedItems(i).FileName.ToString))
            ' Drops the last three characters of the current section path and appends the target
            ' section. With Datenpfad_aktuell "...\000042\03\" and PfadOld "05", the image goes to
            ' "...\000042\05\<name>".
            PfadNew = _BELLATIA_Main_Config.Datenpfad_aktuell.Substring(0, _BELLATIA_Main_Config.Datenpfad_aktuell.Length - 3) & PfadOld & "\"
            PfadNew = PfadNew & ThumNailExtentfernen(Art1Objekt.Name)
            ' An image already in the target section ends the whole method, so later items, the
            ' recolouring and the refresh are all skipped.
            If Art1Objekt.FullName = PfadNew Then
                Exit Sub
            End If
            Art2Objekt = New FileInfo(PfadNew)
            'Falas Verzeichnis nicht existiert erstellen!
            If Not Art2Objekt.Directory.Exists Then
                Art2Objekt.Directory.Create()
            End If
            ' Order per item: move the full image, update its record, then move the thumbnail
            ' file. The Catch shows the error and goes on with the next item. If the failure comes
            ' after the first move, the image and its record have already moved.
            Try
                Art1Objekt.MoveTo(PfadNew)
                Bildpfad = ""
                ' Strips the Datenpfad_bilder prefix to get the path passed to the database. With
                ' prefix "D:\B\" (5 characters) and PfadNew "D:\B\Dr\000042\05\a.jpg", Bildpfad
                ' becomes "Dr\000042\05\a.jpg".
                Bildpfad = Mid(PfadNew, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1, Len(PfadNew) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))
                ' MoveTo keeps the file name, so Art1Objekt.Name is still the image's name here.
                _Bild_in_db_verschieben(_BELLATIA_Main_Config.PatientData_PAT_NUMMER, Art1Objekt.Name, Bildpfad)

                Art1Objekt = Nothing
                Art1Objekt = New FileInfo(_SelectedItems(i).FileName.ToString)
                ' The thumbnail goes under Datenpfad rather than the image tree, into a section
                ' folder of the same name.
                PfadNew = _BELLATIA_Main_Config.Datenpfad & PfadOld & "\"
                PfadNew = PfadNew & Art1Objekt.Name
                If Art1Objekt.FullName = PfadNew Then
                    Exit Sub
                End If
                Art1Objekt.MoveTo(PfadNew)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "FileMove")
            End Try
        Next i
        ' Recolouring runs once after all items, so the buttons reflect the new file counts.
        _TabSytleCheckItems()
        If _Refresh Then
            ' Reloads the current section so the moved thumbnails leave the view.
            UcoThumbnailViewer1._LoadImages(_BELLATIA_Main_Config.Datenpfad_aktuell, "", True, True, "Image")
        End If


    End Sub
    ''' <summary>
    ''' Copies the selected full images into folder 01 of a sample patient "SAM" plus num padded to
    ''' six digits (num 3 gives "SAM000003"), and records each copy in the database for that sample
    ''' patient. Thumbnails are not copied, and the viewer is not reloaded.
    ''' </summary>
    Public Sub _file_versch_DEMO_patient(ByVal num As Integer)


        Dim _SelectedItems As Leadtools.WinForms.RasterImageListItemCollection = Nothing


        _SelectedItems = Me.UcoThumbnailViewer1._GetSelectedItems
        Dim i As Integer
        Dim PfadOld As String = ""
        Dim PfadNew As String = ""
        Dim Art1Objekt As FileInfo
        Dim Art2Objekt As FileInfo
        Dim Bildpfad As String = ""

        Dim dd As String = num.ToString
        While Len(dd) < 6
            dd = "0" & dd
        End While
        dd = "SAM" & dd
        ' The sample patient's move number comes from num: num 3 gives -100000 - 6 = -100006. This
        ' number is set and _Patient_Daten_move_laden is called before the selection check, so
        ' both happen even when nothing is selected.
        _BELLATIA_Main_Config.PatientData_PATMove_NUMMER = (-100000 - (2 * num))
        _Patient_Daten_move_laden()

        ' Despite its name, PfadOld here is the copy target, not the source.
        PfadOld = _BELLATIA_Main_Config.Datenpfad_bilder & _BELLATIA_Main_Config.Behandler & "\" & dd & "\"
        PfadOld = PfadOld & "01\"
        If _SelectedItems.Count = 0 Then
            Exit Sub
        End If
        For i = 0 To _SelectedItems.Count - 1
            Art1Objekt = Nothing
            Art1Objekt = New FileInfo(ThumNailExtentfernen(_SelectedItems(i).FileName.ToString))
            PfadNew = Art1Objekt.DirectoryName
            ' The image's folder plus "\" is compared with the target; a match ends the whole
            ' method, including the recolouring.
            If Art1Objekt.DirectoryName & "\" = PfadOld Then
                Exit Sub
            End If

            PfadNew = PfadOld & Art1Objekt.Name

            Art2Objekt = New FileInfo(PfadNew)
            'Falas Verzeichnis nicht existiert erstellen!
            If Not Art2Objekt.Directory.Exists Then
                Art2Objekt.Directory.Create()
            End If
            Try
                ' CopyTo without overwrite throws when the target file already exists; the Catch
                ' then shows the message, and the database call for that item is skipped.
                Art1Objekt.CopyTo(PfadNew)
                Bildpfad = ""
                ' The database path is the target folder without the Datenpfad_bilder prefix,
                ' followed by the file name.
                Bildpfad = Mid(PfadOld, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1, Len(PfadOld) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))
                Bildpfad = Bildpfad & Art1Objekt.Name
                _Bild_in_db_Patient_verschieben(_BELLATIA_Main_Config.PatientData_PAT_NUMMER, Art1Objekt.Name, Bildpfad, _BELLATIA_Main_Config.PatientData_PATMove_NUMMER)

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "FileMoveDemo")
            End Try
        Next i
        _TabSytleCheckItems()


    End Sub
    ''' <summary>
    ''' Each drop handler passes the sender's Name twice, the same button names that
    ''' ToolStripMenuItem5 to ToolStripMenuItem14 pass as _TabText.
    ''' </summary>
    Private Sub btn_Menu_1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_1.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_2.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_3_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_3.DragDrop

        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_4_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_4.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_5_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_5.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_6_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_6.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_7_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_7.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_8_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_8.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_9_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_9.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_10_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_10.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub

    ''' <summary>
    ''' Re-initialises the first image-list control whenever the viewer raises this event.
    ''' </summary>
    Private Sub UcoThumbnailViewer1_LoadImageListInfoEvent()
        UcoImageListInfo1._Init(False, False, False)
    End Sub

    ''' <summary>
    ''' Every image load recolours the section buttons.
    ''' </summary>
    Private Sub UcoThumbnailViewer1_LoadImagesEvent()
        _TabSytleCheckItems()
    End Sub

    Private Sub UcoImageListInfo1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Handles a selection in the first list control. For "IMAGE", the viewer loads the images of
    ''' the given tree nodes. For "DEMO", the zero-based _ListIndex becomes the one-based number for
    ''' _PfadeSetzen, and the viewer then loads from _DEMODatenpfad_aktuell.
    ''' </summary>
    Private Sub UcoImageListInfo1__ListInfoAfterSelect(ByVal Section As String, ByVal Item As String, ByVal xtreview As List(Of System.Windows.Forms.TreeNode), ByVal xValue As Boolean, ByVal _ListIndex As Integer, ByVal _ListInfoInhalt As String)
        ' Errors in either branch are ignored, and execution continues with the next statement.
        On Error Resume Next
        Select Case _ListInfoInhalt
            Case "IMAGE"
                ' In VB, comparing a String with Nothing using = is also true for "", so this
                ' tests for both a missing and an empty section name.
                If Section = Nothing Or Section = "" Then Exit Sub
                _BELLATIA_Main_Config._currentFileName = Nothing
                UcoThumbnailViewer1._LoadImagesTrvList(xtreview, "Image")

            Case "DEMO"
                If Section = Nothing Or Section = "" Then Exit Sub
                _BELLATIA_Main_Config._currentFileName = Nothing
                ' List index 0 selects sample 1, index 9 selects sample 10.
                _PfadeSetzen(0, _ListIndex + 1)
                _BELLATIA_Main_Config._DemoSelectedListIndex = _ListIndex
                UcoThumbnailViewer1._LoadImages(_BELLATIA_Main_Config._DEMODatenpfad_aktuell, "", True, False, "DEMO")
        End Select

    End Sub
    ''' <summary>
    ''' The splitter is resized only while the second list control is visible. SplitterDistance
    ''' throws for values out of range, and the empty Catch drops that case.
    ''' </summary>
    Private Sub UcoThumbnailViewer1_SplitterSizeChanged(ByVal _Panel1Height As Long)
        Try
            If UcoImageListInfo2.Visible Then SplitContainer1.SplitterDistance = _Panel1Height
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Both cases are empty, so browser clicks have no effect in this code.
    ''' </summary>
    Private Sub UcoThumbnailViewer1_Browserclick(ByVal _BrowserInhalt As String)
        Select Case _BrowserInhalt
            Case "IMAGE"
            Case "DEMO"
        End Select
    End Sub

    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel1.Paint, SplitContainer2.Panel1.Paint

    End Sub

    Private Sub SplitContainer2_RegionChanged(sender As Object, e As EventArgs) Handles SplitContainer2.RegionChanged

    End Sub

    ''' <summary>
    ''' Passes the new Panel1 size; SplitterSizeChanged uses only the height.
    ''' </summary>
    Private Sub SplitContainer2_SplitterMoved(sender As Object, e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer2.SplitterMoved
        SplitterSizeChanged(SplitContainer2.Panel1.Height, SplitContainer2.Panel1.Width)
    End Sub
    ''' <summary>
    ''' Makes the first list control as tall as Panel1 of SplitContainer2; the width argument is not
    ''' used, and errors are ignored.
    ''' </summary>
    Public Sub SplitterSizeChanged(ByVal _height As Long, ByVal _width As Long)
        On Error Resume Next


        UcoImageListInfo1.Height = _height


    End Sub

    ''' <summary>
    ''' Opens the picture search modally, titled with the clicked menu item's text.
    ''' </summary>
    Private Sub BildsucheToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BildsucheToolStripMenuItem.Click
        Dim _Suchformular As frmSearchPciture
        _Suchformular = New frmSearchPciture

        _Suchformular.Text = sender.text
        _Suchformular.ShowDialog()

    End Sub

    ''' <summary>
    ''' Starts a copy to another patient; _file_versch_patient does not read the "08" argument.
    ''' </summary>
    Private Sub ZuPatientToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZuPatientToolStripMenuItem.Click

        _file_versch_patient("08")

    End Sub

    ''' <summary>
    ''' Copies the selected images and their thumbnails to another patient picked in
    ''' frmPatientSuche, into the same section number as the current view. Each image is recorded in
    ''' the database through _Bild_in_db_Patient_verschieben. The selection is captured before the
    ''' dialog opens.
    ''' </summary>
    Public Sub _file_versch_patient(ByVal _Pfad As String)


        Dim _SelectedItems As Leadtools.WinForms.RasterImageListItemCollection = Nothing

        _SelectedItems = Me.UcoThumbnailViewer1._GetSelectedItems
        Dim i As Integer
        Dim PfadOld As String = ""
        Dim PfadNew As String = ""
        Dim Art1Objekt As FileInfo
        Dim Art2Objekt As FileInfo
        Dim _SucheForm As frmPatientSuche
        Dim Bildpfad As String = ""
        Bildpfad = ""
        ' PATMove_PNUM is reset first, so a 0 after the dialog means no patient was chosen and the
        ' method returns.
        _BELLATIA_Main_Config.PatientData_PATMove_PNUM = 0
        _BELLATIA_Main_Config.PatientData_PATMove_Action = True

        _SucheForm = New frmPatientSuche
        _SucheForm.ShowDialog()

        If _BELLATIA_Main_Config.PatientData_PATMove_PNUM = 0 Then
            Exit Sub
        End If
        ' Choosing the current patient also ends the method without copying.
        If _BELLATIA_Main_Config.PatientData_PATMove_PNUM = _BELLATIA_Main_Config.PatientData_PNUM Then
            Exit Sub
        End If
        _Patient_Daten_move_laden()

        Dim Behandlerpfad As String = ""
        Behandlerpfad = _BELLATIA_Main_Config.PatientData_PATMove_PNUM

        ' Same six-digit zero padding as in PfadeInfo; 77 becomes "000077".
        Do Until Len(Behandlerpfad) >= 6
            Behandlerpfad = "0" & Behandlerpfad
        Loop

        PfadOld = _BELLATIA_Main_Config.Datenpfad_bilder & _BELLATIA_Main_Config.Behandler & "\" & Behandlerpfad & "\"
        ' Appends the last three characters of the current section path, for example "03\", so the
        ' copy lands in the same section number of the target patient.
        PfadOld = PfadOld & Mid(_BELLATIA_Main_Config.Datenpfad_aktuell, Len(_BELLATIA_Main_Config.Datenpfad_aktuell) - 2, 3)
        If _SelectedItems.Count = 0 Then
            Exit Sub
        End If
        For i = 0 To _SelectedItems.Count - 1
            Art1Objekt = Nothing
            Art1Objekt = New FileInfo(ThumNailExtentfernen(_SelectedItems(i).FileName.ToString))
            PfadNew = Art1Objekt.DirectoryName
            ' A match with the target folder ends the whole method, including the recolouring.
            If Art1Objekt.DirectoryName = PfadOld Then
                Exit Sub
            End If

            PfadNew = PfadOld & ThumNailExtentfernen(Art1Objekt.Name)

            Art2Objekt = New FileInfo(PfadNew)
            'Falas Verzeichnis nicht existiert erstellen!
            If Not Art2Objekt.Directory.Exists Then
                Art2Objekt.Directory.Create()
            End If
            Try
                ' An existing target file raises an error here; the Catch shows it, and the
                ' database update and thumbnail copy for that item are skipped.
                Art1Objekt.CopyTo(PfadNew)
                Bildpfad = ""
                Bildpfad = Mid(PfadOld, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1, Len(PfadOld) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))
                Bildpfad = Bildpfad & Art1Objekt.Name
                _Bild_in_db_Patient_verschieben(_BELLATIA_Main_Config.PatientData_PAT_NUMMER, Art1Objekt.Name, Bildpfad, _BELLATIA_Main_Config.PatientData_PATMove_NUMMER)

                Art1Objekt = Nothing
                ' The second copy takes the thumbnail file itself into the same target folder as
                ' its image.
                Art1Objekt = New FileInfo(_SelectedItems(i).FileName.ToString)
                If Art1Objekt.DirectoryName = PfadOld Then
                    Exit Sub
                End If
                PfadNew = PfadOld & Art1Objekt.Name
                Art1Objekt.CopyTo(PfadNew)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "FileMove")
            End Try
        Next i
        _TabSytleCheckItems()

    End Sub

#Region "Laden Speichern"
    ''' <summary>
    ''' Copies the full images of the selection into a folder the user picks, overwriting files with
    ''' the same name, then offers to open that folder.
    ''' </summary>
    Private Sub ExportierenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportierenToolStripMenuItem.Click
        Dim dlg As System.Windows.Forms.FolderBrowserDialog
        Dim i As Integer

        Dim _SelectedItems As Leadtools.WinForms.RasterImageListItemCollection = Nothing
        Dim Art1Objekt As FileInfo
        Dim Name As String
        Dim ExportCount As Integer = 0
        ' A failure while reading the selection leaves ExportCount at 0, so the handler returns
        ' before showing any dialog.
        Try
            _SelectedItems = Me.UcoThumbnailViewer1._GetSelectedItems
            Name = ""
            If _SelectedItems.Count > 0 Then
                ExportCount = _SelectedItems.Count
            End If

        Catch ex As Exception

        Finally

        End Try
        If ExportCount = 0 Then Exit Sub

        dlg = New FolderBrowserDialog
        dlg.Description = "Exportieren in Verzeichnis."
        dlg.ShowNewFolderButton = False
        ' The dialog starts at c:\ and offers no button for creating a new folder.
        dlg.SelectedPath = "c:\"
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            ' The loop is one-based, so items are read at i - 1.
            For i = 1 To ExportCount
                Art1Objekt = New FileInfo(ThumNailExtentfernen(_SelectedItems.Item(i - 1).FileName))
                Name = ""
                Name = dlg.SelectedPath.ToString
                Name = Name & "\"
                ' The target name is the thumbnail's file name passed through
                ' ThumNailExtentfernen, the same treatment that gives the source image path.
                Name = Name & ThumNailExtentfernen(filenamefromfilepath(_SelectedItems.Item(i - 1).FileName))
                Art1Objekt.CopyTo(Name, True)
                Art1Objekt = Nothing
            Next
        Else
            Exit Sub
        End If


        ' Loads the localised prompt text and title into _BELLATIA_Sprache before asking the
        ' question.
        Sprache_lesen("EDAVMain_ExportierenToolStripMenuItem_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            ' The folder opens in the system's file manager (Explorer on Windows).
            Process.Start(dlg.SelectedPath)
        End If


    End Sub

#End Region
    ''' <summary>
    ''' The entries ToolStripMenuItem5 to ToolStripMenuItem14 move the selection to sections 01 to
    ''' 10, each passing the matching button name.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        _file_versch("01", "btn_Menu_1", True)
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        _file_versch("02", "btn_Menu_2", True)
    End Sub
    Private Sub ToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        _file_versch("03", "btn_Menu_3", True)
    End Sub
    Private Sub ToolStripMenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        _file_versch("04", "btn_Menu_4", True)
    End Sub
    Private Sub ToolStripMenuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        _file_versch("05", "btn_Menu_5", True)
    End Sub
    Private Sub ToolStripMenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        _file_versch("06", "btn_Menu_6", True)
    End Sub
    Private Sub ToolStripMenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        _file_versch("07", "btn_Menu_7", True)
    End Sub
    Private Sub ToolStripMenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        _file_versch("08", "btn_Menu_8", True)
    End Sub
    Private Sub ToolStripMenuItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        _file_versch("09", "btn_Menu_9", True)
    End Sub
    Private Sub ToolStripMenuItem14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        _file_versch("10", "btn_Menu_10", True)
    End Sub


    ''' <summary>
    ''' The entries ToolStripMenuItem15 to ToolStripMenuItem24 copy the selection to sample patients
    ''' 1 to 10.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        _file_versch_DEMO_patient(1)
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        _file_versch_DEMO_patient(2)
    End Sub
    Private Sub ToolStripMenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        _file_versch_DEMO_patient(3)
    End Sub
    Private Sub ToolStripMenuItem18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        _file_versch_DEMO_patient(4)
    End Sub
    Private Sub ToolStripMenuItem19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click
        _file_versch_DEMO_patient(5)
    End Sub
    Private Sub ToolStripMenuItem20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem20.Click
        _file_versch_DEMO_patient(6)
    End Sub
    Private Sub ToolStripMenuItem21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click
        _file_versch_DEMO_patient(7)

    End Sub
    Private Sub ToolStripMenuItem22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem22.Click
        _file_versch_DEMO_patient(8)
    End Sub

    Private Sub ToolStripMenuItem23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem23.Click
        _file_versch_DEMO_patient(9)
    End Sub
    Private Sub ToolStripMenuItem24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem24.Click
        _file_versch_DEMO_patient(10)
    End Sub

#End Region
End Class
