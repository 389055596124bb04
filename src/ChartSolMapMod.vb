''' <summary>
''' Configures and fills a chart of three solenoid percent curves, one per throttle-position band,
''' from rows of numeric controls on Form1. ChartSolInit must run first: it sets the axis scales and
''' creates the three series under the names that DrawSolChart later looks up. DrawSolChart reads
''' eight rpm breakpoints and eight percent values per band from ClassDrawMap instances. It pads
''' each curve at both ends and rebinds the series, so all three bands share one X range.
''' </summary>
Module ChartSolMapMod

    Public Sub ChartSolInit()

        'X axis settings
        Form1.ChartSolMap.ChartAreas(0).AxisX.Interval = 500
        Form1.ChartSolMap.ChartAreas(0).AxisX.LabelStyle.Interval = 1000
        Form1.ChartSolMap.ChartAreas(0).AxisX.LineWidth = 2
        Form1.ChartSolMap.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        Form1.ChartSolMap.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Silver

        'Y axis settings
        Form1.ChartSolMap.ChartAreas(0).AxisY.Maximum = 100
        Form1.ChartSolMap.ChartAreas(0).AxisY.Interval = 5
        Form1.ChartSolMap.ChartAreas(0).AxisY.LabelStyle.Interval = 10
        Form1.ChartSolMap.ChartAreas(0).AxisY.LineWidth = 2
        Form1.ChartSolMap.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        Form1.ChartSolMap.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Silver

        ' This renames the series the chart already holds at index 0 instead of adding one, so the
        ' chart must have at least one series before this runs. All three names must match the
        ' strings DrawSolChart uses exactly.
        Form1.ChartSolMap.Series(0).Name = "TPS 67-100%"
        Form1.ChartSolMap.Series("TPS 67-100%").ChartType = DataVisualization.Charting.SeriesChartType.FastLine
        Form1.ChartSolMap.Series("TPS 67-100%").BorderWidth = 2
        ' An alpha of 180 out of 255 makes each line partly transparent, so overlapping curves
        ' stay visible.
        Form1.ChartSolMap.Series("TPS 67-100%").Color = Color.FromArgb(180, Color.Red)

        Form1.ChartSolMap.Series.Add("TPS 34-66%")
        Form1.ChartSolMap.Series("TPS 34-66%").ChartType = DataVisualization.Charting.SeriesChartType.FastLine
        Form1.ChartSolMap.Series("TPS 34-66%").BorderWidth = 2
        Form1.ChartSolMap.Series("TPS 34-66%").Color = Color.FromArgb(180, Color.Orange)

        Form1.ChartSolMap.Series.Add("TPS 0-33%")
        Form1.ChartSolMap.Series("TPS 0-33%").ChartType = DataVisualization.Charting.SeriesChartType.FastLine
        Form1.ChartSolMap.Series("TPS 0-33%").BorderWidth = 2
        Form1.ChartSolMap.Series("TPS 0-33%").Color = Color.FromArgb(180, Color.LimeGreen)


    End Sub

    Public Sub DrawSolChart()         'sol percent
        Dim nupdown As NumericUpDown
        Dim maxRpm As UShort
        Dim rpm(9) As UShort
        Dim pwm(9) As Decimal
        Dim tpsMap As ClassDrawMap

        ' Takes the highest value among the eighth breakpoints of the three bands; the shared axis
        ' and every curve's end point are sized from it. Only the eighth control of each row is
        ' checked, not the whole row.
        maxRpm = 0
        Try
            tpsMap = Form1.SolTps1Rpm
            ' Collection indices start at 1, so Rpm(8) is the eighth control that DrawIgnRpm
            ' added.
            nupdown = tpsMap.Rpm(8)
            If nupdown.Value > maxRpm Then
                maxRpm = nupdown.Value
            End If

            tpsMap = Form1.SolTps2Rpm
            nupdown = tpsMap.Rpm(8)
            If nupdown.Value > maxRpm Then
                maxRpm = nupdown.Value
            End If

            tpsMap = Form1.SolTps3Rpm
            nupdown = tpsMap.Rpm(8)
            If nupdown.Value > maxRpm Then
                maxRpm = nupdown.Value
            End If

            'tps 0-33%
            tpsMap = Form1.SolTps1Rpm
            ' Slots 1 to 8 come from the controls, slot 0 is fixed at 0 rpm and slot 9 at 500 past
            ' maxRpm. For example, if the last breakpoints are 8000, 9000 and 7500, then maxRpm is
            ' 9000, the axis runs from 0 to 9500 and every curve ends at 9500.
            For i = 1 To 8
                nupdown = tpsMap.Rpm(i)
                rpm(i) = nupdown.Value
            Next
            rpm(0) = 0
            rpm(9) = maxRpm + 500

            Form1.ChartSolMap.ChartAreas(0).AxisX.Minimum = rpm(0)
            Form1.ChartSolMap.ChartAreas(0).AxisX.Maximum = maxRpm + 500

            ' Percent values come from a separate map, SolTps1Pw, that is paired column by column
            ' with the rpm map SolTps1Rpm.
            tpsMap = Form1.SolTps1Pw
            For i = 1 To 8
                nupdown = tpsMap.Pv(i)
                pwm(i) = nupdown.Value
            Next
            ' Holds the first and last percent flat out to the padded end points, so each curve
            ' starts at 0 rpm with its first value and ends at the axis maximum with its last.
            pwm(0) = pwm(1)
            pwm(9) = pwm(8)
            ' DataBindXY replaces the series points with the ten pairs in array order, and
            ' FastLine joins them in that order.
            Form1.ChartSolMap.Series("TPS 0-33%").Points.DataBindXY(rpm, pwm)
            '-----------------

            'tps 34-66%
            tpsMap = Form1.SolTps2Rpm
            For i = 1 To 8
                nupdown = tpsMap.Rpm(i)
                rpm(i) = nupdown.Value
            Next
            rpm(0) = 0
            rpm(9) = maxRpm + 500

            Form1.ChartSolMap.ChartAreas(0).AxisX.Minimum = rpm(0)
            Form1.ChartSolMap.ChartAreas(0).AxisX.Maximum = maxRpm + 500

            tpsMap = Form1.SolTps2Pw
            For i = 1 To 8
                nupdown = tpsMap.Pv(i)
                pwm(i) = nupdown.Value
            Next
            pwm(0) = pwm(1)
            pwm(9) = pwm(8)
            Form1.ChartSolMap.Series("TPS 34-66%").Points.DataBindXY(rpm, pwm)
            '-----------------

            'tps 67-100%
            tpsMap = Form1.SolTps3Rpm
            For i = 1 To 8
                nupdown = tpsMap.Rpm(i)
                rpm(i) = nupdown.Value
            Next
            rpm(0) = 0
            rpm(9) = maxRpm + 500

            Form1.ChartSolMap.ChartAreas(0).AxisX.Minimum = rpm(0)
            Form1.ChartSolMap.ChartAreas(0).AxisX.Maximum = maxRpm + 500

            tpsMap = Form1.SolTps3Pw
            For i = 1 To 8
                nupdown = tpsMap.Pv(i)
                pwm(i) = nupdown.Value
            Next
            pwm(0) = pwm(1)
            pwm(9) = pwm(8)
            Form1.ChartSolMap.Series("TPS 67-100%").Points.DataBindXY(rpm, pwm)
            '-----------------

        Catch ex As Exception

        End Try

    End Sub

End Module
