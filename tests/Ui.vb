''' <summary>
''' Drives the program's windows as a user does. A modal window blocks until it is closed, so the
''' answers to modal windows run from a timer inside their message loop.
''' </summary>
Module Ui

    ''' <summary>
    ''' Runs act; each modal window that it opens goes, in the order opened, to the next answer, which
    ''' must close it.
    ''' </summary>
    Sub Answering(ByVal act As Action, ByVal ParamArray answers As Action(Of Form)())
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim answered As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Using timer As New Timer With {.Interval = 20}
            AddHandler timer.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form).ToArray()
                                           If f.Modal AndAlso answered.Add(f) Then f.BeginInvoke(Sub() Answer(f, pending, failure)) : Exit For
                                       Next
                                   End Sub
            timer.Start()
            act()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.Empty(pending)
    End Sub

    ''' <summary>
    ''' An answer runs outside the timer's tick, so that the windows it opens are answered too. A
    ''' failed or missing answer closes the window and fails the test once act returns.
    ''' </summary>
    Private Sub Answer(ByVal f As Form, ByVal pending As Queue(Of Action(Of Form)), ByRef failure As Exception)
        Try
            pending.Dequeue()(f)
        Catch ex As Exception
            If failure Is Nothing Then failure = ex
            f.Close()
        End Try
    End Sub

    Function Press(ByVal text As String) As Action(Of Form)
        Return Sub(f) f.Controls.OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Function

    ''' <summary>Checks the text of a message box, which Mono's keeps in msgbox_text, and closes it.</summary>
    Function Says(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   Assert.Equal(text, CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                   Press("OK")(f)
               End Sub
    End Function

    ''' <summary>Types a path as the file name of a file dialog and presses its Open or Save button.</summary>
    Function Choosing(ByVal path As String, ByVal button As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   Press(button)(f)
               End Sub
    End Function

    ''' <summary>Opens a new Form1 as the default instance that the dialogs read, past its welcome dialog.</summary>
    Function Started() As Form1
        My.MyProject.Forms.Form1 = Nothing
        Answering(AddressOf My.MyProject.Forms.Form1.Show, Press("OK"))
        Return My.MyProject.Forms.Form1
    End Function

End Module
