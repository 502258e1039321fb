''' <summary>
''' Runs frmMasterGroupDetail, which keeps a group's patients and their order, against a fresh group
''' database and the ORCA connection, with group 3 as the current group. Patient names come from
''' ORCA, and codes are padded when the field is left. A second form instance checks that the adds,
''' edits and deletes reached the database.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class OrcaTests
    <SetUp>
    Public Sub OpenDatabases()
        OpenNewGroupDatabase()
        ConnectOrca()
        strNowReportGroupCode = "3" : strNowReportGroupName = "北病棟"
    End Sub

    <TestCase(False), TestCase(True)>
    Public Sub GroupPatientsAreListedAddedChangedAndDeleted(ByVal onSqlServer As Boolean)
        ' The True case repeats every step on a SQL Server database, so each query must work on
        ' both engines.
        If onSqlServer Then OpenNewSqlServerDatabase()
        ' A1: a code with a letter, which ORCA's patient numbers may have.
        Dim strSQL As String = "INSERT INTO グループ患者(No,患者番号,順番) VALUES (3,'00001',1),(3,'A1',2)"
        If onSqlServer Then Execute_Query(strSQL, 0) Else Execute_Query_Compact(strSQL, 0)
        Using f As New frmMasterGroupDetail
            CallPrivate(f, "frmMasterGroupDetail_Load", f, EventArgs.Empty)
            Assert.AreEqual("山田 太郎", f.dgvData.Rows(0).Cells(1).Value)
            f.txtCode.Text = "12"
            ' ConnectOrca sets the code length to 5, so 12 is padded to 00012 and its name is
            ' looked up.
            CallPrivate(f, "txtCode_LostFocus", f, EventArgs.Empty)
            Assert.AreEqual("00012", f.txtCode.Text)
            Assert.AreEqual("鈴木 一郎", f.lbName.Text)
            f.txtOrderNum.Text = "2"
            Click(f, "cmdAdd_Click")
            ' These 9s must not reach the database: the final check expects 00012 with order 5
            ' after this row is edited.
            f.txtCode.Text = "9" : f.txtOrderNum.Text = "9"
            f.dgvData.CurrentCell = f.dgvData.Rows(2).Cells(0)
            Click(f, "cmdEdit_Click")
            Assert.IsFalse(f.cmdAdd.Enabled)
            f.txtOrderNum.Text = "5"
            Click(f, "cmdSave_Click")
            ' Yes answers both delete confirmations. Row 1 is deleted before row 0, so index 0
            ' still points at a row.
            Answering(Sub()
                          f.dgvData.CurrentCell = f.dgvData.Rows(1).Cells(0)
                          Click(f, "cmdEdit_Click")
                          f.txtOrderNum.Text = "6"
                          Click(f, "cmdSave_Click")
                          Click(f, "cmdDelete_Click")
                          f.dgvData.CurrentCell = f.dgvData.Rows(0).Cells(0)
                          Click(f, "cmdDelete_Click")
                      End Sub, DialogResult.Yes)
            ' Only the two questions: no database error.
            Assert.AreEqual(2, Answered.Count)
        End Using
        ' A new form reloads from the database, so only the edited 00012 row may remain.
        Using f As New frmMasterGroupDetail
            CallPrivate(f, "frmMasterGroupDetail_Load", f, EventArgs.Empty)
            Assert.AreEqual(1, f.dgvData.Rows.Count)
            Assert.AreEqual("00012", f.dgvData.Rows(0).Cells(0).Value)
            Assert.AreEqual("鈴木 一郎", f.dgvData.Rows(0).Cells(1).Value)
            Assert.AreEqual("5", f.dgvData.Rows(0).Cells(2).Value)
        End Using
    End Sub

    <Test>
    Public Sub AnUnknownCodeIsReported()
        Using f As New frmMasterGroupDetail
            f.txtCode.Text = "99999"
            ' An unknown code opens exactly one message box and nothing else.
            Answering(Sub() CallPrivate(f, "txtCode_LostFocus", f, EventArgs.Empty))
            Assert.AreEqual({"患者未登録です。"}, Answered.ToArray)
        End Using
    End Sub

    <Test>
    Public Sub TheNameSearchFillsTheChosenCode()
        Using f As New frmMasterGroupDetail
            ' The callback drives the modal search form itself: it loads the form, searches by
            ' kana and selects. The chosen code comes back padded.
            Answering(Sub() Click(f, "cmdSearchName_Click"), answer:=Sub(s As Form)
                                                                           CallPrivate(s, "frmPatientSearchORCA_Load", s, EventArgs.Empty)
                                                                           CType(s, frmPatientSearchORCA).txtSName.Text = "スズキ"
                                                                           Click(s, "cmdSearch_Click")
                                                                           Click(s, "cmdSelect_Click")
                                                                       End Sub)
            Assert.AreEqual("00012", f.txtCode.Text)
        End Using
    End Sub
End Class
