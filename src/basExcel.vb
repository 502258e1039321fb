Module basExcel
    Public Function DGV2EXCEL2(ByVal ctrl As VBReport.XlsReportCtrl.XlsReportCtrl, ByVal dgv As DataGridView, ByVal strTemplate As String, ByVal strSheet As String, ByVal strHeaderLine As String, ByVal strPrintPage As String, ByVal strPrintArray As String(), ByVal intPrintCount As Integer, ByVal strCellPage As String, ByVal strFooterArray As String(), ByVal intFooterCount As Integer, ByVal intPreview As Integer) As Integer
        Return -1
    End Function
End Module
