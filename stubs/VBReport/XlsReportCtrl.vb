Namespace VBReport.XlsReportCtrl
    Public Enum xlCtrlMode
        xlCtrlMode_Panel = 0
    End Enum
    Public Class XlsReportCtrl
        Inherits System.Windows.Forms.Control
        Public Property CtrlMode As xlCtrlMode
        Public Property TempPath As String = ""
    End Class
End Namespace
