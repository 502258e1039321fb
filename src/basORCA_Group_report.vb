''' <summary>
''' Holds shared report settings and an in-memory table of groups and their patient numbers. Get_Sys
''' loads cell addresses, the user name, the header line and the page setting from an INI file named
''' after the executable, and Put_Sys writes them back. Set_Report_Group_Data and
''' Set_Report_Group_Data_Compact refill the group arrays from the グループ and グループ患者 tables, through
''' the standard query reader or the SqlCe result set. Callers should load the groups before reading
''' the arrays, since each load first blanks every slot.
''' </summary>
Module basORCA_Group_report
    Public strUserName As String '集計者

    Public strCellHakkouDay As String '発行日のセル
    Public strCellPageNumber As String 'ページ番号のセル
    Public strCellHakkouKikan As String '発行期間のセル
    Public strCellGroupName As String 'グループ名のセル
    Public strCellUserName As String '集計者のセル

    ''' <summary>
    ''' Groups are stored from slot 1 up to intReportGroupCount, so slot 0 stays empty after a load.
    ''' </summary>
    Public strReportGroupCode(100) As String
    Public strReportGroupName(100) As String
    Public intReportGroupCount As Integer = 0
    ''' <summary>
    ''' Patient numbers for each group, filed under the group's numeric No value, with entries
    ''' starting at the second index 1.
    ''' </summary>
    Public strReportGrouppatientCode(100, 200) As String
    ''' <summary>
    ''' Number of patient entries per group, which is also the last filled second index of
    ''' strReportGrouppatientCode.
    ''' </summary>
    Public intReportGrouppatientCodeCount(100) As Integer

    Public strNowReportGroupCode As String
    Public strNowReportGroupName As String

    ''' <summary>
    ''' Kept as text, with defaults "5" and "40" from Get_Sys, so users must convert it before using
    ''' it as a number.
    ''' </summary>
    Public strHeaderLine As String
    Public strPrintPage As String

#Region "iniファイルへの保存"
    Public Function Get_Sys() As Integer
        Dim rtn As Integer
        Dim sysINIPath As String
        Dim tempPath As String = Get_AppPath()
        Const DEFAULT_STRING As String = ""
        Dim sysReadValue As New System.Text.StringBuilder
        '初期処理
        '作成日時　初期処理
        sysReadValue.Capacity = 256
        ''必要に応じて値を取得する
        '一応、EXEと同じフォルダのものを取得
        If tempPath.EndsWith("\") = False Then
            tempPath = tempPath & "\"
        End If
        ' For example, an executable named App in C:\Tool gives C:\Tool\App.ini.
        sysINIPath = tempPath & Get_AppExeName2() & ".ini"
        'KEY名のみを指定して値を取得する
        rtn = GetPrivateProfileString("Option", "UserName", DEFAULT_STRING, _
             sysReadValue, sysReadValue.Capacity, sysINIPath)
        strUserName = sysReadValue.ToString

        rtn = GetPrivateProfileString("Option", "CellHakkouDay", "I1", _
             sysReadValue, sysReadValue.Capacity, sysINIPath)
        strCellHakkouDay = sysReadValue.ToString

        rtn = GetPrivateProfileString("Option", "CellPageNumber", "I2", _
             sysReadValue, sysReadValue.Capacity, sysINIPath)
        strCellPageNumber = sysReadValue.ToString

        rtn = GetPrivateProfileString("Option", "CellHakkouKikan", "B3", _
             sysReadValue, sysReadValue.Capacity, sysINIPath)
        strCellHakkouKikan = sysReadValue.ToString

        rtn = GetPrivateProfileString("Option", "CellGroupName", "B2", _
             sysReadValue, sysReadValue.Capacity, sysINIPath)
        strCellGroupName = sysReadValue.ToString

        rtn = GetPrivateProfileString("Option", "CellUserName", "J3", _
             sysReadValue, sysReadValue.Capacity, sysINIPath)
        strCellUserName = sysReadValue.ToString

        rtn = GetPrivateProfileString("Option", "HeaderLine", "5", _
             sysReadValue, sysReadValue.Capacity, sysINIPath)
        strHeaderLine = sysReadValue.ToString

        rtn = GetPrivateProfileString("Option", "PrintPage", "40", _
             sysReadValue, sysReadValue.Capacity, sysINIPath)
        strPrintPage = sysReadValue.ToString

        ' The result codes from the reads are not checked, so this always returns 0.
        Return 0
    End Function

    Public Function Put_Sys() As Integer
        Dim rtn As Integer
        Dim sysINIPath As String
        Dim tempPath As String = Get_AppPath()
        '初期処理
        '一応、EXEと同じフォルダのものを使用
        If tempPath.EndsWith("\") = False Then
            tempPath = tempPath & "\"
        End If
        ' Must build the same path as Get_Sys so that saved values are read back on the next load.
        sysINIPath = tempPath & Get_AppExeName2() & ".ini"
        rtn = WritePrivateProfileString("Option", "UserName", strUserName, _
              sysINIPath)

        rtn = WritePrivateProfileString("Option", "CellHakkouDay", strCellHakkouDay, _
              sysINIPath)
        rtn = WritePrivateProfileString("Option", "CellPageNumber", strCellPageNumber, _
              sysINIPath)
        rtn = WritePrivateProfileString("Option", "CellHakkouKikan", strCellHakkouKikan, _
              sysINIPath)
        rtn = WritePrivateProfileString("Option", "CellGroupName", strCellGroupName, _
              sysINIPath)
        rtn = WritePrivateProfileString("Option", "CellUserName", strCellUserName, _
              sysINIPath)
        rtn = WritePrivateProfileString("Option", "HeaderLine", strHeaderLine, _
              sysINIPath)
        rtn = WritePrivateProfileString("Option", "PrintPage", strPrintPage, _
              sysINIPath)

        ' Write results are ignored and 0 is always returned.
        Return 0
    End Function
#End Region


    ''' <summary>
    ''' Returns 0 on success, because the function value is never assigned on that path, and -1
    ''' after any exception.
    ''' </summary>
    Public Function Set_Report_Group_Data() As Integer
        Dim rtn As Integer
        Dim intI As Integer = 0
        Dim intJ As Integer = 0
        Dim strSQL As String

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Blanks all 101 group slots and their 201 patient slots so nothing from an earlier
            ' load remains.
            For intI = 0 To 100
                strReportGroupCode(intI) = ""
                strReportGroupName(intI) = ""

                intReportGrouppatientCodeCount(intI) = 0

                For intJ = 0 To 200
                    strReportGrouppatientCode(intI, intJ) = ""
                Next
            Next
            intReportGroupCount = 0

            strSQL = "SELECT * FROM グループ ORDER BY No"

            rtn = Execute_Query(strSQL, 1)

            intI = 0
            If sqlDataRdr IsNot Nothing AndAlso sqlDataRdr.HasRows Then
                Do While sqlDataRdr.Read()
                    ' Rows with a blank No are skipped and take no slot.
                    If sqlDataRdr.Item("No").ToString.Trim.Length > 0 Then
                        intI += 1
                        strReportGroupCode(intI) = sqlDataRdr.Item("No").ToString.Trim
                        strReportGroupName(intI) = sqlDataRdr.Item("名称").ToString.Trim
                    End If
                    Application.DoEvents()
                Loop
                ' For example, three rows with No 1, 2 and 3 fill slots 1 to 3 and set the count
                ' to 3.
                intReportGroupCount = intI
            End If

            ' Ordering by 順番 keeps each group's patients in sequence as they are appended.
            strSQL = "SELECT * FROM グループ患者 ORDER BY No,順番"

            rtn = Execute_Query(strSQL, 1)

            If sqlDataRdr IsNot Nothing AndAlso sqlDataRdr.HasRows Then
                Do While sqlDataRdr.Read()
                    If sqlDataRdr.Item("No").ToString.Trim.Length > 0 Then
                        ' The group slot here is the numeric value of No, not the row position
                        ' used above, so No must convert to an integer from 0 to 100.
                        intI = CInt(sqlDataRdr.Item("No"))
                        ' The count rises before storing, so two rows with No 2 fill positions
                        ' (2,1) and (2,2) and leave the count at 2.
                        intReportGrouppatientCodeCount(intI) += 1
                        strReportGrouppatientCode(intI, intReportGrouppatientCodeCount(intI)) = sqlDataRdr.Item("患者番号").ToString.Trim
                    End If
                    Application.DoEvents()
                Loop
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Set_Report_Group_Data = -1
        End Try
        ' Placed after the Try block so the wait cursor is cleared on both success and failure.
        Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' Same loading steps and return values as Set_Report_Group_Data, reading from SqlCeResultSet
    ''' after Execute_Query_Compact instead of sqlDataRdr.
    ''' </summary>
    Public Function Set_Report_Group_Data_Compact() As Integer
        Dim rtn As Integer
        Dim intI As Integer = 0
        Dim intJ As Integer = 0
        Dim strSQL As String

        Try
            Cursor.Current = Cursors.WaitCursor

            For intI = 0 To 100
                strReportGroupCode(intI) = ""
                strReportGroupName(intI) = ""

                intReportGrouppatientCodeCount(intI) = 0

                For intJ = 0 To 200
                    strReportGrouppatientCode(intI, intJ) = ""
                Next
            Next
            intReportGroupCount = 0

            strSQL = "SELECT * FROM グループ ORDER BY No"

            rtn = Execute_Query_Compact(strSQL, 1)

            intI = 0
            If SqlCeResultSet IsNot Nothing AndAlso SqlCeResultSet.HasRows Then
                Do While SqlCeResultSet.Read()
                    If SqlCeResultSet.Item("No").ToString.Trim.Length > 0 Then
                        intI += 1
                        strReportGroupCode(intI) = SqlCeResultSet.Item("No").ToString.Trim
                        strReportGroupName(intI) = SqlCeResultSet.Item("名称").ToString.Trim
                    End If
                    Application.DoEvents()
                Loop
                intReportGroupCount = intI
            End If

            strSQL = "SELECT * FROM グループ患者 ORDER BY No,順番"

            rtn = Execute_Query_Compact(strSQL, 1)

            If SqlCeResultSet IsNot Nothing AndAlso SqlCeResultSet.HasRows Then
                Do While SqlCeResultSet.Read()
                    If SqlCeResultSet.Item("No").ToString.Trim.Length > 0 Then
                        ' The same 0 to 100 range and numeric No rule applies here, and a
                        ' violation returns -1 through the Catch block.
                        intI = CInt(SqlCeResultSet.Item("No"))
                        intReportGrouppatientCodeCount(intI) += 1
                        strReportGrouppatientCode(intI, intReportGrouppatientCodeCount(intI)) = SqlCeResultSet.Item("患者番号").ToString.Trim
                    End If
                    Application.DoEvents()
                Loop
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Set_Report_Group_Data_Compact = -1
        End Try
        Cursor.Current = Cursors.Default
    End Function

End Module
