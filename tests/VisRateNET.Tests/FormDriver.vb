''' <summary>
''' Drives the program's forms in tests as a rater would.
''' </summary>
Public Module FormDriver

    ''' <summary>
    ''' Pumps the form messages until the condition holds, for at most 20 seconds.
    ''' </summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As DateTime = DateTime.Now.AddSeconds(20)
        While Not condition() AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(condition())
    End Sub

    ''' <summary>
    ''' The program opens its dialogs modally; a timer answers the first shown form that matches,
    ''' as the rater would, from inside the dialog's message loop.
    ''' </summary>
    Public Sub Answer(ByVal matches As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim tm As New Timer()
        tm.Interval = 50
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                    If f.Visible AndAlso matches(f) Then
                                        tm.Dispose()
                                        act(f)
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>
    ''' A key pressed on the form (KeyPreview brings it to the form's KeyDown).
    ''' </summary>
    Public Sub Press(ByVal form As Form, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, New Object() {New KeyEventArgs(key)})
    End Sub

End Module
