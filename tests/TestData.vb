''' <summary>The databases the tests run on.</summary>
Public Module TestData
    ''' <summary>
    ''' A new, empty group database from src/schema.sql, opened as SQL Server Compact
    ''' (intDBType 0) the way frmMain_Load opens it.
    ''' </summary>
    Public Function OpenNewGroupDatabase() As String
        intDBType = 0
        strDBFileNameCE = NewGroupDatabaseFile()
        strConnectionStringCE = Create_Connection_Compact()
        DB_Open_Compact()
        Return strDBFileNameCE
    End Function

    ''' <summary>
    ''' A new group database opened as SQL Server (intDBType 1) through the stand-in that
    ''' tests/run.sh starts on 127.0.0.1:14330.
    ''' </summary>
    Public Sub OpenNewSqlServerDatabase()
        intDBType = 1
        strDBServer = "127.0.0.1,14330" : strDBUser = "sa" : strDBPassword = "sa"
        strDBFilename = NewGroupDatabaseFile()
        strConnectionString = Create_Connection()
        DB_Open_SQL()
    End Sub

    Private Function NewGroupDatabaseFile() As String
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "groups-" & Guid.NewGuid.ToString("N") & ".sdf")
        Dim strSchema As String = IO.File.ReadAllText(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "../../../../src/schema.sql"))
        Using conn As New Microsoft.Data.Sqlite.SqliteConnection("Data Source=" & strFile)
            conn.Open()
            Using cmd As New Microsoft.Data.Sqlite.SqliteCommand(strSchema, conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Return strFile
    End Function

    ''' <summary>Connects to the ORCA stand-in database (stubs/orca) as frmMain_Load does.</summary>
    Public Sub ConnectOrca()
        strORCAIPAddress = "127.0.0.1" : strORCAPort = "5432" : strORCADBName = "orca"
        strORCAUser = "orca" : strORCAPassword = "orca" : intORCAKanjyaCodeLength = 5
        strNpgsqlConnection = Create_Connection_Npgsql2()
        NpgsqlConn = New Npgsql.NpgsqlConnection(strNpgsqlConnection)
        NpgsqlCmd = New Npgsql.NpgsqlCommand()
        NpgsqlConn.Open()
    End Sub
End Module
