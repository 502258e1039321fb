<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class GroupTests
    <Test>
    Public Sub GroupsAreAddedEditedSearchedAndDeleted_Compact()
        OpenNewGroupDatabase()
        Using f As New frmMasterGroup
            CallPrivate(f, "frmMasterGroup_Load", f, EventArgs.Empty)
            f.txtCode.Text = "3" : f.txtName.Text = "北病棟"
            Click(f, "cmdAdd_Click")
            f.txtCode.Text = "4" : f.txtName.Text = "南病棟"
            Click(f, "cmdAdd_Click")
            f.txtSName.Text = "北"
            Click(f, "cmdSearch_Click")
            Assert.AreEqual(1, f.dgvData.Rows.Count)
            Assert.AreEqual("3", f.dgvData.Rows(0).Cells(0).Value)
            f.txtSName.Text = ""
            Click(f, "cmdSearch_Click")
            Assert.AreEqual(2, f.dgvData.Rows.Count)
            f.dgvData.CurrentCell = f.dgvData.Rows(1).Cells(0)
            Click(f, "cmdEdit_Click")
            f.txtName.Text = "東病棟"
            Click(f, "cmdSave_Click")
            f.dgvData.CurrentCell = f.dgvData.Rows(0).Cells(0)
            Answering(Sub() Click(f, "cmdDelete_Click"), DialogResult.Yes)
            StringAssert.Contains("北病棟", Answered(0))
        End Using
        Set_Report_Group_Data_Compact()
        Assert.AreEqual(1, intReportGroupCount)
        Assert.AreEqual("4", strReportGroupCode(1))
        Assert.AreEqual("東病棟", strReportGroupName(1))
    End Sub
End Class
