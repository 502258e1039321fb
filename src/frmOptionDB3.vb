''' <summary>
''' Edits the database settings for both engines. Load reads the SQL Server and Compact settings
''' from the ini file and shows them with the engine in use selected. 保存 copies every box back to
''' basDB's fields and writes all three ini sections, so the engine that isn't chosen keeps its
''' values.
''' </summary>
Public Class frmOptionDB3

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If rdoSQLServer.Checked Then
            ' Only 1 means SQL Server; any other choice stores 0, which selects Compact.
            intDBType = 1
        Else
            intDBType = 0
        End If
        strDBServer = txtDBServer.Text
        strDBFilename = txtDBFilename.Text
        strDBUser = txtDBUser.Text
        strDBPassword = txtDBPassword.Text
        strDBFileNameCE = txtDBFileNameCE.Text

        Dim ret As Integer = Put_Sys_DBType()
        ret = Put_SysADO()
        ret = Put_Sys_Compact()

        Me.Close()
    End Sub

    Private Sub cmdRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRef.Click
        Using dlg As New OpenFileDialog
            dlg.Title = "データベースファイル"
            dlg.Filter = "SQL Server Compact(*.sdf)|*.sdf|すべてのファイル(*.*)|*.*"
            ' This lets the user choose a path to a file that doesn't exist yet.
            dlg.CheckFileExists = False
            dlg.FileName = txtDBFileNameCE.Text
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                txtDBFileNameCE.Text = dlg.FileName
            End If
        End Using
    End Sub

    Private Sub rdoSQLServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSQLServer.CheckedChanged
        ' Only the fields of the chosen type can be edited.
        GroupBox2.Enabled = rdoSQLServer.Checked
        GroupBox3.Enabled = Not rdoSQLServer.Checked
    End Sub

    Private Sub frmOptionDB3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = frmMain.Icon

        rdoSQLServer.Checked = (intDBType = 1)
        rdoCompact.Checked = (intDBType <> 1)
        ' Setting Checked to its current value raises no CheckedChanged, so the handler is called
        ' directly to enable the right group.
        rdoSQLServer_CheckedChanged(sender, e)
        ' The start reads only the settings of the type in use: both are shown, so that 保存 keeps both.
        Get_SysADO()
        Get_Sys_Compact()
        txtDBServer.Text = strDBServer
        txtDBFilename.Text = strDBFilename
        txtDBUser.Text = strDBUser
        txtDBPassword.Text = strDBPassword
        txtDBFileNameCE.Text = strDBFileNameCE
    End Sub

End Class
