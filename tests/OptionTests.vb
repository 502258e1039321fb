''' <summary>
''' Checks that options saved by frmOption survive a restart: Get_Sys gives the defaults on a
''' missing ini, and edited fields are read back after the globals are blanked.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class OptionTests
    <Test>
    Public Sub OptionsSavedAreReadBackAtTheNextStart()
        IO.File.Delete(Get_SysIniPath())
        Get_Sys()
        Assert.AreEqual("I1", strCellHakkouDay)
        Assert.AreEqual("40", strPrintPage)
        Using f As New frmOption
            CallPrivate(f, "frmOption_Load", f, EventArgs.Empty)
            f.txtUserName.Text = "山田 太郎"
            f.txtPrintPage.Text = "30"
            Click(f, "cmdSave_Click")
        End Using
        ' Blanked so the values can only come back from the ini.
        strUserName = "" : strPrintPage = ""
        Get_Sys()
        Assert.AreEqual("山田 太郎", strUserName)
        Assert.AreEqual("30", strPrintPage)
        Assert.AreEqual("J3", strCellUserName)
    End Sub
End Class
