''' <summary>
''' STAND-IN for the USB-to-serial cable's driver module and the ignition unit behind it, which
''' these machines cannot load or attach. Only the members the program calls. The unit answers each
''' command byte with &amp;H3D, then: &amp;H69 its ident (nine bytes); &amp;H61 takes a two-byte
''' address, low then high; &amp;H64 / &amp;H44 read / write one byte of its EEPROM and &amp;H6D /
''' &amp;H4D one byte of its live data, stepping the address; &amp;H43 takes a command byte;
''' &amp;H51 and &amp;H41 need nothing more. The live data starts from the hex text in the
''' environment variable UNIT_LIVE_DATA when it is set, else zeros.
''' </summary>
Module D2XX_mod

    Public Enum FT_STATUS
        FT_OK = 0
        FT_DEVICE_NOT_FOUND = 2
    End Enum

    Public Enum FT_BITS As Byte
        FT_BITS_8 = 8
    End Enum

    Public Enum FT_STOP As Byte
        FT_STOP_BITS_1 = 0
    End Enum

    Public Enum FT_PARITY As Byte
        FT_PARITY_EVEN = 2
    End Enum

    Public Const FT_PURGE_RX As Integer = 1
    Public Const FT_PURGE_TX As Integer = 2

    ''' <summary>
    ''' Only a test clears these, to run the "not connected" paths.
    ''' </summary>
    Public CablePlugged As Boolean = True
    Public UnitAttached As Boolean = True

    ''' <summary>
    ''' The unit: its memories, its address, the bytes it has sent and not yet been read, the
    ''' command still waiting for its payload, and the ignition tests it has fired.
    ''' </summary>
    Public UnitEeprom As Byte() = Enumerable.Repeat(CByte(&HFF), 1024).ToArray()
    Public UnitLiveData(63) As Byte
    Public UnitIgnitionTests As Integer
    Private unitAddress As Integer
    Private unitCommand As Byte
    Private payload As New List(Of Byte)
    Private answer As New Queue(Of Byte)

    Sub New()
        Dim liveData As String = Environment.GetEnvironmentVariable("UNIT_LIVE_DATA")
        For i As Integer = 0 To If(liveData, "").Length \ 2 - 1
            UnitLiveData(i) = Convert.ToByte(liveData.Substring(i * 2, 2), 16)
        Next
    End Sub

    Private Function Cable() As FT_STATUS
        Return If(CablePlugged, FT_STATUS.FT_OK, FT_STATUS.FT_DEVICE_NOT_FOUND)
    End Function

    Public Function FT_Open(ByVal deviceNumber As Integer, ByRef handle As UInteger) As FT_STATUS
        handle = deviceNumber + 1
        Return Cable()
    End Function

    Public Function FT_SetBaudRate(ByVal handle As UInteger, ByVal baudRate As Integer) As FT_STATUS
        Return Cable()
    End Function

    Public Function FT_SetDataCharacteristics(ByVal handle As UInteger, ByVal bits As FT_BITS, ByVal stopBits As FT_STOP, ByVal parity As FT_PARITY) As FT_STATUS
        Return Cable()
    End Function

    Public Function FT_SetRts(ByVal handle As UInteger) As FT_STATUS
        Return Cable()
    End Function

    Public Function FT_ClrRts(ByVal handle As UInteger) As FT_STATUS
        Return Cable()
    End Function

    ''' <summary>
    ''' CTS, bit &amp;H10, is high while the unit is attached.
    ''' </summary>
    Public Function FT_GetModemStatus(ByVal handle As UInteger, ByRef modemStatus As Long) As FT_STATUS
        modemStatus = If(UnitAttached, &H10, 0)
        Return Cable()
    End Function

    Public Function FT_SetTimeouts(ByVal handle As UInteger, ByVal readTimeout As Integer, ByVal writeTimeout As Integer) As FT_STATUS
        Return Cable()
    End Function

    Public Function FT_GetStatus(ByVal handle As UInteger, ByRef rxQueue As UInteger, ByRef txQueue As UInteger, ByRef eventStatus As UInteger) As FT_STATUS
        rxQueue = answer.Count
        txQueue = 0
        eventStatus = 0
        Return Cable()
    End Function

    Public Function FT_Purge(ByVal handle As UInteger, ByVal mask As Integer) As FT_STATUS
        If (mask And FT_PURGE_RX) <> 0 Then answer.Clear()
        Return Cable()
    End Function

    Public Function FT_Write(ByVal handle As UInteger, ByVal text As String, ByVal count As Integer, ByRef written As UInteger) As FT_STATUS
        Return FT_Write(handle, text.Select(Function(c) CByte(AscW(c) And &HFF)).ToArray(), count, written)
    End Function

    Public Function FT_Write(ByVal handle As UInteger, ByVal buffer As Byte(), ByVal count As Integer, ByRef written As UInteger) As FT_STATUS
        written = 0
        If Not CablePlugged Then Return FT_STATUS.FT_DEVICE_NOT_FOUND
        For i As Integer = 0 To count - 1
            If UnitAttached Then UnitReceive(buffer(i))
            written += 1
        Next
        Return FT_STATUS.FT_OK
    End Function

    ''' <summary>
    ''' Hands over at most the bytes waiting; received tells how many.
    ''' </summary>
    Public Function FT_Read(ByVal handle As UInteger, ByVal buffer As Byte(), ByVal count As Integer, ByRef received As UInteger) As FT_STATUS
        received = 0
        If Not CablePlugged Then Return FT_STATUS.FT_DEVICE_NOT_FOUND
        While received < count AndAlso answer.Count > 0
            buffer(received) = answer.Dequeue()
            received += 1
        End While
        Return FT_STATUS.FT_OK
    End Function

    ''' <summary>
    ''' One byte from the cable: the payload of the waiting command, or a new command. A byte that no
    ''' command expects, such as the Chr(0) of Form1's timer, is dropped.
    ''' </summary>
    Private Sub UnitReceive(ByVal data As Byte)
        If unitCommand = 0 Then
            Select Case data
                Case &H51, &H41
                    answer.Enqueue(&H3D)
                Case &H69
                    answer.Enqueue(&H3D)
                    For Each identByte As Byte In {CByte(DEVICE_CODE And &HFF), CByte(DEVICE_CODE >> 8), 1, 2, 0, 1, 3, 1, 0}
                        answer.Enqueue(identByte)
                    Next
                Case &H64
                    answer.Enqueue(&H3D)
                    answer.Enqueue(UnitEeprom(unitAddress Mod UnitEeprom.Length))
                    unitAddress += 1
                Case &H6D
                    answer.Enqueue(&H3D)
                    answer.Enqueue(UnitLiveData(unitAddress Mod UnitLiveData.Length))
                    unitAddress += 1
                Case &H61, &H44, &H4D, &H43
                    answer.Enqueue(&H3D)
                    unitCommand = data
            End Select
            Exit Sub
        End If
        payload.Add(data)
        Select Case unitCommand
            Case &H61
                If payload.Count < 2 Then Exit Sub
                unitAddress = payload(0) + payload(1) * 256
            Case &H44
                UnitEeprom(unitAddress Mod UnitEeprom.Length) = data
                unitAddress += 1
            Case &H4D
                UnitLiveData(unitAddress Mod UnitLiveData.Length) = data
                unitAddress += 1
            Case &H43
                If data = AvrCommand.IgnTestCmd Then
                    UnitIgnitionTests += 1
                    Console.WriteLine("unit: ignition test fired")
                End If
        End Select
        unitCommand = 0
        payload.Clear()
    End Sub

End Module
