Imports System.Text
Imports System.Windows.Forms
Imports System.IO
Imports System.Security.Cryptography
Public Class cls_CopyRight
    ''' <summary>
    ''' Failure messages from fun验证 are appended here, one per line ending in vbCrLf; nothing in
    ''' this class clears it, so messages from earlier calls stay in front of later ones.
    ''' </summary>
    Public str验证结果信息 As String = ""
    ''' <summary>
    ''' Opens an existing file, reads all of its text and decrypts it with the fixed key. Any
    ''' failure returns "": a missing file, a non-hex body or a wrong key, where decrypt itself also
    ''' returns "".
    ''' </summary>
    Public Function ReadFile(ByVal strFileName As String) As String
        Try
            Dim aFile As FileStream = New FileStream(strFileName, FileMode.Open, FileAccess.ReadWrite)
            Dim sr As StreamReader = New StreamReader(aFile)
            ReadFile = decrypt(sr.ReadToEnd, "20111231")
            sr.Close()
            aFile.Close()
            sr = Nothing
            aFile = Nothing
        Catch ex As Exception
            ReadFile = ""
        End Try
    End Function
    Public Function WriteFile(ByVal strFileName As String, ByVal strText As String) As Boolean
        Try
            ' FileMode.Create replaces any existing file, so the whole body is rewritten with the
            ' hex ciphertext produced by encrypt.
            Dim aFile As FileStream = New FileStream(strFileName, FileMode.Create, FileAccess.ReadWrite)
            Dim sr As StreamWriter = New StreamWriter(aFile)
            sr.Write(encrypt(strText, "20111231"))
            sr.Close()
            aFile.Close()
            sr = Nothing
            aFile = Nothing
            WriteFile = True
        Catch ex As Exception
            WriteFile = False
        End Try
    End Function
    ''' <summary>
    ''' Reads ProtectKey.ini in the startup folder without decrypting it, so it returns the raw hex
    ''' text that Verification later decrypts through the other overload.
    ''' </summary>
    Public Function ReadFile() As String
        Try
            Dim aFile As FileStream = New FileStream(Application.StartupPath & "\ProtectKey.ini", FileMode.Open, FileAccess.ReadWrite)
            Dim sr As StreamReader = New StreamReader(aFile)
            ReadFile = sr.ReadToEnd
            sr.Close()
            aFile.Close()
            sr = Nothing
            aFile = Nothing
        Catch ex As Exception
            ReadFile = ""
        End Try
    End Function
    ''' <summary>
    ''' Writes text as-is to ProtectKey.ini, overwriting it. Callers must pass text that is already
    ''' encrypted, because Verification reads this file through the decrypting ReadFile.
    ''' </summary>
    Public Function WriteFile(ByVal strText As String) As Boolean
        Try
            Dim aFile As FileStream = New FileStream(Application.StartupPath & "\ProtectKey.ini", FileMode.Create, FileAccess.ReadWrite)
            Dim sr As StreamWriter = New StreamWriter(aFile)
            sr.Write(strText)
            sr.Close()
            aFile.Close()
            sr = Nothing
            aFile = Nothing
            WriteFile = True
        Catch ex As Exception
            WriteFile = False
        End Try
    End Function

    ''' <summary>
    ''' Takes the SHA-1 of the UTF-8 bytes and Base64-encodes it. The 20 digest bytes always give a
    ''' 28-character string, and any failure gives "".
    ''' </summary>
    Private Function Encode(ByVal pwd As String) As String
        Try
            Dim sha As New SHA1Managed
            Dim buff As Byte()
            Dim data As Byte()
            data = System.Text.Encoding.UTF8.GetBytes(pwd)
            buff = sha.ComputeHash(data)
            sha.Clear()
            Encode = Convert.ToBase64String(buff)
        Catch ex As Exception
            Encode = ""
        End Try
    End Function
    Private Function MyEncode(ByVal strText As String) As String
        Try
            ' Appending the marker before Split guarantees that element 1 exists. It is "" when
            ' strText lacks the marker, and otherwise the text after the first marker. For
            ' example, "A~StartDate^B" gives "B". The outer hash covers the inner hash, both
            ' fields and the constant suffix.
            MyEncode = Encode(Encode(strText) & Split(strText & "~StartDate^", "~StartDate^")(1) & Split(strText & "~CreatDate^", "~CreatDate^")(1) & "adlfksajdlfjjjdnsdnfksdkdkkddkdkdkdkddkdkk")

        Catch ex As Exception
            MyEncode = ""
        End Try
    End Function

    Public Function Verification() As String
        Try
            Dim strText As String = ReadFile(Application.StartupPath & "\ProtectKey.ini")
            ' The payload is the text after the first ~PlainCode^, up to the next ~PlainCode^ or
            ' the end. It is accepted only if MyEncode of it equals the text after ~Captcha^. A
            ' missing marker throws, and the Catch turns that into "".
            If MyEncode(Split(strText, "~PlainCode^")(1)) = Split(strText, "~Captcha^")(1) Then
                Verification = Split(strText, "~PlainCode^")(1)
            Else
                Verification = ""
            End If
        Catch ex As Exception
            Verification = ""
        End Try
    End Function
    Public Function fun权限解读(ByVal str加密串 As String) As String
        fun权限解读 = decrypt(str加密串, "20111231")
    End Function


    ''' <summary>
    ''' Encoding.Default and this key are also used by decrypt, so the two must stay in step for
    ''' round trips to work.
    ''' </summary>
    Public Function encrypt(ByVal ptoencrypt As String, ByVal skey As String) As String
        Try 'Container for hexadecimal values
            Dim sb As StringBuilder

            Dim key As DESCryptoServiceProvider = New DESCryptoServiceProvider()
            Dim inputbytearray() As Byte = System.Text.Encoding.Default.GetBytes(ptoencrypt)
            ' The same ASCII bytes serve as both key and IV, so skey must produce exactly the 8
            ' bytes DES requires, or the assignment throws and "" is returned.
            key.Key = System.Text.Encoding.ASCII.GetBytes(skey)
            key.IV = System.Text.Encoding.ASCII.GetBytes(skey)
            Dim ms As New System.IO.MemoryStream()
            Dim cs As CryptoStream = New CryptoStream(ms, key.CreateEncryptor(), CryptoStreamMode.Write)
            cs.Write(inputbytearray, 0, inputbytearray.Length)
            ' FlushFinalBlock writes the padded last block, so the ciphertext is a multiple of 8
            ' bytes. A 5-byte input becomes 8 bytes, which is 16 lowercase hex characters.
            cs.FlushFinalBlock()

            sb = New StringBuilder()
            For Each b As Byte In ms.ToArray()
                sb.AppendFormat("{0:x2}", b)
            Next
            Return sb.ToString()
        Catch ex As Exception
            Return ""
        End Try

    End Function
    Public Function decrypt(ByVal ptodecrypt As String, ByVal skey As String) As String
        Try
            Dim key2 As DESCryptoServiceProvider = New DESCryptoServiceProvider()
            ' Each pair of hex characters becomes one byte, reversing the two-digit format written
            ' by encrypt.
            Dim ptodecryptarray(ptodecrypt.Length / 2 - 1) As Byte
            For i1 As Integer = 0 To ptodecrypt.Length / 2 - 1
                Dim k1 As Integer
                k1 = Convert.ToInt32(ptodecrypt.Substring(i1 * 2, 2), 16)
                ptodecryptarray(i1) = CType(k1, Byte)
            Next

            key2.Key = System.Text.Encoding.ASCII.GetBytes(skey)
            key2.IV = System.Text.Encoding.ASCII.GetBytes(skey)
            Dim ms2 As New System.IO.MemoryStream()
            Dim cs2 As CryptoStream = New CryptoStream(ms2, key2.CreateDecryptor(), CryptoStreamMode.Write)
            cs2.Write(ptodecryptarray, 0, ptodecryptarray.Length)
            cs2.FlushFinalBlock()
            ' Bytes are turned back into text with Encoding.Default, matching encrypt. A wrong key
            ' or corrupt data fails at FlushFinalBlock and returns "".
            Return System.Text.Encoding.Default.GetString(ms2.ToArray())
        Catch ex As Exception
            Return ""
        End Try

    End Function

    Public Function GetMachineInfo() As String
        Dim objItem As Object
        Dim strMachineInfo As String = ""
        Dim hd As Double = 0
        ' The WMI calls are late-bound through Object. The loop stops at the first disk whose
        ' DriveType is not 3, so disks listed after it are ignored.
        For Each objItem In GetObject("winmgmts:").ExecQuery("select * from Win32_LogicalDisk")
            If objItem.DriveType <> 3 Then
                Exit For
            End If
            ' strMachineInfo is overwritten on every pass, so only the last counted disk's size
            ' string survives as the prefix of the result.
            strMachineInfo = objItem.size
            If Len(strMachineInfo) > 6 Then
                ' Dropping the last six digits of the byte count keeps its leading part. A size of
                ' "500107862016" adds 500107 to hd.
                hd = hd + Val(Mid(strMachineInfo, 1, Len(strMachineInfo) - 6))
            End If
        Next
        For Each objItem In GetObject("winmgmts:").InstancesOf("Win32_ComputerSystem")
            ' The model name is appended with spaces and parentheses stripped. The result is the
            ' disk size string, then the model, then hd.
            strMachineInfo = strMachineInfo & Replace(Replace(Replace(objItem.Model, " ", ""), ")", ""), "(", "")
        Next
        GetMachineInfo = strMachineInfo & hd.ToString
    End Function


    Public Function fun验证(ByVal str验证日期 As String, ByVal str验证功能代码 As String, Optional ByVal UserInfo As String = "", Optional ByVal OrganInfo As String = "") As Boolean
        ' Verification must succeed first, because every later field is cut from its payload. This
        ' method has no Try, so a missing marker raises an exception to the caller.
        Dim str验证字符串 As String = Verification()
        If str验证字符串 = "" Then
            str验证结果信息 = str验证结果信息 & "授权文件非法！" & vbCrLf
            Return False
        End If
        Dim str验证起始日期 As String = Replace(Split(str验证字符串, "~StartDate^")(1), "-", "")
        Dim str验证结束日期 As String = Replace(Split(str验证字符串, "~EndDate^")(1), "-", "")
        ' The requested date is rebuilt as zero-padded yyyyMMdd. The string comparison below
        ' matches date order only if the stored dates, with hyphens removed, are also eight
        ' zero-padded digits.
        str验证日期 = CStr(Year(CDate(str验证日期))) + Right("0" & CStr(Month(CDate(str验证日期))), 2) + Right("0" & CStr(Microsoft.VisualBasic.DateAndTime.Day(CDate(str验证日期))), 2)
        If Not (str验证日期 >= str验证起始日期 And str验证日期 <= str验证结束日期) Then
            str验证结果信息 = str验证结果信息 & "日期超出授权范围！" & vbCrLf
            Return False
        End If
        Dim str验证功能集合 As String = Split(str验证字符串, "~Capability^")(1)
        ' "All" anywhere in the set grants every function. Otherwise the code only needs to occur
        ' as a substring, so "A1" also matches inside "A12".
        If InStr(str验证功能集合, "All") <= 0 Then
            If InStr(str验证功能集合, str验证功能代码) <= 0 Then
                str验证结果信息 = str验证结果信息 & "功能超出授权范围！" & vbCrLf
                Return False
            End If
        End If

        Dim strStyle As String = Split(str验证字符串, "~Style^")(1)
        ' "Public" passes at once. An unrecognised style falls through to the final Return True.
        Select Case strStyle
            Case "Public"
                Return True
            Case "Organ"
                Dim strOrganInfo As String = Split(str验证字符串, "~OrganInfo^")(1)
                If strOrganInfo = "" Then
                    str验证结果信息 = str验证结果信息 & "授权文件单位代码缺失！" & vbCrLf
                    Return False
                End If
                ' InStr returns 1 for an empty search string, so an empty OrganInfo argument
                ' passes this check. The same holds for UserInfo below.
                If InStr(strOrganInfo, OrganInfo) <= 0 Then
                    str验证结果信息 = str验证结果信息 & "单位超出授权范围！" & vbCrLf
                    Return False
                End If
            Case "Machine"
                Dim strMachineInfo As String = Split(str验证字符串, "~MachineInfo^")(1)
                If strMachineInfo = "" Then
                    str验证结果信息 = str验证结果信息 & "授权文件机器码缺失！" & vbCrLf
                    Return False
                End If
                ' The current machine code must occur within the stored value, so a stored value
                ' holding several codes can authorise several machines.
                Dim str当前机器码 As String = GetMachineInfo()
                If InStr(strMachineInfo, str当前机器码) <= 0 Then
                    str验证结果信息 = str验证结果信息 & "硬件超出授权范围！" & vbCrLf
                    Return False
                End If
            Case "User"
                Dim strUserInfo As String = Split(str验证字符串, "~UserInfo^")(1)
                If strUserInfo = "" Then
                    str验证结果信息 = str验证结果信息 & "授权文件用户信息缺失！" & vbCrLf
                    Return False
                End If
                If InStr(strUserInfo, UserInfo) <= 0 Then
                    str验证结果信息 = str验证结果信息 & "用户授权范围！" & vbCrLf
                    Return False
                End If
        End Select
        Return True

    End Function
End Class
