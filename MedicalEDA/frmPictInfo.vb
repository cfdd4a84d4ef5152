''' <summary>
''' Shows and edits the long text, short info and group stored for one patient picture. The Load
''' handler fills the group list from s_texte rows with Art 1001. A caller then passes the picture
''' path and patient number to _CreateInfos, which fills the fields from any stored record and keeps
''' both values in the private fields. Button1_Click reads the record number in lbl_num to decide
''' between inserting a new t_texte row and updating the existing one, then closes the form.
''' </summary>
Public Class frmPictInfo
    ''' <summary>
    ''' Full path passed to _CreateInfos; Button1_Click cuts the image data folder prefix off it.
    ''' </summary>
    Private _SelectedFileName As String
    Private _myPatnummer As Long
    Private Sub frmPictInfo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim _SQL_Command As String = ""
        Dim _Grouptab As New DataTable
        Dim dr As DataRow
        _SQL_Command = "Select stext,nummer from s_texte where Art = 1001 order by sortierung"
        DB_Open()
        ' Mode "S" with a table fills _Grouptab; only stext is listed, in sortierung order.
        DB_Command(_SQL_Command, "S", _Grouptab)
        Try
            comb_gruppe.Items.Clear()
            For Each dr In _Grouptab.Rows
                comb_gruppe.Items.Add(dr.Item("stext").ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        _Sprache_setzen()
    End Sub

    Sub _CreateInfos(ByVal _Filename As String, ByVal _Patnummer As Long)
        Dim myinfo As _PictInfo_Struct

        lbl_File.Text = ""
        ' The bare file name, without folder or thumbnail extension, is both shown and used as the
        ' lookup key.
        lbl_File.Text = filenamefromfilepath(ThumNailExtentfernen(_Filename))
        myinfo = New _PictInfo_Struct
        _pic_infos_lesen_Result(filenamefromfilepath(ThumNailExtentfernen(_Filename)), "", myinfo, _Patnummer)

        _SelectedFileName = _Filename
        _myPatnummer = _Patnummer
        lbl_num.Text = ""
        ' A nummer of 0 means no stored record; lbl_num then holds "0", which Button1_Click treats
        ' as a new entry.
        If myinfo.nummer = 0 Then
            txt_Kurzinfo.Text = ""
            txt_info.Text = ""
            comb_gruppe.Text = ""
            lbl_num.Text = "0"
        Else
            txt_Kurzinfo.Text = myinfo.kurzinfo
            txt_info.Text = myinfo.texte
            comb_gruppe.Text = myinfo.gruppe
            lbl_num.Text = myinfo.nummer
        End If
        _Sprache_setzen()
    End Sub
    
    Sub _Sprache_setzen()
        Sprache_lesen("PicInfo_Label1")
        Label1.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("PicInfo_Label2")
        Label2.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("PicInfo_Label3")
        Label3.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("PicInfo_btn_cancel")
        btn_cancel.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("PicInfo_Button1")
        Button1.Text = _BELLATIA_Sprache.Text
    End Sub

    Private Sub btn_cancel_Click(sender As System.Object, e As System.EventArgs) Handles btn_cancel.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Any failing step is skipped, so gespeichert stays False and the error message appears.
        On Error Resume Next
        Dim myPfad As String = ""
        Dim _SQL_Command As String = ""
        Dim gespeichert As Boolean

        If lbl_num.Text = "0" Then

            ' Neuanlage
            myPfad = ""
            ' Relative path: with Datenpfad_bilder "C:\B\" (5 chars) and "C:\B\p\x.jpg" (12
            ' chars), Mid from 6 for 7 chars gives "p\x.jpg"; this assumes the path starts with
            ' that folder.
            myPfad = Mid(_SelectedFileName, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1, Len(_SelectedFileName) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))

            ' Single quotes are doubled so typed text stays inside the SQL string literals.
            _SQL_Command = "insert into t_texte(texte,kurzinfo,gruppe,pat_nummer,Filenamen,kategorie,mandant,PfadFile) Select '" & Replace(txt_info.Text, "'", "''") & "',"
            _SQL_Command = _SQL_Command & "'" & Replace(txt_Kurzinfo.Text, "'", "''") & "',"
            _SQL_Command = _SQL_Command & "'" & Replace(comb_gruppe.Text, "'", "''") & "' ,"
            _SQL_Command = _SQL_Command & _myPatnummer & ","
            _SQL_Command = _SQL_Command & "'" & Replace(lbl_File.Text, "'", "''") & "',"
            _SQL_Command = _SQL_Command & "" & DOK_EDA & ","
            _SQL_Command = _SQL_Command & "" & _BELLATIA_Main_Config.Behandler & ","
            _SQL_Command = _SQL_Command & "'" & Replace(myPfad, "'", "''") & "'"

            gespeichert = DB_Command(_SQL_Command, "I", Nothing)
        Else
            ' Update
            _SQL_Command = "Update t_texte set texte = '" & Replace(txt_info.Text, "'", "''") & "',"
            _SQL_Command = _SQL_Command & "kurzinfo = '" & Replace(txt_Kurzinfo.Text, "'", "''") & "',"
            _SQL_Command = _SQL_Command & "gruppe = '" & Replace(comb_gruppe.Text, "'", "''") & "' where"
            ' The record number from lbl_num is inserted unquoted as a numeric key.
            _SQL_Command = _SQL_Command & " nummer = " & lbl_num.Text
            gespeichert = DB_Command(_SQL_Command, "U", Nothing)
        End If
        If Not gespeichert Then
            MsgBox("Fehler beim Speichern in der Datenbank!", MsgBoxStyle.Critical, "Fehler")
            Exit Sub
        End If

        _SQL_Command = "Select * from  t_texte where Filenamen = '" & Replace(lbl_File.Text, "'", "''") & "'"
        DB_Command(_SQL_Command, "S", Nothing)

        Me.Close()
    End Sub

End Class
