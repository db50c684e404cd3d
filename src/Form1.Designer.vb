<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。  
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Btn_Login = New System.Windows.Forms.Button
        Me.Txt_User = New System.Windows.Forms.TextBox
        Me.GroupBox_Login = New System.Windows.Forms.GroupBox
        Me.Txt_Password = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label_LoginPrompt = New System.Windows.Forms.Label
        Me.GroupBox_Main = New System.Windows.Forms.GroupBox
        Me.TextBox_ReceiveMessage = New System.Windows.Forms.TextBox
        Me.Label_SendOkOrNOt = New System.Windows.Forms.Label
        Me.Grid_FriendList = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Button1 = New System.Windows.Forms.Button
        Me.RadioButton_SMS = New System.Windows.Forms.RadioButton
        Me.RadioButton_IM = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Txt_SendID = New System.Windows.Forms.TextBox
        Me.Btn_SendIM = New System.Windows.Forms.Button
        Me.Txt_SendContent = New System.Windows.Forms.TextBox
        Me.Button_ReadFriend = New System.Windows.Forms.Button
        Me.Button_LogoOff = New System.Windows.Forms.Button
        Me.GroupBox_Login.SuspendLayout()
        Me.GroupBox_Main.SuspendLayout()
        CType(Me.Grid_FriendList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_Login
        '
        Me.Btn_Login.Location = New System.Drawing.Point(19, 82)
        Me.Btn_Login.Name = "Btn_Login"
        Me.Btn_Login.Size = New System.Drawing.Size(144, 23)
        Me.Btn_Login.TabIndex = 0
        Me.Btn_Login.Text = "登陆"
        Me.Btn_Login.UseVisualStyleBackColor = True
        '
        'Txt_User
        '
        Me.Txt_User.Location = New System.Drawing.Point(58, 28)
        Me.Txt_User.Name = "Txt_User"
        Me.Txt_User.Size = New System.Drawing.Size(105, 21)
        Me.Txt_User.TabIndex = 1
        '
        'GroupBox_Login
        '
        Me.GroupBox_Login.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox_Login.Controls.Add(Me.Txt_Password)
        Me.GroupBox_Login.Controls.Add(Me.Label3)
        Me.GroupBox_Login.Controls.Add(Me.Label2)
        Me.GroupBox_Login.Controls.Add(Me.Label_LoginPrompt)
        Me.GroupBox_Login.Controls.Add(Me.Btn_Login)
        Me.GroupBox_Login.Controls.Add(Me.Txt_User)
        Me.GroupBox_Login.Location = New System.Drawing.Point(538, 150)
        Me.GroupBox_Login.Name = "GroupBox_Login"
        Me.GroupBox_Login.Size = New System.Drawing.Size(180, 110)
        Me.GroupBox_Login.TabIndex = 5
        Me.GroupBox_Login.TabStop = False
        '
        'Txt_Password
        '
        Me.Txt_Password.Location = New System.Drawing.Point(58, 55)
        Me.Txt_Password.Name = "Txt_Password"
        Me.Txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Txt_Password.Size = New System.Drawing.Size(105, 21)
        Me.Txt_Password.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "密码"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "用户"
        '
        'Label_LoginPrompt
        '
        Me.Label_LoginPrompt.AutoSize = True
        Me.Label_LoginPrompt.ForeColor = System.Drawing.Color.Red
        Me.Label_LoginPrompt.Location = New System.Drawing.Point(56, 13)
        Me.Label_LoginPrompt.Name = "Label_LoginPrompt"
        Me.Label_LoginPrompt.Size = New System.Drawing.Size(77, 12)
        Me.Label_LoginPrompt.TabIndex = 6
        Me.Label_LoginPrompt.Text = "请在这里登陆"
        '
        'GroupBox_Main
        '
        Me.GroupBox_Main.Controls.Add(Me.TextBox_ReceiveMessage)
        Me.GroupBox_Main.Controls.Add(Me.Label_SendOkOrNOt)
        Me.GroupBox_Main.Controls.Add(Me.Grid_FriendList)
        Me.GroupBox_Main.Controls.Add(Me.Button1)
        Me.GroupBox_Main.Controls.Add(Me.RadioButton_SMS)
        Me.GroupBox_Main.Controls.Add(Me.RadioButton_IM)
        Me.GroupBox_Main.Controls.Add(Me.Label4)
        Me.GroupBox_Main.Controls.Add(Me.Txt_SendID)
        Me.GroupBox_Main.Controls.Add(Me.Btn_SendIM)
        Me.GroupBox_Main.Controls.Add(Me.Txt_SendContent)
        Me.GroupBox_Main.Controls.Add(Me.Button_ReadFriend)
        Me.GroupBox_Main.Controls.Add(Me.Button_LogoOff)
        Me.GroupBox_Main.Location = New System.Drawing.Point(2, 3)
        Me.GroupBox_Main.Name = "GroupBox_Main"
        Me.GroupBox_Main.Size = New System.Drawing.Size(478, 408)
        Me.GroupBox_Main.TabIndex = 17
        Me.GroupBox_Main.TabStop = False
        '
        'TextBox_ReceiveMessage
        '
        Me.TextBox_ReceiveMessage.Location = New System.Drawing.Point(6, 20)
        Me.TextBox_ReceiveMessage.Multiline = True
        Me.TextBox_ReceiveMessage.Name = "TextBox_ReceiveMessage"
        Me.TextBox_ReceiveMessage.Size = New System.Drawing.Size(285, 232)
        Me.TextBox_ReceiveMessage.TabIndex = 28
        '
        'Label_SendOkOrNOt
        '
        Me.Label_SendOkOrNOt.AutoSize = True
        Me.Label_SendOkOrNOt.Location = New System.Drawing.Point(0, 381)
        Me.Label_SendOkOrNOt.Name = "Label_SendOkOrNOt"
        Me.Label_SendOkOrNOt.Size = New System.Drawing.Size(0, 12)
        Me.Label_SendOkOrNOt.TabIndex = 27
        '
        'Grid_FriendList
        '
        Me.Grid_FriendList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid_FriendList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3, Me.Column2, Me.Column4})
        Me.Grid_FriendList.Location = New System.Drawing.Point(308, 0)
        Me.Grid_FriendList.Name = "Grid_FriendList"
        Me.Grid_FriendList.RowHeadersVisible = False
        Me.Grid_FriendList.RowTemplate.Height = 23
        Me.Grid_FriendList.Size = New System.Drawing.Size(170, 374)
        Me.Grid_FriendList.TabIndex = 26
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column1.HeaderText = "屏显名称"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 78
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column3.HeaderText = "飞信号码"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 78
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column2.HeaderText = "手机号码"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 78
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column4.HeaderText = "状态"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 54
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(164, 381)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 27)
        Me.Button1.TabIndex = 25
        Me.Button1.Text = "接收短信"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RadioButton_SMS
        '
        Me.RadioButton_SMS.AutoSize = True
        Me.RadioButton_SMS.Location = New System.Drawing.Point(244, 260)
        Me.RadioButton_SMS.Name = "RadioButton_SMS"
        Me.RadioButton_SMS.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_SMS.TabIndex = 24
        Me.RadioButton_SMS.Text = "短信"
        Me.RadioButton_SMS.UseVisualStyleBackColor = True
        '
        'RadioButton_IM
        '
        Me.RadioButton_IM.AutoSize = True
        Me.RadioButton_IM.Checked = True
        Me.RadioButton_IM.Location = New System.Drawing.Point(191, 260)
        Me.RadioButton_IM.Name = "RadioButton_IM"
        Me.RadioButton_IM.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_IM.TabIndex = 23
        Me.RadioButton_IM.TabStop = True
        Me.RadioButton_IM.Text = "飞信"
        Me.RadioButton_IM.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(0, 262)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "发送人"
        '
        'Txt_SendID
        '
        Me.Txt_SendID.Location = New System.Drawing.Point(47, 259)
        Me.Txt_SendID.Name = "Txt_SendID"
        Me.Txt_SendID.Size = New System.Drawing.Size(138, 21)
        Me.Txt_SendID.TabIndex = 21
        '
        'Btn_SendIM
        '
        Me.Btn_SendIM.Location = New System.Drawing.Point(244, 381)
        Me.Btn_SendIM.Name = "Btn_SendIM"
        Me.Btn_SendIM.Size = New System.Drawing.Size(49, 27)
        Me.Btn_SendIM.TabIndex = 20
        Me.Btn_SendIM.Text = "发送"
        Me.Btn_SendIM.UseVisualStyleBackColor = True
        '
        'Txt_SendContent
        '
        Me.Txt_SendContent.AcceptsTab = True
        Me.Txt_SendContent.Location = New System.Drawing.Point(0, 286)
        Me.Txt_SendContent.Multiline = True
        Me.Txt_SendContent.Name = "Txt_SendContent"
        Me.Txt_SendContent.Size = New System.Drawing.Size(293, 88)
        Me.Txt_SendContent.TabIndex = 19
        '
        'Button_ReadFriend
        '
        Me.Button_ReadFriend.Location = New System.Drawing.Point(308, 381)
        Me.Button_ReadFriend.Name = "Button_ReadFriend"
        Me.Button_ReadFriend.Size = New System.Drawing.Size(115, 27)
        Me.Button_ReadFriend.TabIndex = 18
        Me.Button_ReadFriend.Text = "读取好友"
        Me.Button_ReadFriend.UseVisualStyleBackColor = True
        '
        'Button_LogoOff
        '
        Me.Button_LogoOff.Location = New System.Drawing.Point(429, 381)
        Me.Button_LogoOff.Name = "Button_LogoOff"
        Me.Button_LogoOff.Size = New System.Drawing.Size(49, 27)
        Me.Button_LogoOff.TabIndex = 17
        Me.Button_LogoOff.Text = "注销"
        Me.Button_LogoOff.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(483, 412)
        Me.Controls.Add(Me.GroupBox_Login)
        Me.Controls.Add(Me.GroupBox_Main)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form1"
        Me.Text = "田草飞信客户端"
        Me.GroupBox_Login.ResumeLayout(False)
        Me.GroupBox_Login.PerformLayout()
        Me.GroupBox_Main.ResumeLayout(False)
        Me.GroupBox_Main.PerformLayout()
        CType(Me.Grid_FriendList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Login As System.Windows.Forms.Button
    Friend WithEvents Txt_User As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_Login As System.Windows.Forms.GroupBox
    Friend WithEvents Label_LoginPrompt As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Password As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_Main As System.Windows.Forms.GroupBox
    Friend WithEvents Label_SendOkOrNOt As System.Windows.Forms.Label
    Friend WithEvents Grid_FriendList As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RadioButton_SMS As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_IM As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Txt_SendID As System.Windows.Forms.TextBox
    Friend WithEvents Btn_SendIM As System.Windows.Forms.Button
    Friend WithEvents Txt_SendContent As System.Windows.Forms.TextBox
    Friend WithEvents Button_ReadFriend As System.Windows.Forms.Button
    Friend WithEvents Button_LogoOff As System.Windows.Forms.Button
    Friend WithEvents TextBox_ReceiveMessage As System.Windows.Forms.TextBox

End Class
