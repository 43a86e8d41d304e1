' Stand-in for the Steema TeeChart chart library, which no package registry serves. It holds
' only the members that the configurator's form touches: the designer's settings are kept and
' otherwise ignored, each series keeps its points, and the chart paints every active series as
' a plain polyline in its pen colour, scaled to the control. No legend, labels, axes or 3D.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Steema.TeeChart

    Public Class Shadow
        Public Visible As Boolean
    End Class

    Public Class ChartFont
        Public Shadow As New Shadow
        Public Unit As GraphicsUnit
        Public Bold As Boolean
    End Class

    Public Class ChartPen
        Public Color As Color
        Public Visible As Boolean = True
        Public Style As DashStyle
        Public ZPosition As Double
    End Class

    Public Class ChartBrush
        Public Color As Color
    End Class

    Public Class TextShape
        Public Visible As Boolean = True
        Public Font As New ChartFont
        Public Shadow As New Shadow
        Public Pen As New ChartPen
        Public Lines As String()
        Public Caption As String
        Public Text As String
        Public Angle As Integer
    End Class

    Public Class Legend
        Inherits TextShape
        Public Title As New TextShape
    End Class

    Public Class Axis
        Public Automatic As Boolean
        Public Visible As Boolean = True
        Public Grid As New ChartPen
        Public Labels As New TextShape
        Public Title As New TextShape
    End Class

    Public Class Axes
        Public Bottom As New Axis
        Public Depth As New Axis
        Public DepthTop As New Axis
        Public Left As New Axis
        Public Right As New Axis
        Public Top As New Axis
    End Class

    Public Class Wall
        Public AutoHide As Boolean
        Public Brush As New ChartBrush
        Public Shadow As New Shadow
    End Class

    Public Class Walls
        Public Back As New Wall
        Public Bottom As New Wall
        Public Left As New Wall
        Public Right As New Wall
    End Class

    Public Class Aspect
        Public ElevationFloat As Double
        Public RotationFloat As Double
        Public View3D As Boolean
    End Class

    Public Class SeriesCollection
        Inherits List(Of Styles.Line)
        Private ReadOnly owner As TChart

        Friend Sub New(chart As TChart)
            owner = chart
        End Sub

        Public Shadows Sub Add(series As Styles.Line)
            series.Chart = owner
            MyBase.Add(series)
        End Sub
    End Class

    Public Class TChart
        Inherits Control
        Public Aspect As New Aspect
        Public Axes As New Axes
        Public Header As New TextShape
        Public Footer As New TextShape
        Public SubHeader As New TextShape
        Public SubFooter As New TextShape
        Public Legend As New Legend
        Public Panel As New Wall
        Public Walls As New Walls
        Public ReadOnly Series As SeriesCollection

        Public Sub New()
            Series = New SeriesCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim shown = Series.FindAll(Function(s) s.Active AndAlso s.XValues.Count > 0)
            If shown.Count = 0 Then Return
            Dim minX = Double.MaxValue, maxX = Double.MinValue, minY = Double.MaxValue, maxY = Double.MinValue
            For Each s In shown
                minX = Math.Min(minX, s.XValues.Min()) : maxX = Math.Max(maxX, s.XValues.Max())
                minY = Math.Min(minY, s.YValues.Min()) : maxY = Math.Max(maxY, s.YValues.Max())
            Next
            Dim spanX = If(maxX > minX, maxX - minX, 1.0), spanY = If(maxY > minY, maxY - minY, 1.0)
            For Each s In shown
                If s.XValues.Count < 2 Then Continue For
                Dim points(s.XValues.Count - 1) As PointF
                For i = 0 To points.Length - 1
                    points(i) = New PointF(CSng((s.XValues(i) - minX) / spanX * (Width - 1)),
                                           CSng((maxY - s.YValues(i)) / spanY * (Height - 1)))
                Next
                ' LinePen's Style and Visible are ignored here, so a dashed or hidden pen still
                ' paints a solid line, unlike TeeChart, which honours both.
                Using pen As New Pen(s.LinePen.Color)
                    e.Graphics.DrawLines(pen, points)
                End Using
            Next
        End Sub
    End Class

End Namespace

Namespace Steema.TeeChart.Styles

    Public Enum ArrowHeadStyles
        None
    End Enum

    Public Enum PointerStyles
        Rectangle
    End Enum

    Public Enum ValueListOrder
        Ascending
    End Enum

    Public Class ValueList
        Inherits List(Of Double)
        Public DataMember As String
        Public Order As ValueListOrder
    End Class

    Public Class Pointer
        Public Brush As New ChartBrush
        Public Style As PointerStyles
    End Class

    Public Class Callout
        Inherits Pointer
        Public ArrowHead As ArrowHeadStyles
        Public ArrowHeadSize As Integer
        Public Distance As Integer
        Public Draw3D As Boolean
        Public Length As Integer
    End Class

    Public Class Marks
        Public Callout As New Callout
        Public Font As New ChartFont
    End Class

    Public Class Line
        Public Active As Boolean = True
        Public Title As String
        Public Brush As New ChartBrush
        Public LinePen As New ChartPen
        Public Marks As New Marks
        Public Pointer As New Pointer
        Public XValues As New ValueList
        Public YValues As New ValueList
        Friend Chart As TChart

        ''' <summary>
        ''' Points are appended in call order even when XValues.Order is Ascending; TeeChart keeps
        ''' such a list sorted by X, so out-of-order x values draw a backtracking line only in this
        ''' stub.
        ''' </summary>
        Public Sub Add(x As Double, y As Double)
            XValues.Add(x)
            YValues.Add(y)
            Chart?.Invalidate()
        End Sub

        Public Sub Clear()
            XValues.Clear()
            YValues.Clear()
            Chart?.Invalidate()
        End Sub
    End Class

End Namespace
