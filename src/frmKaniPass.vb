''' <summary>
''' Decides at start whether the program may run and leaves the result in intUserComplet: 1 for
''' registered, 0 for trial, -1 for end. On load, a stored password that verifies closes the dialog
''' at once. Otherwise the trial's first day is recorded, the remaining days are shown, and the user
''' registers, starts the trial or ends. A password is accepted only when it is an RSA signature
''' over this machine's product ID, which joins strProductID1, strProductID2 and a code from the
''' machine name. A password therefore holds only on a machine that gives the same ID.
''' </summary>
Public Class frmKaniPass
    ' The maker's public key. Only the maker, who alone held the private key, can sign a
    ' product ID; no key that makes a password is kept in this program.
    Private Const PUBLIC_KEY As String = "<RSAKeyValue><Modulus>nSadyUHfb+Z/x8FS29wn4jNkcFCEaAXCQ8hXOwBZC48IQryLvwm8I/kGVsPwevWrHeBifQqOxbWB5umJ47l3XBCaCwIHKLNZo/veqZxeR7QbWNazj51c5pQlxpYZesezIrZ2Xu0/Nxhp8S5wVT7c1ubcFQrWt5UIB5e8Wa+BOHj9ma930fn263mgPAr4Tpu9Hn4hfYgbAH4j1t5fQhJtjyK6ZqQYaqLZ1GOUsij7wu+OoXtyitJyODh0nU/hfQjLBU/JbA9yfdGboCJTEx/z7+KxrBvkVcBGU/5yzVsg0skMquK6wR9Vv4r0BBjz6RagOWvmFC16br94Xl/+y7f2Hw==</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"
    Private strProductID As String = ""

    Private Sub frmKaniPass_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = frmMain.Icon
        ' Any close other than 登録 or 試用 leaves -1, which ends the program.
        intUserComplet = -1
        ' The product ID has to be set before Check_Pass runs, because Check_Pass verifies against
        ' it.
        strProductID = Get_ProductID()
        If Check_Pass(Get_PassIni("Password")) Then
            intUserComplet = 1
            Me.Close()
            Exit Sub
        End If

        ' The first start records the trial's first day as yyyy/MM/dd.
        Dim strStart As String = Get_PassIni("StartDay")
        If strStart.Length = 0 Then
            strStart = Date.Today.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            WritePrivateProfileString("Pass", "StartDay", strStart, Get_SysIniPath())
        End If
        Dim dtStart As Date
        Dim intLeft As Integer = 0
        ' An unreadable date counts as an ended trial; a future one gives no more than intFreeDay.
        If Date.TryParseExact(strStart, "yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, dtStart) Then
            ' With intFreeDay 30: a start 10 days ago leaves 20, a start today leaves 30, a start
            ' five days ahead still leaves 30, and a start 30 or more days ago leaves 0 or less,
            ' which ends the trial.
            intLeft = Math.Min(intFreeDay, intFreeDay - (Date.Today - dtStart).Days)
        End If

        txtProductID.Text = strProductID
        If intLeft > 0 Then
            lblDays.Text = "試用期間の残りは " & intLeft & " 日です。"
        Else
            lblDays.Text = "試用期間は終了しました。パスワードを登録して下さい。"
            lblDays.ForeColor = System.Drawing.Color.Red
            ' With 試用 off, only 登録 with a valid password gives an outcome other than -1.
            cmdTrial.Enabled = False
        End If
    End Sub

    Private Sub cmdEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEntry.Click
        Dim strPass As String = txtPassword.Text.Trim
        If strPass.Length = 0 Then
            MessageBox.Show("パスワードを入力して下さい。", "登録", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Not Check_Pass(strPass) Then
            MessageBox.Show("パスワードが正しくありません。", "登録", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The password is stored only after it verifies, in the same trimmed form that Load
        ' checks, so the next start passes at load.
        WritePrivateProfileString("Pass", "Password", strPass, Get_SysIniPath())
        intUserComplet = 1
        Me.Close()
    End Sub

    Private Sub cmdTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrial.Click
        intUserComplet = 0
        Me.Close()
    End Sub

    Private Sub cmdEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnd.Click
        intUserComplet = -1
        Me.Close()
    End Sub

    Private Sub lnkMember_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMember.LinkClicked
        Try
            System.Diagnostics.Process.Start(strMemberHP)
        Catch ex As Exception
            MessageBox.Show(strMemberHP & " を開けませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function Get_PassIni(ByVal strKey As String) As String
        Dim sb As New System.Text.StringBuilder(1024)
        GetPrivateProfileString("Pass", strKey, "", sb, sb.Capacity, Get_SysIniPath())
        Return sb.ToString.Trim
    End Function

    ''' <summary>strProductID1-strProductID2-a code of 8 hex digits from the machine name.</summary>
    Private Function Get_ProductID() As String
        ' The name is upper-cased so that its case doesn't change the ID. The first four hash
        ' bytes, e.g. AB CD EF 01, give "AB-CD-EF-01" and then "ABCDEF01".
        Dim bytHash As Byte() = System.Security.Cryptography.SHA256.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(Environment.MachineName.ToUpperInvariant))
        Return strProductID1 & "-" & strProductID2 & "-" & BitConverter.ToString(bytHash, 0, 4).Replace("-", "")
    End Function

    ''' <summary>True when strPass is the Base64 of the maker's RSA-SHA256 signature of the product ID.</summary>
    Private Function Check_Pass(ByVal strPass As String) As Boolean
        ' Any intPassHoushiki other than 1 rejects every password, which leaves only the trial.
        If intPassHoushiki <> 1 OrElse strPass.Length = 0 Then Return False
        Try
            Using rsa As New System.Security.Cryptography.RSACryptoServiceProvider()
                rsa.FromXmlString(PUBLIC_KEY)
                ' A password that isn't valid Base64 throws, and the Catch below turns that into
                ' False like any other failure.
                Return rsa.VerifyData(System.Text.Encoding.UTF8.GetBytes(strProductID), "SHA256", Convert.FromBase64String(strPass))
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class

Module basKaniPass
    ''' <summary>
    ''' intFreeDay, strProductID1, strProductID2, intPassHoushiki and strMemberHP are read by
    ''' frmKaniPass and have to be set before it is shown.
    ''' </summary>
    Public intFreeDay As Integer
    Public strProductID1 As String
    Public strProductID2 As String
    Public intPassHoushiki As Integer
    Public strMemberHP As String
    Public intUserComplet As Integer = -1
    Public intDedbugMode As Integer = 0
End Module
