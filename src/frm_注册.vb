''' <summary>
''' Fills txt_机器码 with cls_注册.GetMachineInfo on load, passes the text of txt_注册码 to cls_注册.fun注册
''' when Button1 is clicked, and opens a web page in Internet Explorer when Button2 is clicked.
''' </summary>
Public Class frm_注册

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cls_注册.fun注册(txt_注册码.Text)
    End Sub

    Private Sub frm_注册_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the form a third of the way down the primary screen and centres it across; a
        ' 1080-pixel screen and a 300-pixel form give a Top of 260.
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height) / 3
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Icon = My.Forms.frm_工资条.Icon
        Me.txt_机器码.Text = cls_注册.GetMachineInfo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        System.Diagnostics.Process.Start("iexplore.exe", "http://shop.example/item.htm?id=1000001")
    End Sub
End Class
