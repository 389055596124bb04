' Event handlers that print a screenshot of the form, step the ignition angle tables up or down,
' and keep linked checkboxes, panels and chart series in step. Each print menu item selects a tab
' and calls printExecute, which repaints, copies the form's screen area into memoryImage, asks for
' a printer and prints; printDocument1_PrintPage then stretches memoryImage over the printable
' area. Margins come from pageSetupDialog1, so the page setup dialog and the print path share that
' object. Several pairs of checkboxes set each other inside their CheckedChanged handlers so that
' exactly one of each pair stays checked.
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A new PageSettings object is created on every open, so margins chosen earlier are dropped
    ''' and the defaults are shown again; orientation is forced to landscape and locked, and
    ''' printExecute reads only the Margins from it.
    ''' </summary>
    Private Sub PageSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupToolStripMenuItem.Click
        pageSetupDialog1.PageSettings = New System.Drawing.Printing.PageSettings()
        pageSetupDialog1.PageSettings.Landscape = True
        pageSetupDialog1.AllowOrientation = False
        pageSetupDialog1.ShowDialog()

    End Sub

    Private Sub PrintIgnitionMapsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintIgnitionMapsToolStripMenuItem1.Click
        ' The tab is selected before printExecute because the printout is a capture of whatever
        ' the form shows on screen at that moment.
        TabControl1.SelectedTab = TabIgnMap1
        printExecute()
    End Sub

    Private Sub PrintSolenoidOutoutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSolenoidOutoutToolStripMenuItem.Click
        TabControl1.SelectedTab = TabSolenoidOutput
        printExecute()
    End Sub


    Private Sub PrintMiscToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintMiscToolStripMenuItem.Click
        TabControl1.SelectedTab = TabMisc
        printExecute()
    End Sub

    ''' <summary>
    ''' Copies screen pixels, not a control rendering, starting at the form's screen location and
    ''' spanning the form's outer size, so the title bar, borders and any window overlapping the
    ''' form end up in the image; printDocument1_PrintPage draws the memoryImage this leaves behind.
    ''' </summary>
    Private Sub CaptureScreen()
        ' Get graphics for entire screen from the form
        Dim myGraphics As Graphics = Me.CreateGraphics()
        ' Get size of region copied (entire form)
        Dim s As Size = Me.Size
        ' Create the memory image
        If memoryImage IsNot Nothing Then memoryImage.Dispose()
        ' Passing myGraphics makes the bitmap take the form's display resolution; the previous
        ' bitmap was disposed just above so repeated prints do not keep old images alive.
        memoryImage = New Bitmap(s.Width, s.Height, myGraphics)
        ' Get the memory image's graphics
        Dim memoryGraphics As Graphics = Graphics.FromImage(memoryImage)
        ' Copy the form's graphics to the memory image
        memoryGraphics.CopyFromScreen(Me.Location.X, Me.Location.Y, 0, 0, s)
        ' Both Graphics objects are disposed here; memoryImage itself stays alive because
        ' PrintPage draws it later.
        memoryGraphics.Dispose()
        myGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' Stretches the capture to fill the page inside the margins without keeping its aspect ratio;
    ''' for example PageBounds 1100 x 850 with margins of 100 on every side draws it at (100, 100)
    ''' with size 900 x 650, in hundredths of an inch.
    ''' </summary>
    Private Sub printDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles printDocument1.PrintPage
        e.Graphics.DrawImage(memoryImage, _
                             e.PageSettings.Margins.Left, _
                             e.PageSettings.Margins.Top, _
                             e.PageBounds.Width - e.PageSettings.Margins.Left - e.PageSettings.Margins.Right, _
                             e.PageBounds.Height - e.PageSettings.Margins.Top - e.PageSettings.Margins.Bottom)
    End Sub

    ''' <summary>
    ''' Resets the page setup to default PageSettings, which also resets the margins printExecute
    ''' later copies.
    ''' </summary>
    Private Sub initPageSetupDialog()
        pageSetupDialog1.PageSettings = New System.Drawing.Printing.PageSettings()
    End Sub

    Private Sub printExecute()
        Dim result As DialogResult
        ' Focus is moved and the form repainted before the capture so that the screenshot shows
        ' the current drawn state rather than a half-painted one.
        IgnMapSw.Focus()
        Refresh()
        CaptureScreen()
        ' The capture is taken before the print dialog opens, so the dialog itself is not part of
        ' the image.
        result = PrintDialog1.ShowDialog()
        ' Cancelling the dialog prints nothing, but memoryImage keeps the new capture.
        If (result = DialogResult.OK) Then
            printDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            ' Output is always landscape, and the margins are whatever the last page setup held,
            ' matching the landscape-only page setup dialog.
            printDocument1.DefaultPageSettings.Landscape = True
            printDocument1.DefaultPageSettings.Margins = pageSetupDialog1.PageSettings.Margins
            printDocument1.Print()
        End If
    End Sub


    ''' <summary>
    ''' Adds 0.1 to every angle control of the three map 1 tables for indices 1 to NrOfIgnControls;
    ''' nothing changes while LoadInit is False.
    ''' </summary>
    Private Sub ButtonPlusIgn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlusIgn1.Click
        Dim i As Integer

        If Not LoadInit Then Exit Sub
        For i = 1 To NrOfIgnControls
            With Ign1Tps1Angle
                With CType(.Angle(i), NumericUpDown)
                    ' The limit is checked before adding, so 84.9 becomes 85.0 and then stops,
                    ' since 85.0 is not below 85.
                    If .Value < 85 Then .Value += 0.1
                End With
            End With
            With Ign1Tps2Angle
                With CType(.Angle(i), NumericUpDown)
                    If .Value < 85 Then .Value += 0.1
                End With
            End With
            With Ign1Tps3Angle
                With CType(.Angle(i), NumericUpDown)
                    If .Value < 85 Then .Value += 0.1
                End With
            End With
        Next i
    End Sub
    ''' <summary>
    ''' Subtracts 0.1 from every angle in the three map 1 tables, skipping the whole pass while
    ''' LoadInit is False.
    ''' </summary>
    Private Sub ButtonMinusIgn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMinusIgn1.Click
        Dim i As Integer
        If Not LoadInit Then Exit Sub
        For i = 1 To NrOfIgnControls
            With Ign1Tps1Angle
                With CType(.Angle(i), NumericUpDown)
                    ' Only values above zero are lowered, so 0.1 steps to 0.0 and then stays
                    ' there.
                    If .Value > 0 Then .Value -= 0.1
                End With
            End With
            With Ign1Tps2Angle
                With CType(.Angle(i), NumericUpDown)
                    If .Value > 0 Then .Value -= 0.1
                End With
            End With
            With Ign1Tps3Angle
                With CType(.Angle(i), NumericUpDown)
                    If .Value > 0 Then .Value -= 0.1
                End With
            End With
        Next i
    End Sub
    ''' <summary>
    ''' Same stepping as ButtonPlusIgn1_Click, applied to the three map 2 tables with the same 85
    ''' limit.
    ''' </summary>
    Private Sub ButtonPlusIgn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPlusIgn2.Click
        Dim i As Integer
        If Not LoadInit Then Exit Sub
        For i = 1 To NrOfIgnControls
            With Ign2Tps1Angle
                With CType(.Angle(i), NumericUpDown)
                    If .Value < 85 Then .Value += 0.1
                End With
            End With
            With Ign2Tps2Angle
                With CType(.Angle(i), NumericUpDown)
                    If .Value < 85 Then .Value += 0.1
                End With
            End With
            With Ign2Tps3Angle
                With CType(.Angle(i), NumericUpDown)
                    If .Value < 85 Then .Value += 0.1
                End With
            End With
        Next i
    End Sub
    ''' <summary>
    ''' Same stepping as ButtonMinusIgn1_Click, applied to the three map 2 tables with the same zero
    ''' floor.
    ''' </summary>
    Private Sub ButtonMinusIgn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMinusIgn2.Click
        Dim i As Integer
        If Not LoadInit Then Exit Sub
        For i = 1 To NrOfIgnControls
            With Ign2Tps1Angle
                With CType(.Angle(i), NumericUpDown)
                    If .Value > 0 Then .Value -= 0.1
                End With
            End With
            With Ign2Tps2Angle
                With CType(.Angle(i), NumericUpDown)
                    If .Value > 0 Then .Value -= 0.1
                End With
            End With
            With Ign2Tps3Angle
                With CType(.Angle(i), NumericUpDown)
                    If .Value > 0 Then .Value -= 0.1
                End With
            End With
        Next i
    End Sub

    ''' <summary>
    ''' Shows or hides the TPS-dependent map groups, calibration buttons, power jet TPS fields and
    ''' chart checkboxes together; CheckBoxMap1Tps3, CheckBoxMap2Tps3 and CheckBoxSol3 are not
    ''' touched here.
    ''' </summary>
    Private Sub TpsEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TpsEnable.CheckedChanged
        If TpsEnable.Checked Then
            GroupBoxIgnMap1Tps1.Visible = True
            GroupBoxIgnMap1Tps2.Visible = True
            GroupBoxIgnMap2Tps1.Visible = True
            GroupBoxIgnMap2Tps2.Visible = True
            ButtonCalibrateTpsClose.Enabled = True
            ButtonCalibrateTpsOpen.Enabled = True
            TpsClose.Enabled = True
            TpsOpen.Enabled = True
            PowerJet1OnTps.Enabled = True
            PowerJet1OffTps.Enabled = True
            GroupBoxSolenoidTps2.Visible = True
            GroupBoxSolenoidTps1.Visible = True
            PowerJet2OnTps.Enabled = True
            PowerJet2OffTps.Enabled = True

            TctMode.Visible = True
            CheckBoxMap1Tps2.Visible = True
            CheckBoxMap1Tps1.Visible = True
            CheckBoxMap2Tps2.Visible = True
            CheckBoxMap2Tps1.Visible = True
            CheckBox3DChart.Visible = True
            CheckBoxSol2.Visible = True
            CheckBoxSol1.Visible = True
        Else
            GroupBoxIgnMap1Tps1.Visible = False
            GroupBoxIgnMap1Tps2.Visible = False
            GroupBoxIgnMap2Tps1.Visible = False
            GroupBoxIgnMap2Tps2.Visible = False
            ButtonCalibrateTpsClose.Enabled = False
            ButtonCalibrateTpsOpen.Enabled = False
            TpsClose.Enabled = False
            TpsOpen.Enabled = False
            PowerJet1OnTps.Enabled = False
            PowerJet1OffTps.Enabled = False
            GroupBoxSolenoidTps2.Visible = False
            GroupBoxSolenoidTps1.Visible = False
            PowerJet2OnTps.Enabled = False
            PowerJet2OffTps.Enabled = False

            TctMode.Visible = False
            CheckBoxMap1Tps2.Visible = False
            ' Clearing Checked after hiding fires that checkbox's handler, which disables its
            ' chart series and redraws, so hidden series do not stay plotted.
            CheckBoxMap1Tps2.Checked = False
            CheckBoxMap1Tps1.Visible = False
            CheckBoxMap1Tps1.Checked = False
            CheckBoxMap2Tps2.Visible = False
            CheckBoxMap2Tps2.Checked = False
            CheckBoxMap2Tps1.Visible = False
            CheckBoxMap2Tps1.Checked = False
            CheckBox3DChart.Visible = False
            CheckBoxSol2.Visible = False
            CheckBoxSol1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' IgnMap can be edited only while IgnMapSw is unchecked.
    ''' </summary>
    Private Sub IgnMapSw_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IgnMapSw.CheckedChanged
        If IgnMapSw.Checked Then
            IgnMap.Enabled = False
        Else
            IgnMap.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' PowerJet2Enable and DutySolenoidEnable are kept opposite; setting the other box fires its
    ''' handler, which sets this box to the value it already has, so no further CheckedChanged is
    ''' raised and the chain stops after one hop.
    ''' </summary>
    Private Sub PowerJet2Enable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerJet2Enable.CheckedChanged
        If PowerJet2Enable.Checked Then
            DutySolenoidEnable.Checked = False
            GroupBoxPowerJet2.Enabled = True
            GroupBoxSolenoid.Enabled = False
        Else
            ' Unchecking this box checks the duty solenoid, so one of the two modes is always
            ' selected and its group box enabled.
            DutySolenoidEnable.Checked = True
            GroupBoxPowerJet2.Enabled = False
            GroupBoxSolenoid.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Mirror of PowerJet2Enable_CheckedChanged; both handlers set the group boxes to the same
    ''' states for a given pair of values, so the second pass leaves them unchanged.
    ''' </summary>
    Private Sub DutySolenoidEnable_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DutySolenoidEnable.CheckedChanged
        If DutySolenoidEnable.Checked Then
            PowerJet2Enable.Checked = False
            GroupBoxPowerJet2.Enabled = False
            GroupBoxSolenoid.Enabled = True
        Else
            PowerJet2Enable.Checked = True
            GroupBoxPowerJet2.Enabled = True
            GroupBoxSolenoid.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Any exception while switching the chart's 3D style is swallowed, so the checkbox can change
    ''' without the chart following.
    ''' </summary>
    Private Sub CheckBox3DChart_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3DChart.CheckedChanged
        Try
            If CheckBox3DChart.Checked Then
                ChartIgnMap.ChartAreas(0).Area3DStyle.Enable3D = True
            Else
                ChartIgnMap.ChartAreas(0).Area3DStyle.Enable3D = False
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' The series name must match the chart's series exactly; if the lookup throws, the empty Catch
    ''' also skips DrawIgnChart1, leaving the chart unchanged.
    ''' </summary>
    Private Sub CheckBoxMap1Tps3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMap1Tps3.CheckedChanged
        Try
            If CheckBoxMap1Tps3.Checked Then
                ChartIgnMap.Series("Map #1 / TPS 100%").Enabled = True
            Else
                ChartIgnMap.Series("Map #1 / TPS 100%").Enabled = False
            End If
            DrawIgnChart1()
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Same toggle-and-redraw pattern for the map 1 series at 66% throttle.
    ''' </summary>
    Private Sub CheckBoxMap1Tps2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMap1Tps2.CheckedChanged
        Try
            If CheckBoxMap1Tps2.Checked Then
                ChartIgnMap.Series("Map #1 / TPS 66%").Enabled = True
            Else
                ChartIgnMap.Series("Map #1 / TPS 66%").Enabled = False
            End If
            DrawIgnChart1()
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern for the map 1 series at 0-33% throttle.
    ''' </summary>
    Private Sub CheckBoxMap1Tps1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMap1Tps1.CheckedChanged
        Try
            If CheckBoxMap1Tps1.Checked Then
                ChartIgnMap.Series("Map #1 / TPS 0-33%").Enabled = True
            Else
                ChartIgnMap.Series("Map #1 / TPS 0-33%").Enabled = False
            End If
            DrawIgnChart1()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for the map 2 series at 100% throttle.
    ''' </summary>
    Private Sub CheckBoxMap2Tps3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMap2Tps3.CheckedChanged
        Try
            If CheckBoxMap2Tps3.Checked Then
                ChartIgnMap.Series("Map #2 / TPS 100%").Enabled = True
            Else
                ChartIgnMap.Series("Map #2 / TPS 100%").Enabled = False
            End If
            DrawIgnChart1()
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern for the map 2 series at 66% throttle.
    ''' </summary>
    Private Sub CheckBoxMap2Tps2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMap2Tps2.CheckedChanged
        Try
            If CheckBoxMap2Tps2.Checked Then
                ChartIgnMap.Series("Map #2 / TPS 66%").Enabled = True
            Else
                ChartIgnMap.Series("Map #2 / TPS 66%").Enabled = False
            End If
            DrawIgnChart1()
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern for the map 2 series at 0-33% throttle.
    ''' </summary>
    Private Sub CheckBoxMap2Tps1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMap2Tps1.CheckedChanged
        Try
            If CheckBoxMap2Tps1.Checked Then
                ChartIgnMap.Series("Map #2 / TPS 0-33%").Enabled = True
            Else
                ChartIgnMap.Series("Map #2 / TPS 0-33%").Enabled = False
            End If
            DrawIgnChart1()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the ignition chart handlers, the solenoid chart series is only enabled or disabled
    ''' here and no redraw routine is called.
    ''' </summary>
    Private Sub CheckBoxSol3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSol3.CheckedChanged
        Try
            If CheckBoxSol3.Checked Then
                ChartSolMap.Series("TPS 67-100%").Enabled = True
            Else
                ChartSolMap.Series("TPS 67-100%").Enabled = False
            End If
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Same series toggle for the 34-66% solenoid series, with errors ignored.
    ''' </summary>
    Private Sub CheckBoxSol2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSol2.CheckedChanged
        Try
            If CheckBoxSol2.Checked Then
                ChartSolMap.Series("TPS 34-66%").Enabled = True
            Else
                ChartSolMap.Series("TPS 34-66%").Enabled = False
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Same series toggle for the 0-33% solenoid series, with errors ignored.
    ''' </summary>
    Private Sub CheckBoxSol1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSol1.CheckedChanged
        Try
            If CheckBoxSol1.Checked Then
                ChartSolMap.Series("TPS 0-33%").Enabled = True
            Else
                ChartSolMap.Series("TPS 0-33%").Enabled = False
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' HighLevelStop and LowLevelStop act as a two-way choice; each handler sets the other to the
    ''' opposite value, and the chain ends because the echo sets this box to its current value.
    ''' </summary>
    Private Sub HighLevelStop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HighLevelStop.CheckedChanged
        If HighLevelStop.Checked Then
            LowLevelStop.Checked = False
        Else
            LowLevelStop.Checked = True
        End If
    End Sub

    Private Sub LowLevelStop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LowLevelStop.CheckedChanged
        If LowLevelStop.Checked Then
            HighLevelStop.Checked = False
        Else
            HighLevelStop.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Sends the ignition test command with no confirmation or state check in this handler.
    ''' </summary>
    Private Sub ButtonIgnitionTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonIgnitionTest.Click
        AVR_SendCommand(AvrCommand.IgnTestCmd)
    End Sub


    ''' <summary>
    ''' Clicking a non-empty description asks whether to start a new one; OK clears the text, Cancel
    ''' keeps it, and an empty box gets no prompt.
    ''' </summary>
    Private Sub TextBoxDescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxDescription.Click
        Dim Result As DialogResult

        If TextBoxDescription.Text.Length > 0 Then
            Result = MsgBox("New Description?", MsgBoxStyle.OkCancel, " ")
            If Result = DialogResult.OK Then
                TextBoxDescription.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Designer-style cleanup: components are disposed only on an explicit Dispose, and the base
    ''' form is disposed in Finally even if that throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer

#End Region


End Class
