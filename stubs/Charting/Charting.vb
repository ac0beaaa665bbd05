' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono build throws
' NotImplementedException: only the members that FDC 2.1 calls, drawn by ZedGraph.

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Line
    End Enum

    Public Enum ChartImageFormat
        Bmp
        Emf
        Gif
        Jpeg
        Png
        Tiff
    End Enum

    Public Class Chart
        Inherits ZedGraphControl

        Public ReadOnly Property Series As New SeriesCollection(Me)
        Public ReadOnly Property ChartAreas As New ChartAreaCollection(Me)
        Public ReadOnly Property Legends As New List(Of Legend)

        Public Sub New()
            IsShowPointValues = True
        End Sub

        ' Copies the series and the first chart area's axes into ZedGraph's pane.
        Private Sub Draw()
            Dim colours As New ColorSymbolRotator
            GraphPane.Title.IsVisible = False
            GraphPane.Legend.IsVisible = Legends.Count > 0
            GraphPane.CurveList.Clear()
            For Each line As Series In Series
                ' Every series is drawn as a line with no symbols, whatever its ChartType holds,
                ' where the library's Chart draws each series in its own chart type.
                GraphPane.AddCurve(line.Name, line.Points, colours.NextColor, SymbolType.None)
            Next
            If ChartAreas.Count > 0 Then
                SetAxis(GraphPane.XAxis, ChartAreas(0).AxisX)
                SetAxis(GraphPane.YAxis, ChartAreas(0).AxisY)
            End If
            AxisChange()
        End Sub

        Private Shared Sub SetAxis(target As ZedGraph.Axis, source As Axis)
            target.Title.Text = source.Title
            target.Type = If(source.IsLogarithmic, AxisType.Log, AxisType.Linear)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Draw()
            MyBase.OnPaint(e)
        End Sub

        Public Sub SaveImage(imageFileName As String, format As ChartImageFormat)
            Dim formats() As ImageFormat = {ImageFormat.Bmp, ImageFormat.Emf, ImageFormat.Gif, ImageFormat.Jpeg, ImageFormat.Png, ImageFormat.Tiff}
            Draw()
            GetImage().Save(imageFileName, formats(format))
        End Sub
    End Class

    Public Class ChartArea
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class ChartAreaCollection
        Inherits Collection(Of ChartArea)

        Private ReadOnly owner As Chart

        Friend Sub New(owner As Chart)
            Me.owner = owner
        End Sub

        ' Lets each axis redraw its chart when its scale changes.
        Protected Overrides Sub InsertItem(index As Integer, item As ChartArea)
            item.AxisX.Chart = owner
            item.AxisY.Chart = owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class Axis
        Friend Chart As Chart
        Private logarithmic As Boolean

        Public Property Title As String = ""

        Public Property IsLogarithmic As Boolean
            Get
                Return logarithmic
            End Get
            Set(value As Boolean)
                logarithmic = value
                If Chart IsNot Nothing Then Chart.Invalidate()
            End Set
        End Property
    End Class

    Public Class Legend
    End Class

    Public Class Series
        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Property Name As String
        Public Property ChartType As SeriesChartType
        ''' <summary>
        ''' The tooltip text is stored but never shown. Hovering shows ZedGraph's point values, set
        ''' on in the constructor. The library's Chart shows this text on each point, with keywords
        ''' such as #VALX replaced by the point's values.
        ''' </summary>
        Public Property ToolTip As String
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Private ReadOnly owner As Chart

        Friend Sub New(owner As Chart)
            Me.owner = owner
        End Sub

        ' Redraws the chart when a series is added or removed, or all are cleared.
        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            MyBase.InsertItem(index, item)
            owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            owner.Invalidate()
        End Sub

        Public Overloads Function Add(name As String) As Series
            Dim line As New Series(name)
            Add(line)
            Return line
        End Function
    End Class

    Public Class DataPointCollection
        Inherits PointPairList

        Public Sub InsertXY(index As Integer, xValue As Object, ParamArray yValue() As Object)
            ' Only the first y value is kept, where a point of the library's DataPointCollection
            ' keeps each y value given.
            Insert(index, New PointPair(CDbl(xValue), CDbl(yValue(0))))
        End Sub
    End Class

End Namespace
