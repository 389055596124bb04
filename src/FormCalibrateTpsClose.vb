''' <summary>
''' Calibrates the closed throttle position with FormCalibrateTpsOpen's window, polling and buttons.
''' Only the check and the stored field and address differ.
''' </summary>
Public Class FormCalibrateTpsClose
    Inherits FormCalibrateTpsOpen

    Public Sub New()
        Label1.Text = "Hold throttle at closed position !"
        Name = "FormCalibrateTpsClose"
        Text = "Calibrate TPS Closed Position"
    End Sub

    Protected Overrides Sub ButtonOk_Click(sender As System.Object, e As System.EventArgs)
        ' Closed must be at least 100 below open: open 946 needs closed 846 or less, else nothing
        ' is written.
        If CDbl(LabelTps.Text) + 100 > CDbl(Form1.TpsOpen.Value) Then
            MsgBox("Check Calibration!", MsgBoxStyle.OkOnly, "Error!")
            GoTo ErrCom
        End If

        Form1.TpsClose.Value = LabelTps.Text

        AVR_SetAddress(TPS_MIN_ADDR)
        If comErr = &H1 Then
            GoTo ErrCom
        End If
        ' Low byte first, then high.
        AVR_WriteEeprom(Convert.ToInt64(Form1.TpsClose.Value) And &HFF)
        If comErr = &H1 Then
            GoTo ErrCom
        End If
        AVR_WriteEeprom((Convert.ToInt64(Form1.TpsClose.Value) And &HFF00) >> 8)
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
