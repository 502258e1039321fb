''' <summary>
''' Edits the ORCA connection settings. Load fills the boxes from basORCA's fields. cmdSave copies
''' the boxes back, trimming all but the password, and writes them to the ini file with
''' Put_Sys_ORCA2. cmdCancel closes without changing anything.
''' </summary>
Public Class frmORCASetting2_2

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        strORCAIPAddress = txtORCAIPAddress.Text.Trim
        strORCAPort = txtORCAPort.Text.Trim
        strORCADBName = txtORCADBName.Text.Trim
        strORCAUser = txtORCAUser.Text.Trim
        strORCAPassword = txtORCAPassword.Text
        ' Val reads a leading number: "7" gives 7, and empty text or text that isn't numeric gives
        ' 0.
        intORCAKanjyaCodeLength = CInt(Val(txtORCAKanjyaCodeLength.Text))

        ' The new settings are used from the next start, when frmMain_Load connects.
        Dim ret As Integer = Put_Sys_ORCA2()

        Me.Close()
    End Sub

    Private Sub frmORCASetting2_2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = frmMain.Icon

        txtORCAIPAddress.Text = strORCAIPAddress
        txtORCAPort.Text = strORCAPort
        txtORCADBName.Text = strORCADBName
        txtORCAUser.Text = strORCAUser
        txtORCAPassword.Text = strORCAPassword
        txtORCAKanjyaCodeLength.Text = intORCAKanjyaCodeLength.ToString
    End Sub

End Class
