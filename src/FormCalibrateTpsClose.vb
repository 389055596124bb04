Public Class FormCalibrateTpsClose

    ''' <summary>
    ''' Main form's timer and input stay off while this dialog polls; the Closing handler turns them
    ''' back on.
    ''' </summary>
    Private Sub FormCalibrateTpsClose_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Form1.Timer1.Enabled = False
        Form1.Enabled = False
        Timer1.Enabled = True
    End Sub


    Private Sub FormCalibrateTpsClose_Closing(sender As System.Object, e As System.EventArgs) Handles Me.Closing
        Form1.Timer1.Enabled = True
        Form1.Enabled = True
        Timer1.Enabled = False
    End Sub



    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Dim data As String
        Dim data1 As String
        Dim data2 As String

        ' Stopped during the read so serial exchanges cannot overlap; it restarts only after a
        ' full read, and any error closes the dialog.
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
        ' First byte's string comes first in the joined value.
        data = data1 + data2   ' tps
        data1 = Convert16StrToDec(data)
        LabelTps.Text = data1

        Timer1.Enabled = True
        Exit Sub
ErrCom:
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub ButtonOk_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOk.Click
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
