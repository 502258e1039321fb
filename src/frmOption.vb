''' <summary>
''' Lets the user edit eight settings held in variables declared outside this form: loading fills
''' the text boxes from them, Save copies the boxes back, calls Put_Sys and closes, while Cancel
''' closes without copying, so edits are discarded.
''' </summary>
Public Class frmOption

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        strUserName = txtUserName.Text
        strCellHakkouDay = txtCellHakkouDay.Text
        strCellPageNumber = txtCellPageNumber.Text
        strCellHakkouKikan = txtCellHakkouKikan.Text
        strCellGroupName = txtCellGroupName.Text
        strCellUserName = txtCellUserName.Text
        strHeaderLine = txtHeaderLine.Text
        strPrintPage = txtPrintPage.Text

        ' Called after all eight assignments, so the variables already hold the edited text when
        ' Put_Sys runs.
        Dim ret As Integer = Put_Sys()

        Me.Close()
    End Sub

    Private Sub frmOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Reuses the main form's icon through its default instance.
        Me.Icon = frmMain.Icon

        txtUserName.Text = strUserName
        txtCellHakkouDay.Text = strCellHakkouDay
        txtCellPageNumber.Text = strCellPageNumber
        txtCellHakkouKikan.Text = strCellHakkouKikan
        txtCellGroupName.Text = strCellGroupName
        txtCellUserName.Text = strCellUserName
        txtHeaderLine.Text = strHeaderLine
        txtPrintPage.Text = strPrintPage
    End Sub

End Class
