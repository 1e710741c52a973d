' Stand-in for Microsoft Excel's COM interop (Microsoft.Office.Interop.Excel): Excel is a host
' program and there is no COM here. Only the members that GZTJS.vb calls; the .xls files are read
' and written for real through NPOI.
Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        ''' <summary>
        ''' Stored but never read by this stub; in Excel, setting it to False suppresses alert
        ''' prompts.
        ''' </summary>
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>
        ''' Empty in this stub, whereas Excel's Quit shuts the Excel application down.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Public Function Open(ByVal Filename As String) As Workbook
            Return New Workbook(Filename)
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly str文件 As String
        Private ReadOnly book As IWorkbook

        Public Sub New(ByVal Filename As String)
            str文件 = Filename
            Using stream As New IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read)
                book = WorkbookFactory.Create(stream)
            End Using
        End Sub

        Public ReadOnly Property Worksheets As Worksheets
            Get
                Return New Worksheets(book)
            End Get
        End Property

        Public Sub Save()
            Using stream As New IO.FileStream(str文件, IO.FileMode.Create, IO.FileAccess.Write)
                book.Write(stream)
            End Using
        End Sub

        ''' <summary>
        ''' Empty here, unlike Excel, whose Close closes the workbook; this stub's file stream is
        ''' already shut once the constructor has read it.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class Worksheets
        Private ReadOnly book As IWorkbook

        Public Sub New(ByVal book As IWorkbook)
            Me.book = book
        End Sub

        ' Excel counts its sheets from 1.
        Public Function Item(ByVal Index As Integer) As Worksheet
            Return New Worksheet(book.GetSheetAt(Index - 1))
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly sheet As ISheet
        Private ReadOnly formatter As New DataFormatter
        Private ReadOnly evaluator As IFormulaEvaluator

        Public Sub New(ByVal sheet As ISheet)
            Me.sheet = sheet
            evaluator = sheet.Workbook.GetCreationHelper().CreateFormulaEvaluator()
        End Sub

        ' Reading gives the cell (its Text is what Excel displays); assigning writes the value.
        Public Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Object
            Get
                Dim row As IRow = sheet.GetRow(RowIndex - 1)
                Dim cell As ICell = If(row Is Nothing, Nothing, row.GetCell(ColumnIndex - 1))
                Return New Range(If(cell Is Nothing, "", formatter.FormatCellValue(cell, evaluator)))
            End Get
            Set(ByVal value As Object)
                Dim row As IRow = If(sheet.GetRow(RowIndex - 1), sheet.CreateRow(RowIndex - 1))
                Dim cell As ICell = If(row.GetCell(ColumnIndex - 1), row.CreateCell(ColumnIndex - 1))
                If TypeOf value Is String Then
                    cell.SetCellValue(CStr(value))
                Else
                    cell.SetCellValue(CDbl(value))
                End If
            End Set
        End Property

        ' Excel's used range runs from the first used cell to the last one.
        Public ReadOnly Property UsedRange As Range
            Get
                Dim first As Integer = Integer.MaxValue, last As Integer = 0
                For r As Integer = sheet.FirstRowNum To sheet.LastRowNum
                    Dim row As IRow = sheet.GetRow(r)
                    If row IsNot Nothing AndAlso row.LastCellNum > 0 Then
                        first = Math.Min(first, row.FirstCellNum)
                        last = Math.Max(last, row.LastCellNum)
                    End If
                Next
                Dim used As New Range("")
                If sheet.PhysicalNumberOfRows > 0 Then
                    used.Rows = New Counted(sheet.LastRowNum - sheet.FirstRowNum + 1)
                    used.Columns = New Counted(If(last > 0, last - first, 0))
                End If
                Return used
            End Get
        End Property
    End Class

    Public Class Range
        Public ReadOnly Property Text As String
        Public Property Rows As New Counted(1)
        Public Property Columns As New Counted(1)

        Public Sub New(ByVal Text As String)
            Me.Text = Text
        End Sub
    End Class

    Public Class Counted
        Public ReadOnly Property Count As Integer

        Public Sub New(ByVal Count As Integer)
            Me.Count = Count
        End Sub
    End Class

End Namespace
