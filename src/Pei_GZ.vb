''' <summary>
''' Draws a payroll pie chart on a 400-pixel-wide bitmap: one slice per item sized by its share of
''' the total, clockwise from the top, beside a legend of colour swatch, title and amount text as
''' given.
''' </summary>
Module Pei_GZ
    '饼图：每项一块，图例列出各项的标题和金额（金额为工资表上显示的文字，如"1,234.50"）
    Public Function fun获取工资图(ByVal str标题 As String, ByVal sz标题() As String, ByVal sz金额() As String) As Image
        ' Height is 40 plus 20 per legend row, at least 220; 10 items give 240.
        Dim img As New Bitmap(400, Math.Max(220, 40 + 20 * sz标题.Length))
        Dim sz颜色() As Color = {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.HotPink}
        ' Commas are stripped and signs dropped, so "-1,234.50" counts as 1234.5; text that Val
        ' cannot read counts as 0.
        Dim dbl金额() As Double = sz金额.Select(Function(s) Math.Abs(Val(Replace(s, ",", "")))).ToArray()
        Dim dbl合计 As Double = dbl金额.Sum()
        Using g As Graphics = Graphics.FromImage(img), font As New Font(FontFamily.GenericSansSerif, 9)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.Clear(Color.White)
            g.DrawString(str标题, font, Brushes.Black, 10, 5)
            Dim sng起始角 As Single = -90
            For i As Integer = 0 To sz标题.Length - 1
                Using brush As New SolidBrush(sz颜色(i Mod sz颜色.Length))
                    ' A zero total draws no slices, which avoids dividing by zero; the legend
                    ' still lists every item.
                    If dbl合计 > 0 Then
                        Dim sng角度 As Single = CSng(360 * dbl金额(i) / dbl合计)
                        g.FillPie(brush, 10, 30, 180, 180, sng起始角, sng角度)
                        sng起始角 = sng起始角 + sng角度
                    End If
                    g.FillRectangle(brush, 200, 32 + 20 * i, 12, 12)
                    g.DrawString(sz标题(i) & "：" & sz金额(i), font, Brushes.Black, 216, 30 + 20 * i)
                End Using
            Next
        End Using
        Return img
    End Function
End Module
