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

    Function Connected() As Form1
        Dim form As Form1 = FreshForm1()
        PumpUntil(Function() form.TextBoxAVRconnect.Text = DEVICE_NAME)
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
