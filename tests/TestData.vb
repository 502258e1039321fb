''' <summary>The databases the tests run on.</summary>
Public Module TestData
    ''' <summary>
    ''' A new, empty group database from src/schema.sql, opened as SQL Server Compact
    ''' (intDBType 0) the way frmMain_Load opens it.
    ''' </summary>
    Public Function OpenNewGroupDatabase() As String
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "groups-" & Guid.NewGuid.ToString("N") & ".sdf")
        Dim strSchema As String = IO.File.ReadAllText(IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "../../../../src/schema.sql"))
        Using conn As New Microsoft.Data.Sqlite.SqliteConnection("Data Source=" & strFile)
            conn.Open()
            Using cmd As New Microsoft.Data.Sqlite.SqliteCommand(strSchema, conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        intDBType = 0
        strDBFileNameCE = strFile
        strConnectionStringCE = Create_Connection_Compact()
        DB_Open_Compact()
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
