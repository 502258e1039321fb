Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ORCA_Group_Report.frmMain
        End Sub
    End Class
End Namespace
