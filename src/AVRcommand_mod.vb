''' <summary>
''' Every command follows one pattern: write one command byte, wait up to 2000 ms for the single
''' byte &amp;H3D, then exchange any payload. comErr is cleared at the start of each command and set
''' to 1 on the first failed step, so callers must check it after every call.
''' </summary>
Module AVRcommand_mod
    ''' <summary>
    ''' The receive buffer holds 257 bytes, and no read here asks for more than 9. All commands
    ''' share it with bW and rxSize, so calls must not overlap.
    ''' </summary>
    Private rxData(256) As Byte
    Private bW As UInteger
    Private rxSize As UInteger
    Private txSize As UInteger
    Public WaitDataCnt As UInteger
    Public ftHandle As UInteger
    Public comErr As Byte
    Public ftConnectStatus As Byte
    Public avrConnectStatus As Byte
    Public AvrDeviceVer As UInteger
    Public AvrDeviceVerTxt As String
    Public AvrBootVer As String
    Public AvrSoftwareVer As String
    Public AvrDataVer As String
    '-------------------------------------------------------------
    'Set comsetting
    Public Sub AVR_FT_Connect()
        Dim ftStatus As D2XX_mod.FT_STATUS
        Dim deviceNumber As Integer
        comErr = 0
        deviceNumber = 0
        ' The status of the open is not checked, and only the three settings below set comErr. The
        ' link is 9600 baud, 8 data bits, even parity and 1 stop bit, and the device must use the
        ' same settings.
        ftStatus = D2XX_mod.FT_Open(deviceNumber, ftHandle)
        'set boud rate
        ftStatus = D2XX_mod.FT_SetBaudRate(ftHandle, 9600)
        If (ftStatus <> D2XX_mod.FT_STATUS.FT_OK) Then
            comErr = 1
            Exit Sub
        End If
        'set data bit and stop bit
        ftStatus = D2XX_mod.FT_SetDataCharacteristics(ftHandle, D2XX_mod.FT_BITS.FT_BITS_8, D2XX_mod.FT_STOP.FT_STOP_BITS_1, D2XX_mod.FT_PARITY.FT_PARITY_EVEN)
        If (ftStatus <> D2XX_mod.FT_STATUS.FT_OK) Then
            comErr = 1
            Exit Sub
        End If
        'set rts level 1
        ftStatus = D2XX_mod.FT_SetRts(ftHandle)
        If (ftStatus <> D2XX_mod.FT_STATUS.FT_OK) Then
            comErr = 1
            Exit Sub
        End If
        ' This is reached only when all three settings succeed. On failure ftConnectStatus keeps
        ' its previous value.
        ftConnectStatus = 1
    End Sub
    ''' <summary>
    ''' rts = 1 calls FT_ClrRts and rts = 0 calls FT_SetRts; any other value changes nothing. comErr
    ''' is not cleared here, so an earlier error stays set.
    ''' </summary>
    Public Sub AVR_SetRTS(ByVal rts As Byte)
        Dim ftStatus As UInteger
        If rts = 1 Then
            ftStatus = D2XX_mod.FT_ClrRts(ftHandle)
            If (ftStatus <> D2XX_mod.FT_STATUS.FT_OK) Then
                comErr = 1
                Exit Sub
            End If
        End If
        If rts = 0 Then
            ftStatus = D2XX_mod.FT_SetRts(ftHandle)
            If (ftStatus <> D2XX_mod.FT_STATUS.FT_OK) Then
                comErr = 1
                Exit Sub
            End If
        Else
        End If

    End Sub
    Public Function AVR_GetCTS() As Long
        Dim commStatus As Long
        Dim CTS As Long
        Dim ftStatus As UInteger
        ftStatus = D2XX_mod.FT_GetModemStatus(ftHandle, commStatus)
        If (ftStatus <> D2XX_mod.FT_STATUS.FT_OK) Then
            ' A failed status read sets comErr and also returns 0, the same value as CTS low.
            comErr = 1
            Return 0
        End If
        'get cts status
        CTS = (commStatus And &H10) >> 4
        Return CTS
    End Function
    Public Sub AVR_TestCom()
        Dim tempByte(1) As Byte
        Dim ftStatus As UInteger
        comErr = 0
        'send data for AVR
        tempByte(0) = &H51

        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 1, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Exit Sub
        End If
        ftStatus = D2XX_mod.FT_SetTimeouts(ftHandle, 2000, 0)
        'wait for data ready
        ftStatus = D2XX_mod.FT_Read(ftHandle, rxData, 1, rxSize)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'read data error
            Exit Sub
        End If
        ' FT_Read still returns FT_OK when the 2000 ms timeout ends the read early, so only the
        ' byte count shows that the reply was missing.
        If rxSize <> 1 Then
            comErr = 1 'rxData error
            Exit Sub
        End If
        If rxData(0) <> &H3D Then
            comErr = 1 'data error
            Exit Sub
        End If
    End Sub
    Public Sub AVR_ApplyNewSettings()
        Dim tempByte(1) As Byte
        Dim ftStatus As UInteger
        comErr = 0
        'send data for AVR
        tempByte(0) = &H41
        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 1, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Exit Sub
        End If
        'wait for data ready
        ftStatus = D2XX_mod.FT_SetTimeouts(ftHandle, 2000, 0)
        ftStatus = D2XX_mod.FT_Read(ftHandle, rxData, 1, rxSize)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'read data error
            Exit Sub
        End If
        If rxSize <> 1 Then
            comErr = 1 'rxData error
            Exit Sub
        End If
        If rxData(0) <> &H3D Then
            comErr = 1 'data error
            Exit Sub
        End If
    End Sub
    Public Sub AVR_ReadDeviceIdent()
        Dim tempByte(1) As Byte
        Dim ftStatus As UInteger
        comErr = 0
        ' Only these two strings are cleared first. On failure AvrDeviceVer, AvrDeviceVerTxt and
        ' AvrBootVer keep their previous values.
        AvrSoftwareVer = ""
        AvrDataVer = ""
        'send data for AVR
        tempByte(0) = &H69

        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 1, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Exit Sub
        End If
        ftStatus = D2XX_mod.FT_SetTimeouts(ftHandle, 2000, 0)
        'check ACK
        ftStatus = D2XX_mod.FT_Read(ftHandle, rxData, 1, rxSize)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'read data error
            Exit Sub
        End If
        If rxSize <> 1 Then
            comErr = 1 'rxData error
            Exit Sub
        End If
        If rxData(0) <> &H3D Then
            comErr = 1 'data error
            Exit Sub
        End If
        'read other command
        ftStatus = D2XX_mod.FT_SetTimeouts(ftHandle, 2000, 0)
        ' The identity block is 9 bytes: bytes 0-1 device, byte 2 boot, bytes 3-6 software, bytes
        ' 7-8 data.
        ftStatus = D2XX_mod.FT_Read(ftHandle, rxData, 9, rxSize)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'read data error
            Exit Sub
        End If
        If rxSize <> 9 Then
            comErr = 1 'data error
            Exit Sub
        End If
        ' The two bytes are read low byte first. For example, &H34 then &H12 gives &H1234 = 4660.
        AvrDeviceVer = BitConverter.ToUInt16(rxData, 0)
        AvrDeviceVerTxt = GetDeviceName(AvrDeviceVer)
        AvrBootVer = ConvertDecToDecStr(rxData(2))
        ' The result is laid out as device "." byte 3 "." and then bytes 4, 5 and 6 joined with no
        ' separator.
        AvrSoftwareVer = AvrDeviceVer & "." & ConvertDecToDecStr(rxData(3)) & "." & ConvertDecToDecStr(rxData(4)) & ConvertDecToDecStr(rxData(5)) & ConvertDecToDecStr(rxData(6))
        AvrDataVer = ConvertDecToDecStr(rxData(7)) & ConvertDecToDecStr(rxData(8))
    End Sub
    Public Sub AVR_SetAddress(ByVal address As Integer)
        Dim tempByte(2) As Byte
        Dim ftStatus As UInteger
        comErr = 0
        'send data for AVR
        tempByte(0) = &H61

        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 1, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Exit Sub
        End If
        ftStatus = D2XX_mod.FT_SetTimeouts(ftHandle, 2000, 0)
        'wait for data ready
        ftStatus = D2XX_mod.FT_Read(ftHandle, rxData, 1, rxSize)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'read data error
            Exit Sub
        End If
        If rxSize <> 1 Then
            comErr = 1 'rxData error
            Exit Sub
        End If
        If rxData(0) <> &H3D Then
            comErr = 1 'data error
            Exit Sub
        End If
        'send high address
        tempByte(0) = (address And &HFF)
        tempByte(1) = (address >> 8)
        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 2, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' On any failure this returns whatever rxData(0) holds, which may be the &amp;H3D
    ''' acknowledgement or an older byte. Only comErr tells a real value from a failure.
    ''' </summary>
    Public Function AVR_ReadEeprom() As Byte
        Dim tempByte(1) As Byte
        Dim ftStatus As UInteger
        comErr = 0
        'send data for AVR
        tempByte(0) = &H64

        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 1, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Return rxData(0)
        End If
        ftStatus = D2XX_mod.FT_SetTimeouts(ftHandle, 2000, 0)
        'wait for data ready
        ftStatus = D2XX_mod.FT_Read(ftHandle, rxData, 1, rxSize)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'read data error
            Return rxData(0)
        End If
        If rxSize <> 1 Then
            comErr = 1 'rxData error
            Return rxData(0)
        End If
        If rxData(0) <> &H3D Then
            comErr = 1 'data error
            Return rxData(0)
        End If
        'read eeprom data
        ftStatus = D2XX_mod.FT_SetTimeouts(ftHandle, 2000, 0)
        ftStatus = D2XX_mod.FT_Read(ftHandle, rxData, 1, rxSize)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'read data error
            Return rxData(0)
        End If
        If rxSize <> 1 Then
            comErr = 1 'data error
            Return rxData(0)
        End If

        Return rxData(0)
    End Function
    Public Sub AVR_WriteEeprom(ByVal data As Byte)
        Dim tempByte(1) As Byte
        Dim ftStatus As UInteger
        comErr = 0
        'send data for AVR
        tempByte(0) = &H44

        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 1, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Exit Sub
        End If
        'wait for data ready
        ftStatus = D2XX_mod.FT_SetTimeouts(ftHandle, 2000, 0)
        ftStatus = D2XX_mod.FT_Read(ftHandle, rxData, 1, rxSize)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'read data error
            Exit Sub
        End If
        If rxSize <> 1 Then
            comErr = 1 'rxData error
            Exit Sub
        End If
        If rxData(0) <> &H3D Then
            comErr = 1 'data error
            Exit Sub
        End If

        ' The payload byte goes out only after the acknowledgement, and no reply to it is read.
        tempByte(0) = data

        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 1, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Exit Sub
        End If
    End Sub
    '-------------------------------------------------------------------------
    'Data
    '-------------------------------------------------------------------------
    Public Function Avr_ReadData() As String
        Dim tempByte(1) As Byte
        Dim ftStatus As UInteger
        comErr = 0
        'send data for AVR
        tempByte(0) = &H6D

        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 1, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Return ""
        End If
        ftStatus = D2XX_mod.FT_SetTimeouts(ftHandle, 2000, 0)
        'wait for data ready
        ftStatus = D2XX_mod.FT_Read(ftHandle, rxData, 1, rxSize)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'read data error
            Return ""
        End If
        If rxSize <> 1 Then
            comErr = 1 'rxData error
            Return ""
        End If
        If rxData(0) <> &H3D Then
            comErr = 1 'data error
            Return ""
        End If
        'read data
        ftStatus = D2XX_mod.FT_SetTimeouts(ftHandle, 2000, 0)
        ftStatus = D2XX_mod.FT_Read(ftHandle, rxData, 1, rxSize)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'read data error
            Return ""
        End If
        If rxSize <> 1 Then
            comErr = 1 'data error
            Return ""
        End If
        Return ConvertDecToStr(rxData(0))
    End Function
    Public Sub AVR_WriteData(ByVal data As Byte)
        Dim tempByte(1) As Byte
        Dim ftStatus As UInteger
        comErr = 0
        'send data for AVR
        tempByte(0) = &H4D

        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 1, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Exit Sub
        End If
        'wait for data ready
        ftStatus = D2XX_mod.FT_SetTimeouts(ftHandle, 2000, 0)
        ftStatus = D2XX_mod.FT_Read(ftHandle, rxData, 1, rxSize)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'read data error
            Exit Sub
        End If
        If rxSize <> 1 Then
            comErr = 1 'rxData error
            Exit Sub
        End If
        If rxData(0) <> &H3D Then
            comErr = 1 'data error
            Exit Sub
        End If

        tempByte(0) = data

        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 1, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Exit Sub
        End If

    End Sub

    '-------------------------------------------------------------------------
    'Command
    '-------------------------------------------------------------------------
    Public Sub AVR_SendCommand(ByVal data As Byte)
        Dim tempByte(1) As Byte
        Dim ftStatus As UInteger
        comErr = 0
        'send data for AVR
        tempByte(0) = &H43

        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 1, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Exit Sub
        End If
        'wait for data ready
        ftStatus = D2XX_mod.FT_SetTimeouts(ftHandle, 2000, 0)
        ftStatus = D2XX_mod.FT_Read(ftHandle, rxData, 1, rxSize)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'read data error
            Exit Sub
        End If
        If rxSize <> 1 Then
            comErr = 1 'rxData error
            Exit Sub
        End If
        If rxData(0) <> &H3D Then
            comErr = 1 'data error
            Exit Sub
        End If

        tempByte(0) = data

        ftStatus = D2XX_mod.FT_Write(ftHandle, tempByte, 1, bW)
        If ftStatus <> D2XX_mod.FT_STATUS.FT_OK Then
            comErr = 1 'write data error
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Commands that AVR_SendCommand hands to the unit.
    ''' </summary>
    Public Enum AvrCommand As Byte
        IgnTestCmd = &H54
    End Enum

    '-------------------------------------------------------------------------
    'EEPROM blocks
    '-------------------------------------------------------------------------
    ''' <summary>
    ''' Writes buffer(0) to buffer(last - first - 1) at first and on; the unit steps its address after
    ''' each byte. Stops at the first comErr.
    ''' </summary>
    Public Sub WriteEep(ByVal buffer() As Byte, ByVal first As Integer, ByVal last As Integer, ByVal progressBar As ProgressBar)
        AVR_SetAddress(first)
        For i As Integer = 0 To last - first - 1
            If comErr = 1 Then Exit Sub
            AVR_WriteEeprom(buffer(i))
            progressBar.Value = (i + 1) * 100 \ (last - first)
        Next
    End Sub

    ''' <summary>
    ''' Reads bytes first to last - 1 as hex text, two characters a byte. Stops at the first comErr.
    ''' </summary>
    Public Function ReadEep(ByVal first As Integer, ByVal last As Integer, ByVal progressBar As ProgressBar) As String
        Dim dataString As String = ""
        Dim data As Byte
        AVR_SetAddress(first)
        For i As Integer = first To last - 1
            If comErr = 1 Then Exit For
            data = AVR_ReadEeprom()
            If comErr = 1 Then Exit For
            dataString = dataString & ConvertDecToStr(data)
            progressBar.Value = (i - first + 1) * 100 \ (last - first)
        Next
        Return dataString
    End Function

    ''' <summary>
    ''' The description is 16 characters, one byte each. The text box is padded with spaces to 16
    ''' first, as Save As does, so that it equals what is read back.
    ''' </summary>
    Public Sub WriteDescriptionToAvr(ByVal textBox As TextBox, ByVal address As Integer)
        textBox.Text = textBox.Text.PadRight(16)
        AVR_SetAddress(address)
        For i As Integer = 0 To 15
            If comErr = 1 Then Exit Sub
            AVR_WriteEeprom(Asc(textBox.Text(i)))
        Next
    End Sub

    Public Function ReadDescriptionFromAvr(ByVal address As Integer) As String
        Dim description As String = ""
        Dim data As Byte
        AVR_SetAddress(address)
        For i As Integer = 0 To 15
            If comErr = 1 Then Exit For
            data = AVR_ReadEeprom()
            If comErr = 1 Then Exit For
            description = description & Chr(data)
        Next
        Return description
    End Function

End Module
