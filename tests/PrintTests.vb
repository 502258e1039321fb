''' <summary>
''' Prints the main window's grid to an xls file and reads it back with NPOI, checking the page
''' split, header fields, number formats and the total row. Print settings are set directly on the
''' globals after Get_Sys.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class PrintTests
    <Test>
    Public Sub PrintWritesOneSheetPerPageWithHeaderRowsAndFooter()
        ' A directory unique to this run, so the file search below finds only this print.
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "orca_print_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Get_Sys()
        ' Two rows per page with the header on row 5: three rows give two sheets, with data from
        ' row 6.
        strPrintPage = "2" : strHeaderLine = "5"
        Using f As New frmMain
            CallPrivate(f, "Set_Grid")
            f.cmbGroup.Text = "3-北病棟"
            For i As Integer = 1 To 3
                f.dgvData.Rows.Add("00" & i, "患者" & i, "カンジャ", "男", "R8.12.1", "外来", 12345 * i, 1000, 12345 * i - 1000, "", "")
            Next
            f.XlsReportCtrl1.TempPath = strDir
            f.chkPreview.Checked = False
            Click(f, "cmdPrint_Click")
            For intI As Integer = 6 To 8
                Assert.AreEqual("#,##0", f.dgvData.Columns(intI).DefaultCellStyle.Format)
            Next
        End Using
        Dim strFiles As String() = IO.Directory.GetFiles(strDir, "一覧表_*.xls")
        Assert.AreEqual(1, strFiles.Length)
        Dim wb As NPOI.HSSF.UserModel.HSSFWorkbook
        Using fs As New IO.FileStream(strFiles(0), IO.FileMode.Open, IO.FileAccess.Read)
            wb = New NPOI.HSSF.UserModel.HSSFWorkbook(fs)
        End Using
        Assert.AreEqual(2, wb.NumberOfSheets)
        Assert.AreEqual("一覧表", wb.GetSheetName(0))
        ' Row and column are 1-based here and converted to NPOI's 0-based indexes.
        Dim Text = Function(page As Integer, row As Integer, col As Integer) wb.GetSheetAt(page).GetRow(row - 1).GetCell(col - 1).StringCellValue
        For p As Integer = 0 To 1
            Assert.AreEqual("北病棟", Text(p, 2, 2))
            Assert.AreEqual((p + 1).ToString, Text(p, 2, 9))
            Assert.AreEqual("患者番号", Text(p, 5, 1))
        Next
        Assert.AreEqual("001", Text(0, 6, 1))
        Assert.AreEqual("12345", Text(0, 6, 7))
        Assert.AreEqual("24690", Text(0, 7, 7))
        Assert.AreEqual("患者3", Text(1, 6, 2))
        Assert.AreEqual("37035", Text(1, 6, 7))
        ' The total follows the last data row and appears only on the last sheet, so row 8 of the
        ' first sheet stays empty.
        Assert.AreEqual("　<<合計>>", Text(1, 7, 3))
        Assert.IsNull(wb.GetSheetAt(0).GetRow(7))
        IO.Directory.Delete(strDir, True)
    End Sub
End Class
