' Looks up UI texts in a SQLite language database over ODBC, keeping one shared connection and the
' last query's result table in module fields. _Startup_Sprache opens the database and maps the
' language setting to a number, showing frmLanguage when none matches. Sprache_lesen then loads
' the text, title and tooltip for one element into _BELLATIA_Sprache. DB_SPRACHE_Open must run
' before DB_SPRACHE_Command.
Imports System.Data.Odbc
Imports log4net

Module mdlSprache

    Public _CommonLogger As ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.ToString)

    '----------------------SPRACHE------------------------------
    Public OLEConectionSPR As OdbcConnection
    Public OLEdatareaderSPR As OdbcDataReader
    Public OLECommandSPR As OdbcCommand
    Public OLEDataAdapterSPR As OdbcDataAdapter
    Public OLETableSPR As DataTable
    Public _datasetSPR As DataSet
    Public _datatableSPR As DataTable

    Sub _Startup_Sprache()
        On Error Resume Next
        Dim Sprache As String = ""

        _BELLATIA_Main_Config._XML_SprachFile = ""
        _BELLATIA_Main_Config._XML_SprachFile = Application.StartupPath & "\"
        Sprache = _ConfigIniItemlesen("Sprache", False)

        '---------------Datenbank Sprache öffnen-----------
        DB_SPRACHE_Open()
        ' Single quotes are doubled so that a language name with an apostrophe stays one SQL
        ' string literal.
        DB_SPRACHE_Command("Select * from T_sprache where Sprache = '" & Replace(Sprache, "'", "''") & "'", "S")
        ' Reset to 0 first so that a failed lookup or assignment, skipped by On Error Resume Next,
        ' leaves 0, which the next line takes to mean no language was chosen.
        _BELLATIA_Main_Config._SprachNr = 0
        _BELLATIA_Main_Config._SprachNr = db_SPRACHE_field_result("Sprache_Nr")
        If _BELLATIA_Main_Config._SprachNr = 0 Then frmLanguage.ShowDialog()
        Sprache = _ConfigIniItemlesen("Sprache", False)
        DB_SPRACHE_Command("Select * from T_sprache where Sprache = '" & Replace(Sprache, "'", "''") & "'", "S")
        _BELLATIA_Main_Config._SprachNr = 0
        _BELLATIA_Main_Config._SprachNr = db_SPRACHE_field_result("Sprache_Nr")

    End Sub

    Public Function DB_SPRACHE_Open() As Boolean
        _BELLATIA_Main_Config._XML_SprachFile = ""
        _BELLATIA_Main_Config._XML_SprachFile = Application.StartupPath & "\" & "Sprachen.spr"

        Dim dbadr As String = _BELLATIA_Main_Config._XML_SprachFile
        Dim conString As String = "Driver=SQLite3;NoCreat=1;Database=" & Replace(dbadr, "\", "/")

        Try
            ' One connection is created and reused across calls; it is opened only when it is not
            ' already open, so repeated calls are cheap.
            If IsNothing(OLEConectionSPR) = True Then OLEConectionSPR = New OdbcConnection(conString)
            If OLEConectionSPR.State <> ConnectionState.Open Then OLEConectionSPR.Open()
        Catch ex As Exception
            _CommonLogger.Debug(ex.Message, ex)
            Return False
        End Try

        ' An open failure goes to the debug log and returns False.
        Return True
    End Function

    Public Function db_SPRACHE_field_result(ByVal _dbfield As String) As String
        On Error Resume Next
        Dim _wert As String = ""

        ' Only row 0 of the table filled by the last "S" command is read. No rows, an unknown
        ' column or no table yet all give "" through On Error Resume Next.
        _wert = _datatableSPR.Rows(0).Item(_dbfield).ToString
        Return _wert
    End Function

    Public Function DB_SPRACHE_close() As Boolean
        Try
            ' The connection object is kept, so a later DB_SPRACHE_Open reopens it; the function
            ' returns True even if Close fails.
            OLEConectionSPR.Close()
        Catch ex As Exception

        End Try

        Return True
    End Function

    Public Function DB_SPRACHE_Command(ByVal _dbcommand As String, ByVal Art As String) As Boolean
        Try
            ' Art is compared case-insensitively, so "s" also selects. Any other value only
            ' executes a reader and leaves _datatableSPR holding the previous select's rows.
            If UCase(Art) = "S" Then
                OLECommandSPR = New OdbcCommand(_dbcommand, OLEConectionSPR)
                OLEdatareaderSPR = OLECommandSPR.ExecuteReader
                OLEDataAdapterSPR = New OdbcDataAdapter(_dbcommand, OLEConectionSPR)
                _datatableSPR = New DataTable
                OLEDataAdapterSPR.Fill(_datatableSPR)
            Else
                OLECommandSPR = New OdbcCommand(_dbcommand, OLEConectionSPR)
                OLEdatareaderSPR = OLECommandSPR.ExecuteReader
            End If
        Catch ex As Exception
            _CommonLogger.Debug(ex.Message, ex)
            Return False
        End Try

        ' Query errors go to the debug log and return False.
        Return True
    End Function

    Public Sub Sprache_lesen(ByVal Eintrag As String)
        On Error Resume Next
        Dim _dbcommand As String = "Select * from T_Sprache_Uebersetzung where Sprache_nr = " & _BELLATIA_Main_Config._SprachNr & " and Sprache_Element = '" & Replace(Eintrag, "'", "''") & "'"
        DB_SPRACHE_Command(_dbcommand, "S")
        _BELLATIA_Sprache.Eintrag_Art = Eintrag
        _BELLATIA_Sprache.Text = ""
        _BELLATIA_Sprache.Text = db_SPRACHE_field_result("Element_Text")
        _BELLATIA_Sprache.Title = ""
        _BELLATIA_Sprache.Title = db_SPRACHE_field_result("Element_Titel")
        _BELLATIA_Sprache.Tooltip = ""
        _BELLATIA_Sprache.Tooltip = db_SPRACHE_field_result("Element_tooltip")
    End Sub

End Module
