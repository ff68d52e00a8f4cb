' Stand-in for the framework's charting library (System.Windows.Forms.DataVisualization). Mono's own
' throws NotImplementedException as soon as a ChartArea is added, so this one takes its place: only the
' types and members the plugin uses, drawn with GDI+ as plain columns/bars, lines and pies.

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Only five of the library's chart types exist here, with the library's numeric values; DrawXY
    ''' draws Bar and StackedBar horizontally, Spline as a curve and every other type as a column.
    ''' </summary>
    Public Enum SeriesChartType
        Spline = 4
        Bar = 7
        StackedBar = 8
        Column = 10
        Pie = 17
    End Enum

    ''' <summary>
    ''' Only two palettes exist here, and PaletteColors gives any value other than SeaGreen the
    ''' BrightPastel colors.
    ''' </summary>
    Public Enum ChartColorPalette
        SeaGreen = 11
        BrightPastel = 12
    End Enum

    <Flags> Public Enum LabelAutoFitStyles
        None = 0
        DecreaseFont = 2
    End Enum

    Public Enum Docking
        Top
        Right
        Bottom
        Left
    End Enum

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    ''' <summary>Elements by index or by name; any change repaints the owning chart.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)
        Friend Owner As Chart

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each e As T In Me
                    If e.Name = name Then Return e
                Next
                Throw New ArgumentException(String.Format("A chart element with the name '{0}' could not be found in the '{1}Collection'.", name, GetType(T).Name))
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Changed()
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            Changed()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed()
        End Sub
        Private Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
    End Class

    Public Class LabelStyle
        Public Property Angle As Integer
        Public Property Enabled As Boolean = True
    End Class

    Public Class Axis
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid With {.Enabled = False}
        Public ReadOnly Property LabelStyle As New LabelStyle
        ''' <summary>0 = automatic: labels are thinned so they do not overlap.</summary>
        Public Property Interval As Double
        ''' <summary>
        ''' This is stored but never read when drawing, so labels never shrink; overlapping category
        ''' labels are thinned instead.
        ''' </summary>
        Public Property LabelAutoFitStyle As LabelAutoFitStyles = LabelAutoFitStyles.DecreaseFont
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
        Public Property Docking As Docking = Docking.Right
        Public Property Alignment As StringAlignment = StringAlignment.Near
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8)
        Public Property ForeColor As Color = Color.Black
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String = ""
        Public Property YValues As Double() = {0}
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>The first Y value is kept; an array passed as one value gives its first item.</summary>
        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim y As Object = If(yValue IsNot Nothing AndAlso yValue.Length > 0, yValue(0), 0)
            If TypeOf y Is Array Then y = DirectCast(y, Array).GetValue(0)
            Add(New DataPoint With {.AxisLabel = If(xValue Is Nothing OrElse IsDBNull(xValue), "", xValue.ToString()),
                                    .YValues = {If(y Is Nothing OrElse IsDBNull(y), 0, Convert.ToDouble(y))}})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        ''' <summary>
        ''' ChartArea and Legend are stored but never read when drawing: every series goes into the
        ''' first chart area and the first legend, unlike the library, which places each series by
        ''' these names.
        ''' </summary>
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property IsValueShownAsLabel As Boolean
        Public Property BorderWidth As Integer = 1
        Public Property XValueMember As String = ""
        Public Property YValueMembers As String = ""
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Legends As New ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Series As New ChartNamedElementCollection(Of Series)
        Public ReadOnly Property Titles As New ChartNamedElementCollection(Of Title)
        Public Property Palette As ChartColorPalette = ChartColorPalette.BrightPastel
        Private mDataSource As Object

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            ChartAreas.Owner = Me : Legends.Owner = Me : Series.Owner = Me : Titles.Owner = Me
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit are empty here, so changes made between the two calls invalidate
        ''' the chart as usual instead of waiting for EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>A DataTable, DataSet (first table) or DataView; bound again each time the chart is drawn.</summary>
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Fills the points of each series that names its YValueMembers from the DataSource rows.</summary>
        Public Sub DataBind()
            Dim v As DataView = Nothing
            If TypeOf mDataSource Is DataView Then
                v = DirectCast(mDataSource, DataView)
            ElseIf TypeOf mDataSource Is DataTable Then
                v = DirectCast(mDataSource, DataTable).DefaultView
            ElseIf TypeOf mDataSource Is DataSet AndAlso DirectCast(mDataSource, DataSet).Tables.Count > 0 Then
                v = DirectCast(mDataSource, DataSet).Tables(0).DefaultView
            End If
            If v Is Nothing Then Return
            For Each s As Series In Series
                If s.YValueMembers = "" Then Continue For
                ' Only the first name in a comma-separated YValueMembers list is bound; the
                ' library fills one Y value per listed column.
                Dim y As String = s.YValueMembers.Split(","c)(0).Trim()
                s.Points.Clear()
                For Each r As DataRowView In v
                    s.Points.AddXY(If(s.XValueMember = "", CObj(s.Points.Count + 1), r(s.XValueMember)), r(y))
                Next
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Try
                If mDataSource IsNot Nothing Then DataBind()
                Draw(e.Graphics, ClientRectangle)
            Catch
                ' A bad value leaves the chart partly drawn rather than breaking the form.
            End Try
        End Sub

        Private Sub Draw(g As Graphics, r As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.Clear(BackColor)
            Dim cols As Color() = PaletteColors(Palette)
            Dim area As New RectangleF(r.X + 4, r.Y + 4, r.Width - 8, r.Height - 8)
            For Each t As Title In Titles
                If String.IsNullOrEmpty(t.Text) Then Continue For
                Dim h As Single = g.MeasureString(t.Text, t.Font, CInt(Math.Max(1, area.Width))).Height
                Using b As New SolidBrush(t.ForeColor), sf As New StringFormat With {.Alignment = StringAlignment.Center}
                    g.DrawString(t.Text, t.Font, b, New RectangleF(area.X, area.Y, area.Width, h), sf)
                End Using
                area.Y += h + 2 : area.Height -= h + 2
            Next
            If ChartAreas.Count = 0 Then Return
            Dim shown As List(Of Series) = Series.Where(Function(s) s.Points.Count > 0).ToList()
            ' Only the first pie series is drawn, and when one exists no other series is drawn;
            ' the library draws each pie in its own chart area.
            Dim pie As Series = shown.FirstOrDefault(Function(s) s.ChartType = SeriesChartType.Pie)
            Dim items As New List(Of KeyValuePair(Of String, Color))
            If pie IsNot Nothing Then
                For j As Integer = 0 To pie.Points.Count - 1
                    items.Add(New KeyValuePair(Of String, Color)(pie.Points(j).AxisLabel, cols(j Mod cols.Length)))
                Next
            Else
                For k As Integer = 0 To shown.Count - 1
                    items.Add(New KeyValuePair(Of String, Color)(shown(k).Name, cols(k Mod cols.Length)))
                Next
            End If
            ' Only the first legend is drawn and any others are ignored.
            If Legends.Count > 0 AndAlso Legends(0).Enabled AndAlso items.Count > 0 Then area = DrawLegend(g, Legends(0), items, area)
            If area.Width < 10 OrElse area.Height < 10 Then Return
            If pie IsNot Nothing Then
                DrawPie(g, pie, cols, area)
            ElseIf shown.Count > 0 Then
                DrawXY(g, ChartAreas(0), shown, cols, area)
            End If
        End Sub

        Private Function DrawLegend(g As Graphics, lg As Legend, items As List(Of KeyValuePair(Of String, Color)), area As RectangleF) As RectangleF
            Dim ih As Single = Font.GetHeight(g) + 4
            Dim iw As Single = items.Max(Function(i) g.MeasureString(i.Key, Font).Width) + 22
            Dim vertical As Boolean = lg.Docking = Docking.Left OrElse lg.Docking = Docking.Right
            If vertical Then iw = Math.Min(iw, area.Width * 0.4F)
            Dim perRow As Integer = If(vertical, 1, Math.Max(1, CInt(Math.Floor(area.Width / iw))))
            Dim bw As Single = Math.Min(items.Count, perRow) * iw
            Dim bh As Single = CSng(Math.Ceiling(items.Count / perRow)) * ih
            Dim x, y As Single
            Select Case lg.Docking
                Case Docking.Right : x = area.Right - bw : area.Width -= bw + 4
                Case Docking.Left : x = area.X : area.X += bw + 4 : area.Width -= bw + 4
                Case Docking.Top : y = area.Y : area.Y += bh + 4 : area.Height -= bh + 4
                Case Docking.Bottom : y = area.Bottom - bh : area.Height -= bh + 4
            End Select
            Dim a As Single = If(lg.Alignment = StringAlignment.Near, 0, If(lg.Alignment = StringAlignment.Center, 0.5F, 1))
            If vertical Then y = area.Y + (area.Height - bh) * a Else x = area.X + (area.Width - bw) * a
            For i As Integer = 0 To items.Count - 1
                Dim ix As Single = x + (i Mod perRow) * iw, iy As Single = y + (i \ perRow) * ih
                Using b As New SolidBrush(items(i).Value)
                    g.FillRectangle(b, ix + 2, iy + 3, 12, ih - 6)
                End Using
                g.DrawString(items(i).Key, Font, Brushes.Black, New RectangleF(ix + 18, iy + 2, iw - 20, ih))
            Next
            Return area
        End Function

        Private Sub DrawPie(g As Graphics, s As Series, cols As Color(), area As RectangleF)
            Dim d As Single = Math.Min(area.Width, area.Height) - 8
            Dim total As Double = s.Points.Sum(Function(p) Math.Max(0, p.YValues(0)))
            If d < 10 OrElse total <= 0 Then Return
            Dim rc As New RectangleF(area.X + (area.Width - d) / 2, area.Y + (area.Height - d) / 2, d, d)
            Dim start As Single = -90
            For j As Integer = 0 To s.Points.Count - 1
                Dim v As Double = Math.Max(0, s.Points(j).YValues(0))
                Dim sweep As Single = CSng(v / total * 360)
                If sweep <= 0 Then Continue For
                Using b As New SolidBrush(cols(j Mod cols.Length))
                    g.FillPie(b, rc.X, rc.Y, rc.Width, rc.Height, start, sweep)
                End Using
                Dim m As Double = (start + sweep / 2) * Math.PI / 180
                Dim txt As String = If(s.IsValueShownAsLabel, v.ToString(), s.Points(j).AxisLabel)
                Dim sz As SizeF = g.MeasureString(txt, Font)
                g.DrawString(txt, Font, Brushes.Black, rc.X + d / 2 + CSng(Math.Cos(m) * d * 0.33) - sz.Width / 2, rc.Y + d / 2 + CSng(Math.Sin(m) * d * 0.33) - sz.Height / 2)
                start += sweep
            Next
        End Sub

        Private Sub DrawXY(g As Graphics, ca As ChartArea, list As List(Of Series), cols As Color(), area As RectangleF)
            Dim isStacked As Func(Of Series, Boolean) = Function(s) s.ChartType = SeriesChartType.StackedBar
            Dim isLine As Func(Of Series, Boolean) = Function(s) s.ChartType = SeriesChartType.Spline
            Dim horiz As Boolean = list.Any(Function(s) s.ChartType = SeriesChartType.Bar OrElse s.ChartType = SeriesChartType.StackedBar)
            Dim n As Integer = list.Max(Function(s) s.Points.Count)
            Dim maxV As Double = 0
            Dim labels(n - 1) As String
            For i As Integer = 0 To n - 1
                Dim st As Double = 0
                For Each s As Series In list
                    If i >= s.Points.Count Then Continue For
                    If labels(i) Is Nothing Then labels(i) = s.Points(i).AxisLabel
                    If isStacked(s) Then st += s.Points(i).YValues(0) Else maxV = Math.Max(maxV, s.Points(i).YValues(0))
                Next
                maxV = Math.Max(maxV, st)
            Next
            ' The value axis always starts at 0 and ends at maxV rounded up to a step of 1, 2 or 5
            ' times a power of ten: maxV 37 gives mag 1, ratio 7.4, step 10 and top 40. The
            ' library's automatic axis also extends below 0 for negative values.
            If maxV <= 0 Then maxV = 1
            Dim mag As Double = Math.Pow(10, Math.Floor(Math.Log10(maxV / 5)))
            Dim ratio As Double = maxV / 5 / mag
            Dim stepV As Double = If(ratio <= 1, 1, If(ratio <= 2, 2, If(ratio <= 5, 5, 10))) * mag
            Dim top As Double = Math.Ceiling(maxV / stepV) * stepV

            Dim ax As Axis = ca.AxisX, ay As Axis = ca.AxisY
            Dim fh As Single = Font.GetHeight(g)
            Dim catW As Single = If(ax.LabelStyle.Enabled, labels.Max(Function(l) g.MeasureString(If(l, ""), Font).Width), 0)
            Dim valW As Single = If(ay.LabelStyle.Enabled, Enumerable.Range(0, CInt(Math.Round(top / stepV)) + 1).Max(Function(k) g.MeasureString((k * stepV).ToString(), Font).Width), 0)
            Dim ang As Double = ax.LabelStyle.Angle * Math.PI / 180
            Dim sin As Single = CSng(Math.Abs(Math.Sin(ang))), cos As Single = CSng(Math.Abs(Math.Cos(ang)))
            Dim catDepth As Single = If(Not ax.LabelStyle.Enabled, 0, If(horiz, cos * catW + sin * fh, sin * catW + cos * fh))
            Dim plot As RectangleF = area
            If horiz Then
                Dim rightPad As Single = g.MeasureString(top.ToString(), Font).Width + 4
                plot.X += catDepth + 4 : plot.Width -= catDepth + 4 + rightPad : plot.Height -= If(ay.LabelStyle.Enabled, fh, 0) + 4
            Else
                Dim leftPad As Single = Math.Max(valW, If(ax.LabelStyle.Angle < 0, cos * catW - 10, 0))
                plot.X += leftPad + 4 : plot.Width -= leftPad + 12 : plot.Y += fh + 2 : plot.Height -= catDepth + fh + 6
            End If
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim slot As Single = If(horiz, plot.Height, plot.Width) / n
            Dim center As Func(Of Integer, Single) = Function(i) If(horiz, plot.Bottom - (i + 0.5F) * slot, plot.X + (i + 0.5F) * slot)
            Dim pos As Func(Of Double, Single) = Function(v) If(horiz, plot.X + CSng(v / top) * plot.Width, plot.Bottom - CSng(v / top) * plot.Height)

            ' Grids, axis lines and value labels.
            Using gp As New Pen(Color.LightGray)
                For v As Double = 0 To top + stepV / 2 Step stepV
                    Dim p As Single = pos(v)
                    If ay.MajorGrid.Enabled Then
                        If horiz Then g.DrawLine(gp, p, plot.Y, p, plot.Bottom) Else g.DrawLine(gp, plot.X, p, plot.Right, p)
                    End If
                    If ay.LabelStyle.Enabled Then
                        Dim sz As SizeF = g.MeasureString(v.ToString(), Font)
                        If horiz Then g.DrawString(v.ToString(), Font, Brushes.Black, p - sz.Width / 2, plot.Bottom + 2) Else g.DrawString(v.ToString(), Font, Brushes.Black, plot.X - sz.Width - 2, p - fh / 2)
                    End If
                Next
                If ax.MajorGrid.Enabled Then
                    For i As Integer = 0 To n - 1
                        If horiz Then g.DrawLine(gp, plot.X, center(i), plot.Right, center(i)) Else g.DrawLine(gp, center(i), plot.Y, center(i), plot.Bottom)
                    Next
                End If
            End Using
            g.DrawLine(Pens.Black, plot.X, plot.Y, plot.X, plot.Bottom)
            g.DrawLine(Pens.Black, plot.X, plot.Bottom, plot.Right, plot.Bottom)

            ' Category labels, thinned when Interval is 0 (automatic) and they would overlap.
            If ax.LabelStyle.Enabled Then
                Dim along As Single = If(horiz, fh, If(sin < 0.01F, catW + 4, fh / sin + 2))
                Dim every As Integer = If(ax.Interval > 0, CInt(ax.Interval), Math.Max(1, CInt(Math.Ceiling(along / slot))))
                For i As Integer = 0 To n - 1 Step every
                    Dim w As Single = g.MeasureString(If(labels(i), ""), Font).Width
                    Dim state As GraphicsState = g.Save()
                    If horiz Then g.TranslateTransform(plot.X - 3, center(i)) Else g.TranslateTransform(center(i), plot.Bottom + 3)
                    g.RotateTransform(ax.LabelStyle.Angle)
                    Dim ox As Single = If(horiz OrElse ax.LabelStyle.Angle < 0, -w, If(ax.LabelStyle.Angle = 0, -w / 2, 0))
                    g.DrawString(labels(i), Font, Brushes.Black, ox, If(Not horiz AndAlso ax.LabelStyle.Angle = 0, 0, -fh / 2))
                    g.Restore(state)
                Next
            End If

            ' Columns/bars side by side (stacked ones share one place), then lines.
            Dim plain As List(Of Series) = list.Where(Function(s) Not isLine(s) AndAlso Not isStacked(s)).ToList()
            Dim members As Integer = plain.Count + If(list.Any(isStacked), 1, 0)
            Dim gw As Single = slot * 0.8F, bw As Single = gw / Math.Max(1, members)
            Dim baseV(n - 1) As Double
            For k As Integer = 0 To list.Count - 1
                Dim s As Series = list(k)
                Using b As New SolidBrush(cols(k Mod cols.Length)), pen As New Pen(cols(k Mod cols.Length), Math.Max(1, s.BorderWidth))
                    Dim pts As New List(Of PointF)
                    For i As Integer = 0 To s.Points.Count - 1
                        Dim v As Double = s.Points(i).YValues(0)
                        Dim txt As String = v.ToString()
                        Dim sz As SizeF = g.MeasureString(txt, Font)
                        If isLine(s) Then
                            Dim p As New PointF(If(horiz, pos(v), center(i)), If(horiz, center(i), pos(v)))
                            pts.Add(p)
                            If s.IsValueShownAsLabel Then g.DrawString(txt, Font, Brushes.Black, p.X - sz.Width / 2, p.Y - sz.Height - 2)
                            Continue For
                        End If
                        Dim v0 As Double = If(isStacked(s), baseV(i), 0)
                        If isStacked(s) Then baseV(i) += v
                        Dim p0 As Single = pos(v0), p1 As Single = pos(v0 + v)
                        Dim off As Single = center(i) - gw / 2 + If(isStacked(s), plain.Count, plain.IndexOf(s)) * bw
                        Dim rc As RectangleF = If(horiz, New RectangleF(Math.Min(p0, p1), off, Math.Abs(p1 - p0), bw), New RectangleF(off, Math.Min(p0, p1), bw, Math.Abs(p1 - p0)))
                        g.FillRectangle(b, rc)
                        If Not s.IsValueShownAsLabel OrElse v = 0 Then Continue For
                        If isStacked(s) Then
                            g.DrawString(txt, Font, Brushes.Black, rc.X + (rc.Width - sz.Width) / 2, rc.Y + (rc.Height - sz.Height) / 2)
                        ElseIf horiz Then
                            g.DrawString(txt, Font, Brushes.Black, rc.Right + 2, rc.Y + (rc.Height - sz.Height) / 2)
                        Else
                            g.DrawString(txt, Font, Brushes.Black, rc.X + (rc.Width - sz.Width) / 2, rc.Y - sz.Height)
                        End If
                    Next
                    If pts.Count > 1 Then
                        g.DrawCurve(pen, pts.ToArray())
                    End If
                End Using
            Next
        End Sub

        Private Shared Function PaletteColors(p As ChartColorPalette) As Color()
            Dim s As String
            Select Case p
                Case ChartColorPalette.SeaGreen : s = "SeaGreen,MediumAquamarine,SteelBlue,DarkCyan,CadetBlue,MediumSeaGreen,MediumTurquoise,LightSteelBlue,DarkSeaGreen,SkyBlue"
                Case Else : s = "#418CF0,#FCB441,#E0400A,#056492,#BFBFBF,#1A3B69,#FFE382,#129CDD,#CA6B4B,#005CDB,#F3D288,#506381,#F1B9A8,#E0830A,#7893BE"
            End Select
            Return s.Split(","c).Select(Function(c) ColorTranslator.FromHtml(c)).ToArray()
        End Function
    End Class

End Namespace
