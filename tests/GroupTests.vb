''' <summary>
''' Runs one group-maintenance scenario against both database kinds. Each test first opens a fresh
''' database, then MaintainGroups drives frmMasterGroup through its private handlers and checks the
''' grid after each search. It then calls the loader it was given and checks the shared report-group
''' values that the loader fills. The delegate returns the loader's result, and -1 is expected once
''' a group number out of range is stored. A third test checks that a failing SQL Server statement
''' returns -1 and that Answered(0) names the table.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class GroupTests
    ''' <summary>Adds, searches, edits and deletes groups through frmMasterGroup, then reloads them.</summary>
    Private Sub MaintainGroups(ByVal reload As Func(Of Integer))
        Using f As New frmMasterGroup
            CallPrivate(f, "frmMasterGroup_Load", f, EventArgs.Empty)
            f.txtCode.Text = "3" : f.txtName.Text = "北病棟"
            Click(f, "cmdAdd_Click")
            f.txtSName.Text = "無い"
            Click(f, "cmdSearch_Click")
            Assert.AreEqual(0, f.dgvData.Rows.Count)
            ' Even when a search finds nothing, the reader for the current database kind must be
            ' left closed.
            Assert.IsTrue(If(intDBType = 1, sqlDataRdr.IsClosed, SqlCeResultSet.IsClosed))
            f.txtCode.Text = "4" : f.txtName.Text = "南病棟"
            Click(f, "cmdAdd_Click")
            f.txtSName.Text = "北"
            Click(f, "cmdSearch_Click")
            Assert.AreEqual(1, f.dgvData.Rows.Count)
            Assert.AreEqual("3", f.dgvData.Rows(0).Cells(0).Value)
            ' Empty search text lists every group, here both 3 and 4.
            f.txtSName.Text = ""
            Click(f, "cmdSearch_Click")
            Assert.AreEqual(2, f.dgvData.Rows.Count)
            f.txtCode.Text = "9" : f.txtName.Text = "西病棟"
            ' The reload below expects group 4 under its new name, so the 9 typed here must not
            ' end up as the saved code.
            f.dgvData.CurrentCell = f.dgvData.Rows(1).Cells(0)
            Click(f, "cmdEdit_Click")
            Assert.IsFalse(f.cmdAdd.Enabled)
            f.txtName.Text = "東病棟"
            ' The current row moves to group 3 before saving, so the save must still apply to
            ' group 4, the one being edited, and the delete then removes group 3, whose name the
            ' confirmation shows.
            f.dgvData.CurrentCell = f.dgvData.Rows(0).Cells(0)
            Click(f, "cmdSave_Click")
            Answering(Sub() Click(f, "cmdDelete_Click"), DialogResult.Yes)
            StringAssert.Contains("北病棟", Answered(0))
        End Using
        reload()
        ' Only group 4 is left, and it is at index 1 of the arrays.
        Assert.AreEqual(1, intReportGroupCount)
        Assert.AreEqual("4", strReportGroupCode(1))
        Assert.AreEqual("東病棟", strReportGroupName(1))
        ' Group No 101 is past the tables: the load stops and says so.
        Dim strSQL As String = "INSERT INTO グループ患者(No,患者番号,順番) VALUES (101,'00001',1)"
        ' This row is written straight to the table, past the form, so that only the loader sees
        ' the out-of-range number.
        If intDBType = 1 Then Execute_Query(strSQL, 0) Else Execute_Query_Compact(strSQL, 0)
        Answering(Sub() Assert.AreEqual(-1, reload()))
        Assert.AreEqual(1, Answered.Count)
    End Sub

    <Test>
    Public Sub GroupsAreMaintained_Compact()
        OpenNewGroupDatabase()
        MaintainGroups(AddressOf Set_Report_Group_Data_Compact)
    End Sub

    <Test>
    Public Sub GroupsAreMaintained_SQLServer()
        OpenNewSqlServerDatabase()
        MaintainGroups(AddressOf Set_Report_Group_Data)
    End Sub

    <Test>
    Public Sub AFailingStatementIsReported()
        OpenNewSqlServerDatabase()
        Dim intRC As Integer
        ' 無い表 does not exist, so the statement fails and exactly that failure is checked.
        Answering(Sub() intRC = Execute_Query("DELETE FROM 無い表", 0))
        Assert.AreEqual(-1, intRC)
        StringAssert.Contains("無い表", Answered(0))
    End Sub
End Class
