' Stand-in for the framework's chart control, whose Mono copy throws NotImplementedException: only
' the members that frmStats calls, drawn through ZedGraph (column series as bars, line series as
' lines, the X values as text labels, and a legend with the series names). The 3D and axis
' settings are kept; ZedGraph draws in 2D.

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.DarkOrange, Color.Navy, Color.Firebrick}

        Public ReadOnly Property ChartAreas As New ChartAreaCollection()
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection(Me)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim pane As New GraphPane(ClientRectangle, "", "", "")
            pane.Title.IsVisible = False
            pane.Legend.IsVisible = Legends.Count > 0
            pane.XAxis.Type = AxisType.Text
            pane.XAxis.Scale.TextLabels = Series.SelectMany(Function(s) s.Points).Select(Function(p) p.AxisLabel).Distinct().ToArray()
            For i = 0 To Series.Count - 1
                Dim values = Series(i).Points.Select(Function(p) p.YValues(0)).ToArray()
                Dim color = Palette(i Mod Palette.Length)
                If Series(i).ChartType = SeriesChartType.Line Then
                    pane.AddCurve(Series(i).Name, Nothing, values, color, SymbolType.None)
                Else
                    pane.AddBar(Series(i).Name, Nothing, values, color)
                End If
            Next
            pane.AxisChange(e.Graphics)
            pane.Draw(e.Graphics)
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits KeyedCollection(Of String, ChartArea)

        Protected Overrides Function GetKeyForItem(item As ChartArea) As String
            Return item.Name
        End Function
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle()
        Public ReadOnly Property AxisX As New Axis()
    End Class

    Public Class ChartArea3DStyle
        Public Property Enable3D As Boolean
        Public Property Inclination As Integer
        Public Property IsRightAngleAxes As Boolean
        Public Property IsClustered As Boolean
    End Class

    Public Class Axis
        Public ReadOnly Property LabelStyle As New LabelStyle()
    End Class

    Public Class LabelStyle
        Public Property IsEndLabelVisible As Boolean
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    ''' <summary>
    ''' The chart's series; each one added repaints the chart when its points change.
    ''' </summary>
    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Private ReadOnly chart As Chart

        Public Sub New(chart As Chart)
            Me.chart = chart
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Points.Chart = chart
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>
    ''' Unlike the framework's enum, which has many more types and starts with Point, this one has
    ''' only these two, numbered 0 and 1.
    ''' </summary>
    Public Enum SeriesChartType
        Line
        Column
    End Enum

    Public Class Series
        Public Property Name As String
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public ReadOnly Property Points As New DataPointCollection()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Friend Chart As Chart

        ''' <summary>
        ''' The framework's AddXY returns the new point's index and takes several Y values; this one
        ''' returns nothing, keeps one Y value and stores X only as its text label.
        ''' </summary>
        Public Sub AddXY(xValue As Object, yValue As Object)
            Add(New DataPoint With {.AxisLabel = CStr(xValue), .YValues = {CDbl(yValue)}})
            Chart?.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Chart?.Invalidate()
        End Sub
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String
        Public Property YValues As Double()
    End Class

End Namespace
