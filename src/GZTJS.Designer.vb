<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_工资条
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_工资条))
        Me.btn_读取工资表 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.btn_发送工资条 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btn_停止发送 = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.使用说明ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.参数设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.购买正版ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsb_注册 = New System.Windows.Forms.ToolStripMenuItem
        Me.txt_Body = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmb_年 = New System.Windows.Forms.ComboBox
        Me.cmb_月 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btn_检查邮件地址 = New System.Windows.Forms.Button
        Me.btn_发送其他信息 = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_读取工资表
        '
        Me.btn_读取工资表.Location = New System.Drawing.Point(102, 143)
        Me.btn_读取工资表.Name = "btn_读取工资表"
        Me.btn_读取工资表.Size = New System.Drawing.Size(92, 35)
        Me.btn_读取工资表.TabIndex = 0
        Me.btn_读取工资表.Text = "指定工资表"
        Me.btn_读取工资表.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(97, 62)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(294, 29)
        Me.ProgressBar1.TabIndex = 1
        '
        'btn_发送工资条
        '
        Me.btn_发送工资条.Location = New System.Drawing.Point(200, 143)
        Me.btn_发送工资条.Name = "btn_发送工资条"
        Me.btn_发送工资条.Size = New System.Drawing.Size(85, 35)
        Me.btn_发送工资条.TabIndex = 2
        Me.btn_发送工资条.Text = "发送工资条"
        Me.btn_发送工资条.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(97, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "发送进度"
        '
        'btn_停止发送
        '
        Me.btn_停止发送.Location = New System.Drawing.Point(291, 143)
        Me.btn_停止发送.Name = "btn_停止发送"
        Me.btn_停止发送.Size = New System.Drawing.Size(92, 35)
        Me.btn_停止发送.TabIndex = 4
        Me.btn_停止发送.Text = "停止发送"
        Me.btn_停止发送.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.使用说明ToolStripMenuItem, Me.参数设置ToolStripMenuItem, Me.购买正版ToolStripMenuItem, Me.tsb_注册})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(474, 25)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '使用说明ToolStripMenuItem
        '
        Me.使用说明ToolStripMenuItem.Name = "使用说明ToolStripMenuItem"
        Me.使用说明ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.使用说明ToolStripMenuItem.Text = "使用说明"
        '
        '参数设置ToolStripMenuItem
        '
        Me.参数设置ToolStripMenuItem.Name = "参数设置ToolStripMenuItem"
        Me.参数设置ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.参数设置ToolStripMenuItem.Text = "参数设置"
        '
        '购买正版ToolStripMenuItem
        '
        Me.购买正版ToolStripMenuItem.Name = "购买正版ToolStripMenuItem"
        Me.购买正版ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.购买正版ToolStripMenuItem.Text = "购买正版"
        '
        'tsb_注册
        '
        Me.tsb_注册.Name = "tsb_注册"
        Me.tsb_注册.Size = New System.Drawing.Size(44, 21)
        Me.tsb_注册.Text = "注册"
        '
        'txt_Body
        '
        Me.txt_Body.Location = New System.Drawing.Point(365, 192)
        Me.txt_Body.Multiline = True
        Me.txt_Body.Name = "txt_Body"
        Me.txt_Body.Size = New System.Drawing.Size(69, 69)
        Me.txt_Body.TabIndex = 9
        Me.txt_Body.Text = resources.GetString("txt_Body.Text")
        Me.txt_Body.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(159, 270)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 12)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "示例科技公司"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(120, 241)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(221, 12)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "联系方式：李明 手机号：13000000000"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(200, 184)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 35)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "发送手机短信"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(173, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "年"
        '
        'cmb_年
        '
        Me.cmb_年.FormattingEnabled = True
        Me.cmb_年.Location = New System.Drawing.Point(102, 109)
        Me.cmb_年.Name = "cmb_年"
        Me.cmb_年.Size = New System.Drawing.Size(65, 20)
        Me.cmb_年.TabIndex = 15
        '
        'cmb_月
        '
        Me.cmb_月.FormattingEnabled = True
        Me.cmb_月.Location = New System.Drawing.Point(196, 109)
        Me.cmb_月.Name = "cmb_月"
        Me.cmb_月.Size = New System.Drawing.Size(43, 20)
        Me.cmb_月.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(245, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "月"
        '
        'btn_检查邮件地址
        '
        Me.btn_检查邮件地址.Location = New System.Drawing.Point(102, 184)
        Me.btn_检查邮件地址.Name = "btn_检查邮件地址"
        Me.btn_检查邮件地址.Size = New System.Drawing.Size(92, 35)
        Me.btn_检查邮件地址.TabIndex = 18
        Me.btn_检查邮件地址.Text = "检查邮件地址"
        Me.btn_检查邮件地址.UseVisualStyleBackColor = True
        '
        'btn_发送其他信息
        '
        Me.btn_发送其他信息.Location = New System.Drawing.Point(291, 184)
        Me.btn_发送其他信息.Name = "btn_发送其他信息"
        Me.btn_发送其他信息.Size = New System.Drawing.Size(92, 35)
        Me.btn_发送其他信息.TabIndex = 19
        Me.btn_发送其他信息.Text = "发送其他信息"
        Me.btn_发送其他信息.UseVisualStyleBackColor = True
        '
        'frm_工资条
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 307)
        Me.Controls.Add(Me.btn_发送其他信息)
        Me.Controls.Add(Me.btn_检查邮件地址)
        Me.Controls.Add(Me.cmb_月)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmb_年)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_停止发送)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_发送工资条)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btn_读取工资表)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.txt_Body)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frm_工资条"
        Me.Text = "工资条发送系统"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_读取工资表 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btn_发送工资条 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_停止发送 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 使用说明ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txt_Body As System.Windows.Forms.TextBox
    Friend WithEvents 参数设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 购买正版ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tsb_注册 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmb_年 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_月 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btn_检查邮件地址 As System.Windows.Forms.Button
    Friend WithEvents btn_发送其他信息 As System.Windows.Forms.Button

End Class
