''' <summary>
''' Holds the connection settings for the ORCA PostgreSQL database and the shared Npgsql connection,
''' command and reader that queries use. Get_Sys_ORCA2 and Put_Sys_ORCA2 copy the settings from and
''' to the [ORCA] section of the program's ini file, and Create_Connection_Npgsql2 turns them into a
''' connection string. Execute_QueryNpgSQL runs through NpgsqlCmd and NpgsqlConn, which must both
''' exist beforehand. ORCA_Get_PatientData uses a command of its own but needs NpgsqlConn open.
''' Create_OrcaKanjyaCode pads patient numbers to intORCAKanjyaCodeLength digits.
''' </summary>
Module basORCA
    Public strORCAIPAddress As String = ""
    Public strORCAPort As String = "5432"
    Public strORCADBName As String = ""
    Public strORCAUser As String = ""
    Public strORCAPassword As String = ""
    ''' <summary>Digits of an ORCA patient number; Create_OrcaKanjyaCode pads to it.</summary>
    Public intORCAKanjyaCodeLength As Integer = 5

    Public strNpgsqlConnection As String = ""
    Public NpgsqlConn As NpgsqlConnection
    Public NpgsqlCmd As NpgsqlCommand
    Public NpgsqlDataRdr As NpgsqlDataReader
    Public NpgsqlConnOpen As Boolean = True

    Public strORCAPatientName As String = ""
    ''' <summary>The patient code chosen in frmPatientSearchORCA; "" when cancelled.</summary>
    Public strNowORCAkanjyaCode As String = ""

#Region "iniファイルへの保存"
    Public Function Get_Sys_ORCA2() As Integer
        Dim sysINIPath As String = Get_SysIniPath()
        Dim sysReadValue As New System.Text.StringBuilder(256)
        GetPrivateProfileString("ORCA", "IPAddress", "", sysReadValue, sysReadValue.Capacity, sysINIPath)
        strORCAIPAddress = sysReadValue.ToString
        GetPrivateProfileString("ORCA", "Port", "5432", sysReadValue, sysReadValue.Capacity, sysINIPath)
        strORCAPort = sysReadValue.ToString
        ' A missing key falls back to port 5432, database and user "orca", and a patient number
        ' length of 5.
        GetPrivateProfileString("ORCA", "DBName", "orca", sysReadValue, sysReadValue.Capacity, sysINIPath)
        strORCADBName = sysReadValue.ToString
        GetPrivateProfileString("ORCA", "User", "orca", sysReadValue, sysReadValue.Capacity, sysINIPath)
        strORCAUser = sysReadValue.ToString
        GetPrivateProfileString("ORCA", "Password", "", sysReadValue, sysReadValue.Capacity, sysINIPath)
        strORCAPassword = sysReadValue.ToString
        GetPrivateProfileString("ORCA", "KanjyaCodeLength", "5", sysReadValue, sysReadValue.Capacity, sysINIPath)
        ' Val reads a leading number, so text that isn't numeric gives 0, and
        ' Create_OrcaKanjyaCode then leaves codes unpadded.
        intORCAKanjyaCodeLength = CInt(Val(sysReadValue.ToString))
        Return 0
    End Function

    Public Function Put_Sys_ORCA2() As Integer
        Dim sysINIPath As String = Get_SysIniPath()
        WritePrivateProfileString("ORCA", "IPAddress", strORCAIPAddress, sysINIPath)
        WritePrivateProfileString("ORCA", "Port", strORCAPort, sysINIPath)
        WritePrivateProfileString("ORCA", "DBName", strORCADBName, sysINIPath)
        WritePrivateProfileString("ORCA", "User", strORCAUser, sysINIPath)
        WritePrivateProfileString("ORCA", "Password", strORCAPassword, sysINIPath)
        WritePrivateProfileString("ORCA", "KanjyaCodeLength", intORCAKanjyaCodeLength.ToString, sysINIPath)
        Return 0
    End Function
#End Region

    Public Function Create_Connection_Npgsql2() As String
        ' For example, host H and password P with the other defaults give
        ' "Server=H;Port=5432;Database=orca;User Id=orca;Password=P;".
        Return "Server=" & strORCAIPAddress & ";Port=" & strORCAPort & ";Database=" & strORCADBName & ";User Id=" & strORCAUser & ";Password=" & strORCAPassword & ";"
    End Function

    ''' <summary>
    ''' intMode 1 runs a query on NpgsqlConn and leaves its rows in NpgsqlDataRdr; 0 runs a
    ''' statement and returns the rows changed. Errors reach the caller.
    ''' </summary>
    Public Function Execute_QueryNpgSQL(ByVal strSQL As String, ByVal intMode As Integer) As Integer
        If NpgsqlDataRdr IsNot Nothing AndAlso Not NpgsqlDataRdr.IsClosed Then NpgsqlDataRdr.Close()
        NpgsqlDataRdr = Nothing
        ' Only the connection and text of the shared NpgsqlCmd are set here, so anything else
        ' already on it stays. A reader left open on the connection would block the new command,
        ' which is why it is closed above.
        NpgsqlCmd.Connection = NpgsqlConn
        NpgsqlCmd.CommandText = strSQL
        If intMode = 1 Then
            NpgsqlDataRdr = NpgsqlCmd.ExecuteReader()
            Return 0
        End If
        Return NpgsqlCmd.ExecuteNonQuery()
    End Function

    ''' <summary>The code trimmed and, when all digits, padded with zeros to the ORCA length.</summary>
    Public Function Create_OrcaKanjyaCode(ByVal strCode As String) As String
        strCode = strCode.Trim
        ' Trimming every digit from both ends leaves "" only for an all-digit code. With length 5,
        ' "123" becomes "00123", "A12" stays as typed, and "1234567" is kept whole because PadLeft
        ' never shortens.
        If strCode.Length > 0 AndAlso strCode.Trim("0123456789".ToCharArray).Length = 0 Then
            strCode = strCode.PadLeft(intORCAKanjyaCodeLength, "0"c)
        End If
        Return strCode
    End Function

    ''' <summary>
    ''' Looks up the patient's name for a patient number into strORCAPatientName. Returns 0 when
    ''' found, 1 when not found and -1 when ORCA is not connected or the query fails.
    ''' </summary>
    Public Function ORCA_Get_PatientData(ByVal strCode As String) As Integer
        strORCAPatientName = ""
        If NpgsqlConn Is Nothing OrElse NpgsqlConn.State <> ConnectionState.Open Then Return -1
        Try
            Using cmd As New NpgsqlCommand("SELECT name FROM tbl_ptnum INNER JOIN tbl_ptinf ON tbl_ptnum.ptid=tbl_ptinf.ptid WHERE ptnum=@ptnum", NpgsqlConn)
                ' The match is exact, so "123" and "00123" are different patient numbers.
                cmd.Parameters.AddWithValue("ptnum", strCode)
                Dim objName As Object = cmd.ExecuteScalar()
                ' ExecuteScalar gives Nothing when no row matches and DBNull when the name is
                ' null, and both count as not found. With several matches, the first row's name is
                ' used.
                If objName Is Nothing OrElse IsDBNull(objName) Then Return 1
                strORCAPatientName = objName.ToString.Trim
            End Using
            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function
End Module
