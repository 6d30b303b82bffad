' Stand-in for System.Windows.Forms.DataVisualization.Charting, which is an empty stub under Mono:
' the members PRIRALOR3 calls, drawn by ZedGraph. A chart has one curve for each series, drawn as a
' line.
Imports System.Collections.ObjectModel
Imports ZedGraph

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits ZedGraphControl
        Public ReadOnly ChartAreas As New ChartAreaCollection With {.Chart = Me}
        Public ReadOnly Series As New SeriesCollection With {.Chart = Me}
        Private DragFrom As Drawing.Point

        Public Sub New()
            IsEnableHZoom = False
            IsEnableVZoom = False
            IsShowContextMenu = False
            GraphPane.Title.IsVisible = False
            GraphPane.Legend.IsVisible = False
        End Sub

        ' Under Mono a ZedGraphControl created hidden stays blank when shown, unless its window is
        ' made anew.
        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible Then RecreateHandle()
        End Sub

        ' ZedGraph's own drag zoom draws through gdi32, which Mono lacks, so a drag zooms here: the
        ' range it spans becomes the view of each axis whose cursor allows a user selection.
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            DragFrom = e.Location
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If Math.Abs(e.X - DragFrom.X) < 3 And Math.Abs(e.Y - DragFrom.Y) < 3 Then Return
            Dim x1, y1, x2, y2 As Double
            GraphPane.ReverseTransform(DragFrom, x1, y1)
            GraphPane.ReverseTransform(e.Location, x2, y2)
            GraphPane.ZoomStack.Push(GraphPane, ZoomState.StateType.Zoom)
            If ChartAreas(0).CursorX.IsUserSelectionEnabled And x1 <> x2 Then
                GraphPane.XAxis.Scale.Min = Math.Min(x1, x2)
                GraphPane.XAxis.Scale.Max = Math.Max(x1, x2)
            End If
            If ChartAreas(0).CursorY.IsUserSelectionEnabled And y1 <> y2 Then
                GraphPane.YAxis.Scale.Min = Math.Min(y1, y2)
                GraphPane.YAxis.Scale.Max = Math.Max(y1, y2)
            End If
            Invalidate()
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits Collection(Of ChartArea)
        Friend Chart As Chart

        Protected Overrides Sub InsertItem(index As Integer, item As ChartArea)
            item.AxisX.Chart = Chart
            item.AxisY.Chart = Chart
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class ChartArea
        Public ReadOnly CursorX As New Cursor, CursorY As New Cursor
        Public ReadOnly AxisX As New Axis With {.IsX = True}, AxisY As New Axis
    End Class

    Public Class Cursor
        Public IsUserSelectionEnabled As Boolean
        ''' <summary>
        ''' Interval is stored but never read in this stub, so drag zooms are not rounded to it,
        ''' unlike the library, where cursor positions and selections snap to this interval.
        ''' </summary>
        Public Interval As Double
    End Class

    Public Class Axis
        Friend Chart As Chart, IsX As Boolean
        Public ReadOnly ScaleView As New AxisScaleView With {.Axis = Me}

        Public Function PixelPositionToValue(position As Double) As Double
            Dim x, y As Double
            Chart.GraphPane.ReverseTransform(New Drawing.PointF(position, position), x, y)
            Return If(IsX, x, y)
        End Function
    End Class

    Public Class AxisScaleView
        Friend Axis As Axis

        ''' <summary>
        ''' The argument is ignored here and every stacked zoom is undone at once, unlike the
        ''' library, where ZoomReset(n) undoes only the given number of zoom levels.
        ''' </summary>
        Public Sub ZoomReset(numberOfViews As Integer)
            Axis.Chart.GraphPane.ZoomStack.PopAll(Axis.Chart.GraphPane)
            Axis.Chart.AxisChange()
            Axis.Chart.Invalidate()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Friend Chart As Chart

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Points.Chart = Chart
            Chart.GraphPane.AddCurve(item.Name, item.Points.List, Drawing.Color.Blue, SymbolType.None)
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class Series
        Public Name As String
        Public ReadOnly Points As New DataPointCollection
    End Class

    Public Class DataPointCollection
        Friend Chart As Chart
        Friend ReadOnly List As New PointPairList

        Public Sub AddXY(xValue As Double, yValue As Double)
            List.Add(xValue, yValue)
            Redraw()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>
        ''' A new DataPoint is built on each call, so changing it does not change the plotted point,
        ''' unlike the library, which returns the stored point.
        ''' </summary>
        Default Public ReadOnly Property Item(index As Integer) As DataPoint
            Get
                Return New DataPoint With {.XValue = List(index).X, .YValues = {List(index).Y}}
            End Get
        End Property

        Public Sub Clear()
            List.Clear()
            Redraw()
        End Sub

        Private Sub Redraw()
            Chart.AxisChange()
            Chart.Invalidate()
        End Sub
    End Class

    Public Class DataPoint
        Public XValue As Double
        Public YValues As Double()
    End Class

End Namespace
