' Stand-in for VBReport's XlsReportCtrl, the report control that fills an Excel template page by
' page, then previews or prints it. The real control can't be had: this one hands on to NPOI, and
' its "printout" is the filled workbook, written as a .xls file.
Namespace VBReport.XlsReportCtrl
    Public Enum xlCtrlMode
        xlCtrlMode_Panel = 0
    End Enum

    ''' <summary>
    ''' Use: Open(template, sheet), then for each page AddPage() and Cell(...) = value, then Print()
    ''' or Preview(). Each page is a copy of the template's sheet, named "sheet", "sheet (2)", ...
    ''' </summary>
    Public Class XlsReportCtrl
        Inherits System.Windows.Forms.Control
        Public Property CtrlMode As xlCtrlMode
        ''' <summary>Folder for the written workbooks; "" means the user's temp folder.</summary>
        Public Property TempPath As String = ""
        ''' <summary>The file written by the last Print or Preview.</summary>
        Public Property OutputFile As String = ""

        Private wb As HSSFWorkbook
        Private templateName As String
        Private templateIndex As Integer
        Private templateSheets As Integer
        Private page As ISheet

        ''' <summary>Opens a .xls template; its sheet sheetName is copied for each page.</summary>
        Public Sub Open(ByVal templateFile As String, ByVal sheetName As String)
            templateName = IO.Path.GetFileNameWithoutExtension(templateFile)
            Using fs As New IO.FileStream(templateFile, IO.FileMode.Open, IO.FileAccess.Read)
                wb = New HSSFWorkbook(fs)
            End Using
            templateIndex = wb.GetSheetIndex(sheetName)
            If templateIndex < 0 Then Throw New ArgumentException("シート「" & sheetName & "」がありません。")
            templateSheets = wb.NumberOfSheets
        End Sub

        ''' <summary>Starts a new page: a copy of the template sheet.</summary>
        Public Sub AddPage()
            page = wb.CloneSheet(templateIndex)
        End Sub

        ''' <summary>Writes text into a cell of the current page, by address ("B6").</summary>
        Public WriteOnly Property Cell(ByVal address As String) As String
            Set(ByVal value As String)
                Dim ref As New CellReference(address)
                Cell(ref.Row + 1, ref.Col + 1) = value
            End Set
        End Property

        ''' <summary>Writes text into a cell of the current page, by row and column from 1 (A = 1).</summary>
        Public WriteOnly Property Cell(ByVal row As Integer, ByVal col As Integer) As String
            Set(ByVal value As String)
                Dim r As IRow = If(page.GetRow(row - 1), page.CreateRow(row - 1))
                Dim c As ICell = If(r.GetCell(col - 1), r.CreateCell(col - 1))
                c.SetCellValue(value)
            End Set
        End Property

        ''' <summary>Writes the pages to a .xls file (the printout) and returns its path.</summary>
        Public Function Print() As String
            ' Only the page copies stay: they follow the template's own sheets.
            Dim name As String = wb.GetSheetName(templateIndex)
            For i As Integer = 1 To templateSheets
                wb.RemoveSheetAt(0)
            Next
            For i As Integer = 0 To wb.NumberOfSheets - 1
                wb.SetSheetName(i, If(i = 0, name, name & " (" & (i + 1) & ")"))
            Next
            wb.SetActiveSheet(0)
            Dim folder As String = If(String.IsNullOrEmpty(TempPath), IO.Path.GetTempPath(), TempPath)
            OutputFile = IO.Path.Combine(folder, templateName & "_" & Now.ToString("yyyyMMdd_HHmmssfff") & ".xls")
            Using fs As New IO.FileStream(OutputFile, IO.FileMode.Create)
                wb.Write(fs)
            End Using
            wb = Nothing
            Return OutputFile
        End Function

        ''' <summary>Writes the pages like Print and opens the file with the desktop's program for it.</summary>
        Public Function Preview() As String
            Print()
            Try
                Process.Start("xdg-open", """" & OutputFile & """")
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show("プレビューを開けません。" & vbCrLf & OutputFile, "プレビュー")
            End Try
            Return OutputFile
        End Function
    End Class
End Namespace
