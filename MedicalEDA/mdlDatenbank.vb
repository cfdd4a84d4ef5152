' Holds the module-wide connections and sends every statement to one of them. PatientDataInterface
' equal to "SoftDent" selects the ODBC data source; any other value selects the SQLite data file.
' DB_Command and DB_Command_Param open a connection on demand through the DB_Open_Close_State flag
' in _BELLATIA_Main_Config, which DB_Open and DB_close set and clear. _DbUpdate reads the stored
' schema version and applies one upgrade step per call. Each step writes the next number back, so
' moving up several versions takes repeated calls.
Imports System.Data.Odbc
Imports log4net

Module mdlDatenbank

    ''' <summary>
    ''' Logger named after this module's type, shared by every method here; all caught database
    ''' errors go to its Debug level.
    ''' </summary>
    Public _CommonLogger As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.ToString())

    ''' <summary>
    ''' OLEConection holds the data file connection and is reused across opens. ODBC_Conection is
    ''' replaced by a new object on each SoftDent open.
    ''' </summary>
    Public OLEConection As OdbcConnection
    Public ODBC_Conection As OdbcConnection

    Public Function DB_Open() As Boolean
        Dim _DB_Connectionstring As String
        Dim _dbname As String
        ' The flag is cleared here and set again at the end only if Open succeeded. DB_Command
        ' reopens only while the flag is False.
        _BELLATIA_Main_Config.DB_Open_Close_State = False

        ' An exact, case-sensitive match selects ODBC; every other value uses the data file daten.mdb.
        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then
            ' Built-in DSN used only when the configured connection string is empty or whitespace.
            _DB_Connectionstring = "DSN=SoftDent;UID=ADMIN;PWD=YOUR_PASSWORD"
            If Len(Trim(_BELLATIA_Main_Config.PatientDataInterface_Connectionsstring)) > 0 Then _DB_Connectionstring = _BELLATIA_Main_Config.PatientDataInterface_Connectionsstring

            Try
                ' The connection of an earlier open is closed before a new one takes its place.
                If Not IsNothing(ODBC_Conection) Then ODBC_Conection.Close()
                ODBC_Conection = New OdbcConnection(_DB_Connectionstring)
                ODBC_Conection.Open()
            Catch ex As Exception
                _CommonLogger.Debug(ex.Message, ex)
                Return False
            End Try

        Else
            ' Datenbankpfad is concatenated directly, so it must end in a separator. For example
            ' "C:\Eda\" gives "C:\Eda\daten.mdb", which becomes "C:/Eda/daten.mdb" in the
            ' connection string.
            _dbname = _BELLATIA_Main_Config.Datenbankpfad & "daten.mdb"
            ' The file is a SQLite database, opened through the SQLite3 ODBC driver.
            _DB_Connectionstring = "Driver=SQLite3;NoCreat=1;Database=" & Replace(_dbname, "\", "/")
            Try

                ' The data file connection object is created once and reused. An open connection
                ' is left as it is; other open errors are logged and return False.
                If IsNothing(OLEConection) = True Then
                    OLEConection = New OdbcConnection(_DB_Connectionstring)
                End If
                If OLEConection.State <> ConnectionState.Open Then OLEConection.Open()
            Catch ex As Exception
                _CommonLogger.Debug(ex.Message, ex)
                Return False
            End Try
        End If

        ' Reached only when Open succeeded; failures return False above and go to the Debug log.
        DB_Open = True
        _BELLATIA_Main_Config.DB_Open_Close_State = True

    End Function

    ''' <summary>
    ''' Closes only the connection chosen by PatientDataInterface. It returns True and clears the
    ''' flag even when Close threw, so the next DB_Command tries to open again. A connection that
    ''' was never created throws inside the Try and lands in the same handler.
    ''' </summary>
    Public Function DB_close() As Boolean
        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then

            ' ODBC close errors go to a message box, while data file close errors go only to the log.
            Try
                ODBC_Conection.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Else
            Try
                OLEConection.Close()
            Catch ex As Exception
                _CommonLogger.Debug(ex.Message, ex)
            End Try
        End If


        DB_close = True
        _BELLATIA_Main_Config.DB_Open_Close_State = False
    End Function

    ''' <summary>
    ''' With a datatable the statement runs as a query and fills that table; without one it runs as
    ''' a non-query. A failed DB_Open before it shows up as an exception from the unopened
    ''' connection, which is logged and returns False.
    ''' </summary>
    Public Function DB_Command(_dbcommand As String, Art As String, Optional ByRef datatable As DataTable = Nothing) As Boolean
        ' After a failed open the flag is still False, so the next command tries to open again.
        If _BELLATIA_Main_Config.DB_Open_Close_State = False Then DB_Open()

        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then

            Try
                Using _Cmd As OdbcCommand = New OdbcCommand(_dbcommand, ODBC_Conection)
                    Dim _da As OdbcDataAdapter

                    ' Fill appends to the rows already in the passed table. The table is not
                    ' cleared first, so reusing one table across calls accumulates rows.
                    If datatable Is Nothing Then
                        _Cmd.ExecuteNonQuery()
                        _Cmd.Dispose()
                    Else
                        _da = New OdbcDataAdapter(_Cmd)
                        _da.Fill(datatable)

                        _da.Dispose()
                    End If
                End Using
            Catch ex As Exception
                _CommonLogger.Debug(ex.Message, ex)
                Return False
            End Try
        Else
            Try
                Using _Cmd As OdbcCommand = New OdbcCommand(_dbcommand, OLEConection)
                    Dim _da As OdbcDataAdapter

                    If datatable Is Nothing Then
                        _Cmd.ExecuteNonQuery()
                        _Cmd.Dispose()
                    Else
                        _da = New OdbcDataAdapter(_Cmd)
                        _da.Fill(datatable)
                        _da.Dispose()
                    End If
                End Using
            Catch ex As Exception
                _CommonLogger.Debug(ex.Message, ex)
                Return False
            End Try
        End If

        ' True on success; errors are logged and return False.
        DB_Command = True
    End Function


    ''' <summary>
    ''' Runs a statement whose values stand as ? in the SQL and are handed over as parameters.
    ''' Returns False when it fails; the error goes to the log.
    ''' </summary>
    Public Function DB_Command_Param(_dbcommand As String, ParamArray _values() As Object) As Boolean
        If _BELLATIA_Main_Config.DB_Open_Close_State = False Then DB_Open()
        ' Same connection choice as DB_Command: the data file connection unless the interface is
        ' "SoftDent".
        Dim _con As OdbcConnection = OLEConection
        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then _con = ODBC_Conection
        Try
            Using _Cmd As New OdbcCommand(_dbcommand, _con)
                For Each _value As Object In _values
                    ' Parameters are named p0, p1 and so on in argument order. ODBC binds ?
                    ' markers by position, so _values must follow the order of the ? marks. For
                    ' example ("UPDATE x SET a=? WHERE b=?", 5, 7) binds 5 to a and 7 to b.
                    _Cmd.Parameters.AddWithValue("p" & _Cmd.Parameters.Count, _value)
                Next
                _Cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            _CommonLogger.Debug(ex.Message, ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads only the first row. An empty table gives "", a DBNull value gives "" through ToString,
    ''' and a column name missing from the table throws.
    ''' </summary>
    Public Function GetFieldValue(ByVal [field] As String, ByRef datatable As DataTable) As String
        If datatable.Rows.Count > 0 Then
            Return datatable.Rows(0)([field]).ToString()
        End If
        Return ""
    End Function


    ''' <summary>
    ''' On Error Resume Next lets every failing statement be skipped, so a missing version table
    ''' never stops startup.
    ''' </summary>
    Public Sub _DbUpdate()
        On Error Resume Next
        Dim _DbV As Integer = 0
        Dim _Dbname As String = "ACCESS"
        _BELLATIA_Main_Config.dbversion = 1
        Dim tb_version As New DataTable
        Dim SQLstring As String = ""
        SQLstring = "Select EDA_DBVERSION,Datenbank from version"
        DB_Command(SQLstring, "S", tb_version)
        ' The string result is converted to Integer. If the table is empty, "" fails to convert,
        ' the assignment is skipped, and _DbV stays 0.
        _DbV = GetFieldValue("EDA_DBVERSION", tb_version)
        ' Runs even after a failed read, so dbversion becomes 0 rather than keeping the 1 set
        ' above.
        _BELLATIA_Main_Config.dbversion = _DbV

        ' The query selected "Datenbank"; the lookup still finds it because DataTable column
        ' lookup falls back to a case-insensitive match.
        _Dbname = GetFieldValue("DATENBANK", tb_version)
        _BELLATIA_Main_Config.dbDatenbank = _Dbname

        ' Only one branch runs per call. For example, a stored 3 runs _DbUpdate_3_4 and leaves
        ' dbversion at 4. A stored 0, or 6 and above, matches no branch and changes nothing.
        If _DbV = 1 Then
            _DbUpdate_1_2()
            ' Set without checking the step's outcome, because the steps ignore DB_Command's
            ' return values.
            _BELLATIA_Main_Config.dbversion = 2
        ElseIf _DbV = 2 Then
            _DbUpdate_2_3()
            _BELLATIA_Main_Config.dbversion = 3
        ElseIf _DbV = 3 Then
            _DbUpdate_3_4()
            _BELLATIA_Main_Config.dbversion = 4
        ElseIf _DbV = 4 Then
            _DbUpdate_4_5()
            _BELLATIA_Main_Config.dbversion = 5
        ElseIf _DbV = 5 Then
            _DbUpdate_5_6()
            _BELLATIA_Main_Config.dbversion = 6
        End If

    End Sub

    ''' <summary>
    ''' Each step ends by writing its target number into Version, which is what lets the next
    ''' _DbUpdate call choose the following step. Earlier statements that fail only return False, so
    ''' the version still advances.
    ''' </summary>
    Public Sub _DbUpdate_1_2()
        On Error Resume Next
        Dim SQLstring As String = ""
        SQLstring = "Alter Table t_texte add column PfadFile text(254)"
        DB_Command(SQLstring, "U", Nothing)
        SQLstring = "Update Version set EDA_DBVERSION = 2"
        DB_Command(SQLstring, "U", Nothing)
    End Sub
    ''' <summary>
    ''' Inserts two module rows as inactive, then activates both as demos. The activation date is
    ''' day.month.year without zero padding, and Demo_bis is one month from now in the current
    ''' culture's short date format.
    ''' </summary>
    Public Sub _DbUpdate_2_3()
        On Error Resume Next
        Dim SQLstring As String = ""
        Dim _Demo_Bis As String
        SQLstring = "INSERT INTO v_Modul ( Modul, Modul_Bezeichnung, Aktiv ,ModulNr)"
        SQLstring = SQLstring & " SELECT 'EDA-VIDEO', 'GalnoDex EDA - Videocapture', 0, 8003"
        DB_Command(SQLstring, "I", Nothing)

        SQLstring = "INSERT INTO v_Modul ( Modul, Modul_Bezeichnung, Aktiv ,ModulNr)"
        SQLstring = SQLstring & " SELECT 'EDA-TWAIN', 'GalnoDex EDA - TWAIN', 0, 8004"
        DB_Command(SQLstring, "I", Nothing)

        ' Computed once so both modules get the same demo end date.
        _Demo_Bis = Format(DateAdd(DateInterval.Month, 1, Now), "Short Date")
        SQLstring = "Update v_modul set aktiv = 1, aktiv_datum = '" & Now.Day & "." & Now.Month & "." & Now.Year & "',  Demo_aktiv = 1, Demo_bis ='" & _Demo_Bis & "' where Modulnr= 8003"
        DB_Command(SQLstring, "U", Nothing)

        SQLstring = "Update v_modul set aktiv = 1, aktiv_datum = '" & Now.Day & "." & Now.Month & "." & Now.Year & "',  Demo_aktiv = 1, Demo_bis ='" & _Demo_Bis & "' where Modulnr= 8004"
        DB_Command(SQLstring, "U", Nothing)

        SQLstring = "Update Version set EDA_DBVERSION = 3"
        DB_Command(SQLstring, "U", Nothing)
    End Sub

    ''' <summary>
    ''' Same insert-then-activate pattern as _DbUpdate_2_3, for module number 8005 only.
    ''' </summary>
    Public Sub _DbUpdate_3_4()
        On Error Resume Next
        Dim SQLstring As String = ""
        Dim _Demo_Bis As String
        SQLstring = "INSERT INTO v_Modul ( Modul, Modul_Bezeichnung, Aktiv ,ModulNr)"
        SQLstring = SQLstring & " SELECT 'EDA-WLAN', 'GalnoDex EDA - WLan', 0, 8005"
        DB_Command(SQLstring, "I", Nothing)

        _Demo_Bis = Format(DateAdd(DateInterval.Month, 1, Now), "Short Date")
        SQLstring = "Update v_modul set aktiv = 1, aktiv_datum = '" & Now.Day & "." & Now.Month & "." & Now.Year & "',  Demo_aktiv = 1, Demo_bis ='" & _Demo_Bis & "' where Modulnr= 8005"
        DB_Command(SQLstring, "U", Nothing)

        SQLstring = "Update Version set EDA_DBVERSION = 4"
        DB_Command(SQLstring, "U", Nothing)

    End Sub
    ''' <summary>
    ''' Adds one text column to s_texte, then records version 5.
    ''' </summary>
    Public Sub _DbUpdate_4_5()
        On Error Resume Next
        Dim SQLstring As String = ""
        SQLstring = "Alter Table s_texte add column sBeschreibung text(254)"
        DB_Command(SQLstring, "U", Nothing)
        SQLstring = "Update Version set EDA_DBVERSION = 5"
        DB_Command(SQLstring, "U", Nothing)
    End Sub

    ''' <summary>
    ''' dbDatenbank comes from the version table read in _DbUpdate. An exact "ACCESS" uses the "add
    ''' column" form with long and text types; any other value, including an empty one, uses the
    ''' "add" form with integer and nvarchar.
    ''' </summary>
    Public Sub _DbUpdate_5_6()
        On Error Resume Next
        Dim SQLstring As String = ""

        If _BELLATIA_Main_Config.dbDatenbank = "ACCESS" Then
            SQLstring = "Alter Table t_texte add column Sort long"
            DB_Command(SQLstring, "U", Nothing)

            SQLstring = "Alter Table t_texte add column Gruppe1 text(55)"
            DB_Command(SQLstring, "U", Nothing)

            SQLstring = "Alter Table t_texte add column Gruppe2 text(55)"
            DB_Command(SQLstring, "U", Nothing)

            SQLstring = "Alter Table t_texte add column Gruppe3 text(55)"
            DB_Command(SQLstring, "U", Nothing)

            SQLstring = "Alter Table t_texte add column Gruppe4 text(55)"
            DB_Command(SQLstring, "U", Nothing)
        Else
            SQLstring = "Alter Table t_texte add Sort integer"
            DB_Command(SQLstring, "U", Nothing)

            SQLstring = "Alter Table t_texte add Gruppe1 nvarchar(55)"
            DB_Command(SQLstring, "U", Nothing)

            SQLstring = "Alter Table t_texte add Gruppe2 nvarchar(55)"
            DB_Command(SQLstring, "U", Nothing)

            SQLstring = "Alter Table t_texte add Gruppe3 nvarchar(55)"
            DB_Command(SQLstring, "U", Nothing)

            SQLstring = "Alter Table t_texte add Gruppe4 nvarchar(55)"
            DB_Command(SQLstring, "U", Nothing)

        End If


        ' Written after all five column statements whichever branch ran, so a failed ALTER is not
        ' retried by later calls.
        SQLstring = "Update Version set EDA_DBVERSION = 6"
        DB_Command(SQLstring, "U", Nothing)
    End Sub

End Module
