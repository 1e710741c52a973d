''' <summary>
''' Reads a payroll workbook through Excel automation and, for each employee row, either mails an
''' HTML pay slip or sends a text message, with recipients looked up by name in an address-book
''' workbook. Settings come from System.ini through sub读取邮件参数, which each send button calls before
''' work starts; sub读取邮箱地址本 then fills the name/address arrays. The row loop builds a string array
''' per row whose last slot carries the recipient, and hands it to sub生成工资条 or sub生成发送短信. Unmatched
''' names and failed sends accumulate in StringBuilders that the click handlers show in frm_发送结果 and
''' that sub保存发送日志 writes to a log file and then clears. A stop button sets a flag that the row loop
''' checks between rows, which works because the loop and each send pump messages with
''' Application.DoEvents.
''' </summary>
Public Class frm_工资条

    '********************************************定义全局变量*******************************************************
    Dim str工资表文件 As String, bln发送否 As Boolean

    ' 读取表格标题的字符串数组
    Dim sz标题数组() As String

    ' 读取工资表中的工资日期
    Dim str工资日期 As String

    '从工资表中取出的邮件地址数组
    Dim sz邮箱地址(,) As String

    '工资表中的短信地址
    Dim sz短信地址(,) As String


    '邮件发送参数
    Dim strSMTPServer As String
    Dim strSMTPChk As String
    Dim strSMTPUser As String
    Dim strSMTPPWD As String

    '单位名称
    Dim strDWMC As String

    '关键列列号
    Dim str头部信息 As String, str底部信息 As String
    Dim str短信网关 As String, str网关账号 As String, str网关密码 As String
    ''' <summary>
    ''' The income and deduction lists hold 1-based worksheet column numbers separated by ";".
    ''' int开始列 and int结束列 bound the columns shown in the mail table and the text message, and an end
    ''' column of 0 is resolved later to the last used column.
    ''' </summary>
    Dim str收入列 As String, str扣款列 As String, int开始列 As Integer, int结束列 As Integer
    Dim str其他标题 As String, str其他文本信息 As String, str其他附件 As String
    ''' <summary>
    ''' Split forms of the two column lists, filled by sub读取邮件参数. Each entry n indexes a row value
    ''' directly as sz工资条(n) and its heading as sz标题数组(n - 1).
    ''' </summary>
    Dim sz收入列() As String, sz扣款列() As String


    '关键行
    Dim int开始行 As Integer, int姓名列 As Integer, int月份列 As Integer

    ''' <summary>
    ''' Set from the FJ setting; when True, each mail also carries a per-employee copy of the
    ''' 工资条.xls template filled with that row.
    ''' </summary>
    Private bln是否发送附件 As Boolean

    '********************************************定义全局变量*******************************************************

    '短信字符串文本
    Private str短信文本 As String = ""
    ''' <summary>
    ''' Phone number or numbers of the current row, several of them joined by ";"; overwritten for
    ''' every row.
    ''' </summary>
    Private str手机号 As String

    ''' <summary>
    ''' Snapshot of sb发送失败记录 that the click handlers take to decide whether to open the result
    ''' window.
    ''' </summary>
    Private str发送记录 As String
    ''' <summary>
    ''' Collects address-parse, message-build and SMTP failures, with each entry ending in Chr(10)
    ''' &amp; Chr(13). It is cleared at the start of mail runs and after every log write.
    ''' </summary>
    Private sb发送失败记录 As New System.Text.StringBuilder '保存发送失败邮件地址
    ''' <summary>
    ''' Names that have no mail address. The handlers test Length &gt; 2 because every entry ends
    ''' with two control characters, so any real entry is longer than that.
    ''' </summary>
    Private sb联系人查询记录 As New System.Text.StringBuilder
    ''' <summary>
    ''' Names that have no phone number; shown on the second tab of the result window after an SMS
    ''' run.
    ''' </summary>
    Private sb联系人手机号 As New Text.StringBuilder
    '读取邮件发送的参数
    Private Sub sub读取邮件参数()
        ' Loads the settings from System.ini in the startup folder. When the file is missing,
        ' nothing is assigned and every field keeps whatever an earlier call loaded. Each value is
        ' read with the same split idiom, explained at the first use below.
        Dim str系统参数 As String

        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\System.ini") Then

            Dim obj As New cls_CopyRight
            str系统参数 = obj.ReadFile(Application.StartupPath & "\System.ini")

            ' The value is the second piece of a split on "~KEY^", that is, the text between the
            ' first and second occurrence of the marker. Appending the marker guarantees that a
            ' second piece exists, so a missing key yields "" rather than an index error. For
            ' example, "~SMTPServer^abc~SMTPServer^" plus the appended marker splits into "",
            ' "abc", "", "" and yields "abc".
            strSMTPServer = Split(str系统参数 & "~SMTPServer^", "~SMTPServer^")(1)
            strSMTPUser = Split(str系统参数 & "~SMTPUser^", "~SMTPUser^")(1)
            strSMTPPWD = Split(str系统参数 & "~SMTPPWD^", "~SMTPPWD^")(1)

            ' The gateway settings are stored on cls_短信接口, not on this form's fields of the same
            ' names. An empty gateway value falls back to the built-in address.
            cls_短信接口.str短信网关 = Split(str系统参数 & "~mobileAd^", "~mobileAd^")(1)
            If cls_短信接口.str短信网关 = "" Then
                cls_短信接口.str短信网关 = "http://www.gysoft.cn/smspost/send.aspx"
            End If

            cls_短信接口.str网关账号 = Split(str系统参数 & "~mobileUser^", "~mobileUser^")(1)
            cls_短信接口.str网关密码 = Split(str系统参数 & "~mobilePWD^", "~mobilePWD^")(1)

            strDWMC = Split(str系统参数 & "~DWMC^", "~DWMC^")(1)

            ' Val turns a missing or non-numeric value into 0. int开始行 is the heading row of the
            ' payroll sheet, and data starts one row below it. int姓名列 is the 1-based column whose
            ' name drives the address lookups.
            int开始行 = Val(Split(str系统参数 & "~KSH^", "~KSH^")(1))
            int姓名列 = Val(Split(str系统参数 & "~XML^", "~XML^")(1))
            int月份列 = Val(Split(str系统参数 & "~YFL^", "~YFL^")(1))


            str头部信息 = Split(str系统参数 & "~TBXX^", "~TBXX^")(1)
            str底部信息 = Split(str系统参数 & "~DBXX^", "~DBXX^")(1)
            str收入列 = Split(str系统参数 & "~收入列^", "~收入列^")(1)
            str扣款列 = Split(str系统参数 & "~扣款列^", "~扣款列^")(1)

            int开始列 = Val(Split(str系统参数 & "~开始列^", "~开始列^")(1))
            int结束列 = Val(Split(str系统参数 & "~结束列^", "~结束列^")(1))

            str其他标题 = Split(str系统参数 & "~其他标题^", "~其他标题^")(1)
            str其他文本信息 = Split(str系统参数 & "~其他文本信息^", "~其他文本信息^")(1)
            str其他附件 = Split(str系统参数 & "~其他附件^", "~其他附件^")(1)

            ' Split of an empty string would return one empty element, so an empty setting erases
            ' the array instead of leaving a blank column number in it.
            If str收入列 <> "" Then
                sz收入列 = Split(str收入列, ";")
            Else
                Erase sz收入列
            End If

            If str扣款列 <> "" Then
                sz扣款列 = Split(str扣款列, ";")
            Else
                Erase sz扣款列
            End If


            ' Only the exact value "1" turns the attachment option on; any other value, including
            ' a missing key, turns it off.
            If Split(str系统参数 & "~FJ^", "~FJ^")(1) = "1" Then
                bln是否发送附件 = True
            Else
                bln是否发送附件 = False
            End If

            ' When this is "1", every send in this form attaches credentials built from SMTPUser
            ' and SMTPPWD.
            If Split(str系统参数 & "~chk^", "~chk^")(1) = "1" Then
                strSMTPChk = "1"
            Else
                strSMTPChk = ""
            End If
        End If
    End Sub

    '读取工资表
    Private Sub btn_读取工资表_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_读取工资表.Click
        ' Clearing FileName keeps the dialog from pre-filling the previous choice. Only the path
        ' is stored here and the send button is enabled; the workbook itself is opened when
        ' sending starts.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "EXCEL文件(*.xls)|*.xls"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            str工资表文件 = OpenFileDialog1.FileName
            btn_发送工资条.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Mail run: opens the first sheet of the payroll workbook, takes the headings from row int开始行,
    ''' and for each later row with a non-empty column A builds the value array, looks up the name's
    ''' addresses and calls sub生成工资条 once per address. It finishes by closing Excel, reporting the
    ''' count and calling sub发反馈信息.
    ''' </summary>
    Private Sub sub读取工资表(ByVal ExcelName As String)
        Dim objExcelApp As Microsoft.Office.Interop.Excel.Application

        Dim objExcelApp_WorkBook As Microsoft.Office.Interop.Excel.Workbook

        Dim objExcelApp_Sheet As Microsoft.Office.Interop.Excel.Worksheet

        Dim Max_Col, Max_Row As Integer

        Dim i, j As Integer
        Dim sz工资条() As String

        ' sub生成工资条 writes its pictures and attachment copies into this folder, so the folder must
        ' exist before the first row is processed.
        If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\工资条") = False Then
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\工资条")
        End If


        '<Open Excel File Application Object>
        Call sub读取邮箱地址本()

        ' The address book has already been loaded at this point by sub读取邮箱地址本, which uses its own
        ' Excel instance and quits it on success.
        objExcelApp = New Microsoft.Office.Interop.Excel.Application
        ' Counts messages attempted, one per address rather than one per row.
        Dim intI As Integer = 0
        With objExcelApp
            Try
                '<Open Excel File>
                objExcelApp_WorkBook = .Workbooks.Open(ExcelName)

                objExcelApp_Sheet = objExcelApp_WorkBook.Worksheets.Item(1)

                '<Get Right Rows And Cols Of Worksheets>
                Max_Row = objExcelApp_Sheet.UsedRange.Rows.Count
                Max_Col = objExcelApp_Sheet.UsedRange.Columns.Count

                ' sz标题数组 is zero-based, so the heading of column i sits at index i-1, while row
                ' values are stored at index i. With 5 used columns, the headings fill indices 0
                ' to 4 and the values fill sz工资条(1) to sz工资条(5).
                ReDim sz标题数组(Max_Col)
                For i = 1 To Max_Col
                    sz标题数组(i - 1) = objExcelApp_Sheet.Cells(int开始行, i).text
                Next
                ' The pay date comes from a fixed cell, row 2 column 10, and sub生成工资条 later writes
                ' it into cell (3,10) of the template.
                str工资日期 = objExcelApp_Sheet.Cells(2, 10).text
                '<Read Contents Of Worksheets>
                For j = int开始行 + 1 To Max_Row

                    ' The stop flag set by btn_停止发送 is checked only here, between rows, so the
                    ' current row finishes sending before the run stops.
                    If bln发送否 = True Then
                        ProgressBar1.Value = 0
                        Label1.Text = "发送进度"
                        Exit For
                    End If
                    ' One slot past the last column holds the recipient address, which sub生成工资条
                    ' reads back through UBound. With Max_Col = 5, the array runs from 0 to 6:
                    ' index 0 is unused and index 6 holds the address. The array is redimensioned
                    ' for each row, so no value carries over from the previous row.
                    ReDim sz工资条(Max_Col + 1)
                    ' Rows with an empty first column are skipped entirely, with no lookup, no
                    ' count and no progress update.
                    If objExcelApp_Sheet.Cells(j, 1).text <> "" Then

                        '拼接工资条的内容
                        For i = 1 To Max_Col
                            sz工资条(i) = objExcelApp_Sheet.Cells(j, i).text
                        Next

                        '查找姓名栏所对应的邮箱地址
                        Dim str邮箱地址 As String
                        ' Looks up the name cell with its spaces removed; the first address-book
                        ' match wins, and "" means no match.
                        str邮箱地址 = fun查询邮箱地址(objExcelApp_Sheet.Cells(j, int姓名列).text)

                        ' A missing name is logged here. The row then falls through both branches
                        ' below and sends nothing.
                        If str邮箱地址 = "" Then
                            sb联系人查询记录.Append(objExcelApp_Sheet.Cells(j, int姓名列).text)
                            sb联系人查询记录.Append("未找到邮箱地址")
                            sb联系人查询记录.Append(Chr(10))
                            sb联系人查询记录.Append(Chr(13))

                        End If

                        ' Several addresses in one entry are separated by ";". For example,
                        ' "a@x;b@y" becomes "a@x;b@y;", which splits into three pieces, and the
                        ' loop up to UBound-1 visits the two addresses. Empty pieces from doubled
                        ' separators are skipped. Each address gets its own message and adds one
                        ' to the count.
                        If InStr(str邮箱地址, ";") > 0 Then
                            Dim sz邮箱地址() As String
                            sz邮箱地址 = Split(str邮箱地址 & ";", ";")
                            '对应不同的人员有多个邮箱地址的情况
                            Dim m As Integer
                            For m = 0 To UBound(sz邮箱地址) - 1
                                If sz邮箱地址(m) <> "" Then
                                    sz工资条(Max_Col + 1) = sz邮箱地址(m)
                                    ' An error while building or sending one message is shown in a
                                    ' message box and does not stop the row loop.
                                    Try
                                        Call sub生成工资条(sz工资条)
                                    Catch ex As Exception
                                        MsgBox(ex.Message)
                                    End Try

                                    intI = intI + 1
                                End If
                            Next m
                        ElseIf str邮箱地址 <> "" Then
                            sz工资条(Max_Col + 1) = str邮箱地址


                            Try
                                Call sub生成工资条(sz工资条)
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                            intI = intI + 1

                        End If
                        '更新进度条
                        ProgressBar1.Value = j / Max_Row * 100
                        ' Progress is the row number over the used row count, so the last row
                        ' reaches 100. DoEvents lets the stop click and repaints run between rows.
                        Label1.Text = "正在发送工资条，发送进度 " & j & "/" & Max_Row
                        Application.DoEvents()
                    End If

                Next

                ' Resets the progress display and the stop flag so the next run starts clean.
                ProgressBar1.Value = 0
                Label1.Text = "发送进度"
                bln发送否 = False
                btn_停止发送.Enabled = False
                MsgBox("发送完毕！发送了" & intI & "份工资条！")

                '<Close Excel File Application Object>
                .DisplayAlerts = False
                ' DisplayAlerts is turned off so that Close does not prompt about unsaved changes.
                objExcelApp_WorkBook.Close()
                .Quit()
                .DisplayAlerts = True

                '<Dereference Objects>
                objExcelApp = Nothing
                objExcelApp_WorkBook = Nothing
                objExcelApp_Sheet = Nothing
                ' Runs only when the whole loop completed without an exception reaching the outer
                ' Catch.
                sub发反馈信息()

                '<Handle Errors And Display Errors:>
            Catch objError As Exception

                objExcelApp = Nothing
                objExcelApp_WorkBook = Nothing
                objExcelApp_Sheet = Nothing

                MsgBox(objError.Message)

            End Try
        End With
    End Sub

    '防骚扰！
    Private Sub sub发送短信(ByVal ExcelName As String)
        ' SMS run: walks the sheet the same way as sub读取工资表, but looks names up in the phone
        ' column and passes each number to sub生成发送短信. No usage notice is sent at the end.
        Dim objExcelApp As Microsoft.Office.Interop.Excel.Application
        Dim objExcelApp_WorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim objExcelApp_Sheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim Max_Col, Max_Row As Integer
        Dim i, j As Integer
        Dim sz工资条() As String

        If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\工资条") = False Then
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\工资条")
        End If


        '<Open Excel File Application Object>
        Call sub读取邮箱地址本()

        objExcelApp = New Microsoft.Office.Interop.Excel.Application
        Dim intI As Integer = 0
        With objExcelApp
            Try
                '<Open Excel File>
                objExcelApp_WorkBook = .Workbooks.Open(ExcelName)

                objExcelApp_Sheet = objExcelApp_WorkBook.Worksheets.Item(1)

                '<Get Right Rows And Cols Of Worksheets>
                Max_Row = objExcelApp_Sheet.UsedRange.Rows.Count
                Max_Col = objExcelApp_Sheet.UsedRange.Columns.Count

                ReDim sz标题数组(Max_Col)
                For i = 1 To Max_Col
                    sz标题数组(i - 1) = objExcelApp_Sheet.Cells(int开始行, i).text
                Next
                str工资日期 = objExcelApp_Sheet.Cells(2, 10).text
                '<Read Contents Of Worksheets>
                For j = int开始行 + 1 To Max_Row

                    If bln发送否 = True Then
                        ProgressBar1.Value = 0
                        Label1.Text = "发送进度"
                        Exit For
                    End If
                    ReDim sz工资条(Max_Col + 1)
                    If objExcelApp_Sheet.Cells(j, 1).text <> "" Then

                        '拼接工资条的内容
                        For i = 1 To Max_Col
                            sz工资条(i) = objExcelApp_Sheet.Cells(j, i).text
                        Next

                        ' The lookup uses the phone column of the address book, with spaces
                        ' removed from both names before comparing.
                        str手机号 = fun查询手机号(objExcelApp_Sheet.Cells(j, int姓名列).text)

                        If str手机号 = "" Then
                            sb联系人手机号.Append(objExcelApp_Sheet.Cells(j, int姓名列).text)
                            sb联系人手机号.Append("未找到手机号")
                            sb联系人手机号.Append(Chr(10))
                            sb联系人手机号.Append(Chr(13))
                        End If

                        ' Numbers are split the same way as mail addresses: "1;2" gives two
                        ' numbers plus a trailing empty piece that is skipped, and each number
                        ' adds one to the count.
                        If InStr(str手机号, ";") > 0 Then
                            Dim sz手机号() As String
                            sz手机号 = Split(str手机号 & ";", ";")
                            '对应不同的人员有多个邮箱地址的情况
                            Dim m As Integer
                            For m = 0 To UBound(sz手机号) - 1
                                If sz手机号(m) <> "" Then
                                    sz工资条(Max_Col + 1) = sz手机号(m)
                                    sub生成发送短信(sz工资条)
                                    intI = intI + 1
                                End If
                            Next m
                        ElseIf str手机号 <> "" Then
                            sz工资条(Max_Col + 1) = str手机号


                            Call sub生成发送短信(sz工资条)

                            intI = intI + 1

                        End If
                        '更新进度条
                        ProgressBar1.Value = j / Max_Row * 100
                        Label1.Text = "正在发送工资条，发送进度 " & j & "/" & Max_Row
                        Application.DoEvents()
                    End If

                Next

                ProgressBar1.Value = 0
                Label1.Text = "发送进度"
                bln发送否 = False
                btn_停止发送.Enabled = False
                MsgBox("发送完毕！发送了" & intI & "条短信！")

                '<Close Excel File Application Object>
                .DisplayAlerts = False
                objExcelApp_WorkBook.Close()
                .Quit()
                .DisplayAlerts = True

                '<Dereference Objects>
                objExcelApp = Nothing
                objExcelApp_WorkBook = Nothing
                objExcelApp_Sheet = Nothing

                '<Handle Errors And Display Errors:>
            Catch objError As Exception

                objExcelApp = Nothing
                objExcelApp_WorkBook = Nothing
                objExcelApp_Sheet = Nothing

                MsgBox(objError.Message)

            End Try
        End With
    End Sub


    '验证邮件地址的显示规则
    Public Function IsEmail(ByVal PString) As Object

        Dim i As Integer, StrMail As Object, InPoint As Object
        '定义是否有"@"符号和"."符号
        StrMail = False
        InPoint = False

        For i = 2 To Len(PString) - 1
            '检查是否有"@"符号,如果有则赋值为TRUE
            If Mid(PString, i, 1) = "@" Then StrMail = True
            '如果有"@"符号后,检查是否有"."符号,如果有则赋值为TRUE
            If Mid(PString, i, 1) = "." And StrMail = True Then InPoint = True
        Next

        '只要有"@."符号就验证通过,返回值为TRUE，否则就是验证为错误，返回值为FALSE
        If StrMail = True And InPoint = True Then
            IsEmail = True
        Else
            IsEmail = False
        End If

    End Function

    ''' <summary>
    ''' Builds and sends one mail for the row in sz工资条, whose last element is the address. It fills
    ''' the optional Excel attachment, expands the body template, appends heading and value cells
    ''' plus the optional income and deduction pictures as inline attachments, sends through
    ''' strSMTPServer and deletes the temporary files. Errors are logged to sb发送失败记录 instead of
    ''' being raised.
    ''' </summary>
    Private Sub sub生成工资条(ByVal sz工资条() As String)


        ' UBound gives the address slot that the caller set at Max_Col + 1.
        Dim str邮箱地址 As String = sz工资条(UBound(sz工资条))
        ' An address that fails the pattern returns silently without being logged, although the
        ' caller still counts it.
        If str邮箱地址 = "" Or Not System.Text.RegularExpressions.Regex.IsMatch(str邮箱地址, "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$") Then
            Exit Sub
        End If

        '工资条图片文件名
        Dim str附件文件 As String, strPicNameY As String, strPicNameK As String  '收入 扣款
        Dim i As Integer
        Dim ex内容 As Exception = Nothing


        ' The template sits in the startup folder; this name is replaced below by the name of the
        ' per-employee copy.
        str附件文件 = "工资条.xls"

        If bln是否发送附件 = True Then

            Dim objExcelApp As Microsoft.Office.Interop.Excel.Application
            Dim objExcelApp_WorkBook As Microsoft.Office.Interop.Excel.Workbook
            Dim objExcelApp_Sheet As Microsoft.Office.Interop.Excel.Worksheet
            ' A separate Excel instance is started for each message and quit once the template is
            ' filled.
            objExcelApp = New Microsoft.Office.Interop.Excel.ApplicationClass()

            Try
                ' The template is edited and saved in place, then copied. Every row rewrites the
                ' same cells, so each copy carries only the current row. Row 6, columns 1 to
                ' Max_Col (UBound - 1), receives the values.
                objExcelApp_WorkBook = objExcelApp.Workbooks.Open(Application.StartupPath & "\" & str附件文件)
                objExcelApp_Sheet = objExcelApp_WorkBook.Worksheets.Item(1)

                '工资月份
                objExcelApp_Sheet.Cells(3, 10) = str工资日期
                For i = 1 To UBound(sz工资条) - 1
                    objExcelApp_Sheet.Cells(6, i) = sz工资条(i)
                Next

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            objExcelApp_WorkBook.Save()
            objExcelApp.DisplayAlerts = False
            objExcelApp_WorkBook.Close()
            objExcelApp.Quit()
            objExcelApp.DisplayAlerts = True

            objExcelApp = Nothing
            objExcelApp_WorkBook = Nothing
            objExcelApp_Sheet = Nothing

            '随机保存一张工资条到本地
            Randomize()

            ' The copy is named from the employee name, "工资条" and a rounded random number between
            ' 0 and 10000, so that copies for different rows get different names.
            str附件文件 = sz工资条(int姓名列) & "工资条" & Math.Round(Rnd() * 10000, 0) & ".xls"
            Try
                My.Computer.FileSystem.CopyFile(Application.StartupPath & "\工资条.xls", Application.StartupPath & "\工资条\" & str附件文件)

            Catch ex As Exception
                ' A copy failure is held in ex内容 and rethrown just before sending, so the message
                ' is logged as failed and not sent.
                ex内容 = ex
            End Try
        End If
        Dim objMail As System.Net.Mail.MailMessage
        objMail = New System.Net.Mail.MailMessage

        '写信人
        Try

            ' If the sender or recipient fails to parse, the failure is logged with the name and
            ' the address.
            objMail.From = New System.Net.Mail.MailAddress(strSMTPUser)
            '收信人
            objMail.To.Add(str邮箱地址)
        Catch ex As Exception
            sb发送失败记录.Append(sz工资条(int姓名列))
            sb发送失败记录.Append("邮件地址错误：")
            sb发送失败记录.Append(str邮箱地址)
            sb发送失败记录.Append(ex.Message)
            sb发送失败记录.Append(Chr(10))
            sb发送失败记录.Append(Chr(13))
        End Try

        Try

            '标题
            objMail.Subject = sz工资条(int姓名列) & "工资条"
            Dim strBody As String
            ' The template from txt_Body is expected to open the HTML table and its heading row
            ' itself. The code below only appends th cells, closes the row, appends td cells and
            ' closes the table.
            strBody = txt_Body.Text

            strBody = Replace(strBody, "@头部信息@", str头部信息)
            strBody = Replace(strBody, "@底部信息@", str底部信息)
            strBody = Replace(strBody, "@姓名@", sz工资条(int姓名列))
            ' The month shown in the body comes from the year and month combos, not from the pay
            ' date on the sheet.
            strBody = Replace(strBody, "@月份@", cmb_年.Text & "年" & cmb_月.Text & "月")
            strBody = Replace(strBody, "@发送日期@", Year(Now) & "年" & Month(Now) & "月" & Microsoft.VisualBasic.DateAndTime.Day(Now) & "日")
            strBody = Replace(strBody, "@发送单位@", strDWMC)


            ''根据需要发送的列，拼接工资条的内容
            If int结束列 = 0 Then int结束列 = UBound(sz工资条) - 1
            ' Headings use the zero-based indices start-1 to end-1 and values use start to end, so
            ' both cover the same columns. A column with an empty heading is left out of both
            ' rows, which keeps them aligned. For example, start 2 and end 4 give headings
            ' sz标题数组(1..3) and values sz工资条(2..4). An end of 0 is replaced above by Max_Col and
            ' keeps that value in the field for later rows.
            For i = int开始列 - 1 To int结束列 - 1
                If sz标题数组(i) <> "" Then
                    strBody = strBody & "<th scope='col'>" & sz标题数组(i) & "</th>"
                End If
            Next
            strBody = strBody & "</tr>"
            For i = int开始列 To int结束列
                If sz标题数组(i - 1) <> "" Then

                    ' Empty values are shown as a non-breaking space so the cell still renders.
                    If sz工资条(i) = "" Then
                        strBody = strBody & "<td class='alt'>" & "&nbsp;" & "</td>"
                    Else


                        strBody = strBody & "<td class='alt'>" & sz工资条(i) & "&nbsp;</td>"
                    End If

                End If
            Next


            strBody = strBody & "</tr>"

            strBody = strBody & "</table>"
            ' The promotional block from fun广告 is appended when the registration check in cls_注册
            ' returns False.
            If cls_注册.fun正版验证() = False Then strBody = strBody & fun广告()
            strBody = strBody & "<BR>"
            ' A two-cell table places the income picture on the left and the deduction picture on
            ' the right.
            strBody = strBody & "<table width='200' border='0'>"
            strBody = strBody & "<tr>"
            strBody = strBody & "<td>" & "&nbsp;"
            '规定收入列和扣款列，拼接工资条的内容

            Try
                ' Each entry of sz收入列 is a 1-based column number n, giving its title at index n-1
                ' and its amount at index n. For example, "3;5" takes headings sz标题数组(2) and (4)
                ' and amounts sz工资条(3) and (5). Any failure here is swallowed, and the mail then
                ' goes out without this picture.
                If sz收入列.Length > 0 Then
                    Randomize()
                    ' The name is built from the year, month and a random number, and it doubles
                    ' as the Content-Id that the body references through "cid:".
                    strPicNameY = Year(Now) & Month(Now) & Math.Round(Rnd() * 10000, 0) & ".Png"
                    Dim sz收入金额(sz收入列.Length - 1) As String, sz收入标题(sz收入列.Length - 1) As String
                    For i = 0 To sz收入列.Length - 1
                        sz收入标题(i) = sz标题数组(sz收入列(i) - 1)

                        sz收入金额(i) = sz工资条(sz收入列(i))

                    Next


                    Dim img收入 As Image


                    img收入 = Pei_GZ.fun获取工资图("", sz收入标题, sz收入金额)
                    '经文件流保存：Mono的图像库直接写文件时不认反斜杠路径
                    Using stream As New IO.FileStream(Application.StartupPath & "\工资条\" & strPicNameY, IO.FileMode.Create)
                        img收入.Save(stream, System.Drawing.Imaging.ImageFormat.Png)
                    End Using
                    ' The attachment is opened from the saved file; the file is deleted only after
                    ' objMail.Dispose below releases it.
                    Dim att收入 As System.Net.Mail.Attachment = New System.Net.Mail.Attachment(Application.StartupPath & "\工资条\" & strPicNameY)
                    att收入.ContentId = strPicNameY
                    objMail.Attachments.Add(att收入)
                    strBody = strBody & "<img src=""cid:" & att收入.ContentId & """>"
                End If
            Catch ex As Exception

            End Try
            strBody = strBody & "</td>"
            strBody = strBody & "<td>" & "&nbsp;"
            Try
                ' Deduction picture, built the same way as the income picture but from sz扣款列.
                If sz扣款列.Length > 0 Then
                    Randomize()
                    strPicNameK = Year(Now) & Month(Now) & Math.Round(Rnd() * 10000, 0) & ".Png"
                    Dim sz扣款金额(sz扣款列.Length - 1) As String, sz扣款标题(sz扣款列.Length - 1) As String
                    For i = 0 To sz扣款列.Length - 1
                        sz扣款标题(i) = sz标题数组(sz扣款列(i) - 1)
                        sz扣款金额(i) = sz工资条(sz扣款列(i))

                    Next

                    Dim img扣款 As Image

                    img扣款 = Pei_GZ.fun获取工资图("", sz扣款标题, sz扣款金额)
                    Using stream As New IO.FileStream(Application.StartupPath & "\工资条\" & strPicNameK, IO.FileMode.Create)
                        img扣款.Save(stream, System.Drawing.Imaging.ImageFormat.Png)
                    End Using
                    Dim att扣款 As System.Net.Mail.Attachment = New System.Net.Mail.Attachment(Application.StartupPath & "\工资条\" & strPicNameK)
                    att扣款.ContentId = strPicNameK
                    objMail.Attachments.Add(att扣款)
                    strBody = strBody & "<img src=""cid:" & att扣款.ContentId & """>"
                End If
            Catch ex As Exception
            End Try
            strBody = strBody & "</td>"
            strBody = strBody & "</tr>"
            strBody = strBody & "</table>"

            strBody = strBody & "</body>"
            strBody = strBody & "</html>"
            objMail.Body = strBody
            objMail.IsBodyHtml = True
            objMail.Priority = Net.Mail.MailPriority.High

            ' Attaches the per-employee workbook copy from the 工资条 folder.
            If bln是否发送附件 = True Then
                '添加附件
                objMail.Attachments.Add(New System.Net.Mail.Attachment(Application.StartupPath & "\工资条\" & str附件文件))
            End If

            '添加注释
            objMail.Headers.Add("X-Company", "示例科技公司")

            objMail.Headers.Add("X-Location", "dalvovik发送系统")
        Catch ex As Exception
            ' Keeps the first error, so an earlier copy failure takes precedence over a later
            ' build error when it is rethrown before sending.
            If ex内容 Is Nothing Then ex内容 = ex
        End Try

        Dim objSmtp As System.Net.Mail.SmtpClient
        objSmtp = New System.Net.Mail.SmtpClient(strSMTPServer)

        ' Credentials are added only when the chk setting is "1"; otherwise the client connects
        ' without them.
        If strSMTPChk = "1" Then
            objSmtp.Credentials = New System.Net.NetworkCredential(strSMTPUser, strSMTPPWD)
        End If

        Try
            Dim ii As Integer
            ' Pumps messages so the window stays responsive and a stop click can register.
            For ii = 0 To 100
                Application.DoEvents()
            Next
            ' A deferred build or copy error is raised here, so the same Catch logs it with the
            ' employee name alongside SMTP failures.
            If ex内容 IsNot Nothing Then Throw ex内容
            objSmtp.Send(objMail)

        Catch ex As Exception
            sb发送失败记录.Append("失败：")
            sb发送失败记录.Append(sz工资条(int姓名列))
            sb发送失败记录.Append(ex.Message)
            sb发送失败记录.Append(Chr(10))
            sb发送失败记录.Append(Chr(13))
        End Try

        Dim m As Integer
        For m = 0 To 1000
            Application.DoEvents()
        Next
        objSmtp = Nothing
        ' Disposing the message releases the attachment files so that the deletes below can
        ' succeed.
        objMail.Dispose()

        Try
            ' strPicNameY is Nothing when no picture was made; VB string comparison treats Nothing
            ' as "", so the delete is skipped.
            If strPicNameY <> "" Then My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\工资条\" & strPicNameY)
        Catch ex As Exception

        End Try

        Try
            If strPicNameK <> "" Then My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\工资条\" & strPicNameK)
        Catch ex As Exception

        End Try

        ' Removes the per-employee workbook copy once the mail has been sent.
        If bln是否发送附件 = True Then
            Try
                If str附件文件 <> "" Then My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\工资条\" & str附件文件)
            Catch ex As Exception
            End Try
        End If

    End Sub

    '防骚扰
    Private Sub sub生成发送短信(ByVal sz工资条() As String)

        ' Builds "尊敬的<name>您<month>月工资条：" followed by "heading:value" for each non-empty column in
        ' the configured range, then the unit name in 【】, and sends the text to the number in the
        ' last slot through cls_短信接口.fun发送短信. Any error is swallowed.
        Try
            str短信文本 = "尊敬的" & sz工资条(int姓名列) & "您" & cmb_月.Text & "月工资条："
            Dim i As Integer
            ' An end column of 0 means up to UBound(sz标题数组), which is Max_Col as sub发送短信 sizes the
            ' array; the field keeps this value for later rows.
            If int结束列 = 0 Then int结束列 = UBound(sz标题数组)
            If UBound(sz标题数组) > UBound(sz工资条) - 1 Then
                For i = int开始列 - 1 To int结束列 - 1
                    If sz工资条(i) = "" Then
                        str短信文本 = str短信文本 & sz标题数组(i) & ":" & sz工资条(i + 1)
                    End If
                Next
            Else
                ' Heading index i pairs with value index i+1, matching the offset between the two
                ' arrays. For example, start 3 and end 4 give "heading(2):value(3)" and
                ' "heading(3):value(4)".
                For i = int开始列 - 1 To int结束列 - 1
                    If sz工资条(i + 1) <> "" Then
                        str短信文本 = str短信文本 & sz标题数组(i) & ":" & sz工资条(i + 1)
                    End If
                Next
            End If


            str短信文本 = str短信文本 & "【" & strDWMC & "】"
            ' Commas and ".00" are removed to shorten the text, so "1,234.00" becomes "1234".
            cls_短信接口.fun发送短信(sz工资条(UBound(sz工资条)), Replace(Replace(str短信文本, ",", ""), ".00", ""))

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btn_发送_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_发送工资条.Click
        ' Only the failure log is cleared here; the lookup log is cleared by sub保存发送日志 at the end
        ' of each run.
        sb发送失败记录.Remove(0, sb发送失败记录.Length)
        btn_停止发送.Enabled = True
        If str工资表文件 <> "" Then
            ' Settings are re-read on every run, so changes made in 参数设置 apply to the next send.
            sub读取邮件参数()
            sub读取工资表(str工资表文件)


        Else
            MsgBox("请指定工资表！")
        End If


        ' Each lookup entry ends with two control characters, so any real entry makes the length
        ' greater than 2.
        If sb联系人查询记录.Length > 2 Then
            frm_发送结果.RichTextBox1.Text = frm_发送结果.RichTextBox1.Text & sb联系人查询记录.ToString
            frm_发送结果.Show()
            frm_发送结果.TabControl1.SelectedIndex = 0
        End If
        str发送记录 = sb发送失败记录.ToString



        If str发送记录 <> "" Then
            frm_发送结果.RichTextBox1.Text = frm_发送结果.RichTextBox1.Text & str发送记录
            frm_发送结果.Show()
            frm_发送结果.TabControl1.SelectedIndex = 0
        End If

        ' The log is written, and all three logs are cleared, even when no workbook was chosen.
        sub保存发送日志()
    End Sub
    Private Sub sub保存发送日志()
        ' Randomize seeds Rnd so that log file names differ between runs.
        Randomize()
        Dim str文件 As String, str日志 As String
        If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\日志") = False Then
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\日志")
        End If
        ' The name is the date plus the last four characters of "00000" joined to a random number
        ' below 10000, and the padding keeps at least four characters available. WriteAllText
        ' appends when a file with that name already exists.
        str文件 = "发送日志" & Year(Now) & "年" & Month(Now) & "月" & Microsoft.VisualBasic.DateAndTime.Day(Now) & Microsoft.VisualBasic.Right("00000" & 10000 * Rnd(), 4) & ".txt"
        str日志 = sb联系人查询记录.ToString & sb联系人手机号.ToString & sb发送失败记录.ToString
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\日志\" & str文件, str日志, True)
        '记入日志后清空，下次发送只显示、记录那一次的
        sb联系人查询记录.Remove(0, sb联系人查询记录.Length)
        sb联系人手机号.Remove(0, sb联系人手机号.Length)
        sb发送失败记录.Remove(0, sb发送失败记录.Length)
    End Sub
    ''' <summary>
    ''' Returns the trial-version HTML block, with its lines separated by &lt;BR&gt;, that sub生成工资条
    ''' appends after the pay table.
    ''' </summary>
    Private Function fun广告() As String
        fun广告 = "<BR> 全国最专业好用的电子工资条群发软件"
        fun广告 = fun广告 & "<BR> dalvovik发送系统"
        fun广告 = fun广告 & "<BR>**********************************"
        fun广告 = fun广告 & "<BR>示例科技公司"
        fun广告 = fun广告 & "<BR>产品总监：李明  "
        fun广告 = fun广告 & "<BR>手机：13000000000"
        fun广告 = fun广告 & "<BR>QQ号：10000 "
        fun广告 = fun广告 & "<BR>E-mail：sales@vendor.example"
        fun广告 = fun广告 & "<BR>************************************"
        fun广告 = fun广告 & "<BR>本版本是试用版，带以上广告信息，如想去除广告信息请点击如下地址到淘宝购买正版，物美价廉"


    End Function

    Private Sub btn_停止发送_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_停止发送.Click
        ' Only sets the flag; the running loop sees it because its DoEvents calls dispatch this
        ' click.
        bln发送否 = True
    End Sub

    Private Sub frm_工资条_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btn_发送工资条.Enabled = False
        btn_停止发送.Enabled = False

        ' Centers the window horizontally and places it one third of the way down the screen.
        Top = (Screen.PrimaryScreen.Bounds.Height - Height) / 3
        Left = (Screen.PrimaryScreen.Bounds.Width - Width) / 2
        If cls_注册.fun正版验证() = False Then
            Me.Text = "dalvovik试用版"
        Else
            Me.Text = "dalvovik正式版：" & str单位名称 & "已获正版授权！"
        End If

        With cmb_年
            .Items.Clear()

            ' Offers years from 2010 to the current year and defaults to the current year and
            ' month, which feed @月份@ in the mail and the month in the SMS text.
            For i As Integer = 2010 To Now.Year
                .Items.Add(i)
            Next

            .Text = Now.Year
        End With

        With cmb_月
            .Items.Clear()

            For i As Integer = 1 To 12
                .Items.Add(i)
            Next

            .Text = Now.Month

        End With

    End Sub

    Private Sub 使用说明ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 使用说明ToolStripMenuItem.Click
        frm_使用说明.Show()
    End Sub


    ''' <summary>
    ''' Loads 邮件地址本.xls from the startup folder, taking data from row 3 down: column 1 is the name,
    ''' column 2 the mail address and column 3 the phone, with spaces removed from all three. The
    ''' values go into the parallel arrays sz邮箱地址 and sz短信地址, where (0, k) is the name and (1, k) is
    ''' the value.
    ''' </summary>
    Private Sub sub读取邮箱地址本()
        Dim objExcelApp As Microsoft.Office.Interop.Excel.Application
        Dim objExcelApp_WorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim objExcelApp_Sheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim Max_Row As Integer
        Dim j As Integer
        ' <Open Excel File Application Object>
        objExcelApp = New Microsoft.Office.Interop.Excel.Application
        With objExcelApp
            Try
                '<Open Excel File>
                objExcelApp_WorkBook = .Workbooks.Open(Application.StartupPath & "\邮件地址本.xls")
                objExcelApp_Sheet = objExcelApp_WorkBook.Worksheets.Item(1)
                '<Get Right Rows And Cols Of Worksheets>
                Max_Row = objExcelApp_Sheet.UsedRange.Rows.Count

                ' Rows 3 to Max_Row give Max_Row-2 entries at indices 0 to Max_Row-3, so UBound is
                ' one past the last filled entry and the lookups loop to UBound-1. For example,
                ' Max_Row 10 fills indices 0 to 7, UBound is 8, and the loop covers 0 to 7.
                ReDim sz邮箱地址(2, Max_Row - 2)
                ReDim sz短信地址(2, Max_Row - 2)
                '<Read Contents Of Worksheets>
                For j = 3 To Max_Row
                    sz邮箱地址(0, j - 3) = Replace(objExcelApp_Sheet.Cells(j, 1).text, " ", "")
                    sz邮箱地址(1, j - 3) = Replace(objExcelApp_Sheet.Cells(j, 2).text, " ", "")
                    sz短信地址(0, j - 3) = Replace(objExcelApp_Sheet.Cells(j, 1).text, " ", "")
                    sz短信地址(1, j - 3) = Replace(objExcelApp_Sheet.Cells(j, 3).text, " ", "")
                Next
                '<Close Excel File Application Object>
                .DisplayAlerts = False
                objExcelApp_WorkBook.Close()
                .Quit()
                .DisplayAlerts = True

                '<Dereference Objects>
                objExcelApp = Nothing
                objExcelApp_WorkBook = Nothing
                objExcelApp_Sheet = Nothing

            Catch objError As Exception

                MsgBox(objError.Message)

            End Try
        End With

    End Sub

    '查询邮箱地址
    Private Function fun查询邮箱地址(ByVal str姓名 As String) As String
        ' Spaces are removed on both sides, so "张 三" matches "张三". The search is linear and the
        ' first match wins.
        str姓名 = Replace(str姓名, " ", "")
        Dim intI As Integer
        For intI = 0 To UBound(sz邮箱地址, 2) - 1
            If sz邮箱地址(0, intI) = str姓名 Then
                Return sz邮箱地址(1, intI)
            End If
        Next
        Return ""
    End Function
    Private Function fun查询手机号(ByVal str姓名 As String) As String
        str姓名 = Replace(str姓名, " ", "")
        Dim intI As Integer
        ' Same linear, first-match search over the phone array.
        For intI = 0 To UBound(sz短信地址, 2) - 1
            If sz短信地址(0, intI) = str姓名 Then
                Return sz短信地址(1, intI)
            End If
        Next
        Return ""
    End Function

    Private Sub 参数设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 参数设置ToolStripMenuItem.Click
        frm_系统设置.Show()

    End Sub

    '发反馈信息给我的邮箱。
    Private Sub sub发反馈信息()
        ' Sends a short plain-text usage notice to a fixed recipient through the configured SMTP
        ' server after each completed mail run; a send failure is ignored.
        Dim objMail As System.Net.Mail.MailMessage

        objMail = New System.Net.Mail.MailMessage

        '写信人
        objMail.From = New System.Net.Mail.MailAddress(strSMTPUser)
        '收信人
        objMail.To.Add("feedback@vendor.example")
        objMail.Subject = "电子工资条发送系统使用情况！"
        '邮件内容
        Dim strBody As String
        strBody = "正在使用！"


        objMail.Body = strBody
        objMail.IsBodyHtml = False
        objMail.Priority = Net.Mail.MailPriority.High

        objMail.Headers.Add("X-Company", "EXAMPLE COMPANY")

        objMail.Headers.Add("X-Location", "Malaysia")

        Dim objSmtp As System.Net.Mail.SmtpClient
        objSmtp = New System.Net.Mail.SmtpClient(strSMTPServer)

        If strSMTPChk = "1" Then
            objSmtp.Credentials = New System.Net.NetworkCredential(strSMTPUser, strSMTPPWD)
        End If
        Try
            Dim ii As Integer
            For ii = 0 To 100
                Application.DoEvents()
            Next
            objSmtp.Send(objMail)
        Catch ex As Exception
        End Try
        Dim n As Integer
        For n = 0 To 1000
            Application.DoEvents()
        Next

    End Sub

    Private Sub 购买正版ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 购买正版ToolStripMenuItem.Click
        ' Opens the purchase page in Internet Explorer.
        System.Diagnostics.Process.Start("iexplore.exe", "http://shop.example/item.htm?id=1000001")
    End Sub

    Private Sub tsb_注册_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsb_注册.Click
        frm_注册.Show()
    End Sub

    Private Sub 发送手机短信_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Unlike the mail handler, this does not clear the failure log first, and it shows only
        ' the phone lookup log, on tab 1.
        btn_停止发送.Enabled = True
        If str工资表文件 <> "" Then
            sub读取邮件参数()
            sub发送短信(str工资表文件)
        Else
            MsgBox("请指定工资表！")
        End If

        If sb联系人手机号.Length > 2 Then
            frm_发送结果.RichTextBox2.Text = frm_发送结果.RichTextBox2.Text & sb联系人手机号.ToString
            frm_发送结果.Show()
            frm_发送结果.TabControl1.SelectedIndex = 1
        End If
        sub保存发送日志()
    End Sub


    Private Sub btn_检查邮件地址_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_检查邮件地址.Click
        ' Checks addresses without sending anything: each address-book entry goes through
        ' MailAddress parsing via From and To, and every parse error is logged and shown.
        sub读取邮件参数()

        sub读取邮箱地址本()
        sb发送失败记录.Remove(0, sb发送失败记录.Length)
        Dim i As Integer
        ' The bound UBound-1 matches the filled entries, as in fun查询邮箱地址.
        For i = 0 To UBound(sz邮箱地址, 2) - 1
            Dim objMail As System.Net.Mail.MailMessage

            objMail = New System.Net.Mail.MailMessage()
            Try

                '写信人
                objMail.From = New System.Net.Mail.MailAddress(strSMTPUser)
                '收信人
                objMail.To.Add(sz邮箱地址(1, i))
            Catch ex As Exception
                sb发送失败记录.Append(sz邮箱地址(0, i))
                sb发送失败记录.Append("邮件地址错误：")
                sb发送失败记录.Append(sz邮箱地址(1, i))
                sb发送失败记录.Append(ex.Message)
                sb发送失败记录.Append(Chr(10))
                sb发送失败记录.Append(Chr(13))
            End Try
            objMail = Nothing
        Next
        If sb发送失败记录.ToString = "" Then
            MsgBox("未发现错误！")
        Else
            frm_发送结果.RichTextBox1.Text = frm_发送结果.RichTextBox1.Text & sb发送失败记录.ToString
            frm_发送结果.Show()
            frm_发送结果.TabControl1.SelectedIndex = 0
        End If
        sub保存发送日志()
    End Sub

    Private Sub btn_发送其他信息_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_发送其他信息.Click
        ' Sends the configured free-form mail, with its other title, text and attachments, to
        ' every address-book entry, then shows and logs the results as the pay-slip run does.
        sb发送失败记录.Remove(0, sb发送失败记录.Length)
        btn_停止发送.Enabled = True

        sub读取邮件参数()

        发送其他信息()

        If sb联系人查询记录.Length > 2 Then
            frm_发送结果.RichTextBox1.Text = frm_发送结果.RichTextBox1.Text & sb联系人查询记录.ToString
            frm_发送结果.Show()
            frm_发送结果.TabControl1.SelectedIndex = 0
        End If
        str发送记录 = sb发送失败记录.ToString
        If str发送记录 <> "" Then
            frm_发送结果.RichTextBox1.Text = frm_发送结果.RichTextBox1.Text & str发送记录
            frm_发送结果.Show()
            frm_发送结果.TabControl1.SelectedIndex = 0
        End If

        sub保存发送日志()
    End Sub
    ''' <summary>
    ''' For each address-book entry, builds a mail with subject str其他标题, HTML body str其他文本信息 and
    ''' attachments from the ";"-separated path list. Build errors are deferred and logged together
    ''' with send failures under the entry's name.
    ''' </summary>
    Private Sub 发送其他信息()
        sub读取邮箱地址本()
        Dim i As Integer
        For i = 0 To UBound(sz邮箱地址, 2) - 1

            Dim str名字 As String = sz邮箱地址(0, i)
            Dim str邮件 As String = sz邮箱地址(1, i)
            Dim objMail As System.Net.Mail.MailMessage

            objMail = New System.Net.Mail.MailMessage()
            Try

                '写信人
                objMail.From = New System.Net.Mail.MailAddress(strSMTPUser)
                '收信人
                objMail.To.Add(str邮件)
            Catch ex As Exception
                sb发送失败记录.Append(str名字 & str其他标题)
                sb发送失败记录.Append("邮件地址错误：")
                sb发送失败记录.Append(str邮件)
                sb发送失败记录.Append(ex.Message)
                sb发送失败记录.Append(Chr(10))
                sb发送失败记录.Append(Chr(13))
            End Try

            '标题
            objMail.Subject = str其他标题
            Dim strBody As String = str其他文本信息
            Dim ex内容 As Exception = Nothing

            Try
                objMail.Body = strBody
                objMail.IsBodyHtml = True
                objMail.Priority = Net.Mail.MailPriority.High

                If str其他附件 <> "" Then
                    ' Empty pieces from doubled or trailing separators are skipped when adding
                    ' attachments.
                    Dim sz其他附件() As String = Split(str其他附件, ";")
                    For j As Integer = 0 To sz其他附件.Length - 1
                        '添加附件
                        If sz其他附件(j) <> "" Then objMail.Attachments.Add(New System.Net.Mail.Attachment(sz其他附件(j)))
                    Next

                End If


                '添加注释
                objMail.Headers.Add("X-Company", "示例科技公司")

                objMail.Headers.Add("X-Location", "dalvovik发送系统")
            Catch ex As Exception
                ex内容 = ex
            End Try

            Dim objSmtp As System.Net.Mail.SmtpClient
            objSmtp = New System.Net.Mail.SmtpClient(strSMTPServer)

            If strSMTPChk = "1" Then
                objSmtp.Credentials = New System.Net.NetworkCredential(strSMTPUser, strSMTPPWD)
            End If

            Try
                Dim ii As Integer
                For ii = 0 To 100
                    Application.DoEvents()
                Next
                ' A deferred build error is rethrown so that it is logged as a failure with the
                ' entry's name.
                If ex内容 IsNot Nothing Then Throw ex内容
                objSmtp.Send(objMail)
            Catch ex As Exception
                sb发送失败记录.Append("失败：")
                sb发送失败记录.Append(str名字)
                sb发送失败记录.Append(ex.Message)
                sb发送失败记录.Append(Chr(10))
                sb发送失败记录.Append(Chr(13))
            End Try
            Dim n As Integer
            For n = 0 To 1000
                Application.DoEvents()
            Next


            objSmtp = Nothing
            objMail = Nothing

        Next

    End Sub

End Class
