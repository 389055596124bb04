''' <summary>
''' Builds rows of numeric input controls at runtime inside a GroupBox and keeps them in three
''' 1-based Collections, which the chart code reads by index. Each Draw method places NrOfControls
''' controls left to right at a 57-pixel pitch (width 55 plus spacer 2) and puts a unit label after
''' the last one. When Form1.LoadInit is True, every value change runs both chart redraws. The Draw
''' methods only append, so calling one twice on the same instance adds a second row to the same
''' collection, while indices 1 to n still refer to the first row.
''' </summary>
Public Class ClassDrawMap

    ''' <summary>
    ''' The column pitch is componentWidth plus componentSpacer. DrawPointLabel uses the same pitch,
    ''' so its number labels line up over the input columns.
    ''' </summary>
    Const componentWidth As Integer = 55
    Const componentHeight As Integer = 20
    Const componentSpacer As Integer = 2

    ''' <summary>
    ''' These are Visual Basic Collections, indexed from 1, each holding NumericUpDown controls in
    ''' creation order.
    ''' </summary>
    Public Rpm As New Collection
    Public Angle As New Collection
    Public Pv As New Collection


    Public Sub DrawPointLabel(ByVal forma As GroupBox, ByVal left As Integer, ByVal top As Integer, ByVal NrOfControls As Integer)
        Dim cont As Integer

        For cont = 0 To NrOfControls - 1
            Dim txt As New Label
            txt.Font = New Font(0, 8)
            txt.Font = New Font(txt.Font, FontStyle.Regular)
            txt.Width = componentWidth
            txt.Height = 13
            txt.Left = left + (cont * (componentWidth + componentSpacer))
            txt.Top = top
            txt.TextAlign = ContentAlignment.MiddleCenter
            ' Labels are numbered 1 to NrOfControls, matching the Collection indices used to read
            ' the controls.
            txt.Text = CStr(cont + 1)
            forma.Controls.Add(txt)
        Next


    End Sub

    Public Sub DrawIgnAngle(ByVal forma As GroupBox, ByVal left As Integer, ByVal top As Integer, ByVal NrOfControls As Integer)
        Dim cont As Integer
        Dim txt As Label
        Dim formControl As NumericUpDown


        For cont = 0 To NrOfControls - 1
            formControl = New NumericUpDown
            formControl.TextAlign = HorizontalAlignment.Center
            formControl.Font = New Font("0", 8, FontStyle.Regular)
            formControl.Increment = 0.1
            ' Range and step are set before Value, so the default of 15 always lies within range.
            ' One decimal place with a 0.1 step allows angles such as 12.5.
            formControl.Maximum = 85
            formControl.Minimum = 0
            formControl.DecimalPlaces = 1
            formControl.Width = componentWidth
            formControl.Left = left + (cont * (componentWidth + componentSpacer))
            formControl.Top = top
            formControl.BorderStyle = BorderStyle.None
            formControl.Value = 15
            Angle.Add(formControl)
            forma.Controls.Add(formControl)
            ' The handler is attached after Value is set, so assigning the default value does not
            ' trigger a redraw.
            AddHandler formControl.ValueChanged, AddressOf angleChange
        Next

        txt = New Label
        txt.Top = top
        ' The unit label takes the column after the last control. With left 10 and 8 controls, it
        ' sits at 10 + 8 * 57 = 466.
        txt.Left = left + (NrOfControls * (componentWidth + componentSpacer))
        txt.Font = New Font("0", 8, FontStyle.Regular)
        txt.Width = 30
        txt.Height = 13
        txt.Text = "deg"
        forma.Controls.Add(txt)

    End Sub

    Public Sub DrawIgnRpm(ByVal forma As GroupBox, ByVal left As Integer, ByVal top As Integer, ByVal NrOfControls As Integer)
        Dim cont As Integer
        Dim txt As Label
        Dim formControl As NumericUpDown

        For cont = 0 To NrOfControls - 1
            formControl = New NumericUpDown
            formControl.TextAlign = HorizontalAlignment.Center
            formControl.Font = New Font("0", 8, FontStyle.Regular)
            formControl.Increment = 100
            ' Maximum must be raised before Value is assigned. NumericUpDown defaults to a maximum
            ' of 100, so assigning 1000 first would throw.
            formControl.Maximum = 25000
            formControl.Minimum = 100
            formControl.Width = componentWidth
            formControl.Left = left + (cont * (componentWidth + componentSpacer))
            formControl.Top = top
            formControl.BorderStyle = BorderStyle.None
            ' Defaults rise by 1000 per column, so 8 controls get 1000 to 8000. A 26th control
            ' (cont 25) would get 26000, which is above the 25000 maximum and would throw.
            formControl.Value = 1000 + (cont * 1000)
            Rpm.Add(formControl)
            forma.Controls.Add(formControl)
            AddHandler formControl.ValueChanged, AddressOf RpmChange
        Next

        txt = New Label
        txt.Top = top
        txt.Left = left + (NrOfControls * (componentWidth + componentSpacer))
        txt.Font = New Font("0", 8, FontStyle.Regular)
        txt.Width = 35
        txt.Height = 13
        txt.Text = "RPM"
        forma.Controls.Add(txt)

    End Sub

    Public Sub DrawPvAngle(ByVal forma As GroupBox, ByVal left As Integer, ByVal top As Integer, ByVal NrOfControls As Integer)
        Dim cont As Integer
        Dim txt As Label
        Dim formControl As NumericUpDown


        For cont = 0 To NrOfControls - 1
            formControl = New NumericUpDown
            formControl.TextAlign = HorizontalAlignment.Center
            formControl.Font = New Font("0", 8, FontStyle.Regular)
            formControl.Increment = 1
            formControl.Maximum = 100
            formControl.Minimum = 0
            formControl.DecimalPlaces = 0
            formControl.Width = componentWidth
            ' Only this row sets Height explicitly; the other rows keep the control's default
            ' height.
            formControl.Height = componentHeight
            formControl.Left = left + (cont * (componentWidth + componentSpacer))
            formControl.Top = top
            formControl.BorderStyle = BorderStyle.None
            formControl.Value = 0
            Pv.Add(formControl)
            forma.Controls.Add(formControl)
            ' Percent controls share the angleChange handler, which behaves the same as RpmChange.
            AddHandler formControl.ValueChanged, AddressOf angleChange
        Next

        txt = New Label
        txt.Top = top
        txt.Left = left + (NrOfControls * (componentWidth + componentSpacer))
        txt.Font = New Font("0", 8, FontStyle.Regular)
        txt.Width = 30
        txt.Height = 13
        txt.Text = "%"
        forma.Controls.Add(txt)

    End Sub

    Private Sub RpmChange(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The sender is ignored, so any change redraws both charts. While LoadInit is False,
        ' changes are not drawn.
        If Form1.LoadInit Then
            DrawIgnChart1()
            DrawSolChart()
        End If
    End Sub

    Private Sub angleChange(ByVal sender As Object, ByVal e As System.EventArgs)
        If Form1.LoadInit Then
            DrawIgnChart1()
            DrawSolChart()
        End If
    End Sub

End Class
