''' <summary>
''' Tests mailing payslips through the local SMTP listener. Each test deletes the licence, clears
''' captured mail and SMS, writes settings with FJ set to 1, and writes an address book in which the
''' first person has two addresses, the second one and the third a malformed one; the send helper
''' loads a sheet and presses send.
''' </summary>
Public Class PayslipTests
    Public Sub New()
        IO.File.Delete(路径("ProtectKey.ini"))
        SMTP服务器.清空()
        短信网关.清空()
        写设置("FJ", "1")
        写地址本({"张三", "zhang@example.com;zhang2@example.com", ""}, {"李四", "li@example.com", ""}, {"王五", "wangwu-at-example.com", ""})
    End Sub

    ' 指定工资表, then 发送工资条; gives the message boxes.
    Private Function 发送(ByVal f As frm_工资条, ByVal 工资表 As String) As List(Of String)
        指定工资表(f, 工资表)
        Return 消息(Sub() f.btn_发送工资条.PerformClick())
    End Function

    <Fact>
    Public Sub 指定工资表_启用发送工资条()
        Dim 工资表 = 写工资表({"张三", "1234.5", "200", "50", "10"})
        Using f = 主窗口()
            Assert.False(f.btn_发送工资条.Enabled)
            指定工资表(f, 工资表)
            Assert.True(f.btn_发送工资条.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub 发送工资条_每个地址一封()
        Dim 日志 = 新日志()
        Using f = 主窗口()
            ' Two rows yield three payslips, one per address: the first row's two addresses each
            ' get a mail.
            Dim 消息 = 发送(f, 写工资表({"张三", "1234.5", "200", "50", "10"}, {"李四", "3000", "0", "20", "5"}))
            Assert.Equal({"发送完毕！发送了3份工资条！"}, 消息)
        End Using
        Dim mail = Assert.Single(SMTP服务器.给("zhang@example.com"))
        Assert.Single(SMTP服务器.给("zhang2@example.com"))
        Assert.Contains("<p>张三：您好！以下是您" & Now.Year & "年" & Now.Month & "月的工资条。</p>", mail)
        ' The amount shows as 1,234.50, the cell's displayed #,##0.00 text, not the stored number.
        Assert.Contains("<th scope='col'>基本工资</th><th scope='col'>奖金</th><th scope='col'>社保</th><th scope='col'>个税</th></tr><td class='alt'>1,234.50&nbsp;</td>", mail)
        Assert.Contains("本版本是试用版", mail)
        ' both charts inline, then the filled 工资条.xls
        Assert.Equal(2, Regex.Matches(mail, "<img src=""cid:([^""]+)"">").Cast(Of Match).Count(Function(m) mail.Contains("content-ID: <" & m.Groups(1).Value & ">" & vbLf & "content-type: image/png")))
        Assert.Contains("content-type: application/excel", mail)
        Dim 附件 As New Microsoft.Office.Interop.Excel.Application
        Dim sheet = 附件.Workbooks.Open(路径("工资条.xls")).Worksheets.Item(1)
        Assert.Equal("2026年11月", sheet.Cells(3, 10).Text)
        Assert.Equal("李四", sheet.Cells(6, 1).Text)
        Assert.Single(SMTP服务器.给("li@example.com"))
        Assert.Single(SMTP服务器.给("feedback@vendor.example"))
        Assert.Single(日志())
    End Sub

    <Fact>
    Public Sub 发送工资条_地址本里没有的姓名列入发送结果()
        Using f = 主窗口()
            发送(f, 写工资表({"赵六", "1000", "0", "0", "0"}, {"李四", "3000", "0", "20", "5"}))
            ' A name missing from the address book is listed on the mail tab (index 0), while
            ' later rows are still sent.
            Assert.Contains("赵六未找到邮箱地址", 发送结果.RichTextBox1.Text)
            Assert.Equal(0, 发送结果.TabControl1.SelectedIndex)
        End Using
        Assert.Single(SMTP服务器.给("li@example.com"))
    End Sub

    <Fact>
    Public Sub 发送工资条_错误的地址不发()
        Using f = 主窗口()
            发送(f, 写工资表({"王五", "1000", "0", "0", "0"}, {"李四", "3000", "0", "20", "5"}))
        End Using
        ' The malformed address is never handed to the SMTP server.
        Assert.Empty(SMTP服务器.给("wangwu-at-example.com"))
        Assert.Single(SMTP服务器.给("li@example.com"))
    End Sub

    <Fact>
    Public Sub 发送工资条_单独一个收入列也有图表()
        写设置("FJ", "1", "收入列", "2")
        Using f = 主窗口()
            发送(f, 写工资表({"李四", "3000", "0", "20", "5"}))
        End Using
        ' A single income column still gives both charts.
        Assert.Equal(2, Regex.Matches(Assert.Single(SMTP服务器.给("li@example.com")), "<img src=""cid:").Count)
    End Sub

    <Fact>
    Public Sub 停止发送_在下一行之前停下()
        Using f = 主窗口()
            ' Stop is pressed at each sending status; the current row's two mails still go out,
            ' but the next row never starts.
            AddHandler f.Label1.TextChanged, Sub() If f.Label1.Text.StartsWith("正在发送") Then f.btn_停止发送.PerformClick()
            Assert.Equal({"发送完毕！发送了2份工资条！"}, 发送(f, 写工资表({"张三", "1000", "0", "0", "0"}, {"李四", "3000", "0", "20", "5"})))
        End Using
        Assert.Empty(SMTP服务器.给("li@example.com"))
    End Sub
End Class
