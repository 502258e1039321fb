<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmORCASetting2_2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtORCAIPAddress = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtORCAPort = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtORCADBName = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtORCAUser = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtORCAPassword = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtORCAKanjyaCodeLength = New WakoTextBoxEx.WakoTextBoxEx
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtORCAIPAddress)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtORCAPort)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtORCADBName)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtORCAUser)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtORCAPassword)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtORCAKanjyaCodeLength)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(493, 227)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ORCA接続"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IPアドレス"
        '
        'txtORCAIPAddress
        '
        Me.txtORCAIPAddress.BackColor = System.Drawing.Color.White
        Me.txtORCAIPAddress.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtORCAIPAddress.Location = New System.Drawing.Point(140, 28)
        Me.txtORCAIPAddress.Name = "txtORCAIPAddress"
        Me.txtORCAIPAddress.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtORCAIPAddress.OutBackColor = System.Drawing.Color.White
        Me.txtORCAIPAddress.Size = New System.Drawing.Size(200, 22)
        Me.txtORCAIPAddress.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ポート"
        '
        'txtORCAPort
        '
        Me.txtORCAPort.BackColor = System.Drawing.Color.White
        Me.txtORCAPort.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtORCAPort.Location = New System.Drawing.Point(140, 61)
        Me.txtORCAPort.Name = "txtORCAPort"
        Me.txtORCAPort.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtORCAPort.OutBackColor = System.Drawing.Color.White
        Me.txtORCAPort.Size = New System.Drawing.Size(80, 22)
        Me.txtORCAPort.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "データベース"
        '
        'txtORCADBName
        '
        Me.txtORCADBName.BackColor = System.Drawing.Color.White
        Me.txtORCADBName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtORCADBName.Location = New System.Drawing.Point(140, 94)
        Me.txtORCADBName.Name = "txtORCADBName"
        Me.txtORCADBName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtORCADBName.OutBackColor = System.Drawing.Color.White
        Me.txtORCADBName.Size = New System.Drawing.Size(200, 22)
        Me.txtORCADBName.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "ユーザー"
        '
        'txtORCAUser
        '
        Me.txtORCAUser.BackColor = System.Drawing.Color.White
        Me.txtORCAUser.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtORCAUser.Location = New System.Drawing.Point(140, 127)
        Me.txtORCAUser.Name = "txtORCAUser"
        Me.txtORCAUser.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtORCAUser.OutBackColor = System.Drawing.Color.White
        Me.txtORCAUser.Size = New System.Drawing.Size(200, 22)
        Me.txtORCAUser.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 163)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "パスワード"
        '
        'txtORCAPassword
        '
        Me.txtORCAPassword.BackColor = System.Drawing.Color.White
        Me.txtORCAPassword.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtORCAPassword.Location = New System.Drawing.Point(140, 160)
        Me.txtORCAPassword.Name = "txtORCAPassword"
        Me.txtORCAPassword.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtORCAPassword.OutBackColor = System.Drawing.Color.White
        Me.txtORCAPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtORCAPassword.Size = New System.Drawing.Size(200, 22)
        Me.txtORCAPassword.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 196)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "患者番号桁数"
        '
        'txtORCAKanjyaCodeLength
        '
        Me.txtORCAKanjyaCodeLength.BackColor = System.Drawing.Color.White
        Me.txtORCAKanjyaCodeLength.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtORCAKanjyaCodeLength.Location = New System.Drawing.Point(140, 193)
        Me.txtORCAKanjyaCodeLength.Name = "txtORCAKanjyaCodeLength"
        Me.txtORCAKanjyaCodeLength.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtORCAKanjyaCodeLength.OutBackColor = System.Drawing.Color.White
        Me.txtORCAKanjyaCodeLength.Size = New System.Drawing.Size(55, 22)
        Me.txtORCAKanjyaCodeLength.TabIndex = 11
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(515, 19)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(95, 41)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "保存(&S)"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(515, 78)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(95, 41)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmORCASetting2_2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(619, 252)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmORCASetting2_2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ORCA設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtORCAIPAddress As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtORCAPort As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtORCADBName As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtORCAUser As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtORCAPassword As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtORCAKanjyaCodeLength As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
