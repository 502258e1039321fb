''' <summary>
''' Searches the ORCA patient tables for a name or kana fragment and lets the user pick one result.
''' Load lays out five grid columns, and each search refills the grid with one row per match.
''' Selecting, by button or by double-click on a data row, stores the first cell (the patient
''' number) in strNowORCAkanjyaCode and closes the form. Cancel sets it to an empty string, and
''' closing the form any other way leaves it as it was.
''' </summary>
Public Class frmPatientSearchORCA

    Private Sub frmPatientSearchORCA_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = frmMain.Icon
        With dgvData
            .Columns.Add("column1", "患者番号")
            .Columns(0).Width = 90
            .Columns.Add("column2", "氏名")
            .Columns(1).Width = 130
            .Columns.Add("column3", "カナ")
            .Columns(2).Width = 130
            .Columns.Add("column4", "性別")
            .Columns(3).Width = 50
            .Columns.Add("column5", "生年月日")
            .Columns(4).Width = 100
        End With
    End Sub

    ''' <summary>Lists the ORCA patients whose name or kana holds the text.</summary>
    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        If txtSName.Text.Trim.Length = 0 Then
            MessageBox.Show("氏名またはカナを入力して下さい。", "患者検索", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Clearing comes after the empty-text check, so a refused search leaves the earlier list
        ' on screen.
        dgvData.Rows.Clear()
        Try
            Using cmd As New NpgsqlCommand("SELECT ptnum,name,kananame,sex,birthday FROM tbl_ptnum INNER JOIN tbl_ptinf ON tbl_ptnum.ptid=tbl_ptinf.ptid WHERE name LIKE @w OR kananame LIKE @w ORDER BY ptnum", NpgsqlConn)
                ' Both LIKE tests use this one @w value, wrapped in % so that a fragment matches
                ' anywhere: 田 finds both 田中 and 山田.
                cmd.Parameters.AddWithValue("w", "%" & txtSName.Text.Trim & "%")
                Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                    Do While rdr.Read()
                        ' Any sex value other than "2", an empty one included, shows as 男.
                        dgvData.Rows.Add(rdr("ptnum").ToString.Trim, rdr("name").ToString.Trim, rdr("kananame").ToString.Trim, _
                            If(rdr("sex").ToString = "2", "女", "男"), Convert_ORCADate_Wareki2(rdr("birthday").ToString.Trim))
                    Loop
                End Using
            End Using
        Catch ex As Exception
            ' Rows added before the failure stay in the grid alongside the message.
            MessageBox.Show(ex.Message, "エラー発生", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub cmdSelect_Click(sender As Object, e As EventArgs) Handles cmdSelect.Click
        If dgvData.CurrentRow Is Nothing Then Exit Sub
        strNowORCAkanjyaCode = dgvData.CurrentRow.Cells(0).Value.ToString
        Me.Close()
    End Sub

    Private Sub dgvData_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvData.CellDoubleClick
        ' RowIndex is -1 on the header row, so double-clicking a header selects nothing.
        If e.RowIndex >= 0 Then cmdSelect.PerformClick()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        strNowORCAkanjyaCode = ""
        Me.Close()
    End Sub
End Class
