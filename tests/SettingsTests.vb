''' <summary>
''' Tests the settings window, address checks and notice mails: settings survive save and reload,
''' chosen files are appended to the attachment list, bad addresses are reported, and a notice goes
''' to each valid address with its attachments. Each test deletes the licence, clears captured mail
''' and drops the cached settings form.
''' </summary>
Public Class SettingsTests
    Public Sub New()
        IO.File.Delete(路径("ProtectKey.ini"))
        SMTP服务器.清空()
        dalvovik.My.MyProject.Forms.frm_系统设置 = Nothing
    End Sub

    <Fact>
    Public Sub 参数设置_保存后重新打开()
        IO.File.Delete(路径("System.ini"))
        Using f = 主窗口()
            f.参数设置ToolStripMenuItem.PerformClick()
            Dim 设置 = dalvovik.My.MyProject.Forms.frm_系统设置
            设置.txtSMTP.Text = "localhost"
            设置.chk.Checked = True
            设置.txtName.Text = "payroll@example.com"
            设置.txtPassword.Text = "pw"
            设置.txt_收入列.Text = "2;3"
            设置.txt_短信网关.Text = 短信网关.地址
            设置.txt_其他附件.Text = "/tmp/a.txt;"
            设置.chk_附件.Checked = True
            ' Saving shows one confirmation box and hides the window.
            Assert.Equal({"保存成功"}, 消息(Sub() 设置.btn_保存.PerformClick()))
            Assert.False(设置.Visible)
            ' Dropping the default instance makes the next menu click build a new form that
            ' reloads System.ini, so the checks test what was saved rather than the old controls.
            dalvovik.My.MyProject.Forms.frm_系统设置 = Nothing
            f.参数设置ToolStripMenuItem.PerformClick()
            设置 = dalvovik.My.MyProject.Forms.frm_系统设置
            Assert.Equal({"localhost", "payroll@example.com", "pw", "2;3", 短信网关.地址, "/tmp/a.txt;"},
                         {设置.txtSMTP.Text, 设置.txtName.Text, 设置.txtPassword.Text, 设置.txt_收入列.Text, 设置.txt_短信网关.Text, 设置.txt_其他附件.Text})
            Assert.True(设置.chk.Checked And 设置.chk_附件.Checked And 设置.txtName.Enabled)
            设置.chk.Checked = False
            ' chk governs the login boxes: checked enables them, and unchecked disables both user
            ' name and password.
            Assert.False(设置.txtName.Enabled Or 设置.txtPassword.Enabled)
            设置.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub 添加附件_追加所选的文件()
        Dim 设置 = dalvovik.My.MyProject.Forms.frm_系统设置
        设置.Show()
        设置.TabControl1.SelectedTab = 设置.TabPage3
        设置.txt_其他附件.Text = "/tmp/a.txt;"
        IO.File.WriteAllText(路径("b.txt"), "b")
        IO.File.WriteAllText(路径("c.txt"), "c")
        选择文件(设置.OpenFileDialog1, """" & 路径("b.txt") & """ """ & 路径("c.txt") & """")
        设置.btn_添加附件.PerformClick()
        ' Chosen files are appended after the existing text in the order picked, each ending with
        ' a semicolon.
        Assert.Equal("/tmp/a.txt;" & 路径("b.txt") & ";" & 路径("c.txt") & ";", 设置.txt_其他附件.Text)
        设置.Dispose()
    End Sub

    <Fact>
    Public Sub 检查邮件地址_没有错误()
        写设置()
        写地址本({"张三", "zhang@example.com", ""}, {"李四", "li@example.com", ""})
        Using f = 主窗口()
            Assert.Equal({"未发现错误！"}, 消息(Sub() f.btn_检查邮件地址.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub 检查邮件地址_列出错误的地址()
        写设置()
        写地址本({"张三", "zhang@example.com", ""}, {"王五", "wangwu-at-example.com", ""})
        Using f = 主窗口()
            ' Bad addresses raise no message box; the results window lists them and leaves valid
            ' entries out.
            Assert.Empty(消息(Sub() f.btn_检查邮件地址.PerformClick()))
            Assert.StartsWith("王五邮件地址错误：wangwu-at-example.com", 发送结果.RichTextBox1.Text)
            Assert.DoesNotContain("张三", 发送结果.RichTextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub 发送其他信息_发给地址本里的每个人()
        IO.File.WriteAllText(路径("通知.txt"), "notice")
        IO.File.WriteAllText(路径("附表.txt"), "table")
        写设置("其他标题", "放假通知", "其他文本信息", "<p>元旦放假三天</p>", "其他附件", 路径("通知.txt") & ";" & 路径("附表.txt"))
        写地址本({"张三", "zhang@example.com", ""}, {"李四", "li@example.com", ""}, {"王五", "wangwu-at-example.com", ""})
        Dim 日志 = 新日志()
        Using f = 主窗口()
            f.btn_发送其他信息.PerformClick()
            ' A bad address is reported with the notice title between name and error, and sending
            ' continues with the rest.
            Assert.Contains("王五放假通知邮件地址错误：wangwu-at-example.com", 发送结果.RichTextBox1.Text)
        End Using
        For Each 地址 In {"zhang@example.com", "li@example.com"}
            Dim mail = Assert.Single(SMTP服务器.给(地址))
            Assert.Contains("<p>元旦放假三天</p>", mail)
            ' The non-ASCII attachment names appear as UTF-8 base64 MIME encoded words.
            Assert.Contains("name=""=?utf-8?B?" & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("通知.txt")) & "?=""", mail)
            Assert.Contains("name=""=?utf-8?B?" & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("附表.txt")) & "?=""", mail)
        Next
        ' The whole notice run writes one log file.
        Assert.Single(日志())
    End Sub

    <Fact>
    Public Sub 使用说明_打开说明窗口()
        Using f = 主窗口()
            f.使用说明ToolStripMenuItem.PerformClick()
            Assert.True(dalvovik.My.MyProject.Forms.frm_使用说明.Visible)
            Assert.Contains("邮件地址本.xls", dalvovik.My.MyProject.Forms.frm_使用说明.txt_说明.Text)
            ' Dropping the default instance lets later tests open a fresh instructions window.
            dalvovik.My.MyProject.Forms.frm_使用说明 = Nothing
        End Using
    End Sub
End Class
