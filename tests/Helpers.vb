' What the tests share: the program's folder, its data files, the dialogs they answer, and the
' SMTP server and SMS gateway they listen as.
Public Module Helpers
    Public ReadOnly 目录 As String = Application.StartupPath

    Public Function 路径(ByVal 文件 As String) As String
        Return IO.Path.Combine(目录, 文件)
    End Function

    ' A .xls of one sheet, a row per array (Nothing leaves a row empty); numbers are stored as
    ' numbers shown as #,##0.00, as on a payroll sheet.
    Public Sub 写表格(ByVal 文件 As String, ByVal ParamArray 行()() As String)
        Dim book As New NPOI.HSSF.UserModel.HSSFWorkbook
        Dim sheet = book.CreateSheet("Sheet1")
        Dim style = book.CreateCellStyle()
        style.DataFormat = book.CreateDataFormat().GetFormat("#,##0.00")
        For r As Integer = 0 To 行.Length - 1
            If 行(r) Is Nothing Then Continue For
            Dim row = sheet.CreateRow(r)
            For c As Integer = 0 To 行(r).Length - 1
                Dim value As Double
                If Double.TryParse(行(r)(c), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, value) Then
                    row.CreateCell(c).SetCellValue(value)
                    row.GetCell(c).CellStyle = style
                ElseIf 行(r)(c) <> "" Then
                    row.CreateCell(c).SetCellValue(行(r)(c))
                End If
            Next
        Next
        Using f = IO.File.Create(文件)
            book.Write(f)
        End Using
    End Sub

    ' 邮件地址本.xls from row 3: name, address, mobile.
    Public Sub 写地址本(ByVal ParamArray 人()() As String)
        写表格(路径("邮件地址本.xls"), New String()() {New String() {"邮件地址本"}, New String() {"姓名", "邮箱", "手机号"}}.Concat(人).ToArray())
    End Sub

    ' A payroll sheet: its title, its date at (2, 10), headings in row 3, a person a row from row 4.
    Public Function 写工资表(ByVal ParamArray 人()() As String) As String
        Dim 文件 As String = 路径("工资表.xls")
        写表格(文件, New String()() {New String() {"工资表"}, New String() {"", "", "", "", "", "", "", "", "", "2026年11月"}, New String() {"姓名", "基本工资", "奖金", "社保", "个税"}}.Concat(人).ToArray())
        Return 文件
    End Function

    ' System.ini as frm_系统设置 writes it; the first copy of a tag wins, so 改动 ("tag", value, …)
    ' go before the defaults.
    Public Sub 写设置(ByVal ParamArray 改动() As String)
        Dim str As String = ""
        For i As Integer = 0 To 改动.Length - 1 Step 2
            str = str & "~" & 改动(i) & "^" & 改动(i + 1) & "~" & 改动(i) & "^"
        Next
        str = str & "~SMTPServer^localhost~SMTPServer^~chk^0~chk^~SMTPUser^payroll@mail.example~SMTPUser^" &
            "~DWMC^示例单位~DWMC^~KSH^3~KSH^~XML^1~XML^~开始列^2~开始列^~结束列^5~结束列^" &
            "~收入列^2;3~收入列^~扣款列^4;5~扣款列^~mobileAd^" & 短信网关.地址 & "~mobileAd^"
        Call New cls_CopyRight().WriteFile(路径("System.ini"), str)
    End Sub

    ' Empties 日志\; gives what is logged from then on.
    Public Function 新日志() As Func(Of String())
        If IO.Directory.Exists(路径("日志")) Then IO.Directory.Delete(路径("日志"), True)
        Return Function() IO.Directory.GetFiles(路径("日志"))
    End Function

    ' Runs action, closing each message box it opens; gives their texts.
    Public Function 消息(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim box As Type = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If f.GetType() Is box Then
                                               texts.Add(box.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                               f.Close()
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    ' Answers the next ShowDialog of dialog with 文件 (several as "a" "b") and 打开.
    Public Sub 选择文件(ByVal dialog As FileDialog, ByVal 文件 As String)
        ' Mono's dialog can deadlock while it draws thumbnails of pictures: it opens in this folder.
        dialog.InitialDirectory = 目录
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim field = Function(type As Type, name As String) type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
                                   If Not CType(field(GetType(CommonDialog), "form"), Form).Visible Then Return
                                   timer.Dispose()
                                   CType(field(GetType(FileDialog), "fileNameComboBox"), Control).Text = 文件
                                   CType(field(GetType(FileDialog), "openSaveButton"), Button).PerformClick()
                               End Sub
        timer.Start()
    End Sub

    ' 指定工资表: chooses 工资表 in the main window's dialog.
    Public Sub 指定工资表(ByVal f As frm_工资条, ByVal 工资表 As String)
        选择文件(f.OpenFileDialog1, 工资表)
        f.btn_读取工资表.PerformClick()
    End Sub

    Public Function 主窗口() As frm_工资条
        Dim f As New frm_工资条
        f.Show()
        dalvovik.My.MyProject.Forms.frm_发送结果 = Nothing
        Return f
    End Function

    Public ReadOnly Property 发送结果 As frm_发送结果
        Get
            Return dalvovik.My.MyProject.Forms.frm_发送结果
        End Get
    End Property
End Module

' The SMTP server that the settings name (localhost:25): keeps each mail with its recipients.
Public Class SMTP服务器
    Public Shared ReadOnly 邮件 As New List(Of String)
    Private Shared listener As Net.Sockets.TcpListener

    Public Shared Sub 清空()
        If listener Is Nothing Then
            listener = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 25)
            listener.Start()
            Dim thread As New Threading.Thread(AddressOf 接收) With {.IsBackground = True}
            thread.Start()
        End If
        SyncLock 邮件
            邮件.Clear()
        End SyncLock
    End Sub

    ' The mails to one address, their base64 parts decoded.
    Public Shared Function 给(ByVal 地址 As String) As List(Of String)
        SyncLock 邮件
            Return 邮件.Where(Function(m) m.StartsWith("RCPT TO:<" & 地址 & ">")).ToList()
        End SyncLock
    End Function

    Private Shared Sub 接收()
        Do
            Try
                Using client = listener.AcceptTcpClient(), reader As New IO.StreamReader(client.GetStream()), writer As New IO.StreamWriter(client.GetStream())
                    writer.AutoFlush = True
                    writer.Write("220 localhost" & vbCrLf)
                    Dim 收件人 As String = "", line As String = reader.ReadLine()
                    Do While line IsNot Nothing AndAlso Not line.ToUpper().StartsWith("QUIT")
                        If line.ToUpper().StartsWith("RCPT") Then 收件人 = 收件人 & line & vbLf
                        If line.ToUpper() = "DATA" Then
                            writer.Write("354 go on" & vbCrLf)
                            Dim sb As New Text.StringBuilder(收件人)
                            line = reader.ReadLine()
                            Do While line <> "."
                                sb.Append(line & vbLf)
                                line = reader.ReadLine()
                                If line Is Nothing Then Throw New IO.EndOfStreamException ' the client hung up within a mail
                            Loop
                            SyncLock 邮件
                                邮件.Add(Regex.Replace(sb.ToString(), "(?im)^content-transfer-encoding: base64\n(?:.+\n)*\n((?:[A-Za-z0-9+/=]+\n)+)",
                                                     Function(m) m.Value & Text.Encoding.UTF8.GetString(Convert.FromBase64String(m.Groups(1).Value)) & vbLf))
                            End SyncLock
                        End If
                        writer.Write("250 ok" & vbCrLf)
                        line = reader.ReadLine()
                    Loop
                    writer.Write("221 bye" & vbCrLf)
                End Using
            Catch ex As IO.IOException
            End Try
        Loop
    End Sub
End Class

' The SMS gateway that the settings' 短信网关 names: keeps each posted form.
Public Class 短信网关
    Public Shared ReadOnly 地址 As String = "http://127.0.0.1:18090/"
    Public Shared ReadOnly 短信 As New List(Of Specialized.NameValueCollection)
    Private Shared listener As Net.HttpListener

    Public Shared Sub 清空()
        If listener Is Nothing Then
            listener = New Net.HttpListener
            listener.Prefixes.Add(地址)
            listener.Start()
            Dim thread As New Threading.Thread(AddressOf 接收) With {.IsBackground = True}
            thread.Start()
        End If
        短信.Clear()
    End Sub

    Private Shared Sub 接收()
        Do
            Dim context = listener.GetContext()
            Using reader As New IO.StreamReader(context.Request.InputStream)
                短信.Add(Web.HttpUtility.ParseQueryString(reader.ReadToEnd(), Text.Encoding.UTF8))
            End Using
            context.Response.Close()
        Loop
    End Sub
End Class
