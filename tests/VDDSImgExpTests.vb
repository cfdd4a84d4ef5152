''' <summary>VDDSImgExp.exe: copies the pictures an exchange file asks for ([MMOIDS]).</summary>
Public Class VDDSImgExpTests

    ''' <summary>
    ''' The test builds its own Practice in a Using block, so each picture, exchange file and temp
    ''' copy is discarded when the test ends.
    ''' </summary>
    <Fact>
    Public Sub Copies_the_requested_picture_and_names_the_copy_under_MMOPATH()
        Using practice As New Practice
            ' AddPictures files the pictures for patient 42 and returns their IDs in the order
            ' given, so ids(0) is the ID of the only picture here.
            Dim ids = practice.AddPictures(42, Practice.Picture("20260101-120001.jpg", "picture one"))
            ' The request names one picture: COUNT=1 and key MMOID1 holding its ID; the exchange
            ' file must exist before the run because its path is the program's only argument.
            File.WriteAllText(practice.Exchange, "[MMOIDS]" & vbCrLf & "PVS=TEST" & vbCrLf & "COUNT=1" & vbCrLf & "MMOID1=" & ids(0) & vbCrLf)

            Assert.Equal(0, practice.Run("VDDSImgExp.exe", practice.Exchange))

            ' The answer comes back in the same file, under a [MMOPATH] section that reuses the
            ' request's key, MMOID1.
            Dim copy = Practice.Entry(practice.Exchange, "MMOPATH", "MMOID1")
            Assert.StartsWith(practice.Temp, copy)
            ' The copy keeps the original name behind a prefix and an underscore, so
            ' 20260101-120001.jpg ends up as a temp file ending in _20260101-120001.jpg.
            Assert.EndsWith("_20260101-120001.jpg", copy)
            Assert.Equal("picture one", File.ReadAllText(copy))
            Assert.Equal("1", Practice.Entry(practice.Exchange, "MMOIDS", "Ready"))
        End Using
    End Sub

    <Fact>
    Public Sub A_picture_whose_file_is_missing_gets_no_MMOPATH_entry()
        Using practice As New Practice
            ' The second picture has no content, so its file is the missing one while the first is
            ' still copied.
            Dim ids = practice.AddPictures(42, Practice.Picture("a.jpg", "a"), Practice.Picture("gone.jpg", Nothing))
            File.WriteAllText(practice.Exchange, "[MMOIDS]" & vbCrLf & "COUNT=2" & vbCrLf & "MMOID1=" & ids(0) & vbCrLf & "MMOID2=" & ids(1) & vbCrLf)

            practice.Run("VDDSImgExp.exe", practice.Exchange)

            Assert.EndsWith("_a.jpg", Practice.Entry(practice.Exchange, "MMOPATH", "MMOID1"))
            ' Entry yields an empty string for an absent key, so this checks that no MMOPATH line
            ' is written for the missing file.
            Assert.Equal("", Practice.Entry(practice.Exchange, "MMOPATH", "MMOID2"))
            Assert.Equal("1", Practice.Entry(practice.Exchange, "MMOIDS", "Ready"))
        End Using
    End Sub

    <Fact>
    Public Sub An_ID_missing_from_the_exchange_file_is_passed_over()
        Using practice As New Practice
            Dim ids = practice.AddPictures(42, Practice.Picture("a.jpg", "a"))
            ' COUNT=2 but only MMOID2 is given, so index 1 has no ID and must be skipped without
            ' ending the loop.
            File.WriteAllText(practice.Exchange, "[MMOIDS]" & vbCrLf & "COUNT=2" & vbCrLf & "MMOID2=" & ids(0) & vbCrLf)

            practice.Run("VDDSImgExp.exe", practice.Exchange)

            Assert.EndsWith("_a.jpg", Practice.Entry(practice.Exchange, "MMOPATH", "MMOID2"))
            Assert.Equal("1", Practice.Entry(practice.Exchange, "MMOIDS", "Ready"))
        End Using
    End Sub

    <Fact>
    Public Sub Without_COUNT_nothing_is_copied_but_Ready_is_written()
        Using practice As New Practice
            Dim ids = practice.AddPictures(42, Practice.Picture("a.jpg", "a"))
            ' Without COUNT the loop has nothing to run over, even though MMOID1 is present.
            File.WriteAllText(practice.Exchange, "[MMOIDS]" & vbCrLf & "MMOID1=" & ids(0) & vbCrLf)

            practice.Run("VDDSImgExp.exe", practice.Exchange)

            Assert.Equal("", Practice.Entry(practice.Exchange, "MMOPATH", "MMOID1"))
            Assert.Empty(Directory.GetFiles(practice.Temp))
            Assert.Equal("1", Practice.Entry(practice.Exchange, "MMOIDS", "Ready"))
        End Using
    End Sub

    <Theory>
    <InlineData("VDDSImgExp.exe")>
    <InlineData("VDDSInfExp.exe")>
    Public Sub An_empty_command_line_closes_at_once_and_touches_nothing(program As String)
        Using practice As New Practice
            ' The settings text is kept so it can be compared unchanged after the run.
            Dim settings = File.ReadAllText(practice.SettingsFile)
            Dim watch = Stopwatch.StartNew()

            Assert.Equal(0, practice.Run(program, ""))

            ' Twenty seconds bounds the run, so a program that waits instead of closing fails
            ' here.
            Assert.True(watch.Elapsed.TotalSeconds < 20)
            Assert.Equal(settings, File.ReadAllText(practice.SettingsFile))
            Assert.Empty(Directory.GetFiles(practice.Temp))
        End Using
    End Sub

End Class
