Imports Npgsql
Public Class frmMain
    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes the grid to a CSV file, and does nothing when the grid is empty. The suggested file
    ''' name is "集計表 " followed by the combo text and today's date as yyyy-MM-dd, with no separator
    ''' after the group text. The dialog opens in the application folder.
    ''' </summary>
    Private Sub cmdOut_Click(sender As Object, e As EventArgs) Handles cmdOut.Click
        Dim strSFile As String
        Dim intRC As Integer
        Dim strFilter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
        If Me.dgvData.Rows.Count = 0 Then
            Exit Sub
        End If
        strSFile = Save_FileName("集計表 " & Me.cmbGroup.Text & Date.Today.ToString("yyyy-MM-dd"), Get_AppPath, strFilter, "保存するファイル名")
        ' An empty name from Save_FileName ends the export without any message.
        If strSFile.Length > 0 Then
            intRC = DGV2CSV(Me.dgvData, strSFile)
            ' DGV2CSV reports success as 0. Any other return value gets the same generic error
            ' box, with no detail.
            If intRC = 0 Then
                MessageBox.Show(strSFile & "で保存しました。", "CSV出力", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Else
                MessageBox.Show("エラーが発生しました。", "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prints or previews the grid through DGV2EXCEL2, using the 一覧表.XLS template in the
    ''' application folder. The header rows come from strPrintArray and the totals row from
    ''' strFooterArray. intPreview is 1 by default and 0 when the preview box is ticked, and it is
    ''' passed as the last argument.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim strPrintArray(10) As String
        Dim intRC As Integer
        Dim intI As Integer
        Dim strArray As String()
        Dim intPreview As Integer = 1
        Dim strFooterArray(16) As String

        If Me.dgvData.Rows.Count = 0 Then Exit Sub
        If Me.chkPreview.Checked = True Then intPreview = 0
        ' Combo items are built in frmMain_Load as "code-name", so index 1 is the group name. A
        ' name that itself contains "-" is cut at its own dash.
        strArray = Me.cmbGroup.Text.Split("-")
        strPrintArray(0) = ""
        ' Each header entry is a "cell,value" pair joined by a comma. Entry 0 is left empty, and 4
        ' is passed as the number of entries.
        strPrintArray(1) = strCellHakkouDay & "," & Convert_Date_Wareki(Date.Today, 1)
        strPrintArray(2) = strCellHakkouKikan & "," & Me.txtSDay1.Value & " ～ " & Me.txtSDay2.Value
        strPrintArray(3) = strCellGroupName & "," & strArray(1)
        strPrintArray(4) = strCellUserName & "," & strUserName
        ' The amount columns lose their thousands separator while the report is produced, and the
        ' format is set back to "#,##0" afterwards. For example, 1234 goes to the report as
        ' "1234".
        For intI = 6 To 8
            Me.dgvData.Columns(intI).DefaultCellStyle.Format = "###0"
        Next
        ' The footer takes its totals from intWGT, so it shows the figures from the last search.
        ' Slot 5 holds the row count, and slots 7–9 hold the billed, paid and unpaid sums. Slot 0
        ' is unused, and 10 is passed as the slot count.
        strFooterArray(1) = ""
        strFooterArray(2) = ""
        strFooterArray(3) = "　<<合計>>"
        strFooterArray(4) = ""
        strFooterArray(5) = intWGT(1).ToString("#,0") & "件"
        strFooterArray(6) = ""
        strFooterArray(7) = intWGT(2).ToString("#,0")
        strFooterArray(8) = intWGT(3).ToString("#,0")
        strFooterArray(9) = intWGT(4).ToString("#,0")
        strFooterArray(10) = ""
        intRC = DGV2EXCEL2(Me.XlsReportCtrl1, Me.dgvData, Get_AppPath() & "\一覧表.XLS", "一覧表", strHeaderLine, strPrintPage, strPrintArray, 4, strCellPageNumber, strFooterArray, 10, intPreview)
        For intI = 6 To 8
            Me.dgvData.Columns(intI).DefaultCellStyle.Format = "#,##0"
        Next
    End Sub
    ''' <summary>
    ''' Builds one SQL statement and hands it to Set_Data. The statement joins billing rows to the
    ''' patient number and patient info tables and drops rows whose denpjtikbn is '3'. It then keeps
    ''' rows whose date falls in the chosen range: the billing end date for inpatients (nyugaikbn
    ''' '1') and the treatment date otherwise.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim intRC As Integer
        ' Slashes are removed so the range bounds are plain digit strings. BETWEEN compares them
        ' with the stored dates as text.
        Dim strWDayStart As String = Me.txtSDay1.Text.Replace("/", "")
        Dim strWDayEnd As String = Me.txtSDay2.Text.Replace("/", "")
        If Me.cmbGroup.Text.Length = 0 Then
            MessageBox.Show("発行グループを指定して下さい。", "開始エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim strSQLcmd = "SELECT tbl_syunou_main.*,ptnum,name,kananame,sex,birthday FROM tbl_syunou_main INNER JOIN tbl_ptnum ON tbl_syunou_main.ptid=tbl_ptnum.ptid INNER JOIN tbl_ptinf ON tbl_ptnum.ptid=tbl_ptinf.ptid"
        Dim strSQLWhere As String
        strSQLWhere = " Where denpjtikbn<>'3' AND case when nyugaikbn='1' then skyedymd else sryymd end Between '" & strWDayStart & "' And '" & strWDayEnd & "'"
        ' Unpaid only: the billed amount minus the total paid must be at least 1.
        If chkMisyu.Checked Then
            strSQLWhere &= "  AND skymoney-nyukin_total>=1"
        End If
        ' The group code is the text before the first "-". Integer.Parse throws if that part is
        ' not a number, and nothing in this handler catches it.
        Dim strArray As String() = Me.cmbGroup.Text.Split("-")
        Dim strGCode As String = strArray(0)
        Dim intGCode As Integer = Integer.Parse(strGCode)
        Dim strKanjyaCode As String = ""
        Dim intI As Integer
        ' Joins the group's patient numbers into a quoted list for IN(...), doubling any single
        ' quote. For example, codes 00012 and O'1 give '00012','O''1'. The arrays are read from
        ' index 1.
        For intI = 1 To intReportGrouppatientCodeCount(intGCode)
            If intI = 1 Then
                strKanjyaCode = "'" & strReportGrouppatientCode(intGCode, intI).Replace("'", "''") & "'"
            Else
                strKanjyaCode = strKanjyaCode & ",'" & strReportGrouppatientCode(intGCode, intI).Replace("'", "''") & "'"
            End If
        Next
        ' A group with no patients gives IN(NULL), which matches no row.
        If strKanjyaCode.Length = 0 Then strKanjyaCode = "NULL"
        strKanjyaCode = " AND ptnum IN(" & strKanjyaCode & ")"
        ' Off while loading: Set_Data lets clicks through (DoEvents), and a second search would
        ' close the reader that the first is reading.
        Me.cmdSearch.Enabled = False
        intRC = Set_Data(strSQLcmd & strSQLWhere & strKanjyaCode)
        Me.cmdSearch.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets up the application: it fixes license-related globals, shows the pass dialog, sets the
    ''' default date range and reads the command line. It then loads the report groups from the
    ''' local database and opens the shared ORCA (PostgreSQL) connection. Everything runs inside one
    ''' Try, so the first exception skips every later step. A message containing "接続の確立に失敗" is
    ''' treated as an ORCA connection failure and clears NpgsqlConnOpen.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim intRC As Integer
        Dim intI As Integer
        Dim strWork As String
        Try
            intFreeDay = 28

            strProductID1 = "6U6"
            strProductID2 = "BV"

            intPassHoushiki = 1
            strMemberHP = "http://www.vendor.example/pass/member_orca_group_report.htm"

            Dim frmKaniPass1 As frmKaniPass
            frmKaniPass1 = New frmKaniPass()
            frmKaniPass1.ShowInTaskbar = False
            frmKaniPass1.ShowDialog(Me)
            frmKaniPass1.Dispose()

            '日付設定
            Me.txtSDay1.Value = Date.Parse(Date.Today.ToString("yyyy/MM/01"))
            Me.txtSDay2.Value = Date.Parse(Get_GetumatuDay(Date.Today.ToString("yyyy/MM/dd")))

            strWork = Get_CommandLine()
            ' When the command line contains the marker, it sets intUserComplet and intDedbugMode
            ' to 1. The marker is then removed, and the remaining text is kept as
            ' strStartUpCommand.
            If (strWork.Length > 0) AndAlso (strWork.IndexOf("Debug55") >= 0) Then
                intUserComplet = 1
                intDedbugMode = 1
                strWork = strWork.Replace("Debug55", "").Trim
            End If
            strStartUpCommand = strWork

            ' End stops the process at once, so the form's closing events do not run.
            If intUserComplet = -1 Then
                End
            End If
            If intUserComplet = 0 Then
                Text = Text & " - 試用中"
            End If

            intRC = Get_Sys()
            intRC = Get_Sys_DBType()
            ' intDBType 1 selects the SQL database path; any other value uses the Compact
            ' database. Either branch fills the report group arrays that the combo below is built
            ' from. The setup dialog here is the form's default instance.
            If intDBType = 1 Then
                intRC = Get_SysADO()
                If strDBFilename.Length = 0 Then
                    MessageBox.Show("データベースの設定を行って下さい。", "データベース", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                    frmOptionDB3.ShowDialog(Me)
                End If
                strConnectionString = Create_Connection()
                intRC = DB_Open_SQL()
                intRC = Set_Report_Group_Data()
            Else
                intRC = Get_Sys_Compact()
                If strDBFileNameCE.Length = 0 Then
                    MessageBox.Show("データベースの設定を行って下さい。", "Compactデータベース", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                    frmOptionDB3.ShowDialog(Me)
                End If
                strConnectionStringCE = Create_Connection_Compact()
                intRC = DB_Open_Compact()
                intRC = Set_Report_Group_Data_Compact()
            End If
            intRC = Set_Grid()
            Me.cmbGroup.Items.Clear()
            ' Each item is "code-name", the shape that cmdSearch_Click and cmdPrint_Click split on
            ' "-".
            For intI = 1 To intReportGroupCount
                Me.cmbGroup.Items.Add(strReportGroupCode(intI) & "-" & strReportGroupName(intI))
            Next
            intRC = Get_Sys_ORCA2()
            ' The manual menu is enabled only when manual.pdf exists in the application folder.
            Me.mnuHelpManual.Enabled = System.IO.File.Exists(Get_AppPath & "\manual.pdf")
            If strORCAIPAddress.Length = 0 Then
                MessageBox.Show("ORCAの接続設定を行って下さい。", "初回起動", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                frmORCASetting2_2.ShowDialog(Me)
            End If
            ' The connection is opened once here and stays open for the form's lifetime.
            ' Set_Data's queries run on it. NpgsqlCmd is created empty.
            strNpgsqlConnection = Create_Connection_Npgsql2()
            NpgsqlConn = New NpgsqlConnection(strNpgsqlConnection)
            NpgsqlCmd = New NpgsqlCommand()
            NpgsqlConn.Open()
        Catch ex As Exception
            ' The failure kind is recognised only from the exception's message text.
            If ex.Message.IndexOf("接続の確立に失敗") >= 0 Then
                MessageBox.Show("ORCAに接続できません。", "ORCA接続エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                NpgsqlConnOpen = False
            Else
                MessageBox.Show(ex.Message, "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    Private Sub mnuFileEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileEnd.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each dialog handler below creates a new form instance, shows it modally without a taskbar
    ''' entry, and disposes it after it closes.
    ''' </summary>
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim frmAbout2 As New frmAbout2
        frmAbout2.ShowInTaskbar = False
        frmAbout2.ShowDialog(Me)
        frmAbout2.Dispose()
    End Sub
    Private Sub mnuHelpManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpManual.Click
        ' Opening the PDF by path relies on the system's file association. A Win32Exception sends
        ' it to the fallback, which quotes the path so spaces survive.
        Try
            Process.Start(Get_AppPath() & "\manual.pdf")
        Catch ex As System.ComponentModel.Win32Exception
            ' Mono opens no document by itself: the desktop's opener (xdg-open) does.
            Process.Start("xdg-open", """" & System.IO.Path.Combine(Get_AppPath(), "manual.pdf") & """")
        End Try
    End Sub
    Private Sub mnuToolDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolDB.Click
        Dim frmOptionDB3 As New frmOptionDB3
        frmOptionDB3.ShowInTaskbar = False
        frmOptionDB3.ShowDialog(Me)
        frmOptionDB3.Dispose()
    End Sub

    Private Sub mnuToolGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolGroup.Click
        Dim frmMasterGroup As New frmMasterGroup
        frmMasterGroup.ShowInTaskbar = False
        frmMasterGroup.ShowDialog(Me)
        frmMasterGroup.Dispose()
    End Sub
    Private Sub mnuToolOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolOption.Click
        Dim frmOption As New frmOption
        frmOption.ShowInTaskbar = False
        frmOption.ShowDialog(Me)
        frmOption.Dispose()
    End Sub

    Private Sub mnuToolORCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolORCA.Click
        Dim frmORCASetting2_2 As New frmORCASetting2_2
        frmORCASetting2_2.ShowInTaskbar = False
        frmORCASetting2_2.ShowDialog(Me)
        frmORCASetting2_2.Dispose()
    End Sub


    ''' <summary>
    ''' Search totals: index 1 is the row count, 2 the billed sum, 3 the paid sum and 4 the unpaid
    ''' sum. Index 0 and indexes 5–10 are not used. Set_Data resets and fills them, and
    ''' cmdPrint_Click reads them.
    ''' </summary>
    Private intWGT(10) As Integer
    ''' <summary>
    ''' Clears the grid and the totals, runs the query through Execute_QueryNpgSQL, and adds one
    ''' grid row per record. It returns 0 when the rows load. If an exception occurs, it returns
    ''' whatever intRC held: 0 before the query, or the query call's result after it.
    ''' </summary>
    Private Function Set_Data(ByVal strWWSQL As String) As Integer
        Dim intRC As Integer = 0
        Dim intCount As Integer
        Dim intK As Integer
        Dim intGaku As Integer
        Dim intNyukin As Integer
        Dim intMisyu As Integer
        Dim strWork As String
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            '
            With Me.dgvData
                .Visible = False
                If .Rows.Count > 0 Then
                    ' The row count is read once when the loop starts, so removing row 0 that many
                    ' times empties the grid. The grid is hidden meanwhile so it is not redrawn
                    ' for every removal.
                    For intK = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next
                End If
                .Visible = True
            End With
            '
            For intK = 1 To 10
                intWGT(intK) = 0
            Next
            ' The loop leaves intK at 11; the count of rows starts from 0.
            intK = 0
            intRC = Execute_QueryNpgSQL(strWWSQL, 1)
            ' With no reader or no rows, the grid stays empty and the caption shows 0件.
            If Not (NpgsqlDataRdr Is Nothing OrElse NpgsqlDataRdr.HasRows = False) Then
                '
                intCount = -1
                intK = 0
                With Me.dgvData
                    .Visible = False
                    While NpgsqlDataRdr.Read()
                        intCount = intCount + 1
                        .Rows.Add()
                        .Rows(intCount).Cells(0).Value = NpgsqlDataRdr.Item("ptnum").ToString.Trim
                        .Rows(intCount).Cells(1).Value = NpgsqlDataRdr.Item("name").ToString.Trim
                        .Rows(intCount).Cells(2).Value = NpgsqlDataRdr.Item("kananame").ToString.Trim
                        strWork = "男"
                        ' Only "2" maps to 女; any other value, including an empty one, shows 男.
                        If NpgsqlDataRdr.Item("sex").ToString = "2" Then
                            strWork = "女"
                        End If
                        .Rows(intCount).Cells(3).Value = strWork
                        ' Inpatient rows show the billing end date as the occurrence date and fill
                        ' start/end columns 9 and 10. Outpatient rows show the treatment date,
                        ' blank column 9 and leave column 10 unset.
                        If NpgsqlDataRdr.Item("nyugaikbn").ToString = "1" Then
                            .Rows(intCount).Cells(5).Value = "入院"
                            .Rows(intCount).Cells(4).Value = Convert_ORCADate_Wareki2(NpgsqlDataRdr.Item("skyedymd").ToString.Trim)
                            .Rows(intCount).Cells(9).Value = Convert_ORCADate_Wareki2(NpgsqlDataRdr.Item("skystymd").ToString.Trim)
                            .Rows(intCount).Cells(10).Value = Convert_ORCADate_Wareki2(NpgsqlDataRdr.Item("skyedymd").ToString.Trim)
                        Else
                            .Rows(intCount).Cells(5).Value = "外来"
                            .Rows(intCount).Cells(4).Value = Convert_ORCADate_Wareki2(NpgsqlDataRdr.Item("sryymd").ToString.Trim)
                            .Rows(intCount).Cells(9).Value = ""
                        End If
                        intWGT(1) += 1
                        ' The reader value is converted to Integer implicitly. A value that cannot
                        ' convert, such as a database null, throws and ends the load in the Catch.
                        intGaku = NpgsqlDataRdr.Item("skymoney")
                        .Rows(intCount).Cells(6).Value = intGaku
                        intWGT(2) += intGaku
                        intNyukin = NpgsqlDataRdr.Item("nyukin_total")
                        .Rows(intCount).Cells(7).Value = intNyukin
                        intWGT(3) += intNyukin
                        ' Unpaid is billed minus paid; for example, 5000 billed and 3000 paid
                        ' gives 2000. An overpayment gives a negative value, and it still adds
                        ' into intWGT(4).
                        intMisyu = intGaku - intNyukin
                        .Rows(intCount).Cells(8).Value = intMisyu
                        intWGT(4) += intMisyu
                        intK += 1
                        ' Lets the window repaint and respond while rows load. That is why
                        ' cmdSearch_Click disables its button during the call.
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    .Visible = True
                End With
                NpgsqlDataRdr.Close()
            End If
            Me.GroupBox2.Text = "検索結果  " & intK.ToString & "件"
            intRC = 0
        Catch ex As Exception
            ' The error may occur while the grid is hidden, so it is made visible again before the
            ' message.
            Me.dgvData.Visible = True
            Cursor.Current = System.Windows.Forms.Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
        Finally
            ' An open reader keeps NpgsqlConn busy, and the patient name lookups would then fail.
            If NpgsqlDataRdr IsNot Nothing Then NpgsqlDataRdr.Close()
        End Try
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Return intRC
    End Function
    ''' <summary>
    ''' Defines the 11 columns in a fixed order. Set_Data, the CSV export and the print code all
    ''' address cells by these indexes. It is called once from frmMain_Load; a second call would add
    ''' another 11 columns. It returns 0 on success and -1 after showing an error.
    ''' </summary>
    Private Function Set_Grid() As Integer
        Dim intRC As Integer = 0
        Dim intI As Integer
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
            With Me.dgvData
                .Visible = False
                '
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns.Add("column1", "患者番号")
                .Columns(0).HeaderText = "患者番号"
                .Columns(0).Width = 80
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns.Add("column2", "氏名")
                .Columns(1).HeaderText = "氏名"
                .Columns(1).Width = 130
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns.Add("column3", "フリガナ")
                .Columns(2).HeaderText = "フリガナ"
                .Columns(2).Width = 130
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Columns.Add("column4", "性別")
                .Columns(3).HeaderText = "性"
                .Columns(3).Width = 30
                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns.Add("column5", "発生日")
                .Columns(4).HeaderText = "発生日"
                .Columns(4).Width = 90
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns.Add("column6", "区分")
                .Columns(5).HeaderText = "区分"
                .Columns(5).Width = 50
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns.Add("column7", "請求金額")
                .Columns(6).HeaderText = "請求金額"
                .Columns(6).Width = 85
                .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Columns.Add("column8", "入金額")
                .Columns(7).HeaderText = "入金額"
                .Columns(7).Width = 85
                .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns.Add("column9", "未収金")
                .Columns(8).HeaderText = "未収金"
                .Columns(8).Width = 85
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Columns.Add("column10", "開始日")
                .Columns(9).HeaderText = "開始日"
                .Columns(9).Width = 90
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                .Columns.Add("column11", "終了日")
                .Columns(10).HeaderText = "終了日"
                .Columns(10).Width = 90
                .Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                ' Freezing column 1 also keeps column 0 fixed, so the patient number and name stay
                ' in view when scrolling sideways.
                .Columns(1).Frozen = True
                .Columns(1).DividerWidth = 1
                '
                For intI = 6 To 8
                    Me.dgvData.Columns(intI).DefaultCellStyle.Format = "#,##0"
                Next
                '
            End With
            ' Sorting is off, so rows stay in the order the reader returned them.
            For Each oc As DataGridViewColumn In dgvData.Columns
                oc.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Me.dgvData.Visible = True
            intRC = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            intRC = -1
        End Try
        Return intRC
    End Function
End Class
