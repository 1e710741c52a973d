''' <summary>
''' Tests sending payslips by SMS to the local gateway listener. Each test deletes the licence,
''' clears captured messages, saves the gateway account and password, and writes an address book
''' giving the first person two numbers and the second one; the helper loads a sheet, picks month 11
''' and presses the SMS button.
''' </summary>
Public Class SmsTests
    Public Sub New()
        IO.File.Delete(路径("ProtectKey.ini"))
        短信网关.清空()
        写设置("mobileUser", "gzt", "mobilePWD", "secret")
        写地址本({"张三", "", "13900000001;13800000002"}, {"李四", "", "13700000003"})
    End Sub

    ' 指定工资表 and the month, then 发送手机短信; gives the message boxes.
    Private Function 发送(ByVal f As frm_工资条, ByVal 工资表 As String) As List(Of String)
        指定工资表(f, 工资表)
        f.cmb_月.Text = "11"
        Return 消息(Sub() f.Button2.PerformClick())
    End Function

    <Fact>
    Public Sub 发送手机短信_每个手机号一条()
        Dim 日志 = 新日志()
        Using f = 主窗口()
            ' Two numbers give two messages; the row missing from the address book goes to the SMS
            ' tab (index 1).
            Assert.Equal({"发送完毕！发送了2条短信！"}, 发送(f, 写工资表({"张三", "1234.5", "200", "50", "10"}, {"赵六", "1000", "0", "0", "0"})))
            Assert.Contains("赵六未找到手机号", 发送结果.RichTextBox2.Text)
            Assert.Equal(1, 发送结果.TabControl1.SelectedIndex)
        End Using
        Assert.Equal({"13900000001", "13800000002"}, 短信网关.短信.Select(Function(s) s("mobile")))
        Assert.All(短信网关.短信, Sub(s) Assert.Equal("尊敬的张三您11月工资条：基本工资:1234.50奖金:200社保:50个税:10【示例单位】", s("content")))
        Assert.Equal("gzt", 短信网关.短信(0)("user"))
        Assert.Equal("secret", 短信网关.短信(0)("pwd"))
        Assert.Single(日志())
    End Sub

    <Fact>
    Public Sub 发送手机短信_空项不发()
        Using f = 主窗口()
            发送(f, 写工资表({"李四", "3000", "", "20", "5"}))
        End Using
        ' An empty cell drops its whole item from the text.
        Assert.Equal("尊敬的李四您11月工资条：基本工资:3000社保:20个税:5【示例单位】", Assert.Single(短信网关.短信)("content"))
    End Sub

    ' 结束列 0: up to the sheet's last column, the 10th (where the date is).
    <Fact>
    Public Sub 发送手机短信_结束列为0时发到最后一列()
        写设置("结束列", "0")
        写表格(路径("工资表.xls"), {"工资表"}, {"", "", "", "", "", "", "", "", "", "2026年11月"}, {"姓名", "基本工资", "", "", "", "", "", "", "", "实发"}, {"李四", "3000", "", "", "", "", "", "", "", "2975"})
        Using f = 主窗口()
            发送(f, 路径("工资表.xls"))
        End Using
        ' With 结束列 0, empty heading columns are skipped up to 实发 in column 10.
        Assert.Equal("尊敬的李四您11月工资条：基本工资:3000实发:2975【示例单位】", Assert.Single(短信网关.短信)("content"))
    End Sub
End Class
