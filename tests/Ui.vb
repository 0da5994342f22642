' The forms of one program share one message loop, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its users do (My.Application on a thread of its own) and runs a test's
''' body on that thread once the main window waits for input; then closes the window.
''' </summary>
Friend Module Ui
    Sub RunProgram(body As Action(Of FrmMain))
        Dim failure As Exception = Nothing
        Dim t As New Threading.Thread(
            Sub()
                Dim idle As EventHandler = Nothing
                idle = Sub(s, e)
                           RemoveHandler Application.Idle, idle
                           Dim frm = _2GDA.My.MyProject.Forms.FrmMain
                           Try
                               body(frm)
                           Catch ex As Exception
                               failure = ex
                           End Try
                           frm.Close()
                       End Sub
                AddHandler Application.Idle, idle
                Try
                    _2GDA.My.MyApplication.Main(New String() {})
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        If Not t.Join(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("The program did not close")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Runs open, which shows a modal window, and hands that window to check as soon as it shows;
    ''' then closes it, so that open returns.
    ''' </summary>
    Sub WhileModal(open As Action, check As Action(Of Form))
        Dim failure As Exception = Nothing
        Dim seen = False
        Dim before = Application.OpenForms.Cast(Of Form).ToList
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim dlg = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not before.Contains(f) AndAlso f.Visible)
                                 If dlg Is Nothing Then Return
                                 tmr.Stop()
                                 seen = True
                                 Try
                                     check(dlg)
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                                 dlg.Close()
                             End Sub
        tmr.Start()
        open()
        tmr.Dispose()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.True(seen, "no window opened")
    End Sub

    ''' <summary>The text of a message box that Mono's MessageBox shows.</summary>
    Function MessageText(dlg As Form) As String
        Return dlg.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dlg)
    End Function

    ''' <summary>Types text into a box as a user does: the focus moves into it and its text is replaced.</summary>
    Sub Type(box As Control, text As String)
        box.Focus()
        Application.DoEvents()
        box.Text = text
    End Sub

    ''' <summary>Moves the focus to a control, so the one that had it is left.</summary>
    Sub Leave(toBox As Control)
        toBox.Focus()
        Application.DoEvents()
    End Sub
End Module
