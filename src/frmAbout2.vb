Public Class frmAbout2

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub frmAbout2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = frmMain.Icon

        ' Title, version and copyright come from the assembly attributes set in the project file.
        With My.Application.Info
            lblTitle.Text = .Title
            lblVersion.Text = "バージョン " & .Version.ToString(3)
            lblCopyright.Text = .Copyright
        End With
    End Sub

End Class
