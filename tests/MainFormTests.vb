''' <summary>
''' With no licence file, the main window shows the trial title, years 2010 to the current one and
''' months 1 to 12, and preselects today's year and month.
''' </summary>
Public Class MainFormTests
    <Fact>
    Public Sub 启动_试用版标题和今天的年月()
        IO.File.Delete(路径("ProtectKey.ini"))
        Using f = 主窗口()
            Assert.Equal("dalvovik试用版", f.Text)
            Assert.Equal(Enumerable.Range(2010, Now.Year - 2009).ToList(), f.cmb_年.Items.Cast(Of Integer).ToList())
            Assert.Equal(Enumerable.Range(1, 12).ToList(), f.cmb_月.Items.Cast(Of Integer).ToList())
            Assert.Equal(CStr(Now.Year), f.cmb_年.Text)
            Assert.Equal(CStr(Now.Month), f.cmb_月.Text)
        End Using
    End Sub
End Class
