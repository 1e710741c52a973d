' Stand-in for WMI: Mono's GetObject cannot bind the "winmgmts:" moniker. This GetObject, in the
' global namespace, is found before Microsoft.VisualBasic's; it answers Win32_LogicalDisk and
' Win32_ComputerSystem from this machine's real drives and model, and hands any other call on.
Public Module Wmi
    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If PathName = "winmgmts:" Then Return New WmiService
        Return Microsoft.VisualBasic.Interaction.GetObject(PathName, [Class])
    End Function
End Module

Public Class WmiService
    ' Only "select * from <class>" queries.
    Public Function ExecQuery(ByVal Query As String) As IEnumerable
        Return InstancesOf(Query.Substring(Query.LastIndexOf(" ") + 1))
    End Function

    Public Function InstancesOf(ByVal [Class] As String) As IEnumerable
        Select Case [Class]
            Case "Win32_LogicalDisk"
                ' IO.DriveType numbers its kinds as WMI does (3 is a local disk); WMI gives Size as text.
                Return IO.DriveInfo.GetDrives().Where(Function(d) d.IsReady).Select(Function(d) New With {.DriveType = CInt(d.DriveType), .Size = CStr(d.TotalSize)}).ToList()
            Case "Win32_ComputerSystem"
                Dim str型号 As String = "/sys/class/dmi/id/product_name"
                Return {New With {.Model = If(IO.File.Exists(str型号), IO.File.ReadAllText(str型号).Trim(), "")}}
        End Select
        Throw New ArgumentException("Unknown WMI class: " & [Class])
    End Function
End Class
