''' <summary>
''' Posts one SMS as a form (user, pwd, mobile, content) to the shared gateway URL and returns the
''' reply decoded as UTF-8.
''' </summary>
Public Class cls_短信接口
    '短信网关地址、账号和密码
    Public Shared str短信网关 As String, str网关账号 As String, str网关密码 As String

    '把短信提交给短信网关，返回网关的应答
    Public Shared Function fun发送短信(ByVal str手机号 As String, ByVal str短信 As String) As String
        Using client As New System.Net.WebClient
            Dim values As New System.Collections.Specialized.NameValueCollection
            values.Add("user", str网关账号)
            values.Add("pwd", str网关密码)
            values.Add("mobile", str手机号)
            values.Add("content", str短信)
            ' Network or HTTP errors propagate to the caller as WebException.
            Return System.Text.Encoding.UTF8.GetString(client.UploadValues(str短信网关, "POST", values))
        End Using
    End Function
End Class
