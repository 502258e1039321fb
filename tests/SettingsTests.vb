''' <summary>
''' Saves the database and ORCA settings through their dialogs and reads them back from the ini.
''' StartWithTypeInUse mirrors a start that reads only the settings of the database type in use. The
''' dialogs must therefore keep the other type's saved fields instead of overwriting them with the
''' blank globals.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class SettingsTests
    ''' <summary>Leaves the globals as frmMain_Load does: only the settings of the type in use are read.</summary>
    Private Sub StartWithTypeInUse()
        ' Blanked so each value can only come from the ini.
        intDBType = 0 : strDBServer = "" : strDBFilename = "" : strDBUser = "" : strDBPassword = "" : strDBFileNameCE = ""
        Get_Sys_DBType()
        If intDBType = 1 Then Get_SysADO() Else Get_Sys_Compact()
    End Sub

    <Test>
    Public Sub DatabaseSettingsSavedAreReadBack()
        IO.File.Delete(Get_SysIniPath())
        ' Type 0 is SQL Server Compact. All three sections are written before any dialog opens.
        intDBType = 0 : strDBServer = "127.0.0.1,1433" : strDBFilename = "C:\data\groups.mdf" : strDBUser = "sa" : strDBPassword = "pass" : strDBFileNameCE = "/tmp/groups.sdf"
        Put_Sys_DBType() : Put_SysADO() : Put_Sys_Compact()

        ' SQL Server Compact in use: the dialog shows SQL Server's saved fields too, and 保存 keeps them.
        StartWithTypeInUse()
        Using f As New frmOptionDB3
            CallPrivate(f, "frmOptionDB3_Load", f, EventArgs.Empty)
            Assert.IsTrue(f.rdoCompact.Checked)
            ' Get_SysADO was not called for type 0 and strDBServer is blank, so the dialog loads
            ' this field itself.
            Assert.AreEqual("127.0.0.1,1433", f.txtDBServer.Text)
            Assert.AreEqual("/tmp/groups.sdf", f.txtDBFileNameCE.Text)
            ' Saving under Compact must not wipe the SQL Server fields that are checked at the
            ' end.
            Click(f, "cmdSave_Click")
        End Using

        ' Switching to SQL Server keeps its saved fields; an edited one is saved.
        StartWithTypeInUse()
        Using f As New frmOptionDB3
            CallPrivate(f, "frmOptionDB3_Load", f, EventArgs.Empty)
            f.rdoSQLServer.Checked = True
            f.txtDBPassword.Text = "pass2"
            Click(f, "cmdSave_Click")
        End Using

        intDBType = 0 : strDBServer = "" : strDBFilename = "" : strDBUser = "" : strDBPassword = "" : strDBFileNameCE = ""
        ' All three sections are read here, unlike in StartWithTypeInUse.
        Get_Sys_DBType() : Get_SysADO() : Get_Sys_Compact()
        Assert.AreEqual(1, intDBType)
        Assert.AreEqual("127.0.0.1,1433", strDBServer)
        Assert.AreEqual("C:\data\groups.mdf", strDBFilename)
        Assert.AreEqual("sa", strDBUser)
        Assert.AreEqual("pass2", strDBPassword)
        Assert.AreEqual("/tmp/groups.sdf", strDBFileNameCE)
    End Sub

    <Test>
    Public Sub OrcaSettingsSavedAreReadBack()
        IO.File.Delete(Get_SysIniPath())
        ' With no ini, the port defaults to 5432.
        Get_Sys_ORCA2()
        Using f As New frmORCASetting2_2
            CallPrivate(f, "frmORCASetting2_2_Load", f, EventArgs.Empty)
            Assert.AreEqual("5432", f.txtORCAPort.Text)
            f.txtORCAIPAddress.Text = "192.168.1.10"
            f.txtORCAPort.Text = "5433"
            f.txtORCADBName.Text = "orca"
            f.txtORCAUser.Text = "orca"
            f.txtORCAPassword.Text = "secret"
            f.txtORCAKanjyaCodeLength.Text = "7"
            Click(f, "cmdSave_Click")
        End Using
        ' Blanked so the checks below pass only if Get_Sys_ORCA2 reads the saved values.
        strORCAIPAddress = "" : strORCAPort = "" : strORCAPassword = "" : intORCAKanjyaCodeLength = 0
        Get_Sys_ORCA2()
        Assert.AreEqual("192.168.1.10", strORCAIPAddress)
        Assert.AreEqual("5433", strORCAPort)
        Assert.AreEqual("secret", strORCAPassword)
        Assert.AreEqual(7, intORCAKanjyaCodeLength)
    End Sub
End Class
