''' <summary>
''' Results window: first tab lists mail problems, second tab SMS problems.
''' </summary>
Public Class frm_发送结果

End Class
