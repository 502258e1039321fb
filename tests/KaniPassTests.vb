''' <summary>
''' Exercises the licence dialog frmKaniPass through its own handlers. SetUp fixes the trial length
''' and product codes and deletes the ini, so each test starts as a first run unless it writes a
''' start day itself. intUserComplet carries each outcome: 0 after 試用 and -1 after ending.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class KaniPassTests
    <SetUp>
    Public Sub SetUp()
        intFreeDay = 28 : strProductID1 = "6U6" : strProductID2 = "BV" : intPassHoushiki = 1
        IO.File.Delete(Get_SysIniPath())
    End Sub

    <Test>
    Public Sub FirstStartGives28DaysOfTrial()
        Using f As New frmKaniPass
            f.Show()
            StringAssert.Contains("28", f.lblDays.Text)
            StringAssert.StartsWith("6U6-BV-", f.txtProductID.Text)
            Click(f, "cmdTrial_Click")
            Assert.AreEqual(0, intUserComplet)
        End Using
    End Sub

    <Test>
    Public Sub EndedTrialLeavesOnlyEnd()
        ' A start day 28 days back uses up the whole 28-day trial.
        WritePrivateProfileString("Pass", "StartDay", Date.Today.AddDays(-28).ToString("yyyy/MM/dd"), Get_SysIniPath())
        Using f As New frmKaniPass
            f.Show()
            Assert.IsFalse(f.cmdTrial.Enabled)
            StringAssert.Contains("終了", f.lblDays.Text)
            Click(f, "cmdEnd_Click")
            Assert.AreEqual(-1, intUserComplet)
        End Using
    End Sub

    <Test>
    Public Sub WrongPasswordIsRefused()
        Using f As New frmKaniPass
            f.Show()
            f.txtPassword.Text = Convert.ToBase64String(New Byte(255) {})
            ' Exactly one message box must appear, and the dialog must stay open.
            Answering(Sub() Click(f, "cmdEntry_Click"))
            Assert.AreEqual(1, Answered.Count)
            Assert.IsTrue(f.Visible)
            Assert.AreNotEqual(1, intUserComplet)
        End Using
    End Sub
End Class
