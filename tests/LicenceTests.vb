''' <summary>
''' Tests registration from the main window: the dialog shows this machine's code, bad codes are
''' saved yet rejected so the program stays a trial, and both shop links start a browser. Each test
''' first deletes the licence and drops the cached registration form.
''' </summary>
Public Class LicenceTests
    Public Sub New()
        IO.File.Delete(路径("ProtectKey.ini"))
        dalvovik.My.MyProject.Forms.frm_注册 = Nothing
    End Sub

    <Fact>
    Public Sub 注册_显示本机的机器码()
        Using f = 主窗口()
            f.tsb_注册.PerformClick()
            Dim 机器码 = dalvovik.My.MyProject.Forms.frm_注册.txt_机器码.Text
            Assert.NotEmpty(机器码)
            Assert.Equal(New cls_CopyRight().GetMachineInfo(), 机器码)
        End Using
    End Sub

    ' An empty box, and a code in the file's DES coding whose captcha does not fit.
    <Theory>
    <InlineData("")>
    <InlineData("~PlainCode^~Style^Public~Style^~PlainCode^~Captcha^abc~Captcha^")>
    Public Sub 注册_无效的注册码被拒绝(ByVal 明文 As String)
        Dim 注册码 As String = If(明文 = "", "", New cls_CopyRight().encrypt(明文, "20111231"))
        Using f = 主窗口()
            f.tsb_注册.PerformClick()
            Dim 注册 = dalvovik.My.MyProject.Forms.frm_注册
            注册.txt_注册码.Text = 注册码
            Assert.Equal({"注册失败！" & vbCrLf & "授权文件非法！" & vbCrLf}, 消息(Sub() 注册.Button1.PerformClick()))
            ' The code reaches ProtectKey.ini even though verification then fails.
            Assert.Equal(注册码, IO.File.ReadAllText(路径("ProtectKey.ini")))
            Assert.False(cls_注册.fun正版验证())
        End Using
        Using f = 主窗口()
            Assert.Equal("dalvovik试用版", f.Text)
        End Using
    End Sub

    <Fact>
    Public Sub 获取注册码和购买正版_打开网店()
        Dim 浏览器 = IO.Directory.CreateDirectory(路径("浏览器")).FullName
        ' A fake iexplore.exe script placed first on PATH appends each URL it receives to a file
        ' that the test reads.
        IO.File.WriteAllText(IO.Path.Combine(浏览器, "iexplore.exe"), "#!/bin/sh" & vbLf & "echo ""$*"" >> """ & 浏览器 & "/地址""" & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(浏览器, "iexplore.exe")).WaitForExit()
        IO.File.Delete(IO.Path.Combine(浏览器, "地址"))
        Environment.SetEnvironmentVariable("PATH", 浏览器 & ":" & Environment.GetEnvironmentVariable("PATH"))
        Using f = 主窗口()
            f.tsb_注册.PerformClick()
            dalvovik.My.MyProject.Forms.frm_注册.Button2.PerformClick()
            f.购买正版ToolStripMenuItem.PerformClick()
        End Using
        Dim 地址 = IO.Path.Combine(浏览器, "地址")
        ' The browser starts asynchronously, so the test waits up to 50 × 100 ms = 5 s for both
        ' lines.
        For i As Integer = 1 To 50
            If IO.File.Exists(地址) AndAlso IO.File.ReadAllLines(地址).Length = 2 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The dialog button and the buy menu item open the same shop page.
        Assert.Equal({"http://shop.example/item.htm?id=1000001", "http://shop.example/item.htm?id=1000001"}, IO.File.ReadAllLines(地址))
    End Sub
End Class
