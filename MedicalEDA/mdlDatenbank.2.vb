Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Reflection
Imports log4net

''' <summary>
''' Holds one shared connection per source. PatientDataInterface decides between the ODBC source and
''' the Access file, and every routine here checks it the same way.
''' </summary>
Module mdlDatenbank
    Public OLEConection As OleDbConnection
    Public ODBC_Conection As OdbcConnection
    ''' <summary>
    ''' GetCurrentMethod runs in the module's initializer, so the logger is named after this
    ''' module's type.
    ''' </summary>
    Public _CommonLogger As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.ToString())

    Public Function DB_Open() As Boolean

        _BELLATIA_Main_Config.DB_Open_Close_State = False

        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then
            ' Fällt ausserhalb von Softdent oder  kann die datenbank auch zur lokalen Verwendung geöffnet werden..
            Dim ConnectionString As String = "DSN=SoftDent;UID=ADMIN;PWD=<password>"

            ' A non-blank configured connection string replaces the built-in DSN string.
            If Len(Trim(_BELLATIA_Main_Config.PatientDataInterface_Connectionsstring)) > 0 Then
                ConnectionString = _BELLATIA_Main_Config.PatientDataInterface_Connectionsstring
            End If


            Try
                ' A new ODBC connection object is made on every open, while the OLE DB branch
                ' reuses one. The connection of an earlier open is closed first.
                If Not IsNothing(ODBC_Conection) Then ODBC_Conection.Close()
                ODBC_Conection = New OdbcConnection(ConnectionString)
                ODBC_Conection.Open()
            Catch ex As Exception
                _CommonLogger.Debug(ex.Message, ex)
                Return False
            End Try


        Else
            ' The path is joined without a separator, so Datenbankpfad must end with one; C:\Data\
            ' gives C:\Data\daten.mdb.
            Dim _Database_File As String = _BELLATIA_Main_Config.Datenbankpfad & "daten.mdb"
            Dim OLEConnectionString As String = "Provider=Microsoft.Jet.OleDB.4.0;Data Source=" & _Database_File & ";Jet OleDB:Database Password=<password>"
            Try
                If IsNothing(OLEConection) Then
                    OLEConection = New OleDbConnection(OLEConnectionString)
                End If

                ' An already open OleDbConnection is left as it is; other open errors are logged
                ' and return False.
                If OLEConection.State <> System.Data.ConnectionState.Open Then OLEConection.Open()
            Catch ex As Exception
                _CommonLogger.Debug(ex.Message, ex)
                Return False
            End Try

        End If

        ' The result and the open flag are set True only when Open succeeded; failures return
        ' False above.
        DB_Open = True
        _BELLATIA_Main_Config.DB_Open_Close_State = True

    End Function

    Public Function DB_close() As Boolean
        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then
            ' Fällt ausserhalb von Softdent oder  kann die datenbank auch zur lokalen Verwendung geöffnet werden..
            Try
                ODBC_Conection.Close()
            Catch ex As Exception
                ' ODBC close errors go to a message box, OLE DB ones to the log.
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

    Public Function DB_Command(ByVal _dbcommand As String, ByVal Art As String, ByRef datatable As System.Data.DataTable) As Boolean
        ' Opens on demand from the shared flag, so the flag must stay in step with DB_Open and
        ' DB_close.
        If _BELLATIA_Main_Config.DB_Open_Close_State = False Then DB_Open()

        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then
            Try

                Using ODBC_Command As New OdbcCommand(_dbcommand, ODBC_Conection)
                    ' Nothing selects a non-query. Otherwise Fill adds the result rows to the caller's
                    ' table, and rows already there stay.
                    If IsNothing(datatable) Then
                        ODBC_Command.ExecuteNonQuery()
                        ODBC_Command.Dispose()
                    Else
                        Dim Dataadapter As OdbcDataAdapter
                        Dataadapter = New OdbcDataAdapter(ODBC_Command)
                        Dataadapter.Fill(datatable)
                        Dataadapter.Dispose()
                    End If
                End Using


            Catch ex As Exception
                _CommonLogger.Debug(ex.Message, ex)
                Return False
            End Try
        Else
            Try

                Dim OLEDBCommand As OleDbCommand
                OLEDBCommand = New OleDbCommand(_dbcommand, OLEConection)
                If IsNothing(datatable) Then
                    OLEDBCommand.ExecuteNonQuery()
                    OLEDBCommand.Dispose()
                Else
                    Dim Dataadapter As OleDbDataAdapter
                    Dataadapter = New OleDbDataAdapter(OLEDBCommand)
                    Dataadapter.Fill(datatable)
                    Dataadapter.Dispose()
                End If


            Catch ex As Exception
                _CommonLogger.Debug(ex.Message, ex)
                Return False
            End Try
        End If

        ' True on success; errors are logged and return False.
        Return True
    End Function

    Public Function GetFieldValue(ByVal field As String, ByRef datatable As System.Data.DataTable) As String
        ' Reads only the first row. An empty table gives "", and a DBNull value also gives ""
        ' through ToString.
        If datatable.Rows.Count > 0 Then
            Return datatable.Rows(0).Item(field).ToString
        Else
            Return ""
        End If
    End Function
End Module
