''' <summary>
''' STAND-IN for the chart control of System.Windows.Forms.DataVisualization.Charting. Mono's
''' assembly of that name is a shell whose Chart throws NotImplementedException, and no served
''' package brings this control for net48 under Mono. This one keeps what the program sets and
''' paints each enabled series as a line through its points, in its colour and width, scaled to the
''' axis minimum and maximum (an axis with none set takes its points' range). No labels, grid,
''' legend or 3-D.
''' </summary>
Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartDashStyle
        Dot
    End Enum

    Public Enum SeriesChartType
        FastLine
    End Enum

    Public Class ChartElement
        Public Name As String
        Friend Owner As Control
    End Class

    ''' <summary>
    ''' Elements reached by index or by name. A name that no element has throws, as the real
    ''' control does.
    ''' </summary>
    Public Class ChartElements(Of T As {ChartElement, New})
        Inherits Collections.ObjectModel.Collection(Of T)
        Friend Owner As Control

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No chart element is named " & name)
            End Get
        End Property

        Public Overloads Function Add(ByVal name As String) As T
            Dim element As New T
            element.Name = name
            Add(element)
            Return element
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal element As T)
            element.Owner = Owner
            MyBase.InsertItem(index, element)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class ElementPosition
        Public X, Y, Width, Height As Single
    End Class

    Public Class LabelStyle
        Public Interval As Double
    End Class

    Public Class Grid
        Public LineDashStyle As ChartDashStyle
        Public LineColor As Color
    End Class

    Public Class Axis
        Public Interval As Double
        Public LabelStyle As New LabelStyle
        Public LineWidth As Integer
        Public MajorGrid As New Grid
        Public Minimum As Double = Double.NaN
        Public Maximum As Double = Double.NaN
    End Class

    Public Class ChartArea3DStyle
        Public IsRightAngleAxes As Boolean
        Public Enable3D As Boolean
    End Class

    Public Class ChartArea
        Inherits ChartElement
        Public Position As New ElementPosition
        Public AxisX As New Axis
        Public AxisY As New Axis
        Public Area3DStyle As New ChartArea3DStyle
    End Class

    Public Class Legend
        Inherits ChartElement
    End Class

    ''' <summary>
    ''' Points are kept as single-precision PointF values, whereas the real control holds DataPoint
    ''' objects with double X and Y values.
    ''' </summary>
    Public Class DataPoints
        Inherits List(Of PointF)
        Friend Series As Series

        Public Sub DataBindXY(ByVal xValues As IEnumerable, ByVal yValues As IEnumerable)
            Dim ys As IEnumerator = yValues.GetEnumerator()
            Clear()
            For Each x As Object In xValues
                ys.MoveNext()
                Add(New PointF(CSng(x), CSng(ys.Current)))
            Next
            If Series.Owner IsNot Nothing Then Series.Owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Inherits ChartElement
        Public ChartArea As String
        Public Legend As String
        Public ChartType As SeriesChartType
        Public BorderWidth As Integer = 1
        ''' <summary>
        ''' A series with no colour set draws black here, whereas the real control leaves Color
        ''' empty and takes a colour from its palette.
        ''' </summary>
        Public Color As Color = Color.Black
        Public ReadOnly Points As New DataPoints With {.Series = Me}
        Private isEnabled As Boolean = True

        Public Property Enabled As Boolean
            Get
                Return isEnabled
            End Get
            Set(ByVal value As Boolean)
                isEnabled = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class Chart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public ReadOnly ChartAreas As New ChartElements(Of ChartArea) With {.Owner = Me}
        Public ReadOnly Legends As New ChartElements(Of Legend) With {.Owner = Me}
        Public ReadOnly Series As New ChartElements(Of Series) With {.Owner = Me}

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>
        ''' The area's Position is in percent of the control; a width or height of 0 takes the whole.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ChartAreas.Count = 0 Then Exit Sub
            ' Only the first chart area is drawn, and every shown series is drawn in it whatever
            ' its ChartArea names, whereas the real control draws each area and puts each series
            ' in the area it names.
            Dim area As ChartArea = ChartAreas(0)
            Dim plot As New RectangleF(Width * area.Position.X / 100, Height * area.Position.Y / 100,
                                       Width * If(area.Position.Width > 0, area.Position.Width, 100) / 100,
                                       Height * If(area.Position.Height > 0, area.Position.Height, 100) / 100)
            plot.Inflate(-10, -10)
            Dim shown As New List(Of Series)
            For Each line As Series In Series
                If line.Enabled AndAlso line.Points.Count > 1 Then shown.Add(line)
            Next
            Dim xMin As Double = AxisEnd(area.AxisX.Minimum, shown, Function(p) p.X, True)
            Dim xMax As Double = AxisEnd(area.AxisX.Maximum, shown, Function(p) p.X, False)
            Dim yMin As Double = AxisEnd(area.AxisY.Minimum, shown, Function(p) p.Y, True)
            Dim yMax As Double = AxisEnd(area.AxisY.Maximum, shown, Function(p) p.Y, False)
            If xMax <= xMin Then xMin -= 1 : xMax += 1
            If yMax <= yMin Then yMin -= 1 : yMax += 1
            Using frame As New Pen(Color.Black, Math.Max(1, area.AxisX.LineWidth))
                e.Graphics.DrawLine(frame, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
                e.Graphics.DrawLine(frame, plot.Left, plot.Top, plot.Left, plot.Bottom)
            End Using
            e.Graphics.SetClip(plot)
            For Each line As Series In shown
                Dim screen(line.Points.Count - 1) As PointF
                For i As Integer = 0 To line.Points.Count - 1
                    screen(i) = New PointF(CSng(plot.Left + (line.Points(i).X - xMin) / (xMax - xMin) * plot.Width),
                                           CSng(plot.Bottom - (line.Points(i).Y - yMin) / (yMax - yMin) * plot.Height))
                Next
                Using pen As New Pen(line.Color, line.BorderWidth)
                    e.Graphics.DrawLines(pen, screen)
                End Using
            Next
        End Sub

        Private Shared Function AxisEnd(ByVal setting As Double, ByVal shown As List(Of Series), ByVal coordinate As Func(Of PointF, Single), ByVal lowest As Boolean) As Double
            If Not Double.IsNaN(setting) Then Return setting
            Dim found As Double = If(lowest, Double.MaxValue, Double.MinValue)
            For Each line As Series In shown
                For Each p As PointF In line.Points
                    found = If(lowest, Math.Min(found, coordinate(p)), Math.Max(found, coordinate(p)))
                Next
            Next
            Return If(shown.Count = 0, 0, found)
        End Function
    End Class

End Namespace
