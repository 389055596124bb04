' Sets up and fills the ignition-map chart on Form1. ChartInit styles the single chart area and
' prepares six named line series, three per map. DrawIgnChart1 reads rpm and angle values from the
' form's NumericUpDown tables and binds one curve to each series. Series are looked up by their
' name strings, so ChartInit must run before DrawIgnChart1 and both must use the same names. All
' state lives on Form1, and the module keeps nothing between calls.
Imports System.Windows.Forms.DataVisualization.Charting

Module ChartMod

    Public Sub ChartInit()
        ' Position values are percentages of the chart control. The plot fills a block 80% wide
        ' and 95% high from the top-left corner, leaving the right-hand strip free.
        Form1.ChartIgnMap.ChartAreas(0).Position.X = 0
        Form1.ChartIgnMap.ChartAreas(0).Position.Y = 0
        Form1.ChartIgnMap.ChartAreas(0).Position.Height = 95
        Form1.ChartIgnMap.ChartAreas(0).Position.Width = 80
        ' Grid lines fall every 500 rpm on X, and every second one carries a label, at 1000-rpm
        ' steps.
        Form1.ChartIgnMap.ChartAreas(0).AxisX.Interval = 500
        Form1.ChartIgnMap.ChartAreas(0).AxisX.LabelStyle.Interval = 1000
        Form1.ChartIgnMap.ChartAreas(0).AxisX.LineWidth = 2
        Form1.ChartIgnMap.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Silver
        Form1.ChartIgnMap.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = ChartDashStyle.Dot

        ' Y follows the same pattern, with a grid line every 2.5 units and a label every 5.
        Form1.ChartIgnMap.ChartAreas(0).AxisY.Interval = 2.5
        Form1.ChartIgnMap.ChartAreas(0).AxisY.LabelStyle.Interval = 5
        Form1.ChartIgnMap.ChartAreas(0).AxisY.LineWidth = 2
        Form1.ChartIgnMap.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = ChartDashStyle.Dot
        Form1.ChartIgnMap.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Silver
        Form1.ChartIgnMap.ChartAreas(0).Area3DStyle.IsRightAngleAxes = True

        ' This renames the series created in the designer rather than adding one, so the chart
        ' must already hold at least one series. The name strings set here are the keys
        ' DrawIgnChart1 looks up.
        Form1.ChartIgnMap.Series(0).Name = "Map #1 / TPS 100%"
        Form1.ChartIgnMap.Series("Map #1 / TPS 100%").ChartType = SeriesChartType.FastLine
        Form1.ChartIgnMap.Series("Map #1 / TPS 100%").BorderWidth = 2
        ' Alpha 180 out of 255 keeps each line partly see-through, so overlapping curves from both
        ' maps stay visible.
        Form1.ChartIgnMap.Series("Map #1 / TPS 100%").Color = Color.FromArgb(180, Color.Red)

        Form1.ChartIgnMap.Series.Add("Map #1 / TPS 66%")
        Form1.ChartIgnMap.Series("Map #1 / TPS 66%").ChartType = SeriesChartType.FastLine
        Form1.ChartIgnMap.Series("Map #1 / TPS 66%").BorderWidth = 2
        Form1.ChartIgnMap.Series("Map #1 / TPS 66%").Color = Color.FromArgb(180, Color.Orange)

        Form1.ChartIgnMap.Series.Add("Map #1 / TPS 0-33%")
        Form1.ChartIgnMap.Series("Map #1 / TPS 0-33%").ChartType = SeriesChartType.FastLine
        Form1.ChartIgnMap.Series("Map #1 / TPS 0-33%").BorderWidth = 2
        Form1.ChartIgnMap.Series("Map #1 / TPS 0-33%").Color = Color.FromArgb(180, Color.LimeGreen)

        Form1.ChartIgnMap.Series.Add("Map #2 / TPS 100%")
        Form1.ChartIgnMap.Series("Map #2 / TPS 100%").ChartType = SeriesChartType.FastLine
        Form1.ChartIgnMap.Series("Map #2 / TPS 100%").BorderWidth = 2
        Form1.ChartIgnMap.Series("Map #2 / TPS 100%").Color = Color.FromArgb(180, Color.Magenta)

        Form1.ChartIgnMap.Series.Add("Map #2 / TPS 66%")
        Form1.ChartIgnMap.Series("Map #2 / TPS 66%").ChartType = SeriesChartType.FastLine
        Form1.ChartIgnMap.Series("Map #2 / TPS 66%").BorderWidth = 2
        Form1.ChartIgnMap.Series("Map #2 / TPS 66%").Color = Color.FromArgb(180, Color.SlateGray)

        Form1.ChartIgnMap.Series.Add("Map #2 / TPS 0-33%")
        Form1.ChartIgnMap.Series("Map #2 / TPS 0-33%").ChartType = SeriesChartType.FastLine
        Form1.ChartIgnMap.Series("Map #2 / TPS 0-33%").BorderWidth = 2
        Form1.ChartIgnMap.Series("Map #2 / TPS 0-33%").Color = Color.FromArgb(180, Color.DeepSkyBlue)

        ' Map #2 curves start hidden, but DrawIgnChart1 binds their points regardless of Enabled.
        Form1.ChartIgnMap.Series("Map #2 / TPS 100%").Enabled = False
        Form1.ChartIgnMap.Series("Map #2 / TPS 66%").Enabled = False
        Form1.ChartIgnMap.Series("Map #2 / TPS 0-33%").Enabled = False
    End Sub

    ''' <summary>
    ''' Rebuilds all six curves from Form1's tables. Each curve gets its N table points at indexes
    ''' 1..N plus two padding points: index 0 at rpm 0 with the first angle, and index N+1 at the
    ''' axis end with the last angle. For example, N = 3, rpm 1000/3000/6000, angles 10/20/30 and
    ''' BiggestRpm 6000 give the points (0,10) (1000,10) (3000,20) (6000,30) (6500,30).
    ''' </summary>
    Public Sub DrawIgnChart1()
        ' An upper bound of N+1 gives N+2 slots, which leaves room for the padding points at 0 and
        ' N+1.
        Dim angle() As Decimal = New Decimal(Form1.NrIgnPointsMap1.Value + 1) {}
        Dim rpm() As UInt16 = New UInt16(Form1.NrIgnPointsMap1.Value + 1) {}
        Dim tpsMap As ClassDrawMap
        Dim nupdown As NumericUpDown
        ' Holds the largest last-point rpm among the maps with a checked TPS box, and sets the X
        ' axis end. It stays 0 if no box of either map is checked, which gives an axis of 0..500.
        Dim BiggestRpm As UInt16 = 0
        Dim Counter As Byte

        ' Any exception, such as an unknown series name or a table index out of range, is
        ' swallowed by the empty Catch. Series bound before it keep their new points, later series
        ' keep their earlier ones, and nothing is reported.
        Try
            ' Only row N of each rpm table is compared, so BiggestRpm reflects the last entries
            ' rather than the largest value anywhere in the tables.
            If Form1.CheckBoxMap1Tps3.Checked Or Form1.CheckBoxMap1Tps2.Checked Or Form1.CheckBoxMap1Tps1.Checked Then
                tpsMap = Form1.Ign1Tps1Rpm
                nupdown = tpsMap.Rpm(Form1.NrIgnPointsMap1.Value)
                If nupdown.Value > BiggestRpm Then BiggestRpm = nupdown.Value
                tpsMap = Form1.Ign1Tps2Rpm
                nupdown = tpsMap.Rpm(Form1.NrIgnPointsMap1.Value)
                If nupdown.Value > BiggestRpm Then BiggestRpm = nupdown.Value
                tpsMap = Form1.Ign1Tps3Rpm
                nupdown = tpsMap.Rpm(Form1.NrIgnPointsMap1.Value)
                If nupdown.Value > BiggestRpm Then BiggestRpm = nupdown.Value
                tpsMap = Form1.Ign1Tps1Rpm
                nupdown = tpsMap.Rpm(Form1.NrIgnPointsMap1.Value)
                If nupdown.Value > BiggestRpm Then BiggestRpm = nupdown.Value
            End If
            ' Map 2 uses its own point count, NrIgnPointsMap2, so the two maps may have different
            ' lengths.
            If Form1.CheckBoxMap2Tps3.Checked Or Form1.CheckBoxMap2Tps2.Checked Or Form1.CheckBoxMap2Tps1.Checked Then
                tpsMap = Form1.Ign2Tps1Rpm
                nupdown = tpsMap.Rpm(Form1.NrIgnPointsMap2.Value)
                If nupdown.Value > BiggestRpm Then BiggestRpm = nupdown.Value
                tpsMap = Form1.Ign2Tps2Rpm
                nupdown = tpsMap.Rpm(Form1.NrIgnPointsMap2.Value)
                If nupdown.Value > BiggestRpm Then BiggestRpm = nupdown.Value
                tpsMap = Form1.Ign2Tps3Rpm
                nupdown = tpsMap.Rpm(Form1.NrIgnPointsMap2.Value)
                If nupdown.Value > BiggestRpm Then BiggestRpm = nupdown.Value
                tpsMap = Form1.Ign2Tps1Rpm
                nupdown = tpsMap.Rpm(Form1.NrIgnPointsMap2.Value)
                If nupdown.Value > BiggestRpm Then BiggestRpm = nupdown.Value
            End If

            tpsMap = Form1.Ign1Tps1Rpm
            ' Fills indexes 1..N from the rpm controls; indexes 0 and N+1 are set just after the
            ' loop.
            For Counter = 1 To Form1.NrIgnPointsMap1.Value
                nupdown = tpsMap.Rpm(Counter)
                ' rpm is UInt16, so fractional rpm entries are rounded when stored.
                rpm(Counter) = nupdown.Value
            Next
            rpm(0) = 0
            ' The right padding point sits exactly on the axis maximum, so the final flat segment
            ' reaches the chart edge.
            rpm(Form1.NrIgnPointsMap1.Value + 1) = BiggestRpm + 500
            ' The limits come only from BiggestRpm, so a map whose boxes are unchecked does not
            ' widen the axis, and its points past the maximum are cut off.
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Minimum = 0
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Maximum = BiggestRpm + 500
            tpsMap = Form1.Ign1Tps1Angle
            For Counter = 1 To Form1.NrIgnPointsMap1.Value
                nupdown = tpsMap.Angle(Counter)
                angle(Counter) = nupdown.Value
            Next
            ' Copying the end angles makes the padding segments horizontal, extending the first
            ' and last table values out to the axis edges.
            angle(0) = angle(1)
            angle(Form1.NrIgnPointsMap1.Value + 1) = angle(Form1.NrIgnPointsMap1.Value)
            ' Ign1Tps1 is drawn as "TPS 0-33%" and Ign1Tps3 as "TPS 100%". Binding takes the
            ' values now, so angle and rpm can be refilled for the next curve.
            Form1.ChartIgnMap.Series("Map #1 / TPS 0-33%").Points.DataBindXY(rpm, angle)

            tpsMap = Form1.Ign1Tps2Rpm
            For Counter = 1 To Form1.NrIgnPointsMap1.Value
                nupdown = tpsMap.Rpm(Counter)
                rpm(Counter) = nupdown.Value
            Next
            rpm(0) = 0
            rpm(Form1.NrIgnPointsMap1.Value + 1) = BiggestRpm + 500
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Minimum = 0
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Maximum = BiggestRpm + 500
            tpsMap = Form1.Ign1Tps2Angle
            For Counter = 1 To Form1.NrIgnPointsMap1.Value
                nupdown = tpsMap.Angle(Counter)
                angle(Counter) = nupdown.Value
            Next
            angle(0) = angle(1)
            angle(Form1.NrIgnPointsMap1.Value + 1) = angle(Form1.NrIgnPointsMap1.Value)
            Form1.ChartIgnMap.Series("Map #1 / TPS 66%").Points.DataBindXY(rpm, angle)


            tpsMap = Form1.Ign1Tps3Rpm
            For Counter = 1 To Form1.NrIgnPointsMap1.Value
                nupdown = tpsMap.Rpm(Counter)
                rpm(Counter) = nupdown.Value
            Next
            rpm(0) = 0
            rpm(Form1.NrIgnPointsMap1.Value + 1) = BiggestRpm + 500
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Minimum = 0
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Maximum = BiggestRpm + 500
            tpsMap = Form1.Ign1Tps3Angle
            For Counter = 1 To Form1.NrIgnPointsMap1.Value
                nupdown = tpsMap.Angle(Counter)
                angle(Counter) = nupdown.Value
            Next
            angle(0) = angle(1)
            angle(Form1.NrIgnPointsMap1.Value + 1) = angle(Form1.NrIgnPointsMap1.Value)
            Form1.ChartIgnMap.Series("Map #1 / TPS 100%").Points.DataBindXY(rpm, angle)

            ' ReDim Preserve resizes both arrays to map 2's point count. Every slot 0..N+1 is
            ' rewritten below, so values left from map 1 never reach a map 2 curve.
            ReDim Preserve rpm(Form1.NrIgnPointsMap2.Value + 1)
            ReDim Preserve angle(Form1.NrIgnPointsMap2.Value + 1)

            tpsMap = Form1.Ign2Tps1Rpm
            For Counter = 1 To Form1.NrIgnPointsMap2.Value
                nupdown = tpsMap.Rpm(Counter)
                rpm(Counter) = nupdown.Value
            Next
            rpm(0) = 0
            rpm(Form1.NrIgnPointsMap2.Value + 1) = BiggestRpm + 500
            ' rpm(0) was just set to 0, so this is the same minimum used for map 1.
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Minimum = rpm(0)
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Maximum = BiggestRpm + 500
            tpsMap = Form1.Ign2Tps1Angle
            For Counter = 1 To Form1.NrIgnPointsMap2.Value
                nupdown = tpsMap.Angle(Counter)
                angle(Counter) = nupdown.Value
            Next
            angle(0) = angle(1)
            angle(Form1.NrIgnPointsMap2.Value + 1) = angle(Form1.NrIgnPointsMap2.Value)
            Form1.ChartIgnMap.Series("Map #2 / TPS 0-33%").Points.DataBindXY(rpm, angle)


            tpsMap = Form1.Ign2Tps2Rpm
            For Counter = 1 To Form1.NrIgnPointsMap2.Value
                nupdown = tpsMap.Rpm(Counter)
                rpm(Counter) = nupdown.Value
            Next
            rpm(0) = 0
            rpm(Form1.NrIgnPointsMap2.Value + 1) = BiggestRpm + 500
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Minimum = rpm(0)
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Maximum = BiggestRpm + 500
            tpsMap = Form1.Ign2Tps2Angle
            For Counter = 1 To Form1.NrIgnPointsMap2.Value
                nupdown = tpsMap.Angle(Counter)
                angle(Counter) = nupdown.Value
            Next
            angle(0) = angle(1)
            angle(Form1.NrIgnPointsMap2.Value + 1) = angle(Form1.NrIgnPointsMap2.Value)
            Form1.ChartIgnMap.Series("Map #2 / TPS 66%").Points.DataBindXY(rpm, angle)

            tpsMap = Form1.Ign2Tps3Rpm
            For Counter = 1 To Form1.NrIgnPointsMap2.Value
                nupdown = tpsMap.Rpm(Counter)
                rpm(Counter) = nupdown.Value
            Next
            rpm(0) = 0
            rpm(Form1.NrIgnPointsMap2.Value + 1) = BiggestRpm + 500
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Minimum = rpm(0)
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Maximum = BiggestRpm + 500
            tpsMap = Form1.Ign2Tps3Angle
            For Counter = 1 To Form1.NrIgnPointsMap2.Value
                nupdown = tpsMap.Angle(Counter)
                angle(Counter) = nupdown.Value
            Next
            angle(0) = angle(1)
            angle(Form1.NrIgnPointsMap2.Value + 1) = angle(Form1.NrIgnPointsMap2.Value)
            ' The Map #2 / TPS 100% curve comes from the Ign2Tps3 tables, mirroring map 1's order.
            Form1.ChartIgnMap.Series("Map #2 / TPS 100%").Points.DataBindXY(rpm, angle)
        Catch
        End Try
    End Sub


End Module
