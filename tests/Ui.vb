''' <summary>
''' Drives the program as a user would: a fresh Form1 default instance, the message loop, and the
''' modal dialogs, which Mono shows as managed forms in Application.OpenForms.
''' </summary>
Module Ui

    ''' <summary>
    ''' Mono's NumericUpDown keeps an old Value when a second Text change follows a parsed one, so a
    ''' test that loads values starts from a new Form1, with the cable and the unit attached.
    ''' </summary>
    Function FreshForm1() As Form1
        DalveLin.My.MyProject.Forms.Form1 = Nothing
        CablePlugged = True
        UnitAttached = True
        Dim form As Form1 = DalveLin.My.MyProject.Forms.Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Sub PumpUntil(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(20)
        While Not condition() AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(condition())
    End Sub

    Function Field(ByVal fields As Collection, ByVal index As Integer) As NumericUpDown
        Return CType(fields(index), NumericUpDown)
    End Function

    ''' <summary>
    ''' An old settings file, one "TT:" line per setting, each value followed by a space.
    ''' </summary>
    Function OldFile(ByVal leaveOut As String) As String
        Dim values As New Dictionary(Of String, String) From {
            {"00", "1"}, {"01", DEVICE_NAME}, {"05", "12.5"}, {"06", "9000"}, {"07", "40"}, {"08", "2"}, {"09", "2"},
            {"16", "10 8"}, {"17", "1"}, {"18", "120"}, {"19", "870"}, {"20", "80"}, {"21", "3"}, {"22", "1"},
            {"23", "0"}, {"24", "1"}, {"25", "-1.5"}, {"26", "3000 4000 20 30"}, {"27", "5000 6000 40 50"},
            {"28", "1"}, {"29", "1"}, {"2a", "1"}, {"2b", "0"}, {"2c", "3"}, {"2d", "600"}, {"2e", "5"}, {"2f", "1"}, {"30", "4200"}}
        For Each tag As String In {"0a", "0b", "0c", "0d", "0e", "0f"}
            values(tag) = String.Join(" ", Enumerable.Range(1, 12).Select(Function(i) (10 + i / 2).ToString("0.0", Globalization.CultureInfo.InvariantCulture)))
        Next
        For Each tag As String In {"10", "11", "12", "13", "14", "15"}
            values(tag) = String.Join(" ", Enumerable.Range(1, 12).Select(Function(i) i * 900))
        Next
        For Each tag As String In {"1a", "1b", "1c"}
            values(tag) = String.Join(" ", Enumerable.Range(1, 8).Select(Function(i) i * 1100))
        Next
        For Each tag As String In {"1d", "1e", "1f"}
            values(tag) = String.Join(" ", Enumerable.Range(1, 8).Select(Function(i) i * 11))
        Next
        Dim text As String = ""
        For Each tag As String In values.Keys.OrderBy(Function(k) k)
            If tag <> leaveOut Then text &= tag & ":" & values(tag) & " " & vbCrLf
        Next
        Return text
    End Function

    Function Connected() As Form1
        Dim form As Form1 = FreshForm1()
        PumpUntil(Function() form.LabelAvrConnect.Text = DEVICE_NAME)
        Return form
    End Function

    ''' <summary>
    ''' Runs act and answers each dialog it opens: a message box with its button named reply, a file
    ''' dialog with fileName, any other dialog with OK. Returns the messages shown, one a line.
    ''' </summary>
    Function Answering(ByVal act As Action, Optional ByVal fileName As String = Nothing, Optional ByVal reply As String = "OK") As String
        Dim messages As String = ""
        Dim answered As New List(Of Form)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If dialog.GetType().Namespace <> "System.Windows.Forms" OrElse answered.Contains(dialog) Then Continue For
                    answered.Add(dialog)
                    Dim text = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    If text IsNot Nothing Then messages &= text.GetValue(dialog) & vbLf
                    For Each name As ComboBox In dialog.Controls.OfType(Of ComboBox)()
                        If name.DropDownStyle = ComboBoxStyle.DropDown Then name.Text = fileName
                    Next
                    dialog.Controls.OfType(Of Button)().First(
                        Function(b) {reply, "Save", "Open"}.Contains(b.Text) OrElse (text Is Nothing AndAlso b.Text = "OK")).PerformClick()
                Next
            End Sub
        timer.Start()
        Try
            act()
        Finally
            timer.Dispose()
        End Try
        Return messages
    End Function

End Module
