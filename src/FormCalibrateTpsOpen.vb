''' <summary>
''' Shows the live throttle position while this dialog is open and, on OK, saves it as the
''' open-throttle calibration. Load disables the main form and its timer and starts this form's
''' timer, and Closing reverses both. Each tick joins two reads into the displayed value. OK checks
''' the value against the closed-throttle setting, writes it to EEPROM in two bytes and applies the
''' settings.
''' </summary>
Public Class FormCalibrateTpsOpen

    Private Sub FormCalibrateTpsOpen_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Form1.Timer1.Enabled = False
        Form1.Enabled = False
        Timer1.Enabled = True
    End Sub


    Private Sub FormCalibrateTpsOpen_Closing(sender As System.Object, e As System.EventArgs) Handles Me.Closing
        Form1.Timer1.Enabled = True
        Form1.Enabled = True
        Timer1.Enabled = False
    End Sub



    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Dim data As String
        Dim data1 As String
        Dim data2 As String

        ' The timer is stopped during the serial exchange so ticks cannot overlap, and it is
        ' restarted only after a fully successful read.
        Timer1.Enabled = False
        AVR_SetAddress(0)
        If comErr = &H1 Then
            GoTo ErrCom
        End If

        data1 = Avr_ReadData()
        If comErr = &H1 Then
            GoTo ErrCom
        End If

        AVR_SetAddress(14 + 1)
        If comErr = &H1 Then
            GoTo ErrCom
        End If

        data1 = Avr_ReadData()
        If comErr = &H1 Then
            GoTo ErrCom
        End If

        data2 = Avr_ReadData()
        If comErr = &H1 Then
            GoTo ErrCom
        End If
        ' The strings are joined as text with data1 first, and Convert16StrToDec turns the result
        ' into the number shown.
        data = data1 + data2   ' tps
        data1 = Convert16StrToDec(data)
        LabelTps.Text = data1

        Timer1.Enabled = True
        Exit Sub
' Any communication error closes the form, and the Closing handler then gives control back to
' Form1.
ErrCom:
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Protected Overridable Sub ButtonOk_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOk.Click
        ' The reading must exceed the closed value by more than 100. For example, a closed value
        ' of 120 needs a reading above 220, so 220 itself is rejected.
        If CDbl(Form1.TpsClose.Value + 100) > CDbl(LabelTps.Text) Then
            MsgBox("Check Calibration!", MsgBoxStyle.OkOnly, "Error!")
            GoTo ErrCom
        End If

        Form1.TpsOpen.Value = LabelTps.Text

        AVR_SetAddress(TPS_MAX_ADDR)
        If comErr = &H1 Then
            GoTo ErrCom
        End If
        ' The low byte is written first. For example, 700 (&H2BC) is written as &HBC and then
        ' &H02.
        AVR_WriteEeprom(Convert.ToInt64(Form1.TpsOpen.Value) And &HFF)
        If comErr = &H1 Then
            GoTo ErrCom
        End If
        AVR_WriteEeprom((Convert.ToInt64(Form1.TpsOpen.Value) And &HFF00) >> 8)
        If comErr = &H1 Then
            GoTo ErrCom
        End If

        AVR_ApplyNewSettings()
        If comErr = &H1 Then
            GoTo ErrCom
        End If

        Timer1.Enabled = True
ErrCom:
        Me.Close()
    End Sub


End Class
