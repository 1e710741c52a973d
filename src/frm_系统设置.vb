''' <summary>
''' Stores and reloads the mail-sending, SMS-gateway, spreadsheet-layout and attachment settings in
''' System.ini beside the executable. Saving builds one string in which each value sits between two
''' copies of its own "~key^" marker, then passes it to cls_CopyRight.WriteFile. Loading reads the
''' file with ReadFile and pulls out each value by splitting on its marker. The chk box decides
''' whether the SMTP account fields are editable, both on load and whenever it changes.
''' </summary>
Public Class frm_系统设置
    Private Sub btn_保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_保存.Click
        Dim str As String
        ' Wrapping a value in its marker on both sides makes that value element 1 after a Split on
        ' the marker. A value that contains its own marker text would come back truncated.
        str = "~SMTPServer^" + txtSMTP.Text + "~SMTPServer^"
        If chk.Checked = True Then
            str = str + "~chk^1~chk^"
        Else
            str = str + "~chk^0~chk^"
        End If

        str = str + "~mobileAd^" + txt_短信网关.Text + "~mobileAd^"
        str = str + "~mobileUser^" + txt_短信网关账号.Text + "~mobileUser^"
        str = str + "~mobilePWD^" + txt_短信网关密码.Text + "~mobilePWD^"
        str = str + "~SMTPUser^" + txtName.Text + "~SMTPUser^"
        str = str + "~SMTPPWD^" + txtPassword.Text + "~SMTPPWD^"
        str = str + "~DWMC^" + txt_署名.Text + "~DWMC^"
        str = str + "~KSH^" + txt_开始行.Text + "~KSH^"
        str = str + "~XML^" + txt_姓名列.Text + "~XML^"
        str = str + "~YFL^" + txt_月份列.Text + "~YFL^"
        str = str + "~TBXX^" + txt_头部.Text + "~TBXX^"
        str = str + "~DBXX^" + txt_底部.Text + "~DBXX^"
        str = str + "~开始列^" + txt_开始列.Text + "~开始列^"
        str = str + "~结束列^" + txt_结束列.Text + "~结束列^"
        str = str + "~收入列^" + txt_收入列.Text + "~收入列^"
        str = str + "~扣款列^" + txt_扣款列.Text + "~扣款列^"
        str = str + "~其他标题^" + txt_其他标题.Text + "~其他标题^"
        str = str + "~其他文本信息^" + txt_其他文本信息.Text + "~其他文本信息^"
        str = str + "~其他附件^" + txt_其他附件.Text + "~其他附件^"

        If chk_附件.Checked Then
            str = str + "~FJ^1~FJ^"
        Else
            ' Unchecked writes an empty value rather than "0". Load treats anything other than "1"
            ' as unchecked.
            str = str + "~FJ^~FJ^"
        End If

        Dim myCR As New cls_CopyRight
        ' The form hides only when WriteFile returns True; otherwise it stays open with no
        ' message.
        If myCR.WriteFile(Application.StartupPath + "\System.ini", str) = True Then
            MsgBox("保存成功")
            Me.Hide()
        End If
    End Sub

    Private Sub frm_系统设置_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 3
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Icon = frm_工资条.Icon
        Dim myCR As New cls_CopyRight

        If My.Computer.FileSystem.FileExists(Application.StartupPath + "\System.ini") Then
            Dim b As String

            b = myCR.ReadFile(Application.StartupPath + "\System.ini")
            ' Appending the marker before Split guarantees at least two elements, so a key missing
            ' from the file gives "" instead of an index error. For example, b="~KSH^3~KSH^"
            ' splits into {"~KSH^3~KSH^", ""}, so the SMTP field gets "".
            txtSMTP.Text = Split(b + "~SMTPServer^", "~SMTPServer^")(1)
            txtName.Text = Split(b + "~SMTPUser^", "~SMTPUser^")(1)
            txtPassword.Text = Split(b + "~SMTPPWD^", "~SMTPPWD^")(1)

            txt_短信网关.Text = Split(b + "~mobileAd^", "~mobileAd^")(1)
            txt_短信网关账号.Text = Split(b + "~mobileUser^", "~mobileUser^")(1)
            txt_短信网关密码.Text = Split(b + "~mobilePWD^", "~mobilePWD^")(1)

            txt_署名.Text = Split(b + "~DWMC^", "~DWMC^")(1)
            txt_开始行.Text = Split(b + "~KSH^", "~KSH^")(1)
            txt_姓名列.Text = Split(b + "~XML^", "~XML^")(1)
            txt_月份列.Text = Split(b + "~YFL^", "~YFL^")(1)
            txt_头部.Text = Split(b + "~TBXX^", "~TBXX^")(1)
            txt_底部.Text = Split(b + "~DBXX^", "~DBXX^")(1)

            txt_收入列.Text = Split(b + "~收入列^", "~收入列^")(1)
            txt_扣款列.Text = Split(b + "~扣款列^", "~扣款列^")(1)
            txt_开始列.Text = Split(b + "~开始列^", "~开始列^")(1)
            txt_结束列.Text = Split(b + "~结束列^", "~结束列^")(1)

            txt_其他标题.Text = Split(b + "~其他标题^", "~其他标题^")(1)
            txt_其他文本信息.Text = Split(b + "~其他文本信息^", "~其他文本信息^")(1)
            txt_其他附件.Text = Split(b + "~其他附件^", "~其他附件^")(1)

            If Split(b + "~FJ^", "~FJ^")(1) = "1" Then
                chk_附件.Checked = True
            Else
                chk_附件.Checked = False
            End If

            If Split(b + "~chk^", "~chk^")(1) = "1" Then
                chk.Checked = True
                ' The enabled state is set here directly because assigning Checked a value it
                ' already holds does not raise CheckedChanged.
                txtName.Enabled = True
                txtPassword.Enabled = True
            Else
                chk.Checked = False
                txtName.Enabled = False
                txtPassword.Enabled = False
            End If

        Else
            ' With no file, only the SMTP fields and chk are reset; the other boxes keep their
            ' designer values.
            txtSMTP.Text = ""
            txtName.Text = ""
            txtPassword.Text = ""
            chk.Checked = False
        End If
        ' This runs after either branch, so the signature read from the file is always replaced,
        ' by str单位名称 when it is non-empty and otherwise by the fixed default.
        If str单位名称 <> "" Then
            txt_署名.Text = str单位名称

        Else
            txt_署名.Text = "dalvovik发送系统"
        End If

    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk.CheckedChanged
        ' Account and password are editable only while chk is checked.
        If chk.Checked Then
            txtName.Enabled = True
            txtPassword.Enabled = True
        Else
            txtName.Enabled = False
            txtPassword.Enabled = False
        End If
    End Sub

    Private Sub btn_添加附件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_添加附件.Click
        Dim i As Int32

        ' Each chosen path is appended with a trailing ";" to the existing text, so repeated picks
        ' accumulate and can repeat a path.
        OpenFileDialog1.Multiselect = True
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            For i = 0 To OpenFileDialog1.FileNames.Length - 1
                txt_其他附件.Text = txt_其他附件.Text + OpenFileDialog1.FileNames(i) + ";"
            Next

        End If
    End Sub
End Class
