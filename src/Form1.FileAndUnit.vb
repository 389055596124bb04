' Builds the ignition and duty-solenoid map editors, saves and opens calibration text files, and
' writes or reads that calibration on the connected unit. Form1_Load creates one ClassDrawMap row
' per rpm, angle or duty line, and then sets LoadInit so the value-changed handlers can act. Save
' and Program both check the map RPM points first and both take their data from
' CollectCalibration. Open and Read both pass their data to ShowCalibration. A timer polls the USB
' link and the unit, and sets which controls can be used. The flags ftConnectStatus,
' avrConnectStatus and comErr carry state between these handlers.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private WithEvents printDocument1 As New System.Drawing.Printing.PrintDocument

    Private pageSetupDialog1 As New System.Windows.Forms.PageSetupDialog


    ''' <summary>
    ''' Path of the last file chosen in the save or open dialog. Both handlers overwrite it before
    ''' they use it.
    ''' </summary>
    Private strFilename As String = ""
    Private cnt As Integer = 0
    Private rxData(256) As Byte
    ''' <summary>
    ''' The value-changed handlers check this flag so that they touch no map rows until Form1_Load
    ''' has created them. It becomes True only as the last step of Form1_Load.
    ''' </summary>
    Public LoadInit As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, _
ByVal e As System.EventArgs) Handles MyBase.Load


        ' Each map box puts its rpm row at InitY and its angle or duty row 20 pixels lower, so the
        ' two rows line up point for point.
        Dim InitX As Integer = 7
        Dim InitY As Integer = 15
        Dim drawmap As New ClassDrawMap
        Ign1Tps3Rpm = CreateMapLine("rpm", GroupBoxIgnMap1Tps3, InitX, InitY, NrOfIgnControls)
        Ign1Tps3Angle = CreateMapLine("angle", GroupBoxIgnMap1Tps3, InitX, InitY + 20, NrOfIgnControls)
        Ign1Tps2Rpm = CreateMapLine("rpm", GroupBoxIgnMap1Tps2, InitX, InitY, NrOfIgnControls)
        Ign1Tps2Angle = CreateMapLine("angle", GroupBoxIgnMap1Tps2, InitX, InitY + 20, NrOfIgnControls)
        Ign1Tps1Rpm = CreateMapLine("rpm", GroupBoxIgnMap1Tps1, InitX, InitY, NrOfIgnControls)
        Ign1Tps1Angle = CreateMapLine("angle", GroupBoxIgnMap1Tps1, InitX, InitY + 20, NrOfIgnControls)

        Ign2Tps3Rpm = CreateMapLine("rpm", GroupBoxIgnMap2Tps3, InitX, InitY, NrOfIgnControls)
        Ign2Tps3Angle = CreateMapLine("angle", GroupBoxIgnMap2Tps3, InitX, InitY + 20, NrOfIgnControls)
        Ign2Tps2Rpm = CreateMapLine("rpm", GroupBoxIgnMap2Tps2, InitX, InitY, NrOfIgnControls)
        Ign2Tps2Angle = CreateMapLine("angle", GroupBoxIgnMap2Tps2, InitX, InitY + 20, NrOfIgnControls)
        Ign2Tps1Rpm = CreateMapLine("rpm", GroupBoxIgnMap2Tps1, InitX, InitY, NrOfIgnControls)
        Ign2Tps1Angle = CreateMapLine("angle", GroupBoxIgnMap2Tps1, InitX, InitY + 20, NrOfIgnControls)

        InitX = 7
        ' The solenoid boxes start lower, at y=31, to leave room for the point-number labels.
        ' Those labels go at x=4 and y=31-18+1=14.
        InitY = 31
        drawmap.DrawPointLabel(GroupBoxSolenoidTps3, (InitX - 3), InitY - 18 + 1, NrOfSolControls)
        SolTps3Rpm = CreateMapLine("rpm", GroupBoxSolenoidTps3, InitX, InitY, NrOfSolControls)
        SolTps3Pw = CreateMapLine("pv", GroupBoxSolenoidTps3, InitX, InitY + 20, NrOfSolControls)

        drawmap.DrawPointLabel(GroupBoxSolenoidTps2, (InitX - 3), InitY - 18 + 1, NrOfSolControls)
        SolTps2Rpm = CreateMapLine("rpm", GroupBoxSolenoidTps2, InitX, InitY, NrOfSolControls)
        SolTps2Pw = CreateMapLine("pv", GroupBoxSolenoidTps2, InitX, InitY + 20, NrOfSolControls)

        drawmap.DrawPointLabel(GroupBoxSolenoidTps1, (InitX - 3), InitY - 18 + 1, NrOfSolControls)
        SolTps1Rpm = CreateMapLine("rpm", GroupBoxSolenoidTps1, InitX, InitY, NrOfSolControls)
        SolTps1Pw = CreateMapLine("pv", GroupBoxSolenoidTps1, InitX, InitY + 20, NrOfSolControls)


        ' LoadInit is still False here, so ManageControls returns without changing any control.
        ' Enabling rows by point count happens only through the value-changed handlers after Load.
        ManageControls()

        ChartInit()
        ChartSolInit()
        DrawIgnChart1()
        DrawSolChart()


        initPageSetupDialog()

        LoadInit = True


    End Sub

    ''' <summary>
    ''' Draws one row of count fields in the group box: "rpm", "angle" or "pv" (duty).
    ''' </summary>
    Private Function CreateMapLine(ByVal kind As String, ByVal groupBox As GroupBox, ByVal left As Integer, ByVal top As Integer, ByVal count As Integer) As ClassDrawMap
        Dim mapLine As New ClassDrawMap
        ' An unknown kind matches no case, so the caller gets back a ClassDrawMap that has drawn
        ' nothing.
        Select Case kind
            Case "rpm"
                mapLine.DrawIgnRpm(groupBox, left, top, count)
            Case "angle"
                mapLine.DrawIgnAngle(groupBox, left, top, count)
            Case "pv"
                mapLine.DrawPvAngle(groupBox, left, top, count)
        End Select
        Return mapLine
    End Function


    Private Sub SaveToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem1.Click
        Dim ContentToWriteToFile As String

        ' All three maps must pass their RPM-point checks, in this order, before anything is
        ' built. A result of 1 means a map failed, and the save stops with no dialog shown.
        If (ControlRpmPointsMap1() = 1) Then
            MsgBox("Check RPM points in ignition map #1!", vbOKOnly, "Error!")
            Exit Sub
        End If

        If (ControlRpmPointsMap2() = 1) Then
            MsgBox("Check RPM points in ignition map #2!", vbOKOnly, "Error!")
            Exit Sub
        End If

        If (ControlRpmPointsDutySol() = 1) Then
            MsgBox("Check RPM points in Duty Solenoid Map!", vbOKOnly, "Error!")
            Exit Sub
        End If

        Try


            ' The file is a series of tagged fields, each ending in CRLF. The space after the
            ' device code matters, because the open handler reads the code up to that space.
            ContentToWriteToFile = "DN:" & DEVICE_NAME & " " & vbCrLf


            ContentToWriteToFile = ContentToWriteToFile & "DC:" & DEVICE_CODE & " " & vbCrLf


            ' The description is padded to exactly 16 characters because the open handler always
            ' reads 16 characters after "D1:". For example, "ECU" (length 3) gets spaces added for
            ' i=4..16, 13 in all. Longer text is written as it stands, but only its first 16
            ' characters come back on open.
            If (TextBoxDescription.Text.Length < 16) Then
                For i = TextBoxDescription.Text.Length + 1 To 16
                    TextBoxDescription.Text = TextBoxDescription.Text & " "
                Next
            End If

            ContentToWriteToFile = ContentToWriteToFile & "D1:" & TextBoxDescription.Text & vbCrLf
            TextBoxDescription.Select(0, 0)
            IgnMapSw.Focus()


            ' ED: must be the last field, because the open handler passes everything after it to
            ' ShowCalibration.
            ContentToWriteToFile = ContentToWriteToFile & "ED:" & CollectCalibration()


            If (ContentToWriteToFile = Nothing) Then
                MsgBox("Nothing to save!", vbOKOnly, "Error!")
                Exit Sub
            End If

            With SaveFileDialog1
                ' Set the file name.
                .DefaultExt = "zee"
                .FileName = "*.zee"

                ' Set initial filter. All files with zee extention shown.
                .Filter = "*.zee|*.zee"

                ' Default filter index is 1
                .FilterIndex = 1

                ' Start in current folder.
                .InitialDirectory = ""

                ' Ask before overwriting files.
                .OverwritePrompt = True

                ' Set title.
                .Title = "Save zee File"

                ' Restore current directory after closing dialog.
                .RestoreDirectory = True

            End With

            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strFilename = SaveFileDialog1.FileName

                ' --- save to the file ---
                Dim writer As New StreamWriter(strFilename, False)
                writer.Write(ContentToWriteToFile)
                writer.Close()


            End If



        Catch
            MsgBox("Error!", MsgBoxStyle.OkOnly, "Error!")

        End Try



    End Sub
    '*******************************************************************************
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click

        Dim FileContent As String = ""
        Dim Devid As UInt32
        Dim DevidLen As UInt32
        Dim DevidSrc As UInt32
        Dim DevidData As String

        ' A cancelled dialog leaves FileContent empty, and the length test below then ends the
        ' handler quietly.
        OpenFileDialog1.FileName = "*.zee"

        With OpenFileDialog1

            ' Set initial filter. All files with zee extention shown.
            .Filter = "*.zee|*.zee"

            ' Default filter index is 1
            .FilterIndex = 1

            ' Start in current folder.
            .InitialDirectory = ""

            ' Set title.
            .Title = "Open .zee File"

            ' Restore current directory after closing dialog.
            .RestoreDirectory = True


        End With


        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strFilename = OpenFileDialog1.FileName
            Try
                Using reader As New StreamReader(strFilename)
                    FileContent = reader.ReadToEnd()
                End Using
            Catch
                MsgBox("Error!", MsgBoxStyle.OkOnly, "Error!")
                Exit Sub
            End Try
        End If

        If (FileContent.Length = 0) Then
            Exit Sub
        End If

        Try
            ' A file whose first field is "00:" is treated as the older layout. Its "01:" field
            ' must match DEVICE_NAME, and then ConvertOldZee takes over the rest of the loading.
            If FileContent.Substring(0, 3) = "00:" Then
                DevidSrc = Func_mod.GetDataPosition(FileContent, "01:", 0)
                DevidLen = Func_mod.GetDataLength(FileContent, DevidSrc)
                DevidData = FileContent.Substring(DevidSrc, DevidLen)
                If (DevidData <> DEVICE_NAME) Then


                    MsgBox("Incompatible data!", vbOKOnly, "Error!")
                    Exit Sub
                End If
                device_mod.ConvertOldZee(FileContent)
                Exit Sub
            End If

            Devid = 0
            ' Finds the "DC:" tag by stepping one character at a time. If the tag is missing,
            ' Substring throws once it passes the end, and the Catch reports incompatible data.
            While FileContent.Substring(Devid, 3) <> "DC:"
                Devid += 1
            End While

            Devid += 3
            DevidLen = 0

            ' The device code runs from just after "DC:" up to the next space, the terminator the
            ' save handler writes.
            While FileContent.Substring(Devid + DevidLen, 1) <> " "
                DevidLen += 1
            End While

        Catch
            MsgBox("Incompatible data!", vbOKOnly, "Error!")
            Exit Sub

        End Try

        ' OrElse stops CDbl from running on text that is not numeric. The number must equal
        ' DEVICE_CODE exactly, or the file is rejected before any field is loaded.
        If (Not IsNumeric(FileContent.Substring(Devid, DevidLen))) OrElse (CDbl(FileContent.Substring(Devid, DevidLen)) <> DEVICE_CODE) Then
            MsgBox("Incompatible data!", MsgBoxStyle.OkOnly, "Error!")
            Exit Sub

        End If


        Try

            Devid = 0
            While FileContent.Substring(Devid, 3) <> "D1:"
                Devid += 1
            End While
            Devid += 3
            ' Takes exactly 16 characters, matching the padding done on save. A shorter remainder
            ' throws and is reported as incompatible data.
            TextBoxDescription.Text = FileContent.Substring(Devid, 16)
            IgnMapSw.Focus()

            Devid = 0
            While FileContent.Substring(Devid, 3) <> "ED:"
                Devid += 1
            End While
            Devid += 3

            ' Everything after "ED:" up to the end of the file goes to ShowCalibration.
            ShowCalibration(FileContent.Substring(Devid, FileContent.Length - Devid))

        Catch
            MsgBox("Incompatible data!", MsgBoxStyle.OkOnly, "Error!")
            Exit Sub

        End Try

    End Sub

    Private Sub ButtonProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProgram.Click

        Dim i As UInt32
        Dim ContentToWriteToFlash As String = ""
        Dim ContentReadFromFlash As String
        Dim DecBuff(2048) As Byte

        ' With no USB link, the handler skips straight to the cleanup, which hides the progress
        ' bar and restarts the timer.
        If ftConnectStatus = 0 Then
            GoTo loopExit
        End If


        If (ControlRpmPointsMap1() = 1) Then
            MsgBox("Check RPM points in ignition map #1!", vbOKOnly, "Error!")
            ' When a validation fails, the timer has not been stopped and the UI has not been
            ' disabled yet. So this jumps past that cleanup and only puts focus back.
            GoTo focusExit
        End If

        If (ControlRpmPointsMap2() = 1) Then
            MsgBox("Check RPM points in ignition map #2!", vbOKOnly, "Error!")
            GoTo focusExit
        End If

        If (ControlRpmPointsDutySol() = 1) Then
            MsgBox("Check RPM points in Duty Solenoid Map!", vbOKOnly, "Error!")
            GoTo focusExit
        End If

        LabelRead.Text = "---"
        LabelRead.BackColor = Color.Gainsboro

        ' The timer stops so its polling cannot send anything on the link during the transfer. The
        ' UI is disabled so the user cannot start another operation.
        Timer1.Enabled = False
        EnableAllFunctions(False)
        ProgressBar.Value = 0
        ProgressBar.Visible = True


        WriteDescriptionToAvr(TextBoxDescription, DESCRIPTION_ADDR)




        ' The description is read back at once and must match the text box. If it does not, the
        ' handler jumps to the error display before any calibration bytes are written.
        If (TextBoxDescription.Text <> ReadDescriptionFromAvr(DESCRIPTION_ADDR)) Then
            comErr = 1
            GoTo PrepareError
        End If

        ContentToWriteToFlash = CollectCalibration()

        ' Converts the calibration string into 410 bytes, using two characters per byte and
        ' skipping the first 18 characters. For example, i=0 uses characters 18-19, and i=409 uses
        ' characters 836-837.
        For i = 0 To 409
            DecBuff(i) = ConvertStrToDec(ContentToWriteToFlash.Substring((i + 9) * 2, 2))
        Next i


        'Write buffer byte to EEPROM
        LabelProgram.BackColor = Color.Khaki
        LabelProgram.Text = "programming"


        ' WriteEep and ReadEep report failure through the shared comErr flag, so the flag is
        ' checked after each call.
        WriteEep(DecBuff, CALIBRATION_ADDR, LAST_AVR_ADDR, ProgressBar)

        If (comErr = 1) Then
            GoTo PrepareError
        End If

        LabelProgram.BackColor = Color.Gold
        LabelProgram.Text = "verifying"
        Application.DoEvents()

        ' The device is read back from address 0. Only the span written above is compared: 820
        ' characters starting at offset 18, which is the same 410 bytes.
        ContentReadFromFlash = ReadEep(0, LAST_AVR_ADDR, ProgressBar)

        If (comErr = 1) Then
            GoTo PrepareError
        End If

        If (ContentToWriteToFlash.Substring(18, 820) = ContentReadFromFlash.Substring(18, 820)) Then
            ' The new settings are applied only after the read-back matches what was written.
            AVR_ApplyNewSettings()

        Else
            comErr = 1
            GoTo PrepareError
        End If

' Both the success path and the error paths arrive here. comErr selects a green "ok" label or a
' salmon "error" label.
PrepareError:

        If (comErr = 0) Then
            LabelProgram.BackColor = Color.LightGreen
            LabelProgram.Text = "ok"
        End If

        If (comErr = 1) Then
            LabelProgram.BackColor = Color.Salmon
            LabelProgram.Text = "error"
        End If

        EnableAllFunctions(True)

' The cleanup at loopExit and focusExit runs on every path, so the timer is always restarted. The
' exception is a failed RPM check, which jumps to focusExit before the timer was stopped.
loopExit:
        ProgressBar.Visible = False
        Timer1.Enabled = True

focusExit:
        TextBoxDescription.Select(0, 0)
        IgnMapSw.Focus()


    End Sub

    Private Sub ButtonRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRead.Click
        Dim DescriptionRead As String
        Dim CalibrationContent As String = ""

        If ftConnectStatus = 0 Then
            GoTo loopExit
        End If

        LabelProgram.Text = "---"
        LabelProgram.BackColor = Color.Gainsboro

        Timer1.Enabled = False
        EnableAllFunctions(False)

        ' Description from AVR

        DescriptionRead = ReadDescriptionFromAvr(DESCRIPTION_ADDR)

        ' The description is read twice and the two results compared. A mismatch is treated as a
        ' communication error.
        If (DescriptionRead <> ReadDescriptionFromAvr(DESCRIPTION_ADDR)) Then
            comErr = 1
            GoTo ReadError
        End If


        ProgressBar.Value = 0
        ProgressBar.Visible = True


        LabelRead.BackColor = Color.Khaki
        LabelRead.Text = "reading"
        Application.DoEvents()

        ' Reads the calibration from address 0. The second full read below must return an
        ' identical string before the data is accepted.
        CalibrationContent = ReadEep(0, LAST_AVR_ADDR, ProgressBar)

        If (comErr = 1) Then
            GoTo ReadError
        End If

        LabelRead.BackColor = Color.Gold
        LabelRead.Text = "verifying"
        Application.DoEvents()


        If (CalibrationContent <> ReadEep(0, LAST_AVR_ADDR, ProgressBar)) Then
            comErr = 1
        End If

        If (comErr = 1) Then
            GoTo ReadError
        End If

        LabelRead.BackColor = Color.LightGreen
        LabelRead.Text = "ok"


        GoTo ReadOk

' On error, the UI is re-enabled and the handler jumps to loopExit. This skips ShowCalibration, so
' the form keeps its current values.
ReadError:

        If (comErr = 1) Then
            LabelRead.BackColor = Color.Salmon
            LabelRead.Text = "error"
            EnableAllFunctions(True)
            GoTo loopExit
        End If

ReadOk:

        ' The description and calibration reach the form only after both pairs of reads have
        ' agreed.
        TextBoxDescription.Text = DescriptionRead
        TextBoxDescription.Select(0, 0)
        IgnMapSw.Focus()

        ShowCalibration(CalibrationContent)

        EnableAllFunctions(True)


loopExit:
        ProgressBar.Visible = False
        Timer1.Enabled = True

    End Sub


    ''' <summary>
    ''' Runs on each tick to keep the connection flags and the UI state current. Any exception is
    ''' swallowed, and the next tick tries again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        Try

            If ftConnectStatus = 0 Then

                ' With no USB link, this tries to open one. On failure it skips to the UI update
                ' so that the controls show "not connected".
                AVR_FT_Connect()

                If comErr = 1 Then
                    GoTo exitConnect
                Else

                    'set RTS to LOW
                    AVR_SetRTS(0)

                End If

            Else

                ' If an open link stops answering a status request, both the link and the unit are
                ' marked disconnected.
                If (FT_GetStatus(ftHandle, rxSize, txSize, bW) <> FT_STATUS.FT_OK) Then
                    ftConnectStatus = 0
                    avrConnectStatus = 0
                    GoTo exitConnect
                End If

            End If

            ' If CTS is not raised, the unit counts as absent, and a single zero byte is written
            ' to it.
            If (AVR_GetCTS() = False) Then

                avrConnectStatus = 0

                FT_Write(ftHandle, Chr(0), 1, bW)


            Else

                ' Once the unit is known to be connected, its ident is not read again on later
                ' ticks.
                If (avrConnectStatus = 1) Then
                    GoTo exitConnect
                End If


                ' Both buffers are purged so that the ident request does not pick up stale bytes.
                ' If the purge fails, the handler jumps to exitLoop and skips the UI update for
                ' this tick.
                If (FT_Purge(ftHandle, FT_PURGE_RX Or FT_PURGE_TX) <> FT_STATUS.FT_OK) Then
                    comErr = 1
                    GoTo exitLoop
                End If

                'If device is connected check the software ver
                EnableAllFunctions(False)
                AVR_ReadDeviceIdent()
                ' This turns the buttons back on, but the status code below runs afterwards and
                ' can switch Read, Program and Connect off again, so it has the last word.
                EnableAllFunctions(True)

                If comErr = 1 Then
                    avrConnectStatus = 0
                Else
                    avrConnectStatus = 1

                End If

            End If

exitConnect:

            If (ftConnectStatus = 0) Then

                TabControl1.Enabled = False

                FileToolStripMenuItem.Enabled = False
                LabelFtConnect.BackColor = Color.Salmon
                LabelFtConnect.Text = "not connected"
            End If

            If (ftConnectStatus = 1) Then
                TabControl1.Enabled = True
                FileToolStripMenuItem.Enabled = True
                LabelFtConnect.BackColor = Color.LightGreen
                LabelFtConnect.Text = "connected"
            End If

            If (avrConnectStatus = 0) Then
                LabelAvrConnect.BackColor = Color.Salmon
                LabelAvrConnect.Text = "not connected"
                LabelSoftwareVer.BackColor = Color.Gainsboro
                LabelSoftwareVer.Text = ""
                ButtonRead.Enabled = False
                ButtonProgram.Enabled = False

                ConnectToolStripMenuItem.Enabled = False

                AvrDeviceVerTxt = ""
                AvrSoftwareVer = ""


                LabelProgram.Text = "---"
                LabelProgram.BackColor = Color.Gainsboro


                LabelRead.Text = "---"
                LabelRead.BackColor = Color.Gainsboro


            End If

            If (avrConnectStatus = 1) Then
                LabelAvrConnect.BackColor = Color.SkyBlue

                ' Read, Program and Connect are enabled only when the unit's reported name equals
                ' DEVICE_NAME. Any other unit shows "not supported".
                If (AvrDeviceVerTxt = DEVICE_NAME) Then
                    LabelAvrConnect.Text = AvrDeviceVerTxt
                    ButtonRead.Enabled = True
                    ButtonProgram.Enabled = True

                    ConnectToolStripMenuItem.Enabled = True


                End If

                If (AvrDeviceVerTxt <> DEVICE_NAME) Then
                    LabelAvrConnect.Text = "not supported"
                    ButtonRead.Enabled = False
                    ButtonProgram.Enabled = False

                    ConnectToolStripMenuItem.Enabled = False
                End If

                LabelSoftwareVer.BackColor = Color.SkyBlue

                LabelSoftwareVer.Text = AvrSoftwareVer

            End If

exitLoop:

        Catch


        End Try

    End Sub

    ''' <summary>
    ''' Turns the same set of controls off or on together while a transfer runs. Timer1_Tick can
    ''' later narrow the button states again.
    ''' </summary>
    Private Sub EnableAllFunctions(ByVal _Enable As Boolean)


        If (_Enable = False) Then

            ButtonProgram.Enabled = False
            ButtonRead.Enabled = False
            TabControl1.Enabled = False

            FileToolStripMenuItem.Enabled = False


            ConnectToolStripMenuItem.Enabled = False
            AboutToolStripMenuItem.Enabled = False

            TextBoxDescription.Enabled = False

        End If


        If (_Enable = True) Then

            ButtonProgram.Enabled = True
            ButtonRead.Enabled = True
            TabControl1.Enabled = True

            FileToolStripMenuItem.Enabled = True

            ConnectToolStripMenuItem.Enabled = True
            AboutToolStripMenuItem.Enabled = True

            TextBoxDescription.Enabled = True

        End If


    End Sub

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click

        FormMonitor.Show()

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        FormAbout.Show()

    End Sub

    Private Sub ButtonCalibrateTpsClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCalibrateTpsClose.Click

        FormCalibrateTpsClose.Show()

    End Sub

    Private Sub ButtonCalibrateTpsOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCalibrateTpsOpen.Click

        FormCalibrateTpsOpen.Show()

    End Sub

    ''' <summary>
    ''' While IgnMapSw is checked, the IgnMap control is disabled.
    ''' </summary>
    Private Sub IgnMapSw_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If (IgnMapSw.Checked = True) Then
            IgnMap.Enabled = False
        Else
            IgnMap.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the two options opposite each other: checking DutySolenoidEnable clears
    ''' PowerJet2Enable, and clearing it checks PowerJet2Enable.
    ''' </summary>
    Private Sub DutySolenoidEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If (DutySolenoidEnable.Checked = True) Then
            PowerJet2Enable.Checked = False
        Else
            PowerJet2Enable.Checked = True
        End If


    End Sub


    Private Sub ManageControls()

        If (LoadInit = False) Then
            Exit Sub
        End If

        ' Counts down from 13 and disables every point index above the chosen count, but only
        ' those below 13, so index 13 is never disabled here. For example, with a count of 10,
        ' indexes 12 and 11 are disabled. With a count of 13 the loop runs only for i=13 and
        ' disables nothing.
        For i As Integer = 13 To (NrIgnPointsMap1.Value + 1) Step -1
            If (i < 13) Then
                Ign1Tps1Rpm.Rpm(i).Enabled = False
                Ign1Tps2Rpm.Rpm(i).Enabled = False
                Ign1Tps3Rpm.Rpm(i).Enabled = False

                Ign1Tps1Angle.Angle(i).Enabled = False
                Ign1Tps2Angle.Angle(i).Enabled = False
                Ign1Tps3Angle.Angle(i).Enabled = False
            End If

        Next i

        ' Enables points 1 through the chosen count in all three throttle rows of map 1.
        For i As Integer = 1 To NrIgnPointsMap1.Value Step 1

            Ign1Tps1Rpm.Rpm(i).Enabled = True
            Ign1Tps2Rpm.Rpm(i).Enabled = True
            Ign1Tps3Rpm.Rpm(i).Enabled = True

            Ign1Tps1Angle.Angle(i).Enabled = True
            Ign1Tps2Angle.Angle(i).Enabled = True
            Ign1Tps3Angle.Angle(i).Enabled = True

        Next i

        ' Map 2 follows the same rule, driven by its own point count.
        For i As Integer = 13 To (NrIgnPointsMap2.Value + 1) Step -1
            If (i < 13) Then
                Ign2Tps1Rpm.Rpm(i).Enabled = False
                Ign2Tps2Rpm.Rpm(i).Enabled = False
                Ign2Tps3Rpm.Rpm(i).Enabled = False

                Ign2Tps1Angle.Angle(i).Enabled = False
                Ign2Tps2Angle.Angle(i).Enabled = False
                Ign2Tps3Angle.Angle(i).Enabled = False
            End If

        Next i

        For i As Integer = 1 To NrIgnPointsMap2.Value Step 1

            Ign2Tps1Rpm.Rpm(i).Enabled = True
            Ign2Tps2Rpm.Rpm(i).Enabled = True
            Ign2Tps3Rpm.Rpm(i).Enabled = True

            Ign2Tps1Angle.Angle(i).Enabled = True
            Ign2Tps2Angle.Angle(i).Enabled = True
            Ign2Tps3Angle.Angle(i).Enabled = True

        Next i

    End Sub


    Private Sub NrIgnPointsMap1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NrIgnPointsMap1.ValueChanged

        If (LoadInit = True) Then

            ' The controls are updated first, and then the chart is redrawn.
            ManageControls()
            DrawIgnChart1()

        End If

    End Sub

    Private Sub NrIgnPointsMap2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NrIgnPointsMap2.ValueChanged

        If (LoadInit = True) Then
            ManageControls()
            ' A change to map 2's point count also calls DrawIgnChart1.
            DrawIgnChart1()
        End If
    End Sub


End Class
