''' <summary>
''' 报表的统计图表（Chart_Disp）：表格前 N 行，X 轴为 Xcolname 列的文字，Y 为 Ycolname 列的数值，
''' 可选柱形图、折线图、饼图，可保存为 PNG 图片。
''' 图用 GDI+ 自己画（Mono 的 System.Windows.Forms.DataVisualization 图表控件未实现）。
''' </summary>
Public Class frmchart
    Private Chart_Title As String = ""
    Private Series_Name As String = ""
    Private X_Name As String = ""
    Private Y_Name As String = ""
    ''' <summary>
    ''' Disp_Data fills these lists, one entry per charted row. Each loop pass adds to both lists,
    ''' so X_Vals(i) and Y_Vals(i) belong to the same row.
    ''' </summary>
    Public X_Vals As New List(Of String)
    Public Y_Vals As New List(Of Decimal)

    Public Sub New()
        Me.InitializeComponent()
        Call SetIcon(Me)
        ' Setting the index raises SelectedIndexChanged, which only repaints. Draw_Chart draws
        ' bars for any type text other than 饼图 or 折线图.
        cmbcharttype.SelectedIndex = 0
    End Sub

    ''' <summary>取表格前 RowNum 行的 Xcolname、Ycolname 两列作为图表数据。</summary>
    Public Sub Disp_Data(ByVal Dgv As DataGridView, ByVal Title As String, ByVal SeriesName As String, ByVal Xcolname As String, ByVal Ycolname As String, ByVal RowNum As Integer)
        Chart_Title = Title
        Series_Name = SeriesName
        X_Name = Xcolname
        Y_Name = Ycolname
        ' The old data is cleared before the column check, so a bad column name leaves a chart
        ' that shows 没有数据.
        X_Vals.Clear()
        Y_Vals.Clear()
        Me.Text = "统计图表 - " & Title & " (" & Ycolname & ")"
        If Dgv Is Nothing OrElse Not Dgv.Columns.Contains(Xcolname) OrElse Not Dgv.Columns.Contains(Ycolname) Then
            MessageBox.Show("表格中没有列：" & Xcolname & " 或 " & Ycolname, "提示")
            Exit Sub
        End If
        Dim n As Integer = 0
        For Each r As DataGridViewRow In Dgv.Rows
            ' The grid's new-row placeholder is skipped and not counted toward RowNum. Rows are
            ' taken in the grid's current order.
            If r.IsNewRow Then Continue For
            If n >= RowNum Then Exit For
            n += 1
            ' X uses the formatted cell text, so it looks as it does in the grid. Y uses the raw
            ' value; Nothing, DBNull or text that does not parse as Decimal becomes 0.
            Dim xv As Object = r.Cells(Xcolname).FormattedValue
            Dim yv As Object = r.Cells(Ycolname).Value
            X_Vals.Add(If(xv Is Nothing, "", xv.ToString))
            Dim d As Decimal = 0
            If yv IsNot Nothing AndAlso Not IsDBNull(yv) Then Decimal.TryParse(yv.ToString, d)
            Y_Vals.Add(d)
        Next
        ' Nothing is drawn here. The panel repaints later through PanChart_Paint.
        PanChart.Invalidate()
    End Sub

    Private Sub cmbcharttype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcharttype.SelectedIndexChanged
        PanChart.Invalidate()
    End Sub

    Private Sub PanChart_Resize(sender As Object, e As EventArgs) Handles PanChart.Resize
        PanChart.Invalidate()
    End Sub

    Private Sub PanChart_Paint(sender As Object, e As PaintEventArgs) Handles PanChart.Paint
        Draw_Chart(e.Graphics, PanChart.ClientRectangle)
    End Sub

    ''' <summary>
    ''' Slice colours repeat every ten slices (i Mod 10), so the 11th slice reuses the first colour.
    ''' </summary>
    Private Shared ReadOnly Pie_Colors() As Color = {Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod, Color.Teal, Color.Sienna, Color.HotPink, Color.Gray}

    ''' <summary>
    ''' Draws into any Graphics, so the same code serves the on-screen paint and the PNG export. The
    ''' plot area is inset 70 px left, 30 px right, 40 px top and 70 px bottom to leave room for
    ''' labels.
    ''' </summary>
    Public Sub Draw_Chart(ByVal g As Graphics, ByVal rc As Rectangle)
        g.Clear(Color.White)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Using ft As New Font("宋体", 9), tf As New Font("宋体", 12, FontStyle.Bold)
            Dim ts As SizeF = g.MeasureString(Chart_Title, tf)
            g.DrawString(Chart_Title, tf, Brushes.Black, rc.Left + (rc.Width - ts.Width) / 2, rc.Top + 6)
            If X_Vals.Count = 0 Then
                g.DrawString("没有数据", ft, Brushes.Gray, rc.Left + 20, rc.Top + 40)
                Exit Sub
            End If
            Dim Area As New Rectangle(rc.Left + 70, rc.Top + 40, Math.Max(10, rc.Width - 100), Math.Max(10, rc.Height - 110))
            If cmbcharttype.Text = "饼图" Then
                Draw_Pie(g, rc, ft)
                Exit Sub
            End If
            ' Both limits start at 0, so zero is always inside the scale. Values 5..20 give a
            ' scale of 0..20, while values -3..8 give -3..8.
            Dim ymax As Decimal = 0, ymin As Decimal = 0
            For Each v In Y_Vals
                If v > ymax Then ymax = v
                If v < ymin Then ymin = v
            Next
            ' The limits are equal only when every value is 0. Widening to 0..1 avoids a division
            ' by zero in Y_To_Pix and keeps zero at the bottom.
            If ymax = ymin Then ymax = ymin + 1
            Dim Y_To_Pix = Function(v As Decimal) As Single
                               ' This is a linear map that puts ymin on Area.Bottom and ymax on
                               ' Area.Top. For example, with a scale of 0..20 and a 200 px area,
                               ' the value 5 lands 50 px above the bottom.
                               Return CSng(Area.Bottom - (v - ymin) / (ymax - ymin) * Area.Height)
                           End Function
            ' 坐标轴与刻度
            g.DrawLine(Pens.Black, Area.Left, Area.Top, Area.Left, Area.Bottom)
            ' The X axis is drawn at value 0, not at the bottom edge, so negative bars hang below
            ' it.
            Dim y0 As Single = Y_To_Pix(0)
            g.DrawLine(Pens.Black, Area.Left, y0, Area.Right, y0)
            For k As Integer = 0 To 5
                ' Six gridlines split the scale into five equal steps. A scale of 0..20 is
                ' labelled 0, 4, 8, 12, 16 and 20.
                Dim v As Decimal = ymin + (ymax - ymin) * k / 5
                Dim py As Single = Y_To_Pix(v)
                g.DrawLine(Pens.LightGray, Area.Left + 1, py, Area.Right, py)
                Dim s As String = v.ToString("0.##")
                Dim sz As SizeF = g.MeasureString(s, ft)
                g.DrawString(s, ft, Brushes.Black, Area.Left - sz.Width - 4, py - sz.Height / 2)
            Next
            g.DrawString(Y_Name, ft, Brushes.Black, rc.Left + 4, Area.Top - 18)
            Dim n As Integer = X_Vals.Count
            ' Each value gets an equal slot and is centred in it. A bar is 60% of its slot wide,
            ' but at least 1 px.
            Dim slot As Single = CSng(Area.Width / n)
            Dim pts As New List(Of PointF)
            For i As Integer = 0 To n - 1
                Dim cx As Single = Area.Left + slot * i + slot / 2
                Dim py As Single = Y_To_Pix(Y_Vals(i))
                If cmbcharttype.Text = "折线图" Then
                    pts.Add(New PointF(cx, py))
                Else
                    Dim w As Single = Math.Max(1, slot * 0.6F)
                    ' A bar's top is the higher of its value and the zero line, and its height is
                    ' the gap between them. This draws positive and negative bars the same way.
                    Dim top As Single = Math.Min(py, y0)
                    g.FillRectangle(Brushes.SteelBlue, cx - w / 2, top, w, Math.Abs(y0 - py))
                End If
                ' X 轴文字：太密时隔几个写一个
                Dim stepn As Integer = Math.Max(1, CInt(Math.Ceiling(60 / Math.Max(1, slot))))
                ' Labels are written only on every stepn-th point, so they sit at least about 60
                ' px apart. A 25 px slot gives Ceiling(2.4) = 3, which labels points 0, 3, 6 and
                ' so on.
                If i Mod stepn = 0 Then
                    Dim s As String = X_Vals(i)
                    If s.Length > 8 Then s = s.Substring(0, 8)
                    Dim sz As SizeF = g.MeasureString(s, ft)
                    ' Labels longer than 8 characters are cut. Every other written label is
                    ' dropped one text height lower, so neighbouring labels do not overlap.
                    g.DrawString(s, ft, Brushes.Black, cx - sz.Width / 2, Area.Bottom + 4 + If((i \ stepn) Mod 2 = 1, sz.Height, 0))
                End If
            Next
            ' DrawLines needs at least two points, so a one-value line chart shows only its dot.
            ' For bar charts pts stays empty.
            If pts.Count > 1 Then g.DrawLines(New Pen(Color.SteelBlue, 2), pts.ToArray)
            For Each p In pts
                g.FillEllipse(Brushes.SteelBlue, p.X - 3, p.Y - 3, 6, 6)
            Next
            g.DrawString(X_Name, ft, Brushes.Black, Area.Right - 40, Area.Bottom + 36)
        End Using
    End Sub

    ''' <summary>
    ''' Only positive values count toward the total and get a slice, so the shown percentages add up
    ''' to 100% of the positive sum.
    ''' </summary>
    Private Sub Draw_Pie(ByVal g As Graphics, ByVal rc As Rectangle, ByVal ft As Font)
        Dim tot As Decimal = 0
        For Each v In Y_Vals
            If v > 0 Then tot += v
        Next
        If tot <= 0 Then
            g.DrawString("没有正数数据，不能画饼图", ft, Brushes.Gray, rc.Left + 20, rc.Top + 40)
            Exit Sub
        End If
        ' The pie is a square whose size leaves 260 px on the right for the legend and 70 px below
        ' it. The smallest allowed size is 10 px.
        Dim d As Integer = Math.Max(10, Math.Min(rc.Width - 260, rc.Height - 70))
        Dim pr As New Rectangle(rc.Left + 20, rc.Top + 40, d, d)
        ' Slices start at 12 o'clock (-90°) and run clockwise. Values 30 and 10 give sweeps of
        ' 270° and 90°.
        Dim ang As Single = -90
        Dim ly As Integer = rc.Top + 40
        For i As Integer = 0 To X_Vals.Count - 1
            If Y_Vals(i) <= 0 Then Continue For
            Dim sw As Single = CSng(Y_Vals(i) / tot * 360)
            Using b As New SolidBrush(Pie_Colors(i Mod Pie_Colors.Length))
                g.FillPie(b, pr, ang, sw)
                ' A legend row is written only while it still fits above the bottom edge. Slices
                ' are drawn either way.
                If ly < rc.Bottom - 16 Then
                    g.FillRectangle(b, pr.Right + 20, ly, 12, 12)
                    g.DrawString(X_Vals(i) & "  " & Y_Vals(i).ToString("0.##") & " (" & (Y_Vals(i) / tot).ToString("0.0%") & ")", ft, Brushes.Black, pr.Right + 36, ly)
                    ly += 18
                End If
            End Using
            ang += sw
        Next
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SaveFileDialog1.FileName = Chart_Title & ".png"
        If SaveFileDialog1.ShowDialog <> DialogResult.OK Then Exit Sub
        Try
            ' The bitmap matches the on-screen panel size, so the saved image matches what is
            ' shown. Math.Max(1, …) keeps a zero-sized panel from making a zero-sized bitmap,
            ' which Bitmap rejects.
            Using bmp As New Bitmap(Math.Max(1, PanChart.Width), Math.Max(1, PanChart.Height))
                Using g As Graphics = Graphics.FromImage(bmp)
                    Draw_Chart(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
                End Using
                bmp.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Png)
            End Using
            MessageBox.Show("图表已保存到：" & SaveFileDialog1.FileName, "提示")
        Catch ex As Exception
            MessageBox.Show("保存图片出错！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
End Class
