''' <summary>
''' Moves a calibration image between a string of two characters per byte and the controls on Form1,
''' and checks the rpm breakpoints the user has entered. ShowCalibration reads fields at fixed byte
''' offsets into the form, using the three Show*Array helpers for the map rows. CollectCalibration
''' rebuilds a string with the same layout by appending fields in address order, so any layout
''' change must be made in both. ConvertOldZee fills the same controls from an older tagged text
''' format. The three shift settings have no control and live in module fields, so a load carries
''' them into the next collected image.
''' </summary>
Module device_mod

    ' Member variables

    Public Const DEVICE_NAME As String = "PDCI-R11T"
    ''' <summary>
    ''' Written as the first two bytes of every image CollectCalibration builds, at DEVICE_VER_ADDR.
    ''' </summary>
    Public Const DEVICE_CODE As UInt16 = 423

    ' HCS08 memory addresses
    Public Const DESCRIPTION_ADDR As UInt16 = &H3F0         ' 1008
    ''' <summary>
    ''' Same offset as STATIC_ANGLE_ADDR, the first calibration field after the nine header bytes.
    ''' </summary>
    Public Const CALIBRATION_ADDR As UInt16 = &H9
    ''' <summary>
    ''' ShowCalibration reads each field at DATA_START_ADDR + address - 512, and every image it is
    ''' given starts at address 0.
    ''' </summary>
    Public Const DATA_START_ADDR As UInt16 = &H200
    ''' <summary>
    ''' Offsets 0 to 8 form the header: the two-byte device code, then zero filler written by
    ''' CollectCalibration. ShowCalibration reads none of it.
    ''' </summary>
    Public Const DEVICE_VER_ADDR As UInt16 = &H0
    Public Const SOFTWARE_VER_ADDR As UInt16 = &H3
    Public Const STATIC_ANGLE_ADDR As UInt16 = &H9
    Public Const REV_LIMIT_ADDR As UInt16 = &HB
    Public Const DELAY_COMP_ADDR As UInt16 = &HC
    Public Const PULSE_PER_REV_ADDR As UInt16 = &HD
    Public Const SETTING_NR_ADDR As UInt16 = &HE
    ''' <summary>
    ''' Each TPS angle section is 72 bytes (0x57 - 0x0F), which is three blocks of 24 bytes holding
    ''' two-byte points. ShowCalibration skips the first block and reads map 1 at +24 and map 2 at
    ''' +48.
    ''' </summary>
    Public Const ANGLE_TPS1_ADDR As UInt16 = &HF
    Public Const ANGLE_TPS2_ADDR As UInt16 = &H57
    Public Const ANGLE_TPS3_ADDR As UInt16 = &H9F
    ''' <summary>
    ''' Each TPS rpm section is 36 bytes (0x10B - 0xE7), three blocks of 12 one-byte points, laid
    ''' out like the angle sections, so map 1 sits at +12 and map 2 at +24.
    ''' </summary>
    Public Const REV_TPS1_ADDR As UInt16 = &HE7
    Public Const REV_TPS2_ADDR As UInt16 = &H10B
    Public Const REV_TPS3_ADDR As UInt16 = &H12F
    ''' <summary>
    ''' Three bytes. ShowCalibration reads map 1 at +1 and map 2 at +2, and CollectCalibration
    ''' writes the map-1 count into both +0 and +1.
    ''' </summary>
    Public Const NR_IGN_POINTS_ADDR As UInt16 = &H153
    Public Const TPS_ENABLE_ADDR As UInt16 = &H156
    Public Const TPS_MIN_ADDR As UInt16 = &H157
    Public Const TPS_MAX_ADDR As UInt16 = &H159
    ''' <summary>
    ''' The rpm rows for TPS 1 to 3 take 8 bytes each (0x173 - 0x15B = 24 = 3 x 8), one byte per
    ''' point. The three 8-byte pulse width rows follow them.
    ''' </summary>
    Public Const DUTY_SOL_REV_ADDR As UInt16 = &H15B
    Public Const DUTY_SOL_PW_ADDR As UInt16 = &H173
    Public Const SHIFT_LIGHT_ADDR As UInt16 = &H18B
    Public Const QUICK_SHIFT_ADDR As UInt16 = &H18C
    Public Const SMART_SHIFT_ADDR As UInt16 = &H18D
    Public Const TCT_MODE_ADDR As UInt16 = &H18E
    Public Const IGN_MAP_SW_ADDR As UInt16 = &H18F
    ''' <summary>
    ''' Single byte read back as signed, in tenths of a degree.
    ''' </summary>
    Public Const ADVANCE_ADDR As UInt16 = &H190
    ''' <summary>
    ''' Four bytes each, in this order: on rpm, off rpm, on TPS, off TPS. POWERJET_2_ADDR starts 4
    ''' bytes later.
    ''' </summary>
    Public Const POWERJET_1_ADDR As UInt16 = &H191
    Public Const POWERJET_2_ADDR As UInt16 = &H195
    Public Const OUTPUT_TYPE_ADDR As UInt16 = &H199
    Public Const STOP_SW_MODE_ADDR As UInt16 = &H19A
    Public Const PJ1_INVERT_POLARITY_ADDR As UInt16 = &H19B
    Public Const PJ2_INVERT_POLARITY_ADDR As UInt16 = &H19C
    Public Const REV_WITHOUT_IGN_ADDR As UInt16 = &H19D
    ''' <summary>
    ''' Two-byte field, so START_RETARD_ADDR follows at +2.
    ''' </summary>
    Public Const MIN_START_RPM_ADDR As UInt16 = &H19E
    Public Const START_RETARD_ADDR As UInt16 = &H1A0
    Public Const LAUNCH_ENABLE_ADDR As UInt16 = &H1A1
    Public Const LAUNCH_RPM_ADDR As UInt16 = &H1A2
    Public Const LAST_AVR_ADDR As UInt16 = &H1A3

    ''' <summary>
    ''' The shift settings have no form control here. ShowCalibration or ConvertOldZee sets them and
    ''' CollectCalibration writes them back, so they stay 0 until one of those loaders has run.
    ''' </summary>
    Private ShiftKillTime As Integer
    Private SmartShift As Integer
    ''' <summary>
    ''' Held in rpm, which is the stored byte times 100. CollectCalibration divides by 100 again.
    ''' </summary>
    Private shiftlight As Integer

    ' Private functions

    Private Sub ShowAngleArray(ByVal array As ClassDrawMap, ByVal NrOfControls As Integer, ByVal addr As UInt16, ByVal dString As String)
        ' Fills Angle(1) to Angle(NrOfControls) from consecutive two-byte values starting at byte
        ' offset addr. Each byte is two characters, so point i starts at character (addr + 2i) * 2
        ' and spans 4. Example: addr 39 (map 1 of TPS 1) with i = 1 gives character 82. The
        ' decoded value is divided by 10, so 125 shows as 12.5.
        Dim controlobject As NumericUpDown

        ' Controls are numbered from 1 while offsets count from 0, hence i + 1. A value outside
        ' the control's Minimum and Maximum, or a string too short, throws to ShowCalibration's
        ' Catch.
        For i As Byte = 0 To (NrOfControls - 1) Step 1
            controlobject = array.Angle(i + 1)
            controlobject.Value = Convert16StrToDec(dString.Substring((addr + (i * 2)) * 2, (4))) / 10
        Next

    End Sub

    Private Sub ShowRpmArray(ByVal array As ClassDrawMap, ByVal NrOfControls As Integer, ByVal addr As UInt16, ByVal dString As String)
        ' Same pattern with one byte per point: character (addr + i) * 2, two characters, times
        ' 100. A stored 45 shows as 4500 rpm in Rpm(i + 1).
        Dim controlobject As NumericUpDown

        For i As Byte = 0 To (NrOfControls - 1) Step 1
            controlobject = array.Rpm(i + 1)
            controlobject.Value = ConvertStrToDec(dString.Substring((addr + i) * 2, (2))) * 100
        Next

    End Sub

    Private Sub ShowPercentArray(ByVal array As ClassDrawMap, ByVal NrOfControls As Integer, ByVal addr As UInt16, ByVal dString As String)
        ' One byte per point, copied unscaled into Pv(i + 1) as the duty solenoid pulse width.
        Dim controlobject As NumericUpDown
        For i As Byte = 0 To (NrOfControls - 1) Step 1
            controlobject = array.Pv(i + 1)
            controlobject.Value = CInt(ConvertStrToDec(dString.Substring((addr + i) * 2, (2))))
        Next
    End Sub


    ''' <summary>
    ''' Expects the whole image, starting at address 0. Fields are filled in address order inside a
    ''' single Try. If one read throws, the controls already set keep their new values, the rest
    ''' keep their old ones, and only the message box reports the failure.
    ''' </summary>
    Public Sub ShowCalibration(ByVal dataString As String)

        Try

            ' DATA_START_ADDR - 512 cancels out, leaving offset 9, that is character 18. Four
            ' characters give tenths of a degree.
            Form1.StaticAngle.Text = Convert16StrToDec(dataString.Substring((DATA_START_ADDR + STATIC_ANGLE_ADDR - 512) * 2, (4))) / 10
            ' Offset 0x0B gives character 22, and a stored byte of 80 shows a rev limit of 8000.
            Form1.RevLimit.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + REV_LIMIT_ADDR - 512) * 2, (2))) * 100
            ' Delay compensation is kept in steps of 10, so a byte of 5 shows as 50.
            Form1.DelayComp.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + DELAY_COMP_ADDR - 512) * 2, (2))) * 10
            Form1.PulsesPerRev.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + PULSE_PER_REV_ADDR - 512) * 2, (2)))
            ' The selected map number is shown as stored, without scaling.
            Form1.IgnMap.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + SETTING_NR_ADDR - 512) * 2, (2)))

            ' Map 1 is read 24 bytes into each TPS angle section and map 2 48 bytes in. The first
            ' 24 bytes of each section are never shown.
            ShowAngleArray(Form1.Ign1Tps1Angle, Form1.NrOfIgnControls, DATA_START_ADDR + ANGLE_TPS1_ADDR - 512 + 24, dataString)
            ShowAngleArray(Form1.Ign2Tps1Angle, Form1.NrOfIgnControls, DATA_START_ADDR + ANGLE_TPS1_ADDR - 512 + 48, dataString)
            ShowAngleArray(Form1.Ign1Tps2Angle, Form1.NrOfIgnControls, DATA_START_ADDR + ANGLE_TPS2_ADDR - 512 + 24, dataString)
            ShowAngleArray(Form1.Ign2Tps2Angle, Form1.NrOfIgnControls, DATA_START_ADDR + ANGLE_TPS2_ADDR - 512 + 48, dataString)
            ' TPS 3 follows the same two offsets from its own section start, 0x9F.
            ShowAngleArray(Form1.Ign1Tps3Angle, Form1.NrOfIgnControls, DATA_START_ADDR + ANGLE_TPS3_ADDR - 512 + 24, dataString)
            ShowAngleArray(Form1.Ign2Tps3Angle, Form1.NrOfIgnControls, DATA_START_ADDR + ANGLE_TPS3_ADDR - 512 + 48, dataString)

            ' The rpm offsets are 12 and 24 because each rpm point is one byte, half the size of
            ' an angle point.
            ShowRpmArray(Form1.Ign1Tps1Rpm, Form1.NrOfIgnControls, DATA_START_ADDR + REV_TPS1_ADDR - 512 + 12, dataString)
            ShowRpmArray(Form1.Ign2Tps1Rpm, Form1.NrOfIgnControls, DATA_START_ADDR + REV_TPS1_ADDR - 512 + 24, dataString)
            ShowRpmArray(Form1.Ign1Tps2Rpm, Form1.NrOfIgnControls, DATA_START_ADDR + REV_TPS2_ADDR - 512 + 12, dataString)
            ShowRpmArray(Form1.Ign2Tps2Rpm, Form1.NrOfIgnControls, DATA_START_ADDR + REV_TPS2_ADDR - 512 + 24, dataString)
            ShowRpmArray(Form1.Ign1Tps3Rpm, Form1.NrOfIgnControls, DATA_START_ADDR + REV_TPS3_ADDR - 512 + 12, dataString)
            ShowRpmArray(Form1.Ign2Tps3Rpm, Form1.NrOfIgnControls, DATA_START_ADDR + REV_TPS3_ADDR - 512 + 24, dataString)

            ' Byte +0 of the points-count field is skipped, matching the duplicate map-1 count
            ' that CollectCalibration writes there.
            Form1.NrIgnPointsMap1.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + NR_IGN_POINTS_ADDR - 512 + 1) * 2, (2)))
            Form1.NrIgnPointsMap2.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + NR_IGN_POINTS_ADDR - 512 + 2) * 2, (2)))
            ' Any nonzero byte converts to Checked = True and zero to False.
            Form1.TpsEnable.Checked = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + TPS_ENABLE_ADDR - 512) * 2, (2)))
            ' TPS closed and open are 16-bit raw values with no scaling.
            Form1.TpsClose.Text = Convert16StrToDec(dataString.Substring((DATA_START_ADDR + TPS_MIN_ADDR - 512) * 2, (4)))
            Form1.TpsOpen.Text = Convert16StrToDec(dataString.Substring((DATA_START_ADDR + TPS_MAX_ADDR - 512) * 2, (4)))

            ' Every NrOfSolControls point is read for each TPS row, and the rows lie 8 bytes
            ' apart.
            ShowRpmArray(Form1.SolTps1Rpm, Form1.NrOfSolControls, DATA_START_ADDR + DUTY_SOL_REV_ADDR - 512, dataString)
            ShowRpmArray(Form1.SolTps2Rpm, Form1.NrOfSolControls, DATA_START_ADDR + DUTY_SOL_REV_ADDR - 512 + 8, dataString)
            ShowRpmArray(Form1.SolTps3Rpm, Form1.NrOfSolControls, DATA_START_ADDR + DUTY_SOL_REV_ADDR - 512 + 16, dataString)

            ' Pulse width rows start 24 bytes after the rpm rows and use the same 8-byte spacing.
            ShowPercentArray(Form1.SolTps1Pw, Form1.NrOfSolControls, DATA_START_ADDR + DUTY_SOL_PW_ADDR - 512, dataString)
            ShowPercentArray(Form1.SolTps2Pw, Form1.NrOfSolControls, DATA_START_ADDR + DUTY_SOL_PW_ADDR - 512 + 8, dataString)
            ShowPercentArray(Form1.SolTps3Pw, Form1.NrOfSolControls, DATA_START_ADDR + DUTY_SOL_PW_ADDR - 512 + 16, dataString)

            ' Shift values go into module fields, not controls, so CollectCalibration can write
            ' them back unchanged.
            shiftlight = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + SHIFT_LIGHT_ADDR - 512) * 2, (2))) * 100
            ShiftKillTime = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + QUICK_SHIFT_ADDR - 512) * 2, (2)))
            SmartShift = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + SMART_SHIFT_ADDR - 512) * 2, (2)))
            ' Mode switches are single bytes, where zero means off.
            Form1.TctMode.Checked = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + TCT_MODE_ADDR - 512) * 2, (2)))
            Form1.IgnMapSw.Checked = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + IGN_MAP_SW_ADDR - 512) * 2, (2)))
            ' The signed decode allows a negative advance, and dividing by 10 gives degrees.
            Form1.Advance.Text = ConvertStrToSignedDec(dataString.Substring((DATA_START_ADDR + ADVANCE_ADDR - 512) * 2, (2))) / 10

            ' PowerJet rpm bytes are in steps of 100, while the TPS thresholds at +2 and +3 are
            ' unscaled.
            Form1.PowerJet1OnRpm.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + POWERJET_1_ADDR - 512) * 2, (2))) * 100
            Form1.PowerJet1OffRpm.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + POWERJET_1_ADDR - 512 + 1) * 2, (2))) * 100
            Form1.PowerJet1OnTps.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + POWERJET_1_ADDR - 512 + 2) * 2, (2)))
            Form1.PowerJet1OffTps.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + POWERJET_1_ADDR - 512 + 3) * 2, (2)))

            Form1.PowerJet2OnRpm.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + POWERJET_2_ADDR - 512) * 2, (2))) * 100
            Form1.PowerJet2OffRpm.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + POWERJET_2_ADDR - 512 + 1) * 2, (2))) * 100
            Form1.PowerJet2OnTps.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + POWERJET_2_ADDR - 512 + 2) * 2, (2)))
            Form1.PowerJet2OffTps.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + POWERJET_2_ADDR - 512 + 3) * 2, (2)))

            ' The output type byte drives the duty solenoid checkbox, and any nonzero value checks
            ' it.
            Form1.DutySolenoidEnable.Checked = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + OUTPUT_TYPE_ADDR - 512) * 2, (2)))
            Form1.HighLevelStop.Checked = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + STOP_SW_MODE_ADDR - 512) * 2, (2)))
            Form1.Pj1InvertPolarity.Checked = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + PJ1_INVERT_POLARITY_ADDR - 512) * 2, (2)))
            Form1.Pj2InvertPolarity.Checked = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + PJ2_INVERT_POLARITY_ADDR - 512) * 2, (2)))

            Form1.RevWithoutIgn.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + REV_WITHOUT_IGN_ADDR - 512) * 2, (2)))
            ' A 16-bit unscaled rpm, unlike the byte rpm fields that use steps of 100.
            Form1.MinStartRpm.Text = Convert16StrToDec(dataString.Substring((DATA_START_ADDR + MIN_START_RPM_ADDR - 512) * 2, (4)))
            Form1.StartRetard.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + START_RETARD_ADDR - 512) * 2, (2)))
            Form1.LaunchEnable.Checked = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + LAUNCH_ENABLE_ADDR - 512) * 2, (2)))
            ' Launch rpm is one byte in steps of 100, so 60 shows as 6000.
            Form1.LaunchRpm.Text = ConvertStrToDec(dataString.Substring((DATA_START_ADDR + LAUNCH_RPM_ADDR - 512) * 2, (2))) * 100

        Catch
            ' Reached on any exception from the reads or assignments above, such as a string too
            ' short for an offset or a value outside a control's Minimum and Maximum.
            MsgBox("Some data points exceeds limits.", , "Error!")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the image by appending fields strictly in address order, two characters per byte.
    ''' Each field's character position therefore matches the offset ShowCalibration reads, and
    ''' adding, removing or reordering an append shifts every later field. Scaling is the inverse of
    ''' ShowCalibration: angles times 10, and byte rpm values divided by 100.
    ''' </summary>
    Public Function CollectCalibration() As String
        ' The device code fills bytes 0 and 1.
        Dim dataString As String = Convert16DecToStr(DEVICE_CODE)
        Dim tempobject As ClassDrawMap
        Dim controlobject As NumericUpDown

        ' Seven zero bytes (14 characters) cover offsets 2 to 8, so the static angle lands at
        ' offset 9.
        dataString = dataString & "00"
        dataString = dataString & "00000000"
        dataString = dataString & "0000"

        ' A static angle of 12.5 is written as 125 in two bytes.
        dataString = dataString & Convert16DecToStr(Form1.StaticAngle.Value * 10)
        ' A rev limit of 8000 is stored as the single byte 80.
        dataString = dataString & ConvertDecToStr(Form1.RevLimit.Value / 100)
        ' A delay of 50 is stored as 5.
        dataString = dataString & ConvertDecToStr(Form1.DelayComp.Value / 10)
        dataString = dataString & ConvertDecToStr(Form1.PulsesPerRev.Value)
        dataString = dataString & ConvertDecToStr(Form1.IgnMap.Value)

        'Angle tps 1,2 and 3

        tempobject = Form1.Ign1Tps1Angle
        ' The first 24-byte block of the TPS 1 angle section is filled from map 1. ShowCalibration
        ' skips this block.
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Angle(i + 1)
            dataString = dataString & (Convert16DecToStr(controlobject.Value * 10))
        Next

        ' Map 1 at +24 comes next, then map 2 at +48. TPS 2 and TPS 3 repeat the same three-block
        ' pattern.
        tempobject = Form1.Ign1Tps1Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Angle(i + 1)
            dataString = dataString & (Convert16DecToStr(controlobject.Value * 10))
        Next

        ' Map 2 closes the TPS 1 angle section, so TPS 2 starts at ANGLE_TPS2_ADDR.
        tempobject = Form1.Ign2Tps1Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Angle(i + 1)
            dataString = dataString & (Convert16DecToStr(controlobject.Value * 10))
        Next

        tempobject = Form1.Ign1Tps2Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Angle(i + 1)
            dataString = dataString & (Convert16DecToStr(controlobject.Value * 10))
        Next

        tempobject = Form1.Ign1Tps2Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Angle(i + 1)
            dataString = dataString & (Convert16DecToStr(controlobject.Value * 10))
        Next

        tempobject = Form1.Ign2Tps2Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Angle(i + 1)
            dataString = dataString & (Convert16DecToStr(controlobject.Value * 10))
        Next

        tempobject = Form1.Ign1Tps3Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Angle(i + 1)
            dataString = dataString & (Convert16DecToStr(controlobject.Value * 10))
        Next

        tempobject = Form1.Ign1Tps3Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Angle(i + 1)
            dataString = dataString & (Convert16DecToStr(controlobject.Value * 10))
        Next

        tempobject = Form1.Ign2Tps3Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Angle(i + 1)
            dataString = dataString & (Convert16DecToStr(controlobject.Value * 10))
        Next

        ' Rev Tps 1,2 and 3

        tempobject = Form1.Ign1Tps1Rpm
        ' Rpm rows use the same three-block layout with one byte per point, so 4500 rpm is written
        ' as 45.
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Rpm(i + 1)
            dataString = dataString & (ConvertDecToStr(controlobject.Value / 100))
        Next
        ' This second map-1 block is the +12 block that ShowCalibration reads.
        tempobject = Form1.Ign1Tps1Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Rpm(i + 1)
            dataString = dataString & (ConvertDecToStr(controlobject.Value / 100))
        Next

        tempobject = Form1.Ign2Tps1Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Rpm(i + 1)
            dataString = dataString & (ConvertDecToStr(controlobject.Value / 100))
        Next

        tempobject = Form1.Ign1Tps2Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Rpm(i + 1)
            dataString = dataString & (ConvertDecToStr(controlobject.Value / 100))
        Next

        tempobject = Form1.Ign1Tps2Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Rpm(i + 1)
            dataString = dataString & (ConvertDecToStr(controlobject.Value / 100))
        Next

        tempobject = Form1.Ign2Tps2Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Rpm(i + 1)
            dataString = dataString & (ConvertDecToStr(controlobject.Value / 100))
        Next

        tempobject = Form1.Ign1Tps3Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Rpm(i + 1)
            dataString = dataString & (ConvertDecToStr(controlobject.Value / 100))
        Next

        tempobject = Form1.Ign1Tps3Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Rpm(i + 1)
            dataString = dataString & (ConvertDecToStr(controlobject.Value / 100))
        Next

        tempobject = Form1.Ign2Tps3Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            controlobject = tempobject.Rpm(i + 1)
            dataString = dataString & (ConvertDecToStr(controlobject.Value / 100))
        Next

        ' Fills offset +0 of the points-count field with map 1's count.
        dataString = dataString & (ConvertDecToStr(Form1.NrIgnPointsMap1.Value))
        ' This copy sits at +1, the byte ShowCalibration reads for map 1, and map 2 follows at +2.
        dataString = dataString & (ConvertDecToStr(Form1.NrIgnPointsMap1.Value))
        dataString = dataString & (ConvertDecToStr(Form1.NrIgnPointsMap2.Value))
        ' In VB, Checked gives True (-1) or False (0), and And &H1 turns that into 1 or 0 for the
        ' byte.
        dataString = dataString & (ConvertDecToStr(Form1.TpsEnable.Checked And &H1))
        dataString = dataString & (Convert16DecToStr(Form1.TpsClose.Value))
        dataString = dataString & (Convert16DecToStr(Form1.TpsOpen.Value))

        ' Rev points for duty solenoid

        tempobject = Form1.SolTps1Rpm
        ' Duty solenoid data is three rpm rows followed by three pulse width rows, each
        ' NrOfSolControls bytes long.
        For i As Byte = 0 To Form1.NrOfSolControls - 1 Step 1
            controlobject = tempobject.Rpm(i + 1)
            dataString = dataString & ConvertDecToStr(controlobject.Value / 100)
        Next

        tempobject = Form1.SolTps2Rpm
        For i As Byte = 0 To Form1.NrOfSolControls - 1 Step 1
            controlobject = tempobject.Rpm(i + 1)
            dataString = dataString & ConvertDecToStr(controlobject.Value / 100)
        Next

        tempobject = Form1.SolTps3Rpm
        For i As Byte = 0 To Form1.NrOfSolControls - 1 Step 1
            controlobject = tempobject.Rpm(i + 1)
            dataString = dataString & ConvertDecToStr(controlobject.Value / 100)
        Next

        ' Pulse widths are written unscaled, matching ShowPercentArray.
        tempobject = Form1.SolTps1Pw
        For i As Byte = 0 To Form1.NrOfSolControls - 1 Step 1
            controlobject = tempobject.Pv(i + 1)
            dataString = dataString & ConvertDecToStr(controlobject.Value)
        Next

        tempobject = Form1.SolTps2Pw
        For i As Byte = 0 To Form1.NrOfSolControls - 1 Step 1
            controlobject = tempobject.Pv(i + 1)
            dataString = dataString & ConvertDecToStr(controlobject.Value)
        Next

        tempobject = Form1.SolTps3Pw
        For i As Byte = 0 To Form1.NrOfSolControls - 1 Step 1
            controlobject = tempobject.Pv(i + 1)
            dataString = dataString & ConvertDecToStr(controlobject.Value)
        Next

        ' Written from module state, so these values come from the last ShowCalibration or
        ' ConvertOldZee. They are 0 if neither has run.
        dataString = dataString & ConvertDecToStr(shiftlight / 100)
        dataString = dataString & ConvertDecToStr(ShiftKillTime)
        dataString = dataString & ConvertDecToStr(SmartShift)
        dataString = dataString & ConvertDecToStr(Form1.TctMode.Checked And &H1)
        dataString = dataString & ConvertDecToStr(Form1.IgnMapSw.Checked And &H1)

        ' Advance times 10 goes into one byte, which ShowCalibration reads back as signed.
        dataString = dataString & ConvertDecToStr(Form1.Advance.Value * 10)
        dataString = dataString & ConvertDecToStr(Form1.PowerJet1OnRpm.Value / 100)
        dataString = dataString & ConvertDecToStr(Form1.PowerJet1OffRpm.Value / 100)
        dataString = dataString & ConvertDecToStr(Form1.PowerJet1OnTps.Value)
        dataString = dataString & ConvertDecToStr(Form1.PowerJet1OffTps.Value)
        dataString = dataString & ConvertDecToStr(Form1.PowerJet2OnRpm.Value / 100)
        dataString = dataString & ConvertDecToStr(Form1.PowerJet2OffRpm.Value / 100)
        dataString = dataString & ConvertDecToStr(Form1.PowerJet2OnTps.Value)
        dataString = dataString & ConvertDecToStr(Form1.PowerJet2OffTps.Value)

        ' The four flag bytes follow in address order from OUTPUT_TYPE_ADDR.
        dataString = dataString & ConvertDecToStr(Form1.DutySolenoidEnable.Checked And &H1)
        dataString = dataString & ConvertDecToStr(Form1.HighLevelStop.Checked And &H1)
        dataString = dataString & ConvertDecToStr(Form1.Pj1InvertPolarity.Checked And &H1)
        dataString = dataString & ConvertDecToStr(Form1.Pj2InvertPolarity.Checked And &H1)

        dataString = dataString & ConvertDecToStr(Form1.RevWithoutIgn.Value)                'rev_without_ign   1B
        ' Two bytes, matching the four-character read in ShowCalibration.
        dataString = dataString & Convert16DecToStr(Form1.MinStartRpm.Value)                'min_start_rpm     1C
        dataString = dataString & ConvertDecToStr(Form1.StartRetard.Value)                  'start_retard      1E
        dataString = dataString & ConvertDecToStr(Form1.LaunchEnable.Checked And &H1)       'launch_enable     1F
        dataString = dataString & ConvertDecToStr(Form1.LaunchRpm.Value / 100)              'launch_rpm        20

        Return dataString
    End Function

    ' Functions for old file converter

    Public Sub ConvertOldZee(ByVal dataString As String)
        ' Reads an older text format in which each field follows a tag such as "05:". The text is
        ' put into the controls as it stands, with none of the scaling ShowCalibration applies.
        ' The loops pass the point index as the third argument of GetDataPosition, and
        ' GetDataLength gives how many characters to copy. There is no Try here, so text that
        ' fails to convert or exceeds a control's limits throws to the caller.
        Dim datapos As UInt32
        Dim datalength As UInt32

        ' dataError is shared and is cleared first, so the check at the end only sees what happens
        ' during this conversion.
        dataError = 0

        ' Static angle
        datapos = GetDataPosition(dataString, "05:", 0)
        datalength = GetDataLength(dataString, datapos)
        ' Scalar fields are set through Text, while the map points below are set through Value,
        ' where the string is converted to Decimal on assignment.
        Form1.StaticAngle.Text = dataString.Substring(datapos, datalength)

        ' Rev limit
        datapos = GetDataPosition(dataString, "06:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.RevLimit.Text = dataString.Substring(datapos, datalength)

        ' Delay comp
        datapos = GetDataPosition(dataString, "07:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.DelayComp.Text = dataString.Substring(datapos, datalength)

        ' Pulses per rev
        datapos = GetDataPosition(dataString, "08:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.PulsesPerRev.Text = dataString.Substring(datapos, datalength)

        ' Ign map
        datapos = GetDataPosition(dataString, "09:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.IgnMap.Text = dataString.Substring(datapos, datalength)

        ' Ignition map 1 & 2
        Dim tempobject As ClassDrawMap
        Dim controlobject As NumericUpDown

        ' Ignition map 1 - Tps 1 - Angle column 
        tempobject = Form1.Ign1Tps1Angle
        ' Tags 0a to 0f hold map 1 and then map 2 for TPS 1, 2 and 3 in turn. This format has
        ' nothing matching the skipped first block of the binary image.
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            datapos = GetDataPosition(dataString, "0a:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Angle(i + 1)
            ' Converted to Decimal on assignment. Text that is not a number, or a value outside
            ' the control's range, throws.
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Ignition map 2 - Tps 1 - Angle column 
        tempobject = Form1.Ign2Tps1Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            datapos = GetDataPosition(dataString, "0b:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Angle(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Ignition map 1 - Tps 2 - Angle column 
        tempobject = Form1.Ign1Tps2Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            datapos = GetDataPosition(dataString, "0c:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Angle(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Ignition map 2 - Tps 2 - Angle column
        tempobject = Form1.Ign2Tps2Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            datapos = GetDataPosition(dataString, "0d:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Angle(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Ignition map 1 - Tps 3 - Angle column 
        tempobject = Form1.Ign1Tps3Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            datapos = GetDataPosition(dataString, "0e:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Angle(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Ignition map 2 - Tps 3 - Angle column 
        tempobject = Form1.Ign2Tps3Angle
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            datapos = GetDataPosition(dataString, "0f:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Angle(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Ignition map 1 - Tps 1 - Rev limit row
        tempobject = Form1.Ign1Tps1Rpm
        ' Rpm tags 10 to 15 follow the same order, and their values are taken as full rpm, not in
        ' steps of 100.
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            datapos = GetDataPosition(dataString, "10:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Rpm(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Ignition map 2 - Tps 1 - Rev limit row
        tempobject = Form1.Ign2Tps1Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            datapos = GetDataPosition(dataString, "11:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Rpm(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Ignition map 1 - Tps 2 - Rev limit row
        tempobject = Form1.Ign1Tps2Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            datapos = GetDataPosition(dataString, "12:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Rpm(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Ignition map 2 - Tps 2 - Rev limit row
        tempobject = Form1.Ign2Tps2Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            datapos = GetDataPosition(dataString, "13:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Rpm(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Ignition map 1 - Tps 3 - Rev limit row
        tempobject = Form1.Ign1Tps3Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            datapos = GetDataPosition(dataString, "14:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Rpm(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Ignition map 2 - Tps 3 - Rev limit row
        tempobject = Form1.Ign2Tps3Rpm
        For i As Byte = 0 To Form1.NrOfIgnControls - 1 Step 1
            datapos = GetDataPosition(dataString, "15:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Rpm(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Ignition points Map 1
        datapos = GetDataPosition(dataString, "16:", 0)
        datalength = GetDataLength(dataString, datapos)
        ' Tag 16 carries both counts: index 0 for map 1 and index 1 for map 2.
        Form1.NrIgnPointsMap1.Text = dataString.Substring(datapos, datalength)

        ' Ignition points Map 2
        datapos = GetDataPosition(dataString, "16:", 1)
        datalength = GetDataLength(dataString, datapos)
        Form1.NrIgnPointsMap2.Text = dataString.Substring(datapos, datalength)

        ' TPS Enable
        datapos = GetDataPosition(dataString, "17:", 0)
        datalength = GetDataLength(dataString, datapos)
        ' The text is converted to Boolean, so a numeric value or True/False text is needed here.
        Form1.TpsEnable.Checked = dataString.Substring(datapos, datalength)

        ' TPS Min
        datapos = GetDataPosition(dataString, "18:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.TpsClose.Text = dataString.Substring(datapos, datalength)

        ' TPS Max
        datapos = GetDataPosition(dataString, "19:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.TpsOpen.Text = dataString.Substring(datapos, datalength)

        ' Duty sol Tps 1 - Rev values row
        tempobject = Form1.SolTps1Rpm
        For i As Byte = 0 To Form1.NrOfSolControls - 1 Step 1
            ' Duty solenoid tags 1a to 1c hold the rpm rows and 1d to 1f the pulse widths, each
            ' with NrOfSolControls entries.
            datapos = GetDataPosition(dataString, "1a:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Rpm(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Duty sol Tps 2 - Rev values row
        tempobject = Form1.SolTps2Rpm
        For i As Byte = 0 To Form1.NrOfSolControls - 1 Step 1
            datapos = GetDataPosition(dataString, "1b:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Rpm(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Duty sol Tps 3 - Rev values row
        tempobject = Form1.SolTps3Rpm
        For i As Byte = 0 To Form1.NrOfSolControls - 1 Step 1
            datapos = GetDataPosition(dataString, "1c:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Rpm(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Duty sol Tps 1 - Pw values
        tempobject = Form1.SolTps1Pw
        For i As Byte = 0 To Form1.NrOfSolControls - 1 Step 1
            datapos = GetDataPosition(dataString, "1d:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Pv(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Duty sol Tps 2 - Pw values
        tempobject = Form1.SolTps2Pw
        For i As Byte = 0 To Form1.NrOfSolControls - 1 Step 1
            datapos = GetDataPosition(dataString, "1e:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Pv(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Duty sol Tps 3 - Pw values
        tempobject = Form1.SolTps3Pw
        For i As Byte = 0 To Form1.NrOfSolControls - 1 Step 1
            datapos = GetDataPosition(dataString, "1f:", i)
            datalength = GetDataLength(dataString, datapos)
            controlobject = tempobject.Pv(i + 1)
            controlobject.Value = dataString.Substring(datapos, datalength)
        Next

        ' Shift light
        datapos = GetDataPosition(dataString, "20:", 0)
        datalength = GetDataLength(dataString, datapos)
        ' Taken as rpm, the same unit this field holds after ShowCalibration.
        shiftlight = dataString.Substring(datapos, datalength)

        ' Quick shift
        datapos = GetDataPosition(dataString, "21:", 0)
        datalength = GetDataLength(dataString, datapos)
        ' Stored as given, and written back unscaled by CollectCalibration.
        ShiftKillTime = dataString.Substring(datapos, datalength)

        ' Smart Shift
        datapos = GetDataPosition(dataString, "22:", 0)
        datalength = GetDataLength(dataString, datapos)
        SmartShift = dataString.Substring(datapos, datalength)

        ' TCT mode
        datapos = GetDataPosition(dataString, "23:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.TctMode.Checked = dataString.Substring(datapos, datalength)

        ' Ign map Sw on/off
        datapos = GetDataPosition(dataString, "24:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.IgnMapSw.Checked = dataString.Substring(datapos, datalength)

        ' Advance
        datapos = GetDataPosition(dataString, "25:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.Advance.Text = dataString.Substring(datapos, datalength)

        ' PowerJet 1 - Rpm on
        datapos = GetDataPosition(dataString, "26:", 0)
        datalength = GetDataLength(dataString, datapos)
        ' Tag 26 holds all four PowerJet 1 values at indexes 0 to 3, in the same order as the
        ' binary field.
        Form1.PowerJet1OnRpm.Text = dataString.Substring(datapos, datalength)

        ' PowerJet 1 - Rpm off
        datapos = GetDataPosition(dataString, "26:", 1)
        datalength = GetDataLength(dataString, datapos)
        Form1.PowerJet1OffRpm.Text = dataString.Substring(datapos, datalength)

        ' PowerJet 1 - Tps on
        datapos = GetDataPosition(dataString, "26:", 2)
        datalength = GetDataLength(dataString, datapos)
        Form1.PowerJet1OnTps.Text = dataString.Substring(datapos, datalength)

        ' PowerJet 1 - Tps off
        datapos = GetDataPosition(dataString, "26:", 3)
        datalength = GetDataLength(dataString, datapos)
        Form1.PowerJet1OffTps.Text = dataString.Substring(datapos, datalength)

        ' PowerJet 2 - Rpm on
        datapos = GetDataPosition(dataString, "27:", 0)
        datalength = GetDataLength(dataString, datapos)
        ' Tag 27 repeats that four-value pattern for PowerJet 2.
        Form1.PowerJet2OnRpm.Text = dataString.Substring(datapos, datalength)

        ' PowerJet 2 - Rpm off
        datapos = GetDataPosition(dataString, "27:", 1)
        datalength = GetDataLength(dataString, datapos)
        Form1.PowerJet2OffRpm.Text = dataString.Substring(datapos, datalength)

        ' PowerJet 2 - Tps on
        datapos = GetDataPosition(dataString, "27:", 2)
        datalength = GetDataLength(dataString, datapos)
        Form1.PowerJet2OnTps.Text = dataString.Substring(datapos, datalength)

        ' PowerJet 2 - Tps off
        datapos = GetDataPosition(dataString, "27:", 3)
        datalength = GetDataLength(dataString, datapos)
        Form1.PowerJet2OffTps.Text = dataString.Substring(datapos, datalength)

        ' Duty solenoid on/off
        datapos = GetDataPosition(dataString, "28:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.DutySolenoidEnable.Checked = dataString.Substring(datapos, datalength)

        ' High level stop
        datapos = GetDataPosition(dataString, "29:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.HighLevelStop.Checked = dataString.Substring(datapos, datalength)

        ' Pj1 invert polarity
        datapos = GetDataPosition(dataString, "2a:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.Pj1InvertPolarity.Checked = dataString.Substring(datapos, datalength)

        ' Pj2 invert polarity
        datapos = GetDataPosition(dataString, "2b:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.Pj2InvertPolarity.Checked = dataString.Substring(datapos, datalength)

        ' Rev without ign
        datapos = GetDataPosition(dataString, "2c:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.RevWithoutIgn.Text = dataString.Substring(datapos, datalength)

        ' Min start rpm
        datapos = GetDataPosition(dataString, "2d:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.MinStartRpm.Text = dataString.Substring(datapos, datalength)

        ' Start retard
        datapos = GetDataPosition(dataString, "2e:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.StartRetard.Text = dataString.Substring(datapos, datalength)

        ' Launch enable
        datapos = GetDataPosition(dataString, "2f:", 0)
        datalength = GetDataLength(dataString, datapos)
        Form1.LaunchEnable.Checked = dataString.Substring(datapos, datalength)

        ' Launch rpm
        datapos = GetDataPosition(dataString, "30:", 0)
        datalength = GetDataLength(dataString, datapos)
        ' The last tagged field, 30. The dataError check below runs only if nothing above has
        ' thrown.
        Form1.LaunchRpm.Text = dataString.Substring(datapos, datalength)

        ' Show based on errors
        If dataError = 1 Then MsgBox("Data error!", , "Error!")

    End Sub


    ' Error control functions

    Public Function ControlRpmPointsMap1()
        ' Returns 1 as soon as a map-1 rpm row is not strictly rising over its first
        ' NrIgnPointsMap1 points, and 0 otherwise. The result is a Byte returned as Object, since
        ' no return type is declared. Example: 3000, 4000, 4000 fails at i = 2 because 4000 >=
        ' 4000.
        Dim RpmCntl1 As Integer
        Dim RpmCntl2 As Integer
        Dim retComp As Byte = 0
        Dim tempobject As ClassDrawMap
        Dim controlobject As NumericUpDown

        ' Control rev points on map 1 - tps 3
        tempobject = Form1.Ign1Tps3Rpm

        ' Each point is compared with the next, so i stops at count - 1 and Rpm(i + 1) never goes
        ' past the configured count. With one point, the range 1 To 0 is empty and nothing is
        ' compared.
        For i As Byte = 1 To Form1.NrIgnPointsMap1.Value - 1 Step 1
            controlobject = tempobject.Rpm(i)
            RpmCntl1 = controlobject.Value

            controlobject = tempobject.Rpm(i + 1)
            RpmCntl2 = controlobject.Value

            ' Equal neighbours count as an error as well as falling ones.
            If RpmCntl1 >= RpmCntl2 Then
                retComp = 1
                Return retComp
            End If
        Next

        ' Control rev points on map 1 - tps 2
        If Form1.TpsEnable.Checked = True Then

            ' TPS 2 and TPS 1 rows are checked only when TpsEnable is checked. TPS 3 is always
            ' checked.
            tempobject = Form1.Ign1Tps2Rpm

            For i As Byte = 1 To Form1.NrIgnPointsMap1.Value - 1 Step 1
                controlobject = tempobject.Rpm(i)
                RpmCntl1 = controlobject.Value

                controlobject = tempobject.Rpm(i + 1)
                RpmCntl2 = controlobject.Value

                If RpmCntl1 >= RpmCntl2 Then
                    retComp = 1
                    Return retComp
                End If
            Next

            ' Control rev points on map 1 - tps 1
            tempobject = Form1.Ign1Tps1Rpm

            For i As Byte = 1 To Form1.NrIgnPointsMap1.Value - 1 Step 1
                controlobject = tempobject.Rpm(i)
                RpmCntl1 = controlobject.Value

                controlobject = tempobject.Rpm(i + 1)
                RpmCntl2 = controlobject.Value

                If RpmCntl1 >= RpmCntl2 Then
                    retComp = 1
                    ' Exit For reaches the same Return as the early returns above, so the result
                    ' is the same.
                    Exit For
                End If
            Next

        End If

        Return retComp
    End Function

    ''' <summary>
    ''' The same checks for map 2, using NrIgnPointsMap2 as the number of points.
    ''' </summary>
    Public Function ControlRpmPointsMap2()
        Dim RpmCntl1 As Integer
        Dim RpmCntl2 As Integer
        Dim retComp As Byte = 0
        Dim tempobject As ClassDrawMap
        Dim controlobject As NumericUpDown

        ' Control rev points on map 2 - tps 3
        tempobject = Form1.Ign2Tps3Rpm

        For i As Byte = 1 To Form1.NrIgnPointsMap2.Value - 1 Step 1
            controlobject = tempobject.Rpm(i)
            RpmCntl1 = controlobject.Value

            controlobject = tempobject.Rpm(i + 1)
            RpmCntl2 = controlobject.Value

            If RpmCntl1 >= RpmCntl2 Then
                retComp = 1
                Return retComp
            End If
        Next

        ' Control rev points on map 2 - tps 2
        If Form1.TpsEnable.Checked = True Then

            ' As for map 1, TPS 2 and TPS 1 are checked only with TpsEnable checked.
            tempobject = Form1.Ign2Tps2Rpm

            For i As Byte = 1 To Form1.NrIgnPointsMap2.Value - 1 Step 1
                controlobject = tempobject.Rpm(i)
                RpmCntl1 = controlobject.Value

                controlobject = tempobject.Rpm(i + 1)
                RpmCntl2 = controlobject.Value

                If RpmCntl1 >= RpmCntl2 Then
                    retComp = 1
                    Return retComp
                End If
            Next

            ' Control rev points on map 2 - tps 1
            tempobject = Form1.Ign2Tps1Rpm

            For i As Byte = 1 To Form1.NrIgnPointsMap2.Value - 1 Step 1
                controlobject = tempobject.Rpm(i)
                RpmCntl1 = controlobject.Value

                controlobject = tempobject.Rpm(i + 1)
                RpmCntl2 = controlobject.Value

                If RpmCntl1 >= RpmCntl2 Then
                    retComp = 1
                    Exit For
                End If
            Next
        End If

        Return retComp

    End Function

    ''' <summary>
    ''' Checks the duty solenoid rpm rows the same way, but always over all NrOfSolControls points
    ''' rather than a count set by the user.
    ''' </summary>
    Public Function ControlRpmPointsDutySol()
        Dim RpmCntl1 As Integer
        Dim RpmCntl2 As Integer
        Dim retComp As Byte = 0
        Dim tempobject As ClassDrawMap
        Dim controlobject As NumericUpDown

        ' Control rev points for duty solenoid TPS 3
        tempobject = Form1.SolTps3Rpm

        For i As Byte = 1 To Form1.NrOfSolControls - 1 Step 1
            controlobject = tempobject.Rpm(i)
            RpmCntl1 = controlobject.Value

            controlobject = tempobject.Rpm(i + 1)
            RpmCntl2 = controlobject.Value

            If RpmCntl1 >= RpmCntl2 Then
                retComp = 1
                Return retComp
            End If
        Next

        ' Control rev points for duty solenoid TPS 2
        If Form1.TpsEnable.Checked = True Then

            ' TPS 2 and TPS 1 rows are skipped unless TpsEnable is checked.
            tempobject = Form1.SolTps2Rpm

            For i As Byte = 1 To Form1.NrOfSolControls - 1 Step 1
                controlobject = tempobject.Rpm(i)
                RpmCntl1 = controlobject.Value

                controlobject = tempobject.Rpm(i + 1)
                RpmCntl2 = controlobject.Value

                If RpmCntl1 >= RpmCntl2 Then
                    retComp = 1
                    Return retComp
                End If
            Next

            ' Control rev points for duty solenoid TPS 1
            tempobject = Form1.SolTps1Rpm

            For i As Byte = 1 To Form1.NrOfSolControls - 1 Step 1
                controlobject = tempobject.Rpm(i)
                RpmCntl1 = controlobject.Value

                controlobject = tempobject.Rpm(i + 1)
                RpmCntl2 = controlobject.Value

                If RpmCntl1 >= RpmCntl2 Then
                    retComp = 1
                    Exit For
                End If
            Next

        End If

        ' 0 means every row that was checked is strictly rising.
        Return retComp

    End Function

End Module
