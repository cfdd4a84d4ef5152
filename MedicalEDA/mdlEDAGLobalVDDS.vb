''' <summary>
''' The VDDS picture list export. This part of mdlEDAGLobal is also compiled into VDDSInfExp.
''' </summary>
Partial Module mdlEDAGLobal

    ''' <summary>
    ''' Lists the patient's pictures and videos as VDDS media entries in an INI file and, when
    ''' VDDSMEDIA_PVSIMP is 1, hands that file to an import program. The patient's T_Texte rows come
    ''' from the database, and the VDDSMEDIA_DATE setting decides which files are listed. Each
    ''' listed file gets its own section, MMO1, MMO2 and so on. With PVSIMP = 1 the entries go into
    ''' a new temporary INI, and the program named by MMOINFIMPORT is started with that INI's path.
    ''' Otherwise they are written into the request file VDDSMEDIA_File. DIRECTIMAGEIMPORT chooses
    ''' between copying each file to the temp folder and adding a thumbnail.
    ''' </summary>
    Public Function _VDDS_BildExport(ByVal Art As Integer, ByVal PatNummer As Long) As Long
        Dim lokTsql As String
        Dim lokDatatable As DataTable = New DataTable
        Dim tmpresult As Long
        Dim lokdr As DataRow
        Dim tmpDateiname As String
        Dim moveresult As Boolean
        Dim ii As Integer = 0
        Dim lokPVSIMP As Integer
        Dim dInfo As System.IO.FileInfo
        Dim tmpres As String = ""
        Dim lokUString As String = ""
        Dim tmpPath As String = ""
        Dim tmpPfadVDDSStart As String = ""
        Dim tmppath2 As String = ""

        tmpDateiname = ""
        lokPVSIMP = 0
        tmppath2 = ""
        tmpresult = 0
        ' An empty or non-numeric DIRECTIMAGEIMPORT leaves lokPVSIMP at 0, which means thumbnails
        ' instead of copied images.
        tmpPfadVDDSStart = VDDSMedia_Lesen(_BELLATIA_Main_Config.VDDSMEDIA_PVS, "DIRECTIMAGEIMPORT")
        If IsNumeric(tmpPfadVDDSStart) = True Then lokPVSIMP = CInt(tmpPfadVDDSStart)

        lokTsql = "SELECT T_Texte.nummer,T_Texte.pat_nummer, T_Texte.Filenamen, patient.nachName, patient.vorName, T_Texte.Kurzinfo, T_Texte.Gruppe, T_Texte.PfadFile, patient.patNummer, patient.titel"
        lokTsql = lokTsql & " FROM T_Texte LEFT JOIN patient ON T_Texte.pat_nummer = patient.Nummer"
        ' PatNummer is a Long, so it goes into the SQL text as plain digits.
        lokTsql = lokTsql & " where patient.patnummer = " & PatNummer
        lokTsql = lokTsql & " order by patient.nachName, patient.vorName"
        DB_Open()
        DB_Command(lokTsql, "S", lokDatatable)

        tmpDateiname = ""
        ' Unless PVSIMP is 1, the entries are written straight into the request file named on the
        ' command line.
        tmpDateiname = _BELLATIA_Main_Config.VDDSMEDIA_File
        If _BELLATIA_Main_Config.VDDSMEDIA_PVSIMP = 1 Then
            tmpDateiname = System.IO.Path.GetTempPath
            ' The date and time parts are joined without padding; for example, 9:05:07 adds "957".
            tmpDateiname &= "EDA" & Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & ".ini"
            APIFunctions.WritePrivateProfileString("PATID", "PVS", _BELLATIA_Main_Config.VDDSMEDIA_PVS, tmpDateiname)
            APIFunctions.WritePrivateProfileString("PATID", "BVS", _BELLATIA_Main_Config.VDDSMEDIA_BVS, tmpDateiname)
            APIFunctions.WritePrivateProfileString("PATID", "FROMPVS", _BELLATIA_Main_Config.VDDSMEDIA_FROMPVS, tmpDateiname)
            APIFunctions.WritePrivateProfileString("PATID", "PRXNR", _BELLATIA_Main_Config.Behandler, tmpDateiname)
            APIFunctions.WritePrivateProfileString("PATID", "PATID", _BELLATIA_Main_Config.PatientData_PNUM, tmpDateiname)
            APIFunctions.WritePrivateProfileString("PATID", "READY", "0", tmpDateiname)
            APIFunctions.WritePrivateProfileString("PATID", "ERRORLEVEL", "0", tmpDateiname)
        End If

        For Each lokdr In lokDatatable.Rows

            tmpPath = _BELLATIA_Main_Config.Datenbankpfad
            ' PfadFile is appended to Datenbankpfad with no separator added.
            tmpPath &= lokdr.Item("Pfadfile")
            dInfo = New System.IO.FileInfo(tmpPath)
            moveresult = False
            ' The mode is compared in lower case. An empty value lists every file, and "new" lists
            ' only rows whose nummer is above VDDSMEDIA_MARKER. A numeric value is a YYYYMMDD
            ' lower bound, and any other text lists nothing.
            Select Case _BELLATIA_Main_Config.VDDSMEDIA_DATE.ToLower
                Case ""
                    moveresult = True
                Case "new"
                    If lokdr.Item("nummer") > _BELLATIA_Main_Config.VDDSMEDIA_MARKER Then moveresult = True
                Case "select"

                Case Else
                    If IsNumeric(_BELLATIA_Main_Config.VDDSMEDIA_DATE) = True Then
                        tmpres = ""
                        ' For example, a file last written on day 5 of month 3 ends in "0305", and
                        ' the whole eight-digit value is compared as a number.
                        tmpres = fill0(dInfo.LastWriteTime.Year, 4) & fill0(dInfo.LastWriteTime.Month, 2) & fill0(dInfo.LastWriteTime.Day, 2)
                        If CLng(tmpres) >= CLng(_BELLATIA_Main_Config.VDDSMEDIA_DATE) Then moveresult = True
                    End If

            End Select

            ' Missing files take no MMO number, so the section numbers have no gaps.
            If dInfo.Exists And moveresult = True Then
                'Moven
                ii += 1
                lokUString = "MMO" & ii
                ' COUNT is rewritten for each entry, so after the loop it holds the number of
                ' entries written.
                APIFunctions.WritePrivateProfileString("MMOS", "COUNT", ii, tmpDateiname)
                APIFunctions.WritePrivateProfileString(lokUString, "MMOID", lokdr.Item("nummer"), tmpDateiname)
                APIFunctions.WritePrivateProfileString(lokUString, "PRXNR", _BELLATIA_Main_Config.Behandler, tmpDateiname)
                ' Only .avi, .mp3 and .mp4 count as video (type 6); every other extension is
                ' written as a photo (type 7).
                Select Case dInfo.Extension.ToLower
                    Case ".avi", ".mp3", ".mp4"
                        APIFunctions.WritePrivateProfileString(lokUString, "Type", "Video", tmpDateiname)
                        APIFunctions.WritePrivateProfileString(lokUString, "TypeNR", "6", tmpDateiname)
                    Case Else
                        APIFunctions.WritePrivateProfileString(lokUString, "Type", "Foto", tmpDateiname)
                        APIFunctions.WritePrivateProfileString(lokUString, "TypeNR", "7", tmpDateiname)
                End Select

                ' This is the extension without its dot, in upper case, so ".jpg" becomes "JPG".
                APIFunctions.WritePrivateProfileString(lokUString, "EXT", dInfo.Extension.Substring(1).ToUpper, tmpDateiname)
                APIFunctions.WritePrivateProfileString(lokUString, "COLORTYPE", "COLOR", tmpDateiname)
                APIFunctions.WritePrivateProfileString(lokUString, "DATE", fill0(dInfo.LastWriteTime.Year, 4) & fill0(dInfo.LastWriteTime.Month, 2) & fill0(dInfo.LastWriteTime.Day, 2), tmpDateiname)
                APIFunctions.WritePrivateProfileString(lokUString, "TIME", fill0(dInfo.LastWriteTime.Hour, 2) & fill0(dInfo.LastWriteTime.Minute, 2), tmpDateiname)
                APIFunctions.WritePrivateProfileString(lokUString, "COMMENT", lokdr.Item("Filenamen"), tmpDateiname)
                If lokPVSIMP = 1 Then
                    tmppath2 = System.IO.Path.GetTempPath
                    ' The copy keeps Filenamen after the timestamp, and an existing file with that
                    ' name is overwritten.
                    tmppath2 &= "EDA" & Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & "_" & lokdr.Item("Filenamen")
                    dInfo.CopyTo(tmppath2, True)
                    APIFunctions.WritePrivateProfileString(lokUString, "IMAGEDATA", tmppath2, tmpDateiname)
                End If

                ' Thumbnails are made only when files are not copied for direct import.
                If _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILS = 1 And lokPVSIMP = 0 Then
                    ' Any failure here, such as a missing .small file, is swallowed and only
                    ' leaves out the THUMBNAIL key for this entry.
                    Try
                        Dim imagetemp As System.Drawing.Image
                        Dim imagetemp2 As System.Drawing.Bitmap
                        ' The thumbnail is scaled from the ".small" file next to the image, not
                        ' from the image itself.
                        imagetemp2 = New System.Drawing.Bitmap(tmpPath & ".small")
                        Dim _ratio As Single = 0
                        ' The shorter side becomes THUMBNAILSY; with 200, a 400 x 300 source gives
                        ' 267 x 200 and a 300 x 400 source gives 200 x 267. THUMBNAILSX is not
                        ' read.
                        If imagetemp2.Width > imagetemp2.Height Then
                            _ratio = CSng(imagetemp2.Width / imagetemp2.Height)
                            imagetemp = imagetemp2.GetThumbnailImage(_BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILSY * _ratio, _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILSY, Nothing, IntPtr.Zero)
                        Else
                            _ratio = (imagetemp2.Height / imagetemp2.Width)
                            imagetemp = imagetemp2.GetThumbnailImage(_BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILSY, _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILSY * _ratio, Nothing, IntPtr.Zero)
                        End If
                        tmppath2 = System.IO.Path.GetTempPath
                        tmppath2 &= "EDAThumb" & Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & "_" & dInfo.Name.Substring(1, dInfo.Name.Length - dInfo.Extension.Length - 1) & ".bmp"
                        imagetemp.Save(tmppath2, System.Drawing.Imaging.ImageFormat.Bmp)
                        APIFunctions.WritePrivateProfileString(lokUString, "THUMBNAIL", tmppath2, tmpDateiname)
                        imagetemp2 = Nothing
                        imagetemp = Nothing
                    Catch ex As Exception

                    End Try

                End If


            End If

            dInfo = Nothing
        Next
        ' The entries went to the temporary file, so the request file's count is set to 0.
        If _BELLATIA_Main_Config.VDDSMEDIA_PVSIMP = 1 Then APIFunctions.WritePrivateProfileString("MMOS", "COUNT", "0", _BELLATIA_Main_Config.VDDSMEDIA_File)
        ' Patient Ready = 1 is written only when the request file had MAKEMMOS = 1.
        If _BELLATIA_Main_Config.VDDSMEDIA_MAKEMMOS = 1 Then APIFunctions.WritePrivateProfileString("Patient", "Ready", "1", _BELLATIA_Main_Config.VDDSMEDIA_File)

        ' The import program is started only if at least one entry was written, and it is not
        ' waited for.
        If _BELLATIA_Main_Config.VDDSMEDIA_PVSIMP = 1 And ii > 0 Then
            Dim tmppathVDDSStart As String = ""
            tmppathVDDSStart = VDDSMedia_Lesen(_BELLATIA_Main_Config.VDDSMEDIA_PVS, "MMOINFIMPORT")
            Dim objProcess As System.Diagnostics.Process
            objProcess = New System.Diagnostics.Process()
            System.Diagnostics.Process.Start(tmppathVDDSStart, tmpDateiname)
        End If


        Return tmpresult
    End Function
End Module
