Imports System.Reflection
Imports Leadtools.Multimedia
Imports Leadtools.WinForms
Imports MedicalEDA

''' <summary>
''' The picture and video viewers and the video conversion, run in this process through the
''' program's forms on a data folder of their own (the program's settings are module state, so
''' these tests run one at a time).
''' </summary>
<Collection("MedicalEDA")>
Public Class ViewerTests
    Implements IDisposable

    ''' <summary>
    ''' A new GUID per test instance gives each test its own folder, deleted again in Dispose.
    ''' </summary>
    Private ReadOnly _root As String = Path.Combine(Path.GetTempPath(), "eda-viewer-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _tab As String

    Public Sub New()
        ' The tab folder ends in a slash because file names are appended to it directly, as in
        ' _tab & name.
        _tab = Path.Combine(_root, "1", "000042", "01") & "/"
        Directory.CreateDirectory(_tab)
        File.Copy(Path.Combine(Practice.BinDir, "daten_initial_v1.dat"), Path.Combine(_root, "daten.mdb"))
        ' The program's settings are module state, so every path is pointed at this test's folder
        ' and patient 42 before any form is made.
        With _BELLATIA_Main_Config
            .PatientDataInterface = "Parameter"
            .Datenbankpfad = _root & "/"
            .Datenpfad_bilder = _root & "/"
            .Datenpfad_aktuell = _tab
            .PatientData_PAT_NUMMER = 42
            .BildanederungOrig = False
            ._Viewer_Image_Change = False
        End With
        ' The connection is cleared before DB_Open, and Dispose closes and clears it again.
        mdlDatenbank.OLEConection = Nothing
        DB_Open()
        ' The load counter and selection list are reset; the video test expects the counter to be
        ' exactly 1 afterwards.
        BELLATIA_Imagestoload_count = 0
        BELLATIA_SelFileListBox.Items.Clear()
    End Sub

    ''' <summary>A stand-in video of about a second, recorded with the stand-in capture control.</summary>
    Private Function Video(name As String) As String
        Dim file = _tab & name
        Using host As New Form, capture As New CaptureCtrl
            host.Controls.Add(capture)
            capture.VideoDevices.Selection = 0
            capture.TargetFile = file
            capture.StartCapture(CType(0, CaptureMode))
            ' The wait loop pumps messages with DoEvents so the capture keeps running for about a
            ' second.
            Dim until = Now.AddSeconds(1)
            While Now < until
                Application.DoEvents()
            End While
            capture.StopCapture()
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Closes every message box the program shows (they would wait for a user) and keeps its text.
    ''' </summary>
    Private ReadOnly _messages As New List(Of String)
    ''' <summary>
    ''' The timer is enabled when the instance is built and ticks while a test pumps messages.
    ''' </summary>
    Private WithEvents _watch As New Timer With {.Interval = 500, .Enabled = True}

    Private Sub _watch_Tick(sender As Object, e As EventArgs) Handles _watch.Tick
        ' ToArray takes a snapshot because closing a form changes Application.OpenForms during the
        ' loop.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name.Contains("MessageBox")).ToArray()
            ' Dispose asserts that this list is empty, so any message box fails the test.
            _messages.Add(String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub Image_viewer_saves_a_rotated_and_a_trimmed_picture_over_the_original()
        ' This is an 80x60 white picture with a 20x10 blue block at its top left.
        Dim file = _tab & "20240101-100000.png"
        Using picture As New Bitmap(80, 60), g = Graphics.FromImage(picture)
            g.Clear(Color.White)
            g.FillRectangle(Brushes.Blue, 0, 0, 20, 10)
            picture.Save(file, Imaging.ImageFormat.Png)
        End Using
        ' An empty .small thumbnail is made so the test can check that saving removes it.
        IO.File.WriteAllText(file & ".small", "")
        Dim list As New RasterImageList, all As New RasterImageList
        list.Items.Add(New RasterImageListItem(New Leadtools.RasterImage(New Bitmap(4, 4)), 1, file) With {.FileName = file & ".small"})
        ' The tab's list holds a video after the picture.
        For Each f In {file, _tab & "20240101-100001.avi"}
            all.Items.Add(New RasterImageListItem(New Leadtools.RasterImage(New Bitmap(4, 4)), 1, f) With {.FileName = f & ".small"})
        Next
        BELLATIA_SelFileListBox.Items.Add(file)
        Using viewer As New frm_ImageViewer
            viewer._createImageViewer(list.Items, all.Items)
            viewer.Show()
            ' Each edit is saved at once, without the question on leaving the picture.
            GetType(frm_ImageViewer).GetField("PictCurSave", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(viewer, True)

            viewer.tbtn_Imagerotate.PerformClick()
            Using saved As New Bitmap(file)
                ' Rotating clockwise turns 80x60 into 60x80; the block at x 0-19, y 0-9 moves to x
                ' 50-59, y 0-19, so (55,5) is blue and (5,5) is white.
                Assert.Equal(New Size(60, 80), saved.Size)
                Assert.Equal(Color.Blue.ToArgb(), saved.GetPixel(55, 5).ToArgb())
                Assert.Equal(Color.White.ToArgb(), saved.GetPixel(5, 5).ToArgb())
            End Using
            Assert.False(IO.File.Exists(file & ".small"))
            Assert.True(_BELLATIA_Main_Config._Viewer_Image_Change)

            viewer.tbtn_Imagetrim.PerformClick()
            Dim shown = viewer.Controls.OfType(Of UcoImageViewer)().Single()._viewer
            ' The region is set directly, between the two trim clicks, and covers exactly the
            ' rotated blue block.
            shown.Image.Region = New Region(New Rectangle(50, 0, 10, 20))
            viewer.tbtn_Imagetrim.PerformClick()

            ' The video is not shown: the picture stays, and the zoom still works on it.
            viewer.btn_next.PerformClick()
            viewer.tbtn_Zoomin.PerformClick()
            Assert.Equal(file, shown.Tag)
        End Using
        Using saved As New Bitmap(file)
            ' Only the 10x20 region is left, so the saved file is entirely blue.
            Assert.Equal(New Size(10, 20), saved.Size)
            Assert.Equal(Color.Blue.ToArgb(), saved.GetPixel(5, 5).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub Video_viewer_saves_the_frame_on_show_as_a_picture_of_the_patient_and_mutes()
        Dim file = Video("20240101-110000.avi")
        Using host As New Form, player As New UcoVideoViewer
            host.Controls.Add(player)
            ' Mute is set before the viewer is created; the checks after Show prove it carried
            ' over.
            player._Mute(True)
            player._CreateViewer(file, "_viewer1", False)
            host.Show()
            Assert.True(player._vPlayCtrl.Mute)
            player.BtnMute.Checked = False
            Assert.False(player._vPlayCtrl.Mute)

            Assert.True(player.btn_FileSave.Enabled)
            player.btn_FileSave.Checked = True
            ' The save button resets its own check after it has saved.
            Assert.False(player.btn_FileSave.Checked)
        End Using
        Dim pictures = Directory.GetFiles(_tab, "*.jpg")
        Assert.Single(pictures)
        Using saved As New Bitmap(pictures(0))
            ' The saved frame has the video's 640x480 size.
            Assert.Equal(New Size(640, 480), saved.Size)
        End Using
        Dim name = Path.GetFileName(pictures(0))
        Assert.Equal(1, BELLATIA_Imagestoload_count)
        Assert.Equal(name, BELLATIA_Imagestoload(0).loadpattern)
        Dim info As New _PictInfo_Struct
        ' A nonzero nummer for this name and patient 42 shows the picture was recorded in the
        ' database, not only on disk.
        _pic_infos_lesen_Result(name, "", info, 42)
        Assert.NotEqual(0L, CLng(info.nummer))
    End Sub

    <Fact>
    Public Sub Two_linked_players_follow_the_first_and_a_press_on_the_second_unlinks_them()
        Dim first = Video("a.avi"), second = Video("b.avi")
        Dim list As New RasterImageList
        For Each f In {first, second}
            list.Items.Add(New RasterImageListItem(New Leadtools.RasterImage(New Bitmap(4, 4)), 1, f) With {.FileName = f})
        Next
        Using viewer As New frm_VideoViewer
            viewer._createImageViewer(list.Items, list.Items)
            viewer.Show()
            ' The players are ordered by Left, so players(0) is the leftmost, which the second
            ' follows.
            Dim players = viewer.Controls.OfType(Of UcoVideoViewer)().OrderBy(Function(p) p.Left).ToArray()
            Assert.True(players(1).BtnMute.Checked)

            players(0).BtnPlay.PerformClick()
            ' While they are linked, Play on the first turns off Play on the second.
            Assert.False(players(1).BtnPlay.Enabled)
            players(0).BtnPause.PerformClick()
            Assert.True(players(1).btn_FileSave.Enabled)

            ' Stop on the second unlinks the players and shows the link button, so the first's
            ' Play no longer disables the second.
            players(1).BtnStop.PerformClick()
            Assert.True(viewer._btn_Videolink.Visible)
            players(0).BtnPlay.PerformClick()
            Assert.True(players(1).BtnPlay.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Video_convert_writes_the_whole_video_into_the_target()
        Dim source = Video("20240101-120000.avi"), target = _tab & "20240101-120000-k.avi"
        Using convert As New frm_VideoConvert
            convert.TxtSource.Text = source
            convert.TxtTarget.Text = target
            ' ShowDialog blocks until the form closes, so the target exists before the durations
            ' are compared.
            convert.ShowDialog()
        End Using
        ' AutoStart is False so loading a file only reads it and does not play it.
        Using a As New PlayCtrl With {.AutoStart = False}, b As New PlayCtrl With {.AutoStart = False}
            a.SourceFile = source
            b.SourceFile = target
            ' A positive duration keeps the test from passing on two zero durations.
            Assert.True(a.Duration > 0)
            Assert.Equal(a.Duration, b.Duration)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped before the messages are checked; the connection is closed before
        ' the folder holding daten.mdb is deleted.
        _watch.Dispose()
        Assert.Empty(_messages)
        mdlDatenbank.OLEConection.Close()
        mdlDatenbank.OLEConection = Nothing
        Directory.Delete(_root, True)
    End Sub

End Class
