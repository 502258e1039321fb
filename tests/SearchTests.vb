''' <summary>
''' Starts frmMain as a user would and searches group 3's receipts over a period. The tests check
''' the result count, the private totals array, the grid rows and the CSV export. StartProgram
''' writes the settings to a fresh ini, lets the form connect itself and answers the licence dialog
''' with 試用. Search then picks the only group and a December 2026 period. A last test checks the era
''' and month-end conversions.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class SearchTests
    ''' <summary>
    ''' Starts the program as a user does: settings in the ini (a group database holding group 3
    ''' with four patients, ORCA's stand-in), the main window shown, 試用 chosen in the licence dialog.
    ''' </summary>
    Private Function StartProgram() As frmMain
        IO.File.Delete(Get_SysIniPath())
        OpenNewGroupDatabase()
        Execute_Query_Compact("INSERT INTO グループ(No,名称) VALUES (3,'北病棟')", 0)
        For Each strCode As String In {"00001", "00002", "00012", "00103"}
            Execute_Query_Compact("INSERT INTO グループ患者(No,患者番号,順番) VALUES (3,'" & strCode & "',1)", 0)
        Next
        ' Saved to the ini so that frmMain_Load reads them as it would at a real start.
        Put_Sys_DBType()
        Put_Sys_Compact()
        ConnectOrca()
        Put_Sys_ORCA2()
        ' Cleared so the form must open its own ORCA connection, which the first test checks is
        ' open.
        NpgsqlConn = Nothing
        Dim f As New frmMain
        Answering(Sub() f.Show(), answer:=Sub(d As Form) Click(d, "cmdTrial_Click"))
        Return f
    End Function

    Private Function Search(ByVal onlyOwed As Boolean) As frmMain
        Dim f As frmMain = StartProgram()
        f.cmbGroup.SelectedIndex = 0
        f.txtSDay1.Value = #12/1/2026#
        f.txtSDay2.Value = #12/31/2026#
        f.chkMisyu.Checked = onlyOwed
        Click(f, "cmdSearch_Click")
        Return f
    End Function

    Private Function Totals(ByVal f As frmMain) As Integer()
        ' intWGT is private, so it is read by reflection.
        Return CType(GetType(frmMain).GetField("intWGT", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Integer())
    End Function

    <Test>
    Public Sub TheStartRunsTheTrialAndLoadsGroupsAndORCA()
        Using f As frmMain = StartProgram()
            Assert.AreEqual(1, Answered.Count)
            Assert.AreEqual("ORCA グループ患者集計発行 - 試用中", f.Text)
            Assert.AreEqual({"3-北病棟"}, f.cmbGroup.Items.Cast(Of String).ToArray)
            Assert.AreEqual(ConnectionState.Open, NpgsqlConn.State)
            Assert.AreEqual(Date.Today.ToString("yyyy/MM/01"), f.txtSDay1.Text)
            Assert.IsTrue(f.mnuHelpManual.Enabled)
            Click(f, "cmdEnd_Click")
            Assert.IsFalse(f.Visible)
        End Using
    End Sub

    <Test>
    Public Sub TheGroupsReceiptsOfThePeriodAreShownWithTotals()
        Using f As frmMain = Search(False)
            Assert.AreEqual("検索結果  4件", f.GroupBox2.Text)
            ' The fourth total is the second minus the third: 69600 - 1800 = 67800.
            Assert.AreEqual({4, 69600, 1800, 67800}, Totals(f).Skip(1).Take(4).ToArray)
            ' Single also proves that just one of the four rows is an inpatient row.
            Dim row As DataGridViewRow = f.dgvData.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(5).Value = "入院")
            Assert.AreEqual({"00012", "R08.12.15", "R08.12.01", "R08.12.15"}, {row.Cells(0).Value, row.Cells(4).Value, row.Cells(9).Value, row.Cells(10).Value})

            Dim strFile As String = IO.Path.GetTempFileName()
            Assert.AreEqual(0, DGV2CSV(f.dgvData, strFile))
            Dim strLines As String() = IO.File.ReadAllLines(strFile, Text.Encoding.GetEncoding("shift_jis"))
            Assert.AreEqual("患者番号,氏名,フリガナ,性,発生日,区分,請求金額,入金額,未収金,開始日,終了日", strLines(0))
            ' Amounts keep their thousands separators, so they are quoted.
            Assert.AreEqual("00012,鈴木 一郎,スズキ イチロウ,男,R08.12.15,入院,""65,000"",0,""65,000"",R08.12.01,R08.12.15", strLines.Single(Function(l) l.StartsWith("00012")))
        End Using
    End Sub

    <Test>
    Public Sub OnlyOwedReceiptsAreKept()
        Using f As frmMain = Search(True)
            Assert.AreEqual(3, f.dgvData.Rows.Count)
            ' The owed filter drops one of the four receipts, and the third total falls to 300.
            Assert.AreEqual(300, Totals(f)(3))
        End Using
    End Sub

    <Test>
    Public Sub APeriodWithoutReceiptsLeavesORCAFreeForNameLookups()
        Using f As frmMain = StartProgram()
            f.cmbGroup.SelectedIndex = 0
            f.txtSDay1.Value = #1/1/2020# : f.txtSDay2.Value = #1/31/2020#
            Click(f, "cmdSearch_Click")
            Assert.AreEqual("検索結果  0件", f.GroupBox2.Text)
            ' After a search that found nothing, the ORCA lookup must still return 0 for a known
            ' patient.
            Assert.AreEqual(0, ORCA_Get_PatientData("00001"))
        End Using
    End Sub

    <Test>
    Public Sub WithoutAGroupTheSearchAsksForOne()
        Using f As frmMain = StartProgram()
            ' No group is selected after StartProgram, so the search stops with one message.
            Answering(Sub() Click(f, "cmdSearch_Click"))
            Assert.AreEqual({"発行グループを指定して下さい。"}, Answered.ToArray)
        End Using
    End Sub

    <Test>
    Public Sub DatesAreShownInTheJapaneseEra()
        ' The eras change between 1989-01-07 and 01-08 and between 2019-04-30 and 05-01. An empty
        ' or seven-digit date gives an empty string.
        Assert.AreEqual({"S64.01.07", "H01.01.08", "H31.04.30", "R01.05.01", "R08.12.15", "", ""}, _
            {"19890107", "19890108", "20190430", "20190501", "20261215", "", "2026131"}.Select(AddressOf Convert_ORCADate_Wareki2).ToArray)
        Assert.AreEqual("令和8年12月15日", Convert_Date_Wareki(#12/15/2026#, 1))
        ' 2024 is a leap year, so February ends on the 29th.
        Assert.AreEqual("2024/02/29", Get_GetumatuDay("2024/02/10"))
    End Sub
End Class
