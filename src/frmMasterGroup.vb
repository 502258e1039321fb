''' <summary>
''' Maintains the グループ table (number and name) through a two-column grid, two entry boxes and a set
''' of buttons. Search fills the grid through Set_Data or Set_Data_Compact, and the choice is made
''' by intDBType. Add, Save and Delete each run one SQL statement on the same branch and, if it does
''' not fail, copy the change into the grid. The intWEdit flag is set by cmdEdit and cleared by
''' cmdCancel; while it is set, Check_Data leaves Add alone and cmdSave writes into the row kept in
''' intWEditRow. Add and Save both finish by clicking Cancel, which returns the form to add mode.
''' </summary>
Public Class frmMasterGroup

    ''' <summary>
    ''' Edit mode flag: 1 after cmdEdit, 0 after cmdCancel; Check_Data reads it on every keystroke.
    ''' </summary>
    Private intWEdit As Integer = 0
    ''' <summary>The grid row that cmdEdit copied into the boxes; cmdSave writes back into it.</summary>
    Private intWEditRow As Integer = 0
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim wRet As Integer, intRow As Integer

        'グリッドへ新規登録データを追加
        Dim sqlString As String = "INSERT INTO グループ(No,名称)"
        ' Every single quote is doubled so that it stays inside the SQL literal; for example
        ' O'Neil is sent as 'O''Neil'.
        Dim valuesString As String = " Values ('" & txtCode.Text.Trim().Replace("'", "''") & "','" & txtName.Text.Trim().Replace("'", "''") & "')"


        ' intDBType 1 selects Execute_Query and any other value selects the Compact variant; mode
        ' 0 is used for statements, while the loaders pass 1 and then read the result set.
        If intDBType = 1 Then
            wRet = Execute_Query(sqlString & valuesString, 0)
        Else
            wRet = Execute_Query_Compact(sqlString & valuesString, 0)
        End If
        ' A failed insert has shown its error; the grid and the boxes are left as they are.
        If wRet < 0 Then Exit Sub

        With dgvData
            ' The row count taken before Add is used as the index of the new row.
            intRow = .Rows.Count()
            .Rows.Add()
            .Rows(intRow).Cells(0).Value = txtCode.Text
            .Rows(intRow).Cells(1).Value = txtName.Text
        End With

        'ボタン状態変更
        cmdCancel.Enabled = True
        cmdCancel.PerformClick()

    End Sub

    ''' <summary>
    ''' Returns the form to add mode. Clearing the boxes raises TextChanged and so Check_Data, but
    ''' intWEdit may still be 1 at that point, so Add is disabled explicitly below.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '入力項目クリア
        txtCode.Text = ""
        txtCode.Enabled = True
        txtName.Text = ""
        '登録状態
        intWEdit = 0
        'ボタン状態変更
        cmdAdd.Enabled = False
        cmdCancel.Enabled = False
        cmdSave.Enabled = False

    End Sub


    Private Sub cmdDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDetail.Click
        ''検索 検索結果患者表示

        'データが表示されていない場合、エラー表示し終了
        If dgvData.Rows.Count = 0 Then
            ' No rows means nothing has been searched yet, so there is no row to open.
            MessageBox.Show("検索後に実行して下さい。", "開始エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim intRow As Integer
        With dgvData
            ' CurrentCellAddress.Y is the row of the current cell, which is the highlighted row
            ' because the grid uses full-row selection.
            intRow = .CurrentCellAddress.Y
            ' The two shared values are set before ShowDialog so that they hold the chosen group
            ' while the detail form is open.
            strNowReportGroupCode = .Rows(intRow).Cells(0).Value.ToString
            strNowReportGroupName = .Rows(intRow).Cells(1).Value.ToString
        End With


        '明細画面をモーダルで呼び出す
        Dim frmDetail As New frmMasterGroupDetail
        frmDetail.ShowInTaskbar = False
        frmDetail.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmDetail.Dispose()

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If dgvData.Rows.Count <= 0 Then Exit Sub

        ' The flag is set before the boxes are filled, so the TextChanged calls that follow make
        ' Check_Data leave Add untouched.
        intWEdit = 1

        With dgvData
            Dim intRow As Integer = dgvData.CurrentCellAddress.Y
            intWEditRow = intRow
            txtCode.Text = .Rows(intRow).Cells(0).Value.ToString
            ' The number is locked because cmdSave uses it as the WHERE key and changes only the
            ' name.
            txtCode.Enabled = False
            txtName.Text = .Rows(intRow).Cells(1).Value.ToString
        End With

        ' Add stays off while editing, so the edited number is not inserted a second time.
        cmdAdd.Enabled = False
        cmdCancel.Enabled = True
        cmdSave.Enabled = True

    End Sub

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        If dgvData.Rows.Count > 0 Then
            Dim intRecCount As Integer
            Dim CellPos As System.Drawing.Point = dgvData.CurrentCellAddress
            Dim intRow As Integer = CellPos.Y
            Dim strOGNo As String = dgvData.Rows(intRow).Cells(0).Value.ToString
            Dim strOGName As String = dgvData.Rows(intRow).Cells(1).Value.ToString
            ' Nothing changes unless the user answers Yes to the confirmation.
            If MessageBox.Show("番号:" & strOGNo & " " & strOGName & " を削除しますか？", "削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                'グループNo
                Dim sqlBuilder As String
                ' Removes every table row whose No equals the grid's number.
                sqlBuilder = "DELETE FROM グループ " & _
                             "WHERE No='" & strOGNo.Replace("'", "''") & "'"
                If intDBType = 1 Then
                    intRecCount = Execute_Query(sqlBuilder, 0)
                Else
                    intRecCount = Execute_Query_Compact(sqlBuilder, 0)
                End If
                ' The grid row is kept when the delete fails (-1).
                If intRecCount >= 0 Then dgvData.Rows.RemoveAt(intRow)
            End If
        End If

    End Sub

    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
    End Sub

    ''' <summary>
    ''' Updates only 名称 for the row whose No matches the locked code box, then writes the new name
    ''' into the grid row that cmdEdit remembered.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'データ更新
        Dim wRet As Integer, wCd As String, wWhere As String, wSet As String
        Dim intCurRow As Integer

        ' The remembered row is used rather than the current cell, because the selection may have
        ' moved since Edit was clicked.
        intCurRow = intWEditRow

        wCd = txtCode.Text.Trim()
        wWhere = " WHERE No='" & wCd.Replace("'", "''") & "'"

        wSet = "UPDATE グループ SET " & _
               "名称='" & txtName.Text.Trim().Replace("'", "''") & "'"

        If intDBType = 1 Then
            wRet = Execute_Query(wSet & wWhere, 0)
        Else
            wRet = Execute_Query_Compact(wSet & wWhere, 0)
        End If
        ' On failure, edit mode and the boxes stay as they are, so the user can retry or cancel.
        If wRet < 0 Then Exit Sub

        'グリッド更新
        With dgvData
            .Rows(intCurRow).Cells(1).Value = txtName.Text
        End With

        Call cmdCancel.PerformClick()
    End Sub

    ''' <summary>
    ''' The code box takes precedence over the name box. With the code box empty and 山 in the name
    ''' box, the filter is 名称 Like '山%', a prefix match. With both boxes empty, every row is listed.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim wCount As Integer
        Dim strWSQL As String
        Dim wWhere As String = ""

        strWSQL = "SELECT * FROM グループ"

        If txtSCode.Text.Length > 0 Then
            wWhere = " WHERE No='" & txtSCode.Text.Replace("'", "''") & "'"
        ElseIf txtSName.Text.Length > 0 Then
            wWhere = " WHERE 名称 Like '" & txtSName.Text.Trim().Replace("'", "''") & "%'"
        End If

        '一覧表示
        If intDBType = 1 Then
            wCount = Set_Data(strWSQL & wWhere)
        Else
            wCount = Set_Data_Compact(strWSQL & wWhere)
        End If

    End Sub
    Private Sub frmMasterGroup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmMasterGroup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid gets its columns here and stays empty until the first search.
        Me.Icon = frmMain.Icon
        '初期処理
        Dim wRet As Integer = Set_Grid()
    End Sub

    ''' <summary>
    ''' Each change to either box re-evaluates whether Add may be enabled.
    ''' </summary>
    Private Sub txtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        '追加ボタン使用可能状態チェック
        Dim wRet As Integer = Check_Data()
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        '追加ボタン使用可能状態チェック
        Dim wRet As Integer = Check_Data()
    End Sub

    ''' <summary>
    ''' Enables Add only outside edit mode and only when both boxes have text; for example, a code
    ''' with an empty name keeps Add off. The function returns 0 in every case.
    ''' </summary>
    Private Function Check_Data() As Integer
        Dim intRet As Integer

        '(初期値)-1:異常終了,0:正常終了
        intRet = 0

        ' In edit mode the function returns 0 at once and keeps the Add state that cmdEdit set.
        If intWEdit = 1 Then
            Exit Function
        End If
        
        If txtCode.Text.Length > 0 AndAlso txtName.Text.Length > 0 Then
            cmdAdd.Enabled = True
        Else
            cmdAdd.Enabled = False
        End If

        Check_Data = intRet

    End Function

    ''' <summary>
    ''' Empties the grid, runs the query in mode 1 and copies No and 名称, trimmed, from sqlDataRdr
    ''' into cells 0 and 1. It returns -1 only if an exception occurs; otherwise the query's result
    ''' is overwritten with 0.
    ''' </summary>
    Private Function Set_Data(ByVal strWSQL As String) As Integer
        Dim iRowsMax As Integer, iRow As Integer


        Set_Data = -1
        'Query
        Try
            With dgvData
                ' The grid is hidden while rows are removed, so it is not repainted after each
                ' removal.
                .Visible = False
                'grid Clear
                If .Rows.Count > 0 Then
                    iRowsMax = .Rows.Count
                    ' The count is read before the loop and row 0 is removed each time; for
                    ' example, 5 rows give 5 removals of row 0.
                    For iRow = 1 To iRowsMax
                        .Rows.RemoveAt(0)
                    Next
                End If
                .Visible = True
            End With


            Set_Data = Execute_Query(strWSQL, 1)
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            'データが有った時に処理をする
            If Not sqlDataRdr Is Nothing Then
                If sqlDataRdr.HasRows() Then
                    ' The index starts at -1, so the first Add fills row 0, the second row 1, and
                    ' so on.
                    iRowsMax = -1 : iRow = 0
                    With dgvData
                        .Visible = False
                        Do While sqlDataRdr.Read() = True
                            iRowsMax = iRowsMax + 1
                            .Rows.Add()
                            .Rows(iRowsMax).Cells(0).Value = sqlDataRdr("No").ToString.Trim
                            .Rows(iRowsMax).Cells(1).Value = sqlDataRdr("名称").ToString.Trim
                        Loop
                        .Visible = True
                    End With
                    sqlDataRdr.Close()
                    dgvData.Focus()
                End If
            End If
            Set_Data = 0
        Catch ex As Exception
            dgvData.Visible = True
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The reader is closed here on every path, including when an exception occurs partway
            ' through reading.
            If sqlDataRdr IsNot Nothing Then sqlDataRdr.Close()
        End Try

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' Works the same way as Set_Data, but uses Execute_Query_Compact and reads from
    ''' SqlCeResultSet.
    ''' </summary>
    Private Function Set_Data_Compact(ByVal strWSQL As String) As Integer
        Dim iRowsMax As Integer, iRow As Integer


        Set_Data_Compact = -1
        'Query
        Try
            With dgvData
                .Visible = False
                'grid Clear
                If .Rows.Count > 0 Then
                    iRowsMax = .Rows.Count
                    For iRow = 1 To iRowsMax
                        .Rows.RemoveAt(0)
                    Next
                End If
                .Visible = True
            End With


            Set_Data_Compact = Execute_Query_Compact(strWSQL, 1)
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            'データが有った時に処理をする
            If Not IsNothing(SqlCeResultSet) Then
                If SqlCeResultSet.HasRows() Then
                    iRowsMax = -1 : iRow = 0
                    With dgvData
                        .Visible = False
                        Do While SqlCeResultSet.Read() = True
                            iRowsMax = iRowsMax + 1
                            .Rows.Add()
                            .Rows(iRowsMax).Cells(0).Value = SqlCeResultSet("No").ToString.Trim
                            .Rows(iRowsMax).Cells(1).Value = SqlCeResultSet("名称").ToString.Trim
                        Loop
                        .Visible = True
                    End With
                    SqlCeResultSet.Close()
                    dgvData.Focus()
                End If
            End If
            Set_Data_Compact = 0
        Catch ex As Exception
            dgvData.Visible = True
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            If SqlCeResultSet IsNot Nothing Then SqlCeResultSet.Close()
        End Try

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' Builds the two columns once at load: number (width 90) as cell 0 and name (width 400) as
    ''' cell 1, which are the indexes every other method uses. It returns -1 if setup throws.
    ''' </summary>
    Private Function Set_Grid() As Integer
        'gridの設定

        Set_Grid = 0
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor


        Try
            With dgvData
                .Visible = False

                .RowTemplate.Height = 30
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                '番号
                .Columns.Add("column1", "番号")
                .Columns(0).HeaderText = "番号"
                .Columns(0).Width = 90
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                '名称
                .Columns.Add("column2", "名称")
                .Columns(1).HeaderText = "名称"
                .Columns(1).Width = 400
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            End With

            For Each column As DataGridViewColumn In dgvData.Columns
                ' Column header clicks do not sort the rows, so rows stay in the order the loaders
                ' added them.
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' Full-row selection makes the current cell's row the highlighted row that Edit,
            ' Delete and Detail act on.
            dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect

            dgvData.Visible = True

            Set_Grid = 0

        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Set_Grid = -1
        End Try

    End Function
End Class
