''' <summary>VDDSInfExp.exe: writes the patient's picture list ([PATID]) for the practice software.</summary>
Public Class VDDSInfExpTests

    ''' <summary>
    ''' Builds a [PATID] request for one patient; an empty datum leaves DATE without a value, which
    ''' the first test uses to list every picture.
    ''' </summary>
    Private Shared Function Request(practice As Practice, patid As Integer, datum As String) As String
        Return "[PATID]" & vbCrLf & "PVS=TEST" & vbCrLf & "PRXNR=1" & vbCrLf & "PATID=" & patid & vbCrLf &
               "MAKEMMOS=1" & vbCrLf & "INFO=1" & vbCrLf & "DATE=" & datum & vbCrLf
    End Function

    <Fact>
    Public Sub Writes_the_picture_list_of_the_patient()
        Using practice As New Practice
            Dim ids = practice.AddPictures(42, Practice.Picture("a.jpg", "a"), Practice.Picture("b.avi", "b"))
            ' Patient 7's picture must not show up in patient 42's list, which the COUNT of 2
            ' below confirms.
            practice.AddPictures(7, Practice.Picture("other.jpg", "c"))
            File.WriteAllText(practice.Exchange, Request(practice, 42, ""))

            Assert.Equal(0, practice.Run("VDDSInfExp.exe", practice.Exchange))

            Dim x = practice.Exchange
            Assert.Equal("2", Practice.Entry(x, "MMOS", "COUNT"))
            Assert.Equal(ids(0).ToString, Practice.Entry(x, "MMO1", "MMOID"))
            ' Type follows the extension: the .jpg is listed as Foto, the .avi below as Video, and
            ' EXT holds the extension in capitals without the dot.
            Assert.Equal("Foto", Practice.Entry(x, "MMO1", "Type"))
            Assert.Equal("JPG", Practice.Entry(x, "MMO1", "EXT"))
            Assert.Equal("a.jpg", Practice.Entry(x, "MMO1", "COMMENT"))
            ' DATE is the picture's day as yyyyMMdd; the files were just written, so it is today.
            Assert.Equal(Now.ToString("yyyyMMdd"), Practice.Entry(x, "MMO1", "DATE"))
            Assert.Equal(ids(1).ToString, Practice.Entry(x, "MMO2", "MMOID"))
            Assert.Equal("Video", Practice.Entry(x, "MMO2", "Type"))
            ' Only two MMO sections exist, so a third reads back empty.
            Assert.Equal("", Practice.Entry(x, "MMO3", "MMOID"))
            Assert.Equal("1", Practice.Entry(x, "Patient", "Ready"))
        End Using
    End Sub

    <Fact>
    Public Sub DATE_lists_only_pictures_written_on_or_after_that_day()
        Using practice As New Practice
            Dim ids = practice.AddPictures(42, Practice.Picture("old.jpg", "a"), Practice.Picture("new.jpg", "b"))
            ' Patient 42's files lie under Daten/1/000042/01; their write times are what DATE is
            ' compared with.
            File.SetLastWriteTime(Path.Combine(practice.Daten, "1", "000042", "01", "old.jpg"), New Date(2025, 6, 1))
            File.SetLastWriteTime(Path.Combine(practice.Daten, "1", "000042", "01", "new.jpg"), New Date(2026, 1, 2))
            ' With DATE=20260102, new.jpg, written on that day, counts as on or after it, and
            ' old.jpg from 2025 is left out.
            File.WriteAllText(practice.Exchange, Request(practice, 42, "20260102"))

            practice.Run("VDDSInfExp.exe", practice.Exchange)

            Assert.Equal("1", Practice.Entry(practice.Exchange, "MMOS", "COUNT"))
            Assert.Equal(ids(1).ToString, Practice.Entry(practice.Exchange, "MMO1", "MMOID"))
            Assert.Equal("20260102", Practice.Entry(practice.Exchange, "MMO1", "DATE"))
        End Using
    End Sub

End Class
