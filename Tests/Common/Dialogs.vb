''' <summary>
''' Runs a piece of the program that shows message boxes, answering each with the given button, and
''' returns their texts in order. A message box is a modal form; a timer on the test's thread ticks
''' inside its loop and closes it.
''' </summary>
Module Dialogs
    Function Answering(ByVal reply As DialogResult, ByVal act As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   If text IsNot Nothing AndAlso f.Visible Then
                                       seen.Add(CStr(text.GetValue(f)))
                                       f.DialogResult = reply
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
            ' A licence refusal calls Application.Exit; its quit message is spent here, not by the
            ' next message box.
            Application.DoEvents()
        End Try
        Return seen
    End Function

    ''' <summary>Calls a handler or other private method of a form as its event would.</summary>
    Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Clicks a button as a user can, only while it is enabled, answering its message boxes with
    ''' reply; its handler is the button's name with _Click, as the designers name them.
    ''' </summary>
    Function Clicca(ByVal b As Button, Optional ByVal reply As DialogResult = DialogResult.OK) As List(Of String)
        Assert.True(b.Enabled, b.Text & " is disabled")
        Return Answering(reply, Sub() CallPrivate(b.FindForm(), b.Name & "_Click", b, EventArgs.Empty))
    End Function

    ''' <summary>A control's own Visible (Mono's field): a form never shown hides every control.</summary>
    Function Visibile(ByVal c As Control) As Boolean
        Return CBool(GetType(Control).GetField("is_visible", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(c))
    End Function

    ''' <summary>A new empty working folder, as a data folder the program starts from.</summary>
    Function NewDataFolder() As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "data" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
        Return dir
    End Function
End Module
