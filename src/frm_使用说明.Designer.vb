<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_使用说明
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txt_说明 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txt_说明
        '
        Me.txt_说明.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_说明.Multiline = True
        Me.txt_说明.Name = "txt_说明"
        Me.txt_说明.ReadOnly = True
        Me.txt_说明.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_说明.TabIndex = 0
        Me.txt_说明.Text = "1. 参数设置：填写SMTP服务器；服务器需要身份验证时勾选""需要身份验证""，填写帐号（也是发信人地址）和密码。" & vbCrLf & _
            "2. 填写表头所在行、姓名列，以及工资条要发送的开始列、结束列（列号）；收入列、扣款列用于生成饼图，列号之间用;隔开，比如 3;5;6;7。" & vbCrLf & _
            "3. 勾选""发送附件""时，填好的 工资条.xls 随邮件一起发送；工资表第2行第10列的工资月份填入附件。" & vbCrLf & _
            "4. 发送手机短信前，在""短信设置""中填写短信网关的地址、帐号和密码。" & vbCrLf & _
            "5. 邮件地址本.xls 放在程序目录下：从第3行起，第1列姓名，第2列邮箱（多个邮箱用;隔开），第3列手机号。" & vbCrLf & _
            "6. 点击""指定工资表""选择工资表(.xls)，选择年、月，再点击""发送工资条""或""发送手机短信""；""停止发送""在发送下一行前停止。" & vbCrLf & _
            "7. ""检查邮件地址""检查地址本中的邮箱；""发送其他信息""把参数设置中的标题、文字信息和附件发给地址本中的每个人。" & vbCrLf & _
            "8. 找不到地址的姓名和发送失败的记录显示在""发送结果""窗口，并保存在程序目录的 日志 文件夹中。"
        '
        'frm_使用说明
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 320)
        Me.Controls.Add(Me.txt_说明)
        Me.Name = "frm_使用说明"
        Me.Text = "使用说明"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_说明 As System.Windows.Forms.TextBox
End Class
