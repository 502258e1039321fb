Module basExcel
    ''' <summary>
    ''' Prints the grid on the template's sheet strSheet, strPrintPage rows a page; each page is a copy
    ''' of that sheet. On each page: the header entries 1..intPrintCount of strPrintArray ("cell,value",
    ''' e.g. "I1,令和8年12月15日"), the page number in strCellPage, and the rows from the row after
    ''' strHeaderLine, grid column j in sheet column j + 1 (A = 1), each cell as the grid shows it.
    ''' After the last row, the next row gets strFooterArray(1..intFooterCount) in columns 1.. .
    ''' intPreview 0 previews, anything else prints. Returns 0 when done, -1 (after a message) when not.
    ''' </summary>
    Public Function DGV2EXCEL2(ByVal ctrl As VBReport.XlsReportCtrl.XlsReportCtrl, ByVal dgv As DataGridView, ByVal strTemplate As String, ByVal strSheet As String, ByVal strHeaderLine As String, ByVal strPrintPage As String, ByVal strPrintArray As String(), ByVal intPrintCount As Integer, ByVal strCellPage As String, ByVal strFooterArray As String(), ByVal intFooterCount As Integer, ByVal intPreview As Integer) As Integer
        Try
            strTemplate = strTemplate.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
            If Not System.IO.File.Exists(strTemplate) Then
                MessageBox.Show("印刷のひな形がありません。" & vbCrLf & strTemplate, "印刷エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return -1
            End If
            Dim intHeader As Integer = Integer.Parse(strHeaderLine)
            Dim intPerPage As Integer = Integer.Parse(strPrintPage)
            If intPerPage < 1 Then intPerPage = 1
            Dim intRows As Integer = dgv.Rows.Count
            If dgv.AllowUserToAddRows Then intRows -= 1
            Dim intPages As Integer = Math.Max(1, (intRows + intPerPage - 1) \ intPerPage)
            Dim intRow As Integer = 0
            ctrl.Open(strTemplate, strSheet)
            For intPage As Integer = 1 To intPages
                ctrl.AddPage()
                For intI As Integer = 1 To intPrintCount
                    Dim intComma As Integer = strPrintArray(intI).IndexOf(",")
                    If intComma > 0 Then ctrl.Cell(strPrintArray(intI).Substring(0, intComma)) = strPrintArray(intI).Substring(intComma + 1)
                Next
                If strCellPage.Length > 0 Then ctrl.Cell(strCellPage) = intPage.ToString
                Dim intLine As Integer = intHeader + 1
                Do While intRow < intRows AndAlso intLine <= intHeader + intPerPage
                    For intJ As Integer = 0 To dgv.Columns.Count - 1
                        Dim value As Object = dgv.Rows(intRow).Cells(intJ).FormattedValue
                        ctrl.Cell(intLine, intJ + 1) = If(value Is Nothing, "", value.ToString)
                    Next
                    intRow += 1
                    intLine += 1
                Loop
                If intPage = intPages Then
                    For intI As Integer = 1 To intFooterCount
                        ctrl.Cell(intLine, intI) = strFooterArray(intI)
                    Next
                End If
            Next
            If intPreview = 0 Then ctrl.Preview() Else ctrl.Print()
            Return 0
        Catch ex As Exception
            MessageBox.Show("印刷できません。" & vbCrLf & ex.Message, "印刷エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return -1
        End Try
    End Function
End Module
