<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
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
        Me.txtUserName = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCellHakkouDay = New WakoTextBoxEx.WakoTextBoxEx
        Me.txtCellHakkouKikan = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCellGroupName = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCellUserName = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCellPageNumber = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtHeaderLine = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtPrintPage = New WakoTextBoxEx.WakoTextBoxEx
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtUserName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(493, 69)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ユーザー情報"
        '
        'txtUserName
        '
        Me.txtUserName.BackColor = System.Drawing.Color.White
        Me.txtUserName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtUserName.Location = New System.Drawing.Point(60, 30)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtUserName.OutBackColor = System.Drawing.Color.White
        Me.txtUserName.Size = New System.Drawing.Size(426, 22)
        Me.txtUserName.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "名称"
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
        Me.GroupBox2.Controls.Add(Me.txtPrintPage)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtHeaderLine)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtCellPageNumber)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtCellUserName)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtCellGroupName)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtCellHakkouKikan)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtCellHakkouDay)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 89)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(493, 151)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "帳票情報"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "発行日セル"
        '
        'txtCellHakkouDay
        '
        Me.txtCellHakkouDay.BackColor = System.Drawing.Color.White
        Me.txtCellHakkouDay.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCellHakkouDay.Location = New System.Drawing.Point(116, 28)
        Me.txtCellHakkouDay.Name = "txtCellHakkouDay"
        Me.txtCellHakkouDay.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtCellHakkouDay.OutBackColor = System.Drawing.Color.White
        Me.txtCellHakkouDay.Size = New System.Drawing.Size(55, 22)
        Me.txtCellHakkouDay.TabIndex = 3
        '
        'txtCellHakkouKikan
        '
        Me.txtCellHakkouKikan.BackColor = System.Drawing.Color.White
        Me.txtCellHakkouKikan.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCellHakkouKikan.Location = New System.Drawing.Point(341, 28)
        Me.txtCellHakkouKikan.Name = "txtCellHakkouKikan"
        Me.txtCellHakkouKikan.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtCellHakkouKikan.OutBackColor = System.Drawing.Color.White
        Me.txtCellHakkouKikan.Size = New System.Drawing.Size(55, 22)
        Me.txtCellHakkouKikan.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(244, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "対象期間セル"
        '
        'txtCellGroupName
        '
        Me.txtCellGroupName.BackColor = System.Drawing.Color.White
        Me.txtCellGroupName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCellGroupName.Location = New System.Drawing.Point(116, 61)
        Me.txtCellGroupName.Name = "txtCellGroupName"
        Me.txtCellGroupName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtCellGroupName.OutBackColor = System.Drawing.Color.White
        Me.txtCellGroupName.Size = New System.Drawing.Size(55, 22)
        Me.txtCellGroupName.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 15)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "グループ名セル"
        '
        'txtCellUserName
        '
        Me.txtCellUserName.BackColor = System.Drawing.Color.White
        Me.txtCellUserName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCellUserName.Location = New System.Drawing.Point(341, 61)
        Me.txtCellUserName.Name = "txtCellUserName"
        Me.txtCellUserName.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtCellUserName.OutBackColor = System.Drawing.Color.White
        Me.txtCellUserName.Size = New System.Drawing.Size(55, 22)
        Me.txtCellUserName.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(259, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "自院名セル"
        '
        'txtCellPageNumber
        '
        Me.txtCellPageNumber.BackColor = System.Drawing.Color.White
        Me.txtCellPageNumber.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCellPageNumber.Location = New System.Drawing.Point(116, 89)
        Me.txtCellPageNumber.Name = "txtCellPageNumber"
        Me.txtCellPageNumber.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtCellPageNumber.OutBackColor = System.Drawing.Color.White
        Me.txtCellPageNumber.Size = New System.Drawing.Size(55, 22)
        Me.txtCellPageNumber.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "ページNoセル"
        '
        'txtHeaderLine
        '
        Me.txtHeaderLine.BackColor = System.Drawing.Color.White
        Me.txtHeaderLine.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHeaderLine.Location = New System.Drawing.Point(116, 123)
        Me.txtHeaderLine.Name = "txtHeaderLine"
        Me.txtHeaderLine.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtHeaderLine.OutBackColor = System.Drawing.Color.White
        Me.txtHeaderLine.Size = New System.Drawing.Size(55, 22)
        Me.txtHeaderLine.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(25, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 15)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "ヘッダー行数"
        '
        'txtPrintPage
        '
        Me.txtPrintPage.BackColor = System.Drawing.Color.White
        Me.txtPrintPage.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPrintPage.Location = New System.Drawing.Point(341, 123)
        Me.txtPrintPage.Name = "txtPrintPage"
        Me.txtPrintPage.OnBackColor = System.Drawing.Color.LemonChiffon
        Me.txtPrintPage.OutBackColor = System.Drawing.Color.White
        Me.txtPrintPage.Size = New System.Drawing.Size(55, 22)
        Me.txtPrintPage.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(250, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 15)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "ページ行数"
        '
        'frmOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(619, 252)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.Text = "オプション"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCellHakkouDay As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCellHakkouKikan As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCellUserName As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCellGroupName As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCellPageNumber As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPrintPage As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtHeaderLine As WakoTextBoxEx.WakoTextBoxEx
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
