<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptionDB3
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
        Me.rdoSQLServer = New System.Windows.Forms.RadioButton
        Me.rdoCompact = New System.Windows.Forms.RadioButton
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDBServer = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDBFilename = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDBUser = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDBPassword = New WakoTextBoxEx.WakoTextBoxEx
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDBFileNameCE = New WakoTextBoxEx.WakoTextBoxEx
        Me.cmdRef = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoSQLServer)
        Me.GroupBox1.Controls.Add(Me.rdoCompact)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(493, 62)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "データベースの種類"
        '
        'rdoSQLServer
        '
        Me.rdoSQLServer.AutoSize = True
        Me.rdoSQLServer.Location = New System.Drawing.Point(20, 28)
        Me.rdoSQLServer.Name = "rdoSQLServer"
        Me.rdoSQLServer.Size = New System.Drawing.Size(100, 19)
        Me.rdoSQLServer.TabIndex = 0
        Me.rdoSQLServer.Text = "SQL Server"
        Me.rdoSQLServer.UseVisualStyleBackColor = True
        '
        'rdoCompact
        '
        Me.rdoCompact.AutoSize = True
        Me.rdoCompact.Location = New System.Drawing.Point(180, 28)
        Me.rdoCompact.Name = "rdoCompact"
        Me.rdoCompact.Size = New System.Drawing.Size(160, 19)
        Me.rdoCompact.TabIndex = 1
        Me.rdoCompact.Text = "SQL Server Compact"
        Me.rdoCompact.UseVisualStyleBackColor = True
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtDBServer)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtDBFilename)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtDBUser)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtDBPassword)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 82)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(493, 160)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "SQL Server"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "サーバー"
        '
        'txtDBServer
        '
        Me.txtDBServer.BackColor = System.Drawing.Color.White
        Me.txtDBServer.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDBServer.Location = New System.Drawing.Point(170, 28)
        Me.txtDBServer.Name = "txtDBServer"
        Me.txtDBServer.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDBServer.OutBackColor = System.Drawing.Color.White
        Me.txtDBServer.Size = New System.Drawing.Size(316, 22)
        Me.txtDBServer.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "データベースファイル"
        '
        'txtDBFilename
        '
        Me.txtDBFilename.BackColor = System.Drawing.Color.White
        Me.txtDBFilename.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDBFilename.Location = New System.Drawing.Point(170, 61)
        Me.txtDBFilename.Name = "txtDBFilename"
        Me.txtDBFilename.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDBFilename.OutBackColor = System.Drawing.Color.White
        Me.txtDBFilename.Size = New System.Drawing.Size(316, 22)
        Me.txtDBFilename.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ユーザー"
        '
        'txtDBUser
        '
        Me.txtDBUser.BackColor = System.Drawing.Color.White
        Me.txtDBUser.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDBUser.Location = New System.Drawing.Point(170, 94)
        Me.txtDBUser.Name = "txtDBUser"
        Me.txtDBUser.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDBUser.OutBackColor = System.Drawing.Color.White
        Me.txtDBUser.Size = New System.Drawing.Size(200, 22)
        Me.txtDBUser.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "パスワード"
        '
        'txtDBPassword
        '
        Me.txtDBPassword.BackColor = System.Drawing.Color.White
        Me.txtDBPassword.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDBPassword.Location = New System.Drawing.Point(170, 127)
        Me.txtDBPassword.Name = "txtDBPassword"
        Me.txtDBPassword.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDBPassword.OutBackColor = System.Drawing.Color.White
        Me.txtDBPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtDBPassword.Size = New System.Drawing.Size(200, 22)
        Me.txtDBPassword.TabIndex = 7
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtDBFileNameCE)
        Me.GroupBox3.Controls.Add(Me.cmdRef)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 249)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(493, 69)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "SQL Server Compact"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(142, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "データベースファイル"
        '
        'txtDBFileNameCE
        '
        Me.txtDBFileNameCE.BackColor = System.Drawing.Color.White
        Me.txtDBFileNameCE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDBFileNameCE.Location = New System.Drawing.Point(170, 30)
        Me.txtDBFileNameCE.Name = "txtDBFileNameCE"
        Me.txtDBFileNameCE.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtDBFileNameCE.OutBackColor = System.Drawing.Color.White
        Me.txtDBFileNameCE.Size = New System.Drawing.Size(246, 22)
        Me.txtDBFileNameCE.TabIndex = 1
        '
        'cmdRef
        '
        Me.cmdRef.Location = New System.Drawing.Point(422, 26)
        Me.cmdRef.Name = "cmdRef"
        Me.cmdRef.Size = New System.Drawing.Size(64, 30)
        Me.cmdRef.TabIndex = 2
        Me.cmdRef.Text = "参照"
        Me.cmdRef.UseVisualStyleBackColor = True
        '
        'frmOptionDB3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(619, 330)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptionDB3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "データベース設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoSQLServer As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCompact As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDBServer As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDBFilename As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDBUser As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDBPassword As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDBFileNameCE As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents cmdRef As System.Windows.Forms.Button
End Class
