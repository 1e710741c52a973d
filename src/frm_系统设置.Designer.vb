<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_系统设置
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chk = New System.Windows.Forms.CheckBox
        Me.txtSMTP = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btn_保存 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txt_结束列 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txt_开始列 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.chk_附件 = New System.Windows.Forms.CheckBox
        Me.txt_月份列 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_姓名列 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_开始行 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_署名 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txt_扣款列 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txt_收入列 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt_头部 = New System.Windows.Forms.TextBox
        Me.txt_底部 = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txt_短信网关密码 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txt_短信网关账号 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.chk_身份认证 = New System.Windows.Forms.CheckBox
        Me.txt_短信网关 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.btn_添加附件 = New System.Windows.Forms.Button
        Me.txt_其他附件 = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txt_其他文本信息 = New System.Windows.Forms.TextBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.txt_其他标题 = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtPassword)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.chk)
        Me.GroupBox1.Controls.Add(Me.txtSMTP)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(26, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(369, 134)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "邮件服务器参数配置"
        '
        'txtPassword
        '
        Me.txtPassword.Enabled = False
        Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.Color.Firebrick
        Me.txtPassword.Location = New System.Drawing.Point(96, 88)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(244, 20)
        Me.txtPassword.TabIndex = 6
        Me.txtPassword.Text = "YOUR_PASSWORD"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(18, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 14)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "密码 :"
        '
        'txtName
        '
        Me.txtName.Enabled = False
        Me.txtName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.Color.Firebrick
        Me.txtName.Location = New System.Drawing.Point(96, 64)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(244, 20)
        Me.txtName.TabIndex = 4
        Me.txtName.Text = "payroll@mail.example"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(18, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 14)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "帐号 :"
        '
        'chk
        '
        Me.chk.AutoSize = True
        Me.chk.Checked = True
        Me.chk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk.Location = New System.Drawing.Point(21, 42)
        Me.chk.Name = "chk"
        Me.chk.Size = New System.Drawing.Size(96, 16)
        Me.chk.TabIndex = 2
        Me.chk.Text = "需要身份验证"
        Me.chk.UseVisualStyleBackColor = True
        '
        'txtSMTP
        '
        Me.txtSMTP.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSMTP.ForeColor = System.Drawing.Color.Firebrick
        Me.txtSMTP.Location = New System.Drawing.Point(96, 18)
        Me.txtSMTP.Name = "txtSMTP"
        Me.txtSMTP.Size = New System.Drawing.Size(244, 20)
        Me.txtSMTP.TabIndex = 1
        Me.txtSMTP.Text = "smtp.sina.com"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Firebrick
        Me.Label4.Location = New System.Drawing.Point(18, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 14)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "SMTP 服务器:"
        '
        'btn_保存
        '
        Me.btn_保存.Location = New System.Drawing.Point(291, 362)
        Me.btn_保存.Name = "btn_保存"
        Me.btn_保存.Size = New System.Drawing.Size(65, 29)
        Me.btn_保存.TabIndex = 10
        Me.btn_保存.Text = "确定"
        Me.btn_保存.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_结束列)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txt_开始列)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.chk_附件)
        Me.GroupBox2.Controls.Add(Me.txt_月份列)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txt_姓名列)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txt_开始行)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txt_署名)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(26, 165)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(369, 155)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "其他参数"
        '
        'txt_结束列
        '
        Me.txt_结束列.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_结束列.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_结束列.Location = New System.Drawing.Point(255, 85)
        Me.txt_结束列.Name = "txt_结束列"
        Me.txt_结束列.Size = New System.Drawing.Size(85, 20)
        Me.txt_结束列.TabIndex = 19
        Me.txt_结束列.Text = "3"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(197, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 14)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "结束列 :"
        '
        'txt_开始列
        '
        Me.txt_开始列.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_开始列.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_开始列.Location = New System.Drawing.Point(96, 85)
        Me.txt_开始列.Name = "txt_开始列"
        Me.txt_开始列.Size = New System.Drawing.Size(85, 20)
        Me.txt_开始列.TabIndex = 17
        Me.txt_开始列.Text = "3"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(23, 88)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 14)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "开始列 :"
        '
        'chk_附件
        '
        Me.chk_附件.AutoSize = True
        Me.chk_附件.Location = New System.Drawing.Point(225, 58)
        Me.chk_附件.Name = "chk_附件"
        Me.chk_附件.Size = New System.Drawing.Size(72, 16)
        Me.chk_附件.TabIndex = 15
        Me.chk_附件.Text = "发送附件"
        Me.chk_附件.UseVisualStyleBackColor = True
        '
        'txt_月份列
        '
        Me.txt_月份列.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_月份列.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_月份列.Location = New System.Drawing.Point(255, 115)
        Me.txt_月份列.Name = "txt_月份列"
        Me.txt_月份列.Size = New System.Drawing.Size(85, 20)
        Me.txt_月份列.TabIndex = 14
        Me.txt_月份列.Text = "3"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(197, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 14)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "月份列 :"
        '
        'txt_姓名列
        '
        Me.txt_姓名列.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_姓名列.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_姓名列.Location = New System.Drawing.Point(96, 115)
        Me.txt_姓名列.Name = "txt_姓名列"
        Me.txt_姓名列.Size = New System.Drawing.Size(85, 20)
        Me.txt_姓名列.TabIndex = 12
        Me.txt_姓名列.Text = "2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(23, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 14)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "姓名列 :"
        '
        'txt_开始行
        '
        Me.txt_开始行.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_开始行.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_开始行.Location = New System.Drawing.Point(107, 55)
        Me.txt_开始行.Name = "txt_开始行"
        Me.txt_开始行.Size = New System.Drawing.Size(74, 20)
        Me.txt_开始行.TabIndex = 10
        Me.txt_开始行.Text = "3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(23, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 14)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "表头所在行 :"
        '
        'txt_署名
        '
        Me.txt_署名.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_署名.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_署名.Location = New System.Drawing.Point(96, 23)
        Me.txt_署名.Name = "txt_署名"
        Me.txt_署名.Size = New System.Drawing.Size(244, 20)
        Me.txt_署名.TabIndex = 8
        Me.txt_署名.Text = "dalvovik发送软件"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(23, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 14)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "署名 :"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(692, 360)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txt_头部)
        Me.TabPage1.Controls.Add(Me.txt_底部)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(684, 334)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "邮件设置"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.txt_扣款列)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.txt_收入列)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Location = New System.Drawing.Point(421, 11)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(244, 121)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "图表"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Firebrick
        Me.Label15.Location = New System.Drawing.Point(19, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(160, 14)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "列之间用；隔开比如 3;5;6;7"
        '
        'txt_扣款列
        '
        Me.txt_扣款列.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_扣款列.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_扣款列.Location = New System.Drawing.Point(77, 85)
        Me.txt_扣款列.Name = "txt_扣款列"
        Me.txt_扣款列.Size = New System.Drawing.Size(152, 20)
        Me.txt_扣款列.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(19, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 14)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "扣款列:"
        '
        'txt_收入列
        '
        Me.txt_收入列.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_收入列.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_收入列.Location = New System.Drawing.Point(77, 55)
        Me.txt_收入列.Name = "txt_收入列"
        Me.txt_收入列.Size = New System.Drawing.Size(152, 20)
        Me.txt_收入列.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(19, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 14)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "收入列 :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(418, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 14)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "头部附加信息:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(418, 233)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 14)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "底部附加信息:"
        '
        'txt_头部
        '
        Me.txt_头部.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_头部.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_头部.Location = New System.Drawing.Point(421, 165)
        Me.txt_头部.Multiline = True
        Me.txt_头部.Name = "txt_头部"
        Me.txt_头部.Size = New System.Drawing.Size(244, 60)
        Me.txt_头部.TabIndex = 16
        '
        'txt_底部
        '
        Me.txt_底部.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_底部.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_底部.Location = New System.Drawing.Point(421, 257)
        Me.txt_底部.Multiline = True
        Me.txt_底部.Name = "txt_底部"
        Me.txt_底部.Size = New System.Drawing.Size(244, 63)
        Me.txt_底部.TabIndex = 18
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(684, 334)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "短信设置"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txt_短信网关密码)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txt_短信网关账号)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.chk_身份认证)
        Me.GroupBox3.Controls.Add(Me.txt_短信网关)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Location = New System.Drawing.Point(17, 17)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(634, 144)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "短信网关设置"
        '
        'txt_短信网关密码
        '
        Me.txt_短信网关密码.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_短信网关密码.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_短信网关密码.Location = New System.Drawing.Point(96, 88)
        Me.txt_短信网关密码.Name = "txt_短信网关密码"
        Me.txt_短信网关密码.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_短信网关密码.Size = New System.Drawing.Size(244, 20)
        Me.txt_短信网关密码.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(18, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 14)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "密码 :"
        '
        'txt_短信网关账号
        '
        Me.txt_短信网关账号.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_短信网关账号.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_短信网关账号.Location = New System.Drawing.Point(96, 64)
        Me.txt_短信网关账号.Name = "txt_短信网关账号"
        Me.txt_短信网关账号.Size = New System.Drawing.Size(244, 20)
        Me.txt_短信网关账号.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(18, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 14)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "帐号 :"
        '
        'chk_身份认证
        '
        Me.chk_身份认证.AutoSize = True
        Me.chk_身份认证.Checked = True
        Me.chk_身份认证.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_身份认证.Location = New System.Drawing.Point(21, 42)
        Me.chk_身份认证.Name = "chk_身份认证"
        Me.chk_身份认证.Size = New System.Drawing.Size(96, 16)
        Me.chk_身份认证.TabIndex = 2
        Me.chk_身份认证.Text = "需要身份验证"
        Me.chk_身份认证.UseVisualStyleBackColor = True
        '
        'txt_短信网关
        '
        Me.txt_短信网关.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_短信网关.ForeColor = System.Drawing.Color.Firebrick
        Me.txt_短信网关.Location = New System.Drawing.Point(96, 18)
        Me.txt_短信网关.Name = "txt_短信网关"
        Me.txt_短信网关.Size = New System.Drawing.Size(493, 20)
        Me.txt_短信网关.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Firebrick
        Me.Label12.Location = New System.Drawing.Point(18, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 14)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "短信网关"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(684, 334)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "发送其他信息"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btn_添加附件)
        Me.GroupBox6.Controls.Add(Me.txt_其他附件)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox6.Location = New System.Drawing.Point(0, 271)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(684, 63)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "附件"
        '
        'btn_添加附件
        '
        Me.btn_添加附件.Location = New System.Drawing.Point(14, 24)
        Me.btn_添加附件.Name = "btn_添加附件"
        Me.btn_添加附件.Size = New System.Drawing.Size(75, 23)
        Me.btn_添加附件.TabIndex = 2
        Me.btn_添加附件.Text = "添加附件"
        Me.btn_添加附件.UseVisualStyleBackColor = True
        '
        'txt_其他附件
        '
        Me.txt_其他附件.Dock = System.Windows.Forms.DockStyle.Right
        Me.txt_其他附件.Location = New System.Drawing.Point(102, 17)
        Me.txt_其他附件.Multiline = True
        Me.txt_其他附件.Name = "txt_其他附件"
        Me.txt_其他附件.Size = New System.Drawing.Size(579, 43)
        Me.txt_其他附件.TabIndex = 1
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txt_其他文本信息)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox5.Location = New System.Drawing.Point(0, 44)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(684, 227)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "文字信息"
        '
        'txt_其他文本信息
        '
        Me.txt_其他文本信息.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_其他文本信息.Location = New System.Drawing.Point(3, 17)
        Me.txt_其他文本信息.Multiline = True
        Me.txt_其他文本信息.Name = "txt_其他文本信息"
        Me.txt_其他文本信息.Size = New System.Drawing.Size(678, 207)
        Me.txt_其他文本信息.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txt_其他标题)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox7.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(684, 44)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "标题"
        '
        'txt_其他标题
        '
        Me.txt_其他标题.Location = New System.Drawing.Point(6, 17)
        Me.txt_其他标题.Name = "txt_其他标题"
        Me.txt_其他标题.Size = New System.Drawing.Size(541, 21)
        Me.txt_其他标题.TabIndex = 0
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frm_系统设置
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 397)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btn_保存)
        Me.Name = "frm_系统设置"
        Me.Text = "系统设置"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chk As System.Windows.Forms.CheckBox
    Friend WithEvents txtSMTP As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btn_保存 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_署名 As System.Windows.Forms.TextBox
    Friend WithEvents txt_月份列 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_姓名列 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_开始行 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chk_附件 As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_头部 As System.Windows.Forms.TextBox
    Friend WithEvents txt_底部 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_短信网关密码 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_短信网关账号 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chk_身份认证 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_短信网关 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_扣款列 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_收入列 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_开始列 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_结束列 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_其他附件 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_其他文本信息 As System.Windows.Forms.TextBox
    Friend WithEvents btn_添加附件 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_其他标题 As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
