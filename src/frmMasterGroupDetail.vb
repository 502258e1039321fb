''' <summary>
''' A Windows Forms screen for maintaining which patients belong to the current report group, read
''' from the shared strNowReportGroupCode and strNowReportGroupName. On load, Set_Grid builds three
''' grid columns, and Set_Data or Set_Data_Compact (chosen by intDBType) fills them from the グループ患者
''' table, looking up each name through ORCA_Get_PatientData. Add, Save and Delete first write to
''' the database through Execute_Query or Execute_Query_Compact, and change the grid only when the
''' result is not negative. The intWEdit flag switches the input boxes between add mode and edit
''' mode; Check_Data reads it, and cmdEdit and cmdCancel set it.
''' </summary>
Public Class frmMasterGroupDetail
    ''' <summary>
    ''' Mode flag: 0 means the boxes hold a new entry and Check_Data controls cmdAdd; 1 means
    ''' cmdEdit loaded a grid row and Check_Data leaves the buttons alone.
    ''' </summary>
    Dim intWEdit As Integer = 0
    ' The grid row that cmdEdit copied into the boxes; cmdSave writes back into it.
    Dim intWEditRow As Integer = 0
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Dim intResult As Integer
        Dim strWSQLA, strWSQLB As String
        Dim ii As Integer

        strWSQLA = ""
        strWSQLB = ""
        ' The database gets "1" when the order box is empty, but the new grid row below gets the
        ' box text as typed.
        Dim strWOrderNum As String = "1"
        If txtOrderNum.Text.Length > 0 Then
            strWOrderNum = txtOrderNum.Text
        End If

        ' Placeholders are numbered in argument order: @p0 is the group code, @p1 the patient code
        ' and @p2 the order.
        strWSQLA = "INSERT INTO グループ患者(No,患者番号,順番)"
        strWSQLB = " Values (@p0,@p1,@p2)"

        ' intDBType = 1 selects Execute_Query; any other value selects the Compact variant, and
        ' every database call in this form branches the same way.
        If intDBType = 1 Then
            intResult = Execute_Query(strWSQLA & strWSQLB, 0, strNowReportGroupCode, txtCode.Text, strWOrderNum)
        Else
            intResult = Execute_Query_Compact(strWSQLA & strWSQLB, 0, strNowReportGroupCode, txtCode.Text, strWOrderNum)
        End If
        If intResult < 0 Then Exit Sub

        With dgvData
            ' Before Add the row count is also the index the new row will take, e.g. 4 existing
            ' rows means the new row is Rows(4).
            ii = .Rows.Count
            .Rows.Add()
            .Rows(ii).Cells(0).Value = txtCode.Text
            .Rows(ii).Cells(1).Value = lbName.Text
            .Rows(ii).Cells(2).Value = txtOrderNum.Text
        End With

        ' PerformClick does nothing on a disabled button, so cmdCancel is enabled first to make
        ' the reset below actually run.
        cmdCancel.Enabled = True
        cmdCancel.PerformClick()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        ' Clearing the box fires txtCode_TextChanged, which runs Check_Data; cmdAdd is disabled
        ' again explicitly at the end, whatever that call decided.
        txtCode.Text = ""
        txtCode.Enabled = True

        lbName.Text = ""

        txtOrderNum.Text = ""

        ' Returns the form to add mode so Check_Data again enables cmdAdd once both boxes hold
        ' text.
        intWEdit = 0
        cmdAdd.Enabled = False

        cmdCancel.Enabled = False
        cmdSave.Enabled = False

    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        If dgvData.Rows.Count <= 0 Then
            Exit Sub
        End If

        ' Set before filling the boxes, because each Text assignment below fires TextChanged, and
        ' Check_Data must then exit without enabling cmdAdd.
        intWEdit = 1

        With dgvData
            ' With FullRowSelect, the Y of the current cell is the selected row's index.
            Dim ii As Integer = dgvData.CurrentCellAddress.Y
            intWEditRow = ii
            txtCode.Text = .Rows(ii).Cells(0).Value.ToString
            ' The patient code is the key used by the UPDATE in cmdSave, so it is locked while
            ' editing and only the order can change.
            txtCode.Enabled = False

            lbName.Text = .Rows(ii).Cells(1).Value.ToString

            txtOrderNum.Text = .Rows(ii).Cells(2).Value.ToString

        End With


        cmdAdd.Enabled = False
        cmdCancel.Enabled = True
        cmdSave.Enabled = True
    End Sub

    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Dim intResult As Integer
        Dim strWSQL As String
        Dim strWCode, strWName As String
        Dim ii As Integer

        If dgvData.Rows.Count <= 0 Then
            Exit Sub
        End If

        ' Deletion acts on the row holding the current cell; the code and name are read from the
        ' grid, not from the input boxes.
        Dim CellPos As Point
        CellPos = dgvData.CurrentCellAddress
        ii = CellPos.Y

        strWCode = dgvData.Rows(ii).Cells(0).Value.ToString
        strWName = dgvData.Rows(ii).Cells(1).Value.ToString

        If MessageBox.Show("患者番号:" & strWCode & " " & strWName & " を削除しますか？", "削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Matches on group and patient code only, so every row with that pair is deleted.
            strWSQL = "DELETE FROM グループ患者 WHERE No=@p0 AND 患者番号=@p1"

            If intDBType = 1 Then
                intResult = Execute_Query(strWSQL, 0, strNowReportGroupCode, strWCode)
            Else
                intResult = Execute_Query_Compact(strWSQL, 0, strNowReportGroupCode, strWCode)
            End If
            If intResult < 0 Then Exit Sub

            ' The grid row is removed only after the database call returned a non-negative result.
            dgvData.Rows.RemoveAt(ii)

        End If
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim intResult, ii As Integer
        Dim strWSQLA As String
        Dim strWCode, strWOrderNum As String
        Dim strSQLB As String

        ' Uses the row saved by cmdEdit rather than the current cell, so moving the selection
        ' before saving still updates the row that was loaded.
        ii = intWEditRow

        strWCode = txtCode.Text

        If txtOrderNum.Text.Length > 0 Then
            strWOrderNum = txtOrderNum.Text
        Else
            strWOrderNum = "1"
        End If

        ' @p0 is the new order, @p1 the group code and @p2 the patient code, matching the argument
        ' order below.
        strSQLB = " WHERE No=@p1 AND 患者番号=@p2"
        strWSQLA = "UPDATE グループ患者 SET 順番=@p0"

        If intDBType = 1 Then
            intResult = Execute_Query(strWSQLA & strSQLB, 0, strWOrderNum, strNowReportGroupCode, strWCode)
        Else
            intResult = Execute_Query_Compact(strWSQLA & strSQLB, 0, strWOrderNum, strNowReportGroupCode, strWCode)
        End If
        If intResult < 0 Then Exit Sub

        With dgvData
            .Rows(ii).Cells(0).Value = txtCode.Text
            .Rows(ii).Cells(1).Value = lbName.Text
            .Rows(ii).Cells(2).Value = txtOrderNum.Text
        End With

        ' Cancel clears the boxes and sets intWEdit back to 0; cmdCancel is already enabled in
        ' edit mode, so PerformClick takes effect.
        cmdCancel.PerformClick()

    End Sub

    Private Sub cmdSearchName_Click(sender As Object, e As EventArgs) Handles cmdSearchName.Click
        Dim frmFindPatient As New frmPatientSearchORCA

        ' Cleared before the dialog opens, so a value left from an earlier search is not copied
        ' when the dialog closes without a choice.
        strNowORCAkanjyaCode = ""

        frmFindPatient.ShowInTaskbar = False
        frmFindPatient.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after it returns.
        frmFindPatient.Dispose()

        If strNowORCAkanjyaCode.Length > 0 Then
            txtCode.Text = strNowORCAkanjyaCode
        End If


    End Sub

    Private Sub frmMasterGroupDetail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmMasterGroupDetail_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim intResult As Integer = 0
        Dim strWSQL, strWWhere As String
        strWWhere = ""

        Me.Icon = My.Forms.frmMain.Icon

        ' The group number and name come from shared values set before this form opens;
        ' strNowReportGroupCode also keys every query here.
        lbNumber.Text = strNowReportGroupCode
        lbReportName.Text = strNowReportGroupName
        lbName.Text = ""

        ' Set_Grid must run before loading, since the loaders write into cells 0 to 2 of each row.
        intResult = Set_Grid()
        strWSQL = "SELECT * FROM グループ患者"
        strWWhere = " WHERE No='" & strNowReportGroupCode & "'"
        If intDBType = 1 Then
            intResult = Set_Data(strWSQL & strWWhere)
        Else
            intResult = Set_Data_Compact(strWSQL & strWWhere)
        End If


    End Sub


    Private Sub txtCode_LostFocus(sender As Object, e As EventArgs) Handles txtCode.LostFocus
        Dim strCode As String
        Dim intResult As Integer

        If txtCode.Text.Length > 0 Then
            ' The typed code is replaced by the value Create_OrcaKanjyaCode returns before the
            ' lookup, and that assignment fires TextChanged again.
            strCode = Create_OrcaKanjyaCode(txtCode.Text)
            txtCode.Text = strCode

            intResult = ORCA_Get_PatientData(txtCode.Text)

            ' A result of 0 means the lookup found the patient and filled strORCAPatientName; any
            ' other value clears the name and shows a "patient not registered" warning.
            If intResult = 0 Then
                lbName.Text = strORCAPatientName
            Else
                lbName.Text = ""
                MessageBox.Show("患者未登録です。", "患者チェック", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else

        End If
    End Sub

    Private Sub txtCode_TextChanged(sender As Object, e As EventArgs) Handles txtCode.TextChanged
        Dim intResult As Integer

        ' Both boxes' TextChanged handlers call Check_Data, so cmdAdd follows every keystroke
        ' while in add mode.
        intResult = Check_Data()

    End Sub

    Private Sub txtOrderNum_TextChanged(sender As Object, e As EventArgs) Handles txtOrderNum.TextChanged
        Dim intResult As Integer

        intResult = Check_Data()

    End Sub
    Private Function Check_Data() As Integer
        Dim intResult As Integer = 0
        Dim intWCheck As Integer

        ' In edit mode the buttons set by cmdEdit are kept; the function always returns 0.
        If intWEdit = 1 Then
            Exit Function
        End If

        ' cmdAdd is enabled only when both the patient code and the order are non-empty.
        If txtCode.Text.Length > 0 AndAlso txtOrderNum.Text.Length > 0 Then
            intWCheck = 1
        Else
            intWCheck = 0

        End If

        If intWCheck = 1 Then
            cmdAdd.Enabled = True
        Else
            cmdAdd.Enabled = False
        End If

        Return intResult
    End Function

    Private Function Set_Data(ByVal strWSQL As String) As Integer
        Dim intResult As Integer = -1
        Dim ii As Integer
        Dim intRow As Integer
        intRow = 0
        Dim strWWCode As String
        strWWCode = ""

        Try
            With dgvData
                .Visible = False

                If .Rows.Count > 0 Then
                    ' The For limit is read once, so with 3 rows the loop runs 3 times and each
                    ' pass removes index 0, leaving the grid empty.
                    For ii = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next
                End If

                .Visible = True
            End With

            ' Called with 1 as the second argument; afterwards the rows are read from the shared
            ' sqlDataRdr.
            intResult = Execute_Query(strWSQL, 1)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            If Not (sqlDataRdr Is Nothing OrElse sqlDataRdr.HasRows = False) Then
                ' Starts at -1 and is incremented before use, so the first row read goes to index
                ' 0, matching the grid that was just emptied.
                intRow = -1

                With dgvData
                    .Visible = False

                    Do While sqlDataRdr.Read()
                        intRow += 1

                        .Rows.Add()

                        .Rows(intRow).Cells(0).Value = sqlDataRdr("患者番号").ToString.Trim()
                        strWWCode = sqlDataRdr("患者番号").ToString.Trim()

                        ' One patient lookup per row; a failed lookup leaves the name cell blank
                        ' and does not stop the load.
                        intResult = ORCA_Get_PatientData(strWWCode)

                        If intResult = 0 Then
                            .Rows(intRow).Cells(1).Value = strORCAPatientName
                        Else
                            .Rows(intRow).Cells(1).Value = ""
                        End If

                        .Rows(intRow).Cells(2).Value = sqlDataRdr("順番").ToString.Trim()

                        ' Lets the window process pending messages between rows while the per-row
                        ' lookups run.
                        Application.DoEvents()
                    Loop

                    .Visible = True

                End With

                sqlDataRdr.Close()
                dgvData.Focus()
            End If

            ' Reached only if nothing threw, so lookup results reused in intResult do not affect
            ' the return value; an exception leaves it at -1.
            intResult = 0
        Catch ex As Exception
            dgvData.Visible = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on both the normal and the error path, so the reader is closed even when
            ' filling the grid throws.
            If sqlDataRdr IsNot Nothing Then sqlDataRdr.Close()
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Return intResult
    End Function

    ''' <summary>
    ''' Same steps as Set_Data, but it reads through Execute_Query_Compact and the shared
    ''' SqlCeResultSet, and has no DoEvents call in its loop.
    ''' </summary>
    Private Function Set_Data_Compact(ByVal strWSQL As String) As Integer
        Dim intResult As Integer = -1
        Dim ii As Integer
        Dim intRow As Integer
        intRow = 0
        Dim strWWCode As String
        strWWCode = ""

        Try

            With dgvData
                .Visible = False

                If .Rows.Count > 0 Then
                    For ii = 1 To .Rows.Count
                        .Rows.RemoveAt(0)
                    Next
                End If

                .Visible = True
            End With

            intResult = Execute_Query_Compact(strWSQL, 1)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' An empty result or a Nothing result set leaves the grid empty and still returns 0.
            If Not (SqlCeResultSet Is Nothing OrElse SqlCeResultSet.HasRows = False) Then
                intRow = -1

                With dgvData
                    .Visible = False

                    Do While SqlCeResultSet.Read()
                        intRow += 1

                        .Rows.Add()

                        .Rows(intRow).Cells(0).Value = SqlCeResultSet("患者番号").ToString.Trim()
                        strWWCode = SqlCeResultSet("患者番号").ToString.Trim()

                        intResult = ORCA_Get_PatientData(strWWCode)

                        If intResult = 0 Then
                            .Rows(intRow).Cells(1).Value = strORCAPatientName
                        Else
                            .Rows(intRow).Cells(1).Value = ""
                        End If

                        .Rows(intRow).Cells(2).Value = SqlCeResultSet("順番").ToString.Trim()
                    Loop

                    .Visible = True

                End With

                SqlCeResultSet.Close()
                dgvData.Focus()
            End If

            intResult = 0
        Catch ex As Exception
            dgvData.Visible = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Closes the result set on every path, including when an exception stopped the loop.
            If SqlCeResultSet IsNot Nothing Then SqlCeResultSet.Close()
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Return intResult
    End Function

    Private Function Set_Grid() As Integer
        Dim intResult As Integer = 0

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            With dgvData

                .Visible = False

                ' The template height applies to rows added after this point, which covers every
                ' row this form adds.
                .RowTemplate.Height = 30

                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                'カラム０
                .Columns.Add("column1", "患者番号")
                .Columns(0).HeaderText = "患者番号"
                .Columns(0).Width = 100
                .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                'カラム1
                .Columns.Add("column2", "患者名")
                .Columns(1).HeaderText = "患者名"
                .Columns(1).Width = 200
                .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                'カラム2
                .Columns.Add("column3", "表示順")
                .Columns(2).HeaderText = "表示順"
                .Columns(2).Width = 90
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            Dim c As DataGridViewColumn
            ' With sorting turned off, the rows stay in the order they were loaded or added.
            For Each c In dgvData.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Clicking any cell selects the whole row, the row that Edit and Delete then act on.
            dgvData.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgvData.Visible = True
            Return 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' On failure the grid is not made visible again, and the caller in Load ignores the
            ' return value.
            Return -1
        End Try


    End Function
End Class
