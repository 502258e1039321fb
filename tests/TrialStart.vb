''' <summary>Every test runs behind the licence check, in the trial: 試用 is chosen first.</summary>
<SetUpFixture>
Public Class TrialStart
    <OneTimeSetUp>
    Public Sub StartInTheTrial()
        Using f As New frmKaniPass
            Answering(Sub() f.ShowDialog(), answer:=Sub(d As Form) Click(d, "cmdTrial_Click"))
        End Using
        Assert.AreEqual(0, intUserComplet)
    End Sub
End Class
