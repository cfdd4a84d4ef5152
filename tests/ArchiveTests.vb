Imports System.Globalization
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports MedicalEDA
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The picture archive of a patient's tabs, run in this process through the program's own controls
''' (the picture area UcoThumbnailViewer with its browser, the date and group tree, frmMain's move,
''' copy, export, backup and restore, patient picture and patient deletion) on a practice of its own.
''' The program is German, so the tests run in German.
''' </summary>
<Collection("MedicalEDA")>
Public Class ArchiveTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so every test gets its own practice,
    ''' viewer and answer queue, and Dispose tears them down after it.
    ''' </summary>
    Private ReadOnly _practice As New Practice
    ''' <summary>
    ''' The patient's folder under the practice's data folder, in the backslash form the program
    ''' uses, ending in a backslash so that a tab name can be appended, as in _patient &amp; "01\".
    ''' </summary>
    Private ReadOnly _patient As String
    Private ReadOnly _viewer As New UcoThumbnailViewer
    ''' <summary>
    ''' The field initializer reads the culture before the constructor switches the thread to de-DE,
    ''' so Dispose can put the runner's culture back.
    ''' </summary>
    Private ReadOnly _culture As CultureInfo = Thread.CurrentThread.CurrentCulture
    ''' <summary>
    ''' Holds the texts of dialogs that opened with no answer queued. Dispose asserts that the list
    ''' is empty, so an unexpected dialog fails the test that showed it.
    ''' </summary>
    Private ReadOnly _messages As New List(Of String)
    ''' <summary>Answers to the next dialogs, in the order they open.</summary>
    Private ReadOnly _answers As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' A Windows Forms timer ticks only while a message loop runs on this thread. That happens
    ''' while a modal dialog waits in ShowDialog or while Practice.Pump pumps, so the handler can
    ''' answer dialogs that block the test's own call.
    ''' </summary>
    Private WithEvents _watch As New Windows.Forms.Timer With {.Interval = 500, .Enabled = True}

    Public Sub New()
        ' The culture is set first, so date texts such as the tree's "01.01.2024" come out in
        ' German.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        _patient = _practice.Daten & "\1\000042\"
        ' Creates tab folder 01, which Datenpfad_aktuell points at and MainOnTab loads.
        Directory.CreateDirectory(Path.Combine(_practice.Daten, "1", "000042", "01"))
        ' The patient row that the patient-picture test updates and the deletion test expects to
        ' be gone.
        _practice.Sql("insert into patient (patnummer, Nachname) values (42, 'Muster')")
        ' This is module state shared by the program code in this process, and it is filled before
        ' OpenInProgram. T_Texte rows carry PatientData_PAT_NUMMER (1), as Picture writes them,
        ' while the patient table is keyed by PatientData_PNUM (42).
        With _BELLATIA_Main_Config
            .PatientDataInterface = "Parameter"
            .Datenpfad = _patient
            .Datenpfad_aktuell = _patient & "01\"
            .PatientData_PAT_NUMMER = 1
            .PatientData_PNUM = 42
            .Behandler = 1
            .SortBrowserDesc = False
            .Aktueller_Ordner = "Röntgen"
            ._SprachNr = 1
        End With
        _practice.OpenInProgram()
        DB_SPRACHE_Open()
        ' Resets module state that outlives the previous test.
        BELLATIA_Imagestoload_count = 0
        ' The viewer is initialised once here. Tests then call _LoadImages on it directly, without
        ' hosting it in a form.
        _viewer._init()
    End Sub

    ''' <summary>
    ''' Dialogs get the answers queued for them; others are closed and kept: a test that showed one
    ''' fails.
    ''' </summary>
    Private Sub _watch_Tick(sender As Object, e As EventArgs) Handles _watch.Tick
        ' ToList takes a snapshot because answering or closing a dialog changes
        ' Application.OpenForms during the loop. Only modal forms are handled, so the non-modal
        ' forms that tests show stay open.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
            If _answers.Count > 0 Then
                ' Each modal form takes the next queued answer, in queue order. The answer is
                ' responsible for closing the form.
                _answers.Dequeue()(f)
                Continue For
            End If
            ' The text is kept for the assertion in Dispose, and the form is closed so the blocked
            ' call can return and the test can go on.
            _messages.Add(Said(f))
            f.Close()
        Next
    End Sub

    ''' <summary>A dialog's title and text: a message box's own (Mono's keeps it), else its controls'.</summary>
    Private Shared Function Said(f As Form) As String
        ' The field lookup is null for forms without this private field, which sends Said to the
        ' control texts instead. For the refused restore this gives the title "Restore", then ":
        ' ", then the message text.
        Dim message = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return f.Text & ": " & If(message IsNot Nothing, CStr(message.GetValue(f)), String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
    End Function

    Private Shared Function Answer(result As DialogResult) As Action(Of Form)
        ' Setting DialogResult on a modal form ends its ShowDialog with that result, so the answer
        ' also closes the dialog.
        Return Sub(f) f.DialogResult = result
    End Function

    ''' <summary>
    ''' Chooses the folder in the folder dialog (Mono's, whose tree knows its dialog), then OK; its
    ''' tree shows only the home folder and the disks.
    ''' </summary>
    Private Shared Function Choose(folder As String) As Action(Of Form)
        Return Sub(f)
                   ' Single throws unless the dialog's form holds exactly one tree, so a changed
                   ' dialog fails the test instead of picking a wrong control.
                   Dim tree = f.Controls.OfType(Of TreeView)().Single()
                   ' The tree's private field leads to the dialog object, and its SelectedPath is
                   ' set directly instead of clicking through the tree.
                   DirectCast(tree.GetType().GetField("parentDialog", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(tree), FolderBrowserDialog).SelectedPath = folder
                   ' Clicking the form's accept button ends the dialog with the path set above.
                   DirectCast(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>The main window with its picture area on the tab, the pictures at these places selected.</summary>
    Private Function MainOnTab(ParamArray selected() As Integer) As frmMain
        Dim main As New frmMain
        ' The private _createControls builds the window's controls. The window itself is not
        ' shown; its picture area is reached through the private field below.
        GetType(frmMain).GetMethod("_createControls", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, Nothing)
        Dim viewer = DirectCast(GetType(frmMain).GetField("UcoThumbnailViewer1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(main), UcoThumbnailViewer)
        viewer._init()
        viewer._LoadImages(_patient & "01\", "", True, False, "Image")
        For Each i In selected
            ' The numbers index the browser's items in their listed order. With two pictures,
            ' MainOnTab(0, 1) selects both and MainOnTab(1) selects only the second.
            Browser(viewer)._GetItems()(i).Selected = True
        Next
        Return main
    End Function

    ''' <summary>A picture of the patient in tab folder tab, written on the given day, with its t_texte row.</summary>
    Private Function Picture(tab As String, name As String, day As Date, Optional group As String = "") As String
        Dim folder = Path.Combine(_practice.Daten, "1", "000042", tab)
        Directory.CreateDirectory(folder)
        ' The day becomes the file's last write time. For 20240101-120000.jpg the tests pass the
        ' matching day, #1/1/2024#.
        Jpeg(Path.Combine(folder, name), day)
        ' PfadFile is relative to the data folder and uses backslashes, e.g.
        ' "1\000042\01\20240101-120000.jpg". pat_nummer is 1, as in PatientData_PAT_NUMMER, and
        ' the group stays empty unless one is given, such as "Befund" in the tree test.
        _practice.Sql("insert into T_Texte (Mandant, pat_nummer, Kategorie, Filenamen, PfadFile, Gruppe) values (1, 1, 5, ?, ?, ?)", name, "1\000042\" & tab & "\" & name, group)
        Return Path.Combine(folder, name)
    End Function

    Private Shared Function Jpeg(file As String, day As Date) As String
        Using bm As New Bitmap(60, 40)
            bm.Save(file, Imaging.ImageFormat.Jpeg)
        End Using
        ' The write time is set after saving, because saving stamps the file with the current
        ' time.
        IO.File.SetLastWriteTime(file, day)
        Return file
    End Function

    Private Shared Function Browser(viewer As UcoThumbnailViewer) As UcoThumbnailBrowser
        Return viewer.Controls.OfType(Of UcoThumbnailBrowser)().Single()
    End Function

    Private Function Shown() As List(Of String)
        ' Each item's file name goes through ThumNailExtentfernen before the folder part is
        ' dropped, so the lists compare plain names such as "20240101-120000.jpg".
        Return Browser(_viewer)._GetItems().Select(Function(i) Path.GetFileName(ThumNailExtentfernen(i.FileName))).ToList()
    End Function

    ''' <summary>Drops data on the browser, as the mouse does.</summary>
    Private Sub Drop(data As DataObject)
        ' Invokes the browser's private drop handler directly, with the browser as sender, Copy as
        ' both the allowed and the current effect, and position 0, 0.
        GetType(UcoThumbnailBrowser).GetMethod("_browser_DragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Browser(_viewer),
            {Browser(_viewer), New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
    End Sub

    Private Function Row(name As String, column As String) As Object
        ' The column is pasted into the statement text because only values can be parameters; the
        ' file name goes in as a parameter.
        Return _practice.Sql("select " & column & " from T_Texte where Filenamen = ?", name)
    End Function

    <Fact>
    Public Sub A_tab_shows_each_picture_and_each_video_with_a_thumbnail()
        Picture("01", "20240101-120000.jpg", #1/1/2024#)
        Picture("01", "20240102-120000.jpg", #1/2/2024#)
        Directory.CreateDirectory(Path.Combine(_practice.Daten, "1", "000042", "10"))
        File.WriteAllText(Path.Combine(_practice.Daten, "1", "000042", "10", "20240301-120000.avi"), "RIFF")

        _viewer._LoadImages(_patient & "01\", "", True, False, "Image")
        Assert.Equal({"20240101-120000.jpg", "20240102-120000.jpg"}, Shown())
        ' Loading also writes a thumbnail beside the picture, named by appending ".small".
        Assert.True(File.Exists(Path.Combine(_practice.Daten, "1", "000042", "01", "20240101-120000.jpg.small")))

        ' The video has no T_Texte row and holds only four bytes, yet it is expected in the
        ' listing for the "Video" type.
        _viewer._LoadImages(_patient & "10\", "", True, False, "Video")
        Assert.Equal({"20240301-120000.avi"}, Shown())
    End Sub

    <Fact>
    Public Sub Selected_pictures_move_to_another_tab_and_are_copied_to_a_sample()
        Picture("01", "20240101-120000.jpg", #1/1/2024#)
        Picture("01", "20240102-120000.jpg", #1/2/2024#)
        Using main = MainOnTab(1)
            ' The call with 2 comes before the move of the selected picture (index 1) to tab 02.
            ' The assertions below find the copy in the folder SAM000002.
            main._file_versch_DEMO_patient(2)
            main._file_versch("02", "btn_Menu_2", True)
        End Using
        Dim tab2 = Path.Combine(_practice.Daten, "1", "000042", "02", "20240102-120000.jpg")
        ' The moved picture takes its thumbnail along, and its row's PfadFile follows it into 02.
        Assert.True(File.Exists(tab2) And File.Exists(tab2 & ".small"))
        Assert.False(File.Exists(Path.Combine(_practice.Daten, "1", "000042", "01", "20240102-120000.jpg")))
        Assert.Equal("1\000042\02\20240102-120000.jpg", _practice.Sql("select PfadFile from T_Texte where Filenamen = ? and pat_nummer = 1", "20240102-120000.jpg"))
        Assert.True(File.Exists(Path.Combine(_practice.Daten, "1", "SAM000002", "01", "20240102-120000.jpg")))
        ' The copy gets a row of its own under that pat_nummer, with a PfadFile in the sample
        ' folder.
        Assert.Equal("1\SAM000002\01\20240102-120000.jpg", _practice.Sql("select PfadFile from T_Texte where pat_nummer = -100004"))
    End Sub

    <Fact>
    Public Sub The_date_and_group_tree_filters_the_tab()
        Picture("01", "20240101-120000.jpg", #1/1/2024#)
        Picture("01", "20240102-120000.jpg", #1/2/2024#, "Befund")
        _viewer._LoadImages(_patient & "01\", "", True, False, "Image")
        Using host As New Form, info As New UcoImageListInfo With {._ListInfoInhalt = "IMAGE"}
            host.Controls.Add(info)
            host.Show()
            ' The handler is added before _Init, so selections in the tree reload the test's
            ' viewer with the nodes that are passed along.
            AddHandler info._ListInfoAfterSelect, Sub(section, item, nodes, value, index, inhalt) _viewer._LoadImagesTrvList(nodes, "Image")
            info._Init(False, False, False)
            Dim tree = info.Controls.OfType(Of TreeView)().Single()
            ' Nodes(0) holds the date nodes and Nodes(1) the group nodes, and the date text
            ' follows the de-DE culture. Shown is read right after the assignment, so the reload
            ' must happen within the selection itself.
            tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "01.01.2024")
            Assert.Equal({"20240101-120000.jpg"}, Shown())
            tree.SelectedNode = tree.Nodes(1).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Befund")
            Assert.Equal({"20240102-120000.jpg"}, Shown())
        End Using
    End Sub

    <Fact>
    Public Sub Files_dropped_on_the_browser_are_imported_into_the_tab_but_its_own_pictures_are_not()
        ' The write time, 10 June 2024 at 9:30, is what the imported name starts with:
        ' "20240610-0930", as checked below.
        Dim scan = Jpeg(Path.Combine(_practice.Temp, "scan.jpg"), #6/10/2024 9:30:00 AM#)
        _viewer._LoadImages(_patient & "01\", "", True, False, "Image")
        Dim data As New DataObject(DataFormats.FileDrop, {scan})
        Drop(data)
        ' Single fails unless the drop brought exactly one picture into the empty tab.
        Dim imported = Shown().Single()
        Assert.StartsWith("20240610-0930", imported)
        Assert.True(File.Exists(Path.Combine(_practice.Daten, "1", "000042", "01", imported & ".small")))
        ' The imported file also gets a thumbnail and a T_Texte row with its relative path.
        Assert.Equal("1\000042\01\" & imported, Row(imported, "PfadFile"))

        ' A drag that started in this browser (its own pictures) is no import.
        GetType(UcoThumbnailBrowser).GetField("_DragDropStart", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Browser(_viewer), True)
        ' The same file list is dropped again, and the tab folder must still hold only the first
        ' import.
        Drop(data)
        Assert.Single(Directory.GetFiles(Path.Combine(_practice.Daten, "1", "000042", "01"), "*.jpg"))
    End Sub

    <Fact>
    Public Sub An_Outlook_mail_dropped_on_the_browser_brings_its_attachment_with_the_mail_text()
        Dim attachment = Jpeg(Path.Combine(_practice.Temp, "roentgen.jpg"), Now)
        Dim mail As New Outlook.MailItem With {.SenderEmailAddress = "labor@example.org", .SenderName = "Labor", .Subject = "Befund 42", .Body = "Bitte ansehen"}
        mail.Attachments.Add(attachment)
        ' The mail goes into the active explorer's selection. The drop below carries no file, only
        ' an Object Descriptor stream naming Microsoft Outlook, so the attachment can arrive only
        ' through this selection.
        Call New Outlook.Application().ActiveExplorer().Selection.Add(mail)
        _viewer._LoadImages(_patient & "01\", "", True, False, "Image")

        Drop(New DataObject("Object Descriptor", New MemoryStream(Encoding.ASCII.GetBytes("Microsoft Outlook"))))
        Dim imported = Shown().Single()
        Assert.EndsWith(".jpg", imported)
        ' The texte column holds the sender's address and name joined by a space, the subject and
        ' the body.
        Dim text = CStr(Row(imported, "texte"))
        Assert.Contains("labor@example.org Labor", text)
        Assert.Contains("Befund 42", text)
        Assert.Contains("Bitte ansehen", text)
        ' The attachment must not be left as a loose file in the data folder's root.
        Assert.False(File.Exists(Path.Combine(_practice.Daten, "roentgen.jpg")))
    End Sub

    <Fact>
    Public Sub Selected_pictures_are_exported_into_the_chosen_folder()
        Picture("01", "20240101-120000.jpg", #1/1/2024#)
        Picture("01", "20240102-120000.jpg", #1/2/2024#)
        Dim target = Path.Combine(_practice.Root, "export")
        Directory.CreateDirectory(target)
        _answers.Enqueue(Choose(target))
        ' "Open the folder?" No: there is no file manager here.
        _answers.Enqueue(Answer(DialogResult.No))
        Using main = MainOnTab(0, 1)
            Practice.Part(Of ToolStripItem)(main, "ExportierenToolStripMenuItem").PerformClick()
        End Using
        ' The names are sorted because the order of a folder listing is not fixed.
        Assert.Equal({"20240101-120000.jpg", "20240102-120000.jpg"}, Directory.GetFiles(target).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub A_backup_brings_back_a_deleted_picture_and_a_folder_without_a_backup_is_refused()
        ' Me.Picture is needed because the local variable named picture hides the helper within
        ' this method.
        Dim picture = Me.Picture("01", "20240101-120000.jpg", #1/1/2024#)
        Dim saved = Path.Combine(_practice.Root, "sicherung")
        Dim empty = Path.Combine(_practice.Root, "leer")
        Directory.CreateDirectory(saved)
        Directory.CreateDirectory(empty)
        ' Filled in by the third answer of the refused restore below.
        Dim refusal = ""
        _BELLATIA_Main_Config._LocalSettingsFileEDA = _practice.SettingsFile
        ' The backup and restore run xcopy, which lies beside the tests.
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        ' The bin folder is prepended with ":", this platform's path separator, so the xcopy
        ' beside the tests is found first. The Finally puts the old PATH back.
        Environment.SetEnvironmentVariable("PATH", Practice.BinDir & ":" & oldPath)
        Try
            Using main = MainOnTab()
                _answers.Enqueue(Answer(DialogResult.Yes))
                _answers.Enqueue(Choose(saved))
                Practice.Part(Of ToolStripItem)(main, "BackupToolStripMenuItem1").PerformClick()
                ' The backup mirrors the data tree inside a "Backup" folder within the chosen
                ' folder.
                Dim copy = Path.Combine(saved, "Backup", "1", "000042", "01", "20240101-120000.jpg")
                ' Pumps until the copy exists at full length, so a partly written file does not
                ' pass.
                Practice.Pump(Function() File.Exists(copy) AndAlso New FileInfo(copy).Length = New FileInfo(picture).Length, "backup")
                ' The original is removed, so only a restore can bring it back.
                File.Delete(picture)

                _answers.Enqueue(Answer(DialogResult.Yes))
                _answers.Enqueue(Choose(empty))
                ' The refusal's text is captured and its dialog closed, so it does not count as an
                ' unexpected message.
                _answers.Enqueue(Sub(f)
                                     refusal = Said(f)
                                     f.Close()
                                 End Sub)
                Practice.Part(Of ToolStripItem)(main, "RestoreToolStripMenuItem").PerformClick()
                Assert.False(File.Exists(picture))

                _answers.Enqueue(Answer(DialogResult.Yes))
                ' The restore is pointed at the "Backup" folder itself, not at the folder that
                ' holds it.
                _answers.Enqueue(Choose(Path.Combine(saved, "Backup")))
                Practice.Part(Of ToolStripItem)(main, "RestoreToolStripMenuItem").PerformClick()
                Practice.Pump(Function() File.Exists(picture), "restore")
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        ' Checked after the Finally, so PATH is restored whatever the outcome. The text has Said's
        ' form: title, ": ", message.
        Assert.Equal("Restore: In diesem Ordner liegt keine passende Datensicherung.", refusal)
    End Sub

    <Fact>
    Public Sub A_selected_picture_becomes_the_patient_s_picture_and_is_removed_again()
        Picture("01", "20240101-120000.jpg", #1/1/2024#)
        ' Switches from the constructor's "Parameter" interface to VDDSMedia.
        _BELLATIA_Main_Config.PatientDataInterface = "VDDSMedia"
        ' The portrait is named after patient number 42 and lies in the patient folder beside the
        ' tabs.
        Dim portrait = Path.Combine(_practice.Daten, "1", "000042", "42.jpg")
        Using main = MainOnTab(0)
            Practice.Part(Of ToolStripItem)(main, "AlsPatientenbildVerwendenToolStripMenuItem").PerformClick()
            Assert.True(File.Exists(portrait))
            ' The patient row records the portrait's file name, and removing the portrait sets the
            ' column back to NULL.
            Assert.Equal("42.jpg", _practice.Sql("select verw_patpict from patient where patnummer = 42"))

            Practice.Part(Of ToolStripItem)(main, "PatientenbildEntfernenToolStripMenuItem").PerformClick()
            Assert.False(File.Exists(portrait))
            Assert.Equal(DBNull.Value, _practice.Sql("select verw_patpict from patient where patnummer = 42"))
        End Using
    End Sub

    <Fact>
    Public Sub A_patient_is_deleted_with_the_folder_only_where_the_data_path_ends_in_the_patient_number()
        Dim picture = Me.Picture("01", "20240101-120000.jpg", #1/1/2024#)
        Using main = MainOnTab()
            ' The data path of the practitioner, not of the patient: nothing is asked or deleted.
            _BELLATIA_Main_Config.Datenpfad = _practice.Daten & "\1\"
            Practice.Part(Of ToolStripItem)(main, "PatientLoschenToolStripMenuItem").PerformClick()
            Assert.True(File.Exists(picture))

            ' With the data path back on the patient folder, which ends in 000042, the deletion
            ' asks once and the queued Yes confirms it.
            _BELLATIA_Main_Config.Datenpfad = _patient
            _answers.Enqueue(Answer(DialogResult.Yes))
            Practice.Part(Of ToolStripItem)(main, "PatientLoschenToolStripMenuItem").PerformClick()
        End Using
        Assert.False(Directory.Exists(Path.Combine(_practice.Daten, "1", "000042")))
        ' Only the patient's folder goes; its parent folder "1" stays.
        Assert.True(Directory.Exists(Path.Combine(_practice.Daten, "1")))
        Assert.Equal(0L, CLng(_practice.Sql("select count(*) from patient where patnummer = 42")))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped first, so no tick handles dialogs during teardown.
        _watch.Dispose()
        _viewer.Dispose()
        Thread.CurrentThread.CurrentCulture = _culture
        Assert.Empty(_messages)
        ' The module's connection is closed and cleared, so no later test finds it still set.
        If mdlDatenbank.OLEConection IsNot Nothing Then mdlDatenbank.OLEConection.Close()
        mdlDatenbank.OLEConection = Nothing
        _practice.Dispose()
    End Sub

End Class
