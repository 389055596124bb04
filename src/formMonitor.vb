''' <summary>
''' Live monitor window. While it is open, Form1 is disabled and its own polling timer is stopped.
''' </summary>
Public Class FormMonitor
    'variabili formMonitor
    Public ExitButton As Byte

    ''' <summary>
    ''' Reads all values in one pass over the serial link. Any comErr restarts the whole pass, and
    ''' the tenth failure, or Exit, closes the window.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim num As Decimal
        Dim statusComm As Byte = 0

        Dim ReadStr As String
        Dim Valore As String

        ' Both timers stay off during the exchange so that no new tick, here or in Form1, sends
        ' requests in the middle of this sequence.
        Timer1.Enabled = False
        Form1.Timer1.Enabled = False

Restart:
        '--------------------------------------------------------------------------------------------------- 
        'ENGINE RPM
        Call AVR_SetAddress(0)      'settaggio indirizzo R/W
        If comErr = 1 Then GoTo Endcom
        ' Only one AVR_SetAddress comes before these reads, so each value takes the next byte.
        ' Reordering or removing a read shifts every later value.
        ReadStr = Avr_ReadData()   'lettura dato dalla MCU
        If comErr = 1 Then GoTo Endcom

        ReadStr = ReadStr & Avr_ReadData()
        If comErr = 1 Then GoTo Endcom
        'trasforma da binario a decimale (HEX16)
        LabelRpm.Text = Convert16StrToDec(ReadStr)

        '--------------------------------------------------------------------------------------------------- 
        'ENGINE IGNITION ANGLE
        ReadStr = Avr_ReadData()
        If comErr = 1 Then GoTo Endcom

        ReadStr = ReadStr & Avr_ReadData()
        If comErr = 1 Then GoTo Endcom
        'trasforma da binario a decimale (HEX16)
        num = Convert16StrToDec(ReadStr) / 10
        ' The angle comes in tenths of a degree; 253 shows as 25.3.
        LabelIgnAngle.Text = Format(num, "0.0")

        '--------------------------------------------------------------------------------------------------- 
        'TPS Value in Percentage
        ReadStr = Avr_ReadData()
        If comErr = 1 Then GoTo Endcom
        ' The first byte is still read to keep the sequence aligned, but only the second is shown.
        ReadStr = Avr_ReadData()
        If comErr = 1 Then GoTo Endcom
        Valore = ConvertStrToDec(ReadStr)
        'Display circuito attivo
        LabelTps.Text = Valore & "%"

        '--------------------------------------------------------------------------------------------------- 
        'IGNTION MAP NUMBER
        ReadStr = Avr_ReadData()
        If comErr = 1 Then GoTo Endcom
        Valore = ConvertStrToDec(ReadStr)
        'Display circuito attivo
        LabelIgnMap.Text = "#" & Valore

        '--------------------------------------------------------------------------------------------------- 
        'POWER JET 1
        ReadStr = Avr_ReadData()
        If comErr = 1 Then GoTo Endcom
        Valore = ConvertStrToDec(ReadStr)
        ReadStr = Avr_ReadData()
        If comErr = 1 Then GoTo Endcom
        ' Three bytes are read here and only the last sets the label.
        ReadStr = Avr_ReadData()
        If comErr = 1 Then GoTo Endcom
        Valore = ConvertStrToDec(ReadStr)
        'Display circuito attivo
        If Valore = 0 Then LabelPowerJet1.Text = "OFF"
        ' Values other than 0 or 1 leave the previous text in place.
        If Valore = 1 Then LabelPowerJet1.Text = "ON"

        '--------------------------------------------------------------------------------------------------- 
        'SOLENOID DUTYCYCLE
        If (Form1.DutySolenoidEnable.Checked = True) Then
            'duty cycle %
            Call AVR_SetAddress(11)
            ' The solenoid duty is read from address 11; Power Jet 2 continues the running
            ' sequence instead.
            If comErr = 1 Then GoTo Endcom
            ReadStr = Avr_ReadData()
            If comErr = 1 Then GoTo Endcom
            Valore = ConvertStrToDec(ReadStr)
            'Display circuito attivo
            LabelDutyJet2.Text = Valore & "%"
        Else
            'power jet 2
            ReadStr = Avr_ReadData()
            If comErr = 1 Then GoTo Endcom
            Valore = ConvertStrToDec(ReadStr)
            'Display circuito attivo
            If Valore = 0 Then LabelDutyJet2.Text = "OFF"
            If Valore = 1 Then LabelDutyJet2.Text = "ON"
        End If

        '--------------------------------------------------------------------------------------------------- 
        'SHIFT LIGHT
        Call AVR_SetAddress(12)
        ReadStr = Avr_ReadData()
        If comErr = 1 Then GoTo Endcom
        Valore = ConvertStrToDec(ReadStr)
        'Display circuito attivo
        If Valore = 0 Then LabelShiftLight.Text = "OFF"
        If Valore = 1 Then LabelShiftLight.Text = "ON"

        '--------------------------------------------------------------------------------------------------- 
        'REV_LIMIT
        Call AVR_SetAddress(13)
        ReadStr = Avr_ReadData()
        If comErr = 1 Then GoTo Endcom
        Valore = ConvertStrToDec(ReadStr)
        'Display circuito attivo
        If Valore = 0 Then LabelRevLimit.Text = ""
        If Valore = 1 Then LabelRevLimit.Text = "REV LIMIT"

        '--------------------------------------------------------------------------------------------------- 
        'LAUNCH ON/OFF
        Call AVR_SetAddress(26)
        ReadStr = Avr_ReadData()
        If comErr = 1 Then GoTo Endcom
        Valore = ConvertStrToDec(ReadStr)
        'Display circuito attivo
        If Valore = 0 Then LabelLaunch2.Text = "OFF"
        If Valore = 1 Then LabelLaunch2.Text = "ON"

        '----------------------------------------------------------------------------------
        'controlli chiusura prog.
        If ExitButton = 1 Then GoTo Endcom
        Timer1.Enabled = True

        Exit Sub
Endcom:
        ' statusComm is local, so each tick gets up to 10 attempts. Exit closes at once.
        statusComm = statusComm + 1
        If statusComm < 10 And ExitButton = 0 Then GoTo Restart

        Timer1.Enabled = False
        Form1.Enabled = True
        Form1.Timer1.Enabled = True
        Me.Close()
    End Sub

    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        'Disable controllo tempo
        ExitButton = 1

        ' If the timer is already stopped, closing is left to Timer1_Tick, which checks
        ' ExitButton.
        If Timer1.Enabled = False Then Exit Sub
        ' This clears received bytes left in the buffer so that Form1's next exchange does not
        ' read them.
        Call FT_Purge(ftHandle, FT_PURGE_RX)
        Timer1.Enabled = False
        Form1.Enabled = True
        Form1.Timer1.Enabled = True
        Me.Close()

    End Sub

    Private Sub FormMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ExitButton = 0
        Form1.Enabled = False

        'duty selenoid enable
        If Form1.DutySolenoidEnable.Checked = True Then
            ' The label moves with its text so it stays next to the value box.
            LabelSolenoid.Location = New Point(30, 188)
            LabelSolenoid.Text = "Duty Solenoid:"
        Else
            LabelSolenoid.Location = New Point(47, 188)
            LabelSolenoid.Text = "Power Jet 2:"
        End If

        'tps enable
        If Form1.TpsEnable.Checked = True Then
            LabelTps.Visible = True
            LabelTpsName.Visible = True
        Else
            LabelTps.Visible = False
            LabelTpsName.Visible = False
        End If

    End Sub

End Class
