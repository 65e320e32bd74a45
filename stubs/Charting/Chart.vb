' Stand-in for the chart control of System.Windows.Forms.DataVisualization, whose Mono build is an
' empty shell (ChartAreas.Add throws NotImplementedException). It holds only the types and members
' that KrEditor Mini's designer files and code use. The chart keeps its series and points and draws
' them plainly: lines or steps over the dates, or a pie of the first series.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartDashStyle
        NotSet
        Dot
        Solid
    End Enum

    Public Enum ChartImageAlignmentStyle
        TopLeft
        Bottom
    End Enum

    Public Enum BorderSkinStyle
        None
        Sunken
    End Enum

    Public Enum Docking
        Top
        Bottom
    End Enum

    Public Enum ChartColorPalette
        None
        Fire
    End Enum

    ''' <summary>
    ''' Only three chart types exist here. Their numbers also differ from the library's enumeration,
    ''' where Line, StepLine and Pie sit further down, so casting to or from integers gives
    ''' different types.
    ''' </summary>
    Public Enum SeriesChartType
        Line
        StepLine
        Pie
    End Enum

    Public Enum TextAntiAliasingQuality
        SystemDefault
    End Enum

    Public Enum GradientStyle
        None
        TopBottom
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
        VariableCount
    End Enum

    Public Enum DateTimeIntervalType
        Auto
        Number
        Years
    End Enum

    Public Enum ChartValueType
        Auto
        [Double]
        [Date]
    End Enum

    Public Class BorderSkin
        Public Property BackColor As Color
        Public Property BackImageAlignment As ChartImageAlignmentStyle
        Public Property PageColor As Color
        Public Property SkinStyle As BorderSkinStyle
        Public Property BackGradientStyle As GradientStyle
    End Class

    Public Class Grid
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property IntervalType As DateTimeIntervalType
        Public Property LineColor As Color = Color.Gray
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    Public Class StripLine
    End Class

    Public Class Axis
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property IntervalType As DateTimeIntervalType
        Public Property IsMarginVisible As Boolean = True
        Public ReadOnly Property MajorGrid As New Grid()
        Public Property TitleFont As Font
        Public ReadOnly Property StripLines As New Collection(Of StripLine)
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis()
        Public ReadOnly Property AxisY As New Axis()
    End Class

    Public Class Legend
        Public Property Name As String
        Public Property Docking As Docking
        Public Property Font As Font
        Public Property IsTextAutoFit As Boolean = True
        Public Property ItemColumnSpacing As Integer
    End Class

    Public Class Title
        Public Property Name As String
        Public Property Text As String
        Public Property Font As Font
        Public Property Alignment As ContentAlignment
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0.0R}
        Public Property AxisLabel As String = ""
        Public Property IsValueShownAsLabel As Boolean

        Public Sub New()
        End Sub

        Public Sub New(xValue As Double, yValue As Double)
            Me.XValue = xValue
            YValues = {yValue}
        End Sub
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly owner As Series

        Friend Sub New(owner As Series)
            Me.owner = owner
        End Sub

        ''' <summary>
        ''' A date becomes its OLE automation number, a number stays, any other value becomes the
        ''' point's label with its position as X.
        ''' </summary>
        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim point As New DataPoint()
            If TypeOf xValue Is Date Then
                point.XValue = CDate(xValue).ToOADate()
            ElseIf IsNumeric(xValue) Then
                point.XValue = CDbl(xValue)
            Else
                point.XValue = Count + 1
                point.AxisLabel = CStr(xValue)
            End If
            point.YValues = yValue.Select(Function(v) CDbl(v)).ToArray()
            Add(point)
            Return Count - 1
        End Function

        ''' <summary>
        ''' Only inserts and Clear repaint the chart here, so removing or replacing a point leaves
        ''' the picture stale; the library's point collection invalidates on every change.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As DataPoint)
            MyBase.InsertItem(index, item)
            owner.Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            owner.Changed()
        End Sub
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property ChartType As SeriesChartType
        Public Property Legend As String
        Public Property ToolTip As String
        Public Property MarkerColor As Color
        Public Property IsValueShownAsLabel As Boolean
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public Property YValuesPerPoint As Integer = 1
        Public ReadOnly Property EmptyPointStyle As New DataPoint()
        Public ReadOnly Property Points As DataPointCollection
        Friend Chart As Chart

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Friend Sub Changed()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' This is a plain positional collection. The library's series collection can also be indexed
    ''' by series name, which this one cannot, and the same holds for ChartAreas, Legends and
    ''' Titles.
    ''' </summary>
    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Private ReadOnly owner As Chart

        Friend Sub New(owner As Chart)
            Me.owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Chart = owner
            MyBase.InsertItem(index, item)
            owner.Invalidate()
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Series and pie slices take these four colours by position, repeating after the fourth.
        ''' Palette and MarkerColor are never read, unlike in the library, which colours series from
        ''' the chosen palette.
        ''' </summary>
        Private Shared ReadOnly Colors As Color() = {Color.SteelBlue, Color.Firebrick, Color.ForestGreen, Color.DarkOrange}

        Public Property BackImageTransparentColor As Color
        Public Property BackSecondaryColor As Color
        Public Property BorderlineColor As Color = Color.Black
        Public Property BorderlineDashStyle As ChartDashStyle
        Public Property BorderlineWidth As Integer = 1
        Public Property Palette As ChartColorPalette
        Public Property TextAntiAliasingQuality As TextAntiAliasingQuality
        Public ReadOnly Property BorderSkin As New BorderSkin()
        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Titles As New Collection(Of Title)
        Public ReadOnly Property Series As SeriesCollection

        Public Sub New()
            Series = New SeriesCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            If BorderlineDashStyle <> ChartDashStyle.NotSet Then
                Using pen As New Pen(BorderlineColor, BorderlineWidth)
                    g.DrawRectangle(pen, 0, 0, Width - 1, Height - 1)
                End Using
            End If
            Dim top As Single = 4
            ' Titles always go at the top left in black, one below another, and Alignment is
            ' ignored; the library places each title by its alignment.
            For Each t As Title In Titles
                g.DrawString(t.Text, If(t.Font, Font), Brushes.Black, 4, top)
                top += If(t.Font, Font).GetHeight(g) + 2
            Next
            ' Legend: one line of coloured names.
            Dim x As Single = 6
            For i As Integer = 0 To Series.Count - 1
                Dim s As Series = Series(i)
                If s.ChartType = SeriesChartType.Pie Then
                    For j As Integer = 0 To s.Points.Count - 1
                        x = DrawLegendItem(g, x, top, Colors(j Mod Colors.Length), If(s.Points(j).AxisLabel = "", "Punkt " & (j + 1), s.Points(j).AxisLabel))
                    Next
                Else
                    x = DrawLegendItem(g, x, top, Colors(i Mod Colors.Length), s.Name)
                End If
            Next
            top += Font.GetHeight(g) + 4
            Dim plot As New RectangleF(60, top, Width - 70, Height - top - 20)
            If plot.Width < 10 OrElse plot.Height < 10 OrElse Series.Count = 0 Then Return
            If Series(0).ChartType = SeriesChartType.Pie Then
                DrawPie(g, Series(0), plot)
            Else
                DrawLines(g, plot)
            End If
        End Sub

        Private Function DrawLegendItem(g As Graphics, x As Single, y As Single, color As Color, text As String) As Single
            Using brush As New SolidBrush(color)
                g.FillRectangle(brush, x, y + 3, 10, 8)
            End Using
            g.DrawString(text, Font, Brushes.Black, x + 12, y)
            Return x + 24 + g.MeasureString(text, Font).Width
        End Function

        Private Sub DrawPie(g As Graphics, s As Series, plot As RectangleF)
            Dim total As Double = s.Points.Sum(Function(p) Math.Abs(p.YValues(0)))
            If total <= 0 Then Return
            Dim size As Single = Math.Min(plot.Width + 50, plot.Height)
            Dim area As New RectangleF(4 + (Width - 8 - size) / 2, plot.Top, size, size)
            Dim start As Single = -90
            For j As Integer = 0 To s.Points.Count - 1
                Dim sweep As Single = CSng(360 * Math.Abs(s.Points(j).YValues(0)) / total)
                Using brush As New SolidBrush(Colors(j Mod Colors.Length))
                    g.FillPie(brush, area.X, area.Y, area.Width, area.Height, start, sweep)
                End Using
                start += sweep
            Next
        End Sub

        Private Sub DrawLines(g As Graphics, plot As RectangleF)
            Dim points = Series.SelectMany(Function(s) s.Points).ToList()
            If points.Count = 0 Then Return
            Dim minX As Double = points.Min(Function(p) p.XValue), maxX As Double = points.Max(Function(p) p.XValue)
            Dim minY As Double = Math.Min(0, points.Min(Function(p) p.YValues(0))), maxY As Double = points.Max(Function(p) p.YValues(0))
            If maxX <= minX Then maxX = minX + 1
            If maxY <= minY Then maxY = minY + 1
            Dim toScreen = Function(p As DataPoint) New PointF(CSng(plot.Left + (p.XValue - minX) / (maxX - minX) * plot.Width), CSng(plot.Bottom - (p.YValues(0) - minY) / (maxY - minY) * plot.Height))
            g.DrawRectangle(Pens.Gray, plot.X, plot.Y, plot.Width, plot.Height)
            g.DrawString(maxY.ToString("N0"), Font, Brushes.Black, 2, plot.Top)
            g.DrawString(minY.ToString("N0"), Font, Brushes.Black, 2, plot.Bottom - Font.Height)
            ' No values are written beside the points, although IsValueShownAsLabel can be set.
            ' The axes show only their minimum and maximum, whereas the library draws value labels
            ' and tick labels along each axis.
            If Series(0).XValueType = ChartValueType.Date Then
                g.DrawString(Date.FromOADate(minX).ToShortDateString(), Font, Brushes.Black, plot.Left, plot.Bottom + 2)
                g.DrawString(Date.FromOADate(maxX).ToShortDateString(), Font, Brushes.Black, plot.Right - 70, plot.Bottom + 2)
            End If
            For i As Integer = 0 To Series.Count - 1
                Dim s As Series = Series(i)
                Using pen As New Pen(Colors(i Mod Colors.Length), 2)
                    For j As Integer = 1 To s.Points.Count - 1
                        Dim a As PointF = toScreen(s.Points(j - 1)), b As PointF = toScreen(s.Points(j))
                        If s.ChartType = SeriesChartType.StepLine Then
                            g.DrawLine(pen, a.X, a.Y, b.X, a.Y)
                            g.DrawLine(pen, b.X, a.Y, b.X, b.Y)
                        Else
                            g.DrawLine(pen, a, b)
                        End If
                    Next
                End Using
            Next
        End Sub
    End Class

End Namespace
