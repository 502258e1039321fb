''' <summary>
''' Holds the settings and one shared connection for each of two database engines, SQL Server and
''' SQL Server Compact, in module fields that every caller reads and writes. The Get_ and Put_
''' functions copy those fields from and to the [DataBase], [SQLServer] and [Compact] sections of
''' the ini file beside the program. A caller reads the settings, puts a connection string into
''' strConnectionString or strConnectionStringCE, opens the connection with DB_Open_SQL or
''' DB_Open_Compact, and then runs statements through Execute_Query or Execute_Query_Compact. A
''' query's rows stay in the shared reader or result set until the next query call closes them, so
''' one query has to be read through before the next one starts.
''' </summary>
Module basDB
    ''' <summary>1: SQL Server; any other value: SQL Server Compact.</summary>
    Public intDBType As Integer = 0

    Public strDBServer As String = ""
    Public strDBFilename As String = ""
    Public strDBUser As String = ""
    Public strDBPassword As String = ""
    Public strConnectionString As String = ""
    Public sqlConn As SqlClient.SqlConnection
    Public sqlDataRdr As SqlClient.SqlDataReader

    Public strDBFileNameCE As String = ""
    Public strConnectionStringCE As String = ""
    Public sqlCeConn As SqlServerCe.SqlCeConnection
    Public SqlCeResultSet As SqlServerCe.SqlCeResultSet

#Region "iniファイルへの保存"
    Public Function Get_Sys_DBType() As Integer
        Dim sysReadValue As New System.Text.StringBuilder(256)
        GetPrivateProfileString("DataBase", "DBType", "0", sysReadValue, sysReadValue.Capacity, Get_SysIniPath())
        ' Val takes the leading number, so a missing key (default "0") or text that isn't numeric
        ' gives 0, which selects Compact. The function returns 0 in every case.
        intDBType = CInt(Val(sysReadValue.ToString))
        Return 0
    End Function

    Public Function Put_Sys_DBType() As Integer
        ' Only the DBType line changes: other keys and sections of the ini file are kept, and a
        ' missing section is added at the end.
        WritePrivateProfileString("DataBase", "DBType", intDBType.ToString, Get_SysIniPath())
        Return 0
    End Function

    Public Function Get_SysADO() As Integer
        Dim sysINIPath As String = Get_SysIniPath()
        Dim sysReadValue As New System.Text.StringBuilder(256)
        ' One StringBuilder serves every key. GetPrivateProfileString empties it before each
        ' value, and its capacity of 256 cuts a value to 255 characters.
        GetPrivateProfileString("SQLServer", "Server", "", sysReadValue, sysReadValue.Capacity, sysINIPath)
        strDBServer = sysReadValue.ToString
        GetPrivateProfileString("SQLServer", "DBFile", "", sysReadValue, sysReadValue.Capacity, sysINIPath)
        strDBFilename = sysReadValue.ToString
        GetPrivateProfileString("SQLServer", "User", "", sysReadValue, sysReadValue.Capacity, sysINIPath)
        strDBUser = sysReadValue.ToString
        GetPrivateProfileString("SQLServer", "Password", "", sysReadValue, sysReadValue.Capacity, sysINIPath)
        strDBPassword = sysReadValue.ToString
        Return 0
    End Function

    Public Function Put_SysADO() As Integer
        Dim sysINIPath As String = Get_SysIniPath()
        WritePrivateProfileString("SQLServer", "Server", strDBServer, sysINIPath)
        WritePrivateProfileString("SQLServer", "DBFile", strDBFilename, sysINIPath)
        WritePrivateProfileString("SQLServer", "User", strDBUser, sysINIPath)
        WritePrivateProfileString("SQLServer", "Password", strDBPassword, sysINIPath)
        Return 0
    End Function

    Public Function Get_Sys_Compact() As Integer
        Dim sysReadValue As New System.Text.StringBuilder(256)
        GetPrivateProfileString("Compact", "DBFile", "", sysReadValue, sysReadValue.Capacity, Get_SysIniPath())
        strDBFileNameCE = sysReadValue.ToString
        Return 0
    End Function

    Public Function Put_Sys_Compact() As Integer
        WritePrivateProfileString("Compact", "DBFile", strDBFileNameCE, Get_SysIniPath())
        Return 0
    End Function
#End Region

#Region "SQL Server"
    ''' <summary>SQL login to the server, attaching the database file.</summary>
    Public Function Create_Connection() As String
        ' Values are joined as they stand. Server S, file F, user U and password P give "Data
        ' Source=S;AttachDbFilename=F;User ID=U;Password=P".
        Return "Data Source=" & strDBServer & ";AttachDbFilename=" & strDBFilename & ";User ID=" & strDBUser & ";Password=" & strDBPassword
    End Function

    Public Function DB_Open_SQL() As Integer
        Try
            ' DB_Open_SQL does not call Create_Connection, so strConnectionString has to be set
            ' before this runs. Each call replaces sqlConn with a new connection.
            sqlConn = New SqlClient.SqlConnection(strConnectionString)
            sqlConn.Open()
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "データベース接続エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' intMode 1 runs a query and leaves its rows in sqlDataRdr (returns 0); 0 runs a statement and
    ''' returns the rows changed. The reader of the last query is closed first. A failure shows
    ''' its message and returns -1. The values are passed as the parameters @p0, @p1, ...
    ''' </summary>
    Public Function Execute_Query(ByVal strSQL As String, ByVal intMode As Integer, ByVal ParamArray values As Object()) As Integer
        Try
            ' By default a SqlConnection carries one open reader at a time, so the previous
            ' query's reader is closed before the new command runs.
            If sqlDataRdr IsNot Nothing AndAlso Not sqlDataRdr.IsClosed Then sqlDataRdr.Close()
            sqlDataRdr = Nothing
            Dim sqlCmd As New SqlClient.SqlCommand(strSQL, sqlConn)
            For intI As Integer = 0 To values.Length - 1
                ' Values bind by position: Execute_Query("SELECT * FROM T WHERE a=@p0 AND b=@p1",
                ' 1, x, y) gives @p0 = x and @p1 = y.
                sqlCmd.Parameters.AddWithValue("@p" & intI, values(intI))
            Next
            If intMode = 1 Then
                ' The reader stays open for the caller and keeps the connection busy until the
                ' next Execute_Query closes it.
                sqlDataRdr = sqlCmd.ExecuteReader()
                Return 0
            End If
            Return sqlCmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "データベースエラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return -1
        End Try
    End Function
#End Region

#Region "SQL Server Compact"
    Public Function Create_Connection_Compact() As String
        Return "Data Source=" & strDBFileNameCE
    End Function

    Public Function DB_Open_Compact() As Integer
        Try
            sqlCeConn = New SqlServerCe.SqlCeConnection(strConnectionStringCE)
            sqlCeConn.Open()
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "データベース接続エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' intMode 1 runs a query and leaves its rows in SqlCeResultSet (returns 0); 0 runs a statement
    ''' and returns the rows changed. A failure shows its message and returns -1. The values are
    ''' passed as the parameters @p0, @p1, ...
    ''' </summary>
    Public Function Execute_Query_Compact(ByVal strSQL As String, ByVal intMode As Integer, ByVal ParamArray values As Object()) As Integer
        Try
            If SqlCeResultSet IsNot Nothing AndAlso Not SqlCeResultSet.IsClosed Then SqlCeResultSet.Close()
            SqlCeResultSet = Nothing
            Dim sqlCeCmd As New SqlServerCe.SqlCeCommand(strSQL, sqlCeConn)
            For intI As Integer = 0 To values.Length - 1
                sqlCeCmd.Parameters.AddWithValue("@p" & intI, values(intI))
            Next
            If intMode = 1 Then
                ' Scrollable lets the caller move back and forth through the rows rather than read
                ' them once going forward.
                SqlCeResultSet = sqlCeCmd.ExecuteResultSet(SqlServerCe.ResultSetOptions.Scrollable)
                Return 0
            End If
            Return sqlCeCmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "データベースエラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return -1
        End Try
    End Function
#End Region
End Module
