' Stand-in for the chart control of System.Windows.Forms.DataVisualization, which Mono does not
' implement. It holds only the members SOLVENO uses and draws plainly: the axes' range, grid lines at
' their intervals, each series as a polyline (Line, Spline) or markers (Point), and the axis titles.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
        Point
        Spline
    End Enum

    Public Enum ChartDashStyle
        Solid
    End Enum

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property Interval As Double
    End Class

    Public Class Axis
        ''' <summary>
        ''' Minimum and Maximum start at 0 in this stub and are never computed from the points, so
        ''' nothing is drawn until both are set. In the library they start as NaN and the chart
        ''' scales the axis to its data.
        ''' </summary>
        Public Property Minimum As Double
        Public Property Maximum As Double
        Public Property Interval As Double
        Public Property Title As String = ""
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid With {.Enabled = False}
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    ''' <summary>The points of a series, copied from a data source when it is bound.</summary>
    Public Class DataPointCollection
        Inherits Collection(Of PointF)

        Friend Owner As Chart

        ''' <summary>
        ''' This stub's DataBind takes only a DataView (any other source fails the cast), stores
        ''' plain PointF values, reads a single y column and ignores otherFields. The library's
        ''' DataBind takes other enumerable sources, reads a comma-separated list of y fields and
        ''' fills DataPoint objects.
        ''' </summary>
        Public Sub DataBind(dataSource As Object, xField As String, yFields As String, otherFields As String)
            Clear()
            For Each row As DataRowView In CType(dataSource, DataView)
                Add(New PointF(CSng(row(xField)), CSng(row(yFields))))
            Next
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Color As Color = Color.Black
        Public Property ChartType As SeriesChartType
        Public Property BorderWidth As Integer = 1
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Series As New SeriesCollection(Me)
        Public Property BorderlineColor As Color = Color.Black
        Public Property BorderlineDashStyle As ChartDashStyle

        Public Class SeriesCollection
            Inherits Collection(Of Series)
            Private ReadOnly chart As Chart
            Friend Sub New(owner As Chart)
                chart = owner
            End Sub
            Protected Overrides Sub InsertItem(index As Integer, item As Series)
                item.Points.Owner = chart
                MyBase.InsertItem(index, item)
            End Sub
        End Class

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Using border As New Pen(BorderlineColor)
                g.DrawRectangle(border, 0, 0, Width - 1, Height - 1)
            End Using
            If ChartAreas.Count = 0 Then Return
            Dim ax As Axis = ChartAreas(0).AxisX, ay As Axis = ChartAreas(0).AxisY
            Dim plot As New Rectangle(60, 15, Width - 80, Height - 65)
            If plot.Width < 10 OrElse plot.Height < 10 OrElse ax.Maximum <= ax.Minimum OrElse ay.Maximum <= ay.Minimum Then Return
            Dim toX = Function(v As Double) CSng(plot.Left + (v - ax.Minimum) / (ax.Maximum - ax.Minimum) * plot.Width)
            Dim toY = Function(v As Double) CSng(plot.Bottom - (v - ay.Minimum) / (ay.Maximum - ay.Minimum) * plot.Height)

            For Each grid As Grid In {ax.MinorGrid, ay.MinorGrid, ax.MajorGrid, ay.MajorGrid}
                Dim axis As Axis = If(grid Is ax.MinorGrid OrElse grid Is ax.MajorGrid, ax, ay)
                Dim interval As Double = If(grid.Interval > 0, grid.Interval, axis.Interval)
                Dim major As Boolean = grid Is axis.MajorGrid
                If Not grid.Enabled OrElse interval <= 0 OrElse (axis.Maximum - axis.Minimum) / interval > 500 Then Continue For
                Using pen As New Pen(grid.LineColor, grid.LineWidth)
                    For i As Integer = 0 To CInt(Math.Floor((axis.Maximum - axis.Minimum) / interval + 0.000001))
                        Dim v As Double = axis.Minimum + i * interval
                        If axis Is ax Then
                            g.DrawLine(pen, toX(v), plot.Top, toX(v), plot.Bottom)
                            If major Then g.DrawString(Math.Round(v, 4).ToString(), Font, Brushes.Black, toX(v) - 12, plot.Bottom + 3)
                        Else
                            g.DrawLine(pen, plot.Left, toY(v), plot.Right, toY(v))
                            If major Then g.DrawString(Math.Round(v, 4).ToString(), Font, Brushes.Black, 2, toY(v) - 7)
                        End If
                    Next
                End Using
            Next
            g.DrawString(ax.Title, Font, Brushes.Black, plot.Left + plot.Width \ 2 - 20, plot.Bottom + 20)
            g.DrawString(ay.Title, Font, Brushes.Black, 2, 0)

            g.SetClip(plot)
            For Each s As Series In Series
                Dim pts As PointF() = s.Points.Select(Function(p) New PointF(toX(p.X), toY(p.Y))).ToArray()
                Using pen As New Pen(s.Color, s.BorderWidth), brush As New SolidBrush(s.Color)
                    If s.ChartType = SeriesChartType.Point Then
                        For Each p As PointF In pts
                            g.FillRectangle(brush, p.X - 3 - s.BorderWidth, p.Y - 3 - s.BorderWidth, 6 + 2 * s.BorderWidth, 6 + 2 * s.BorderWidth)
                        Next
                    ElseIf pts.Length > 1 Then
                        g.DrawLines(pen, pts)
                    End If
                End Using
            Next
        End Sub
    End Class
End Namespace
