''' <summary>
''' Verifies the licence file against today's date and this program's feature code, and keeps the
''' licensed organisation name for other code; registering writes the code to the file and then
''' reruns that check.
''' </summary>
Module cls_注册
    '已获授权的单位名称，试用版为空
    Public str单位名称 As String = ""

    '本程序在授权文件中的功能代码
    Private Const str功能代码 As String = "GZT"

    '最近一次验证所用的对象，其中保存验证结果信息
    Private obj授权 As New cls_CopyRight

    '检查ProtectKey.ini在今天是否有效
    Public Function fun正版验证() As Boolean
        obj授权 = New cls_CopyRight
        If obj授权.fun验证(Format(Today, "yyyy-MM-dd"), str功能代码) = False Then
            Return False
        End If
        ' The appended marker ensures Split has a second element, so a result with no organisation
        ' part yields an empty name.
        str单位名称 = Split(obj授权.Verification() & "~OrganInfo^", "~OrganInfo^")(1)
        Return True
    End Function

    '保存注册码为ProtectKey.ini并验证
    Public Function fun注册(ByVal str注册码 As String) As Boolean
        obj授权.WriteFile(str注册码)
        If fun正版验证() Then
            MsgBox("注册成功！" & str单位名称 & "已获正版授权！")
            Return True
        End If
        MsgBox("注册失败！" & vbCrLf & obj授权.str验证结果信息)
        Return False
    End Function

    '本机的机器码
    Public Function GetMachineInfo() As String
        Return obj授权.GetMachineInfo()
    End Function
End Module
