''' <summary>
''' Usage-instructions window; the tests expect its text to mention 邮件地址本.xls.
''' </summary>
Public Class frm_使用说明

End Class
