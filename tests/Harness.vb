<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The receiver stand-in (UsrSim) on a pseudo-terminal of its own, joined by socat, or a
''' pseudo-terminal where nothing answers.
''' </summary>
Public Class Receiver
    Implements IDisposable

    Public ReadOnly Port As String = Path.Combine(Path.GetTempPath(), "usr-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly socat As Process

    Public Sub New(ParamArray records() As String)
        Me.New(True, records)
    End Sub

    Public Sub New(answers As Boolean, ParamArray records() As String)
        Dim program As String = "sleep 60"
        If answers Then
            File.WriteAllLines(Port & ".txt", records)
            program = "mono " & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UsrSim.exe") & " " & Port & ".txt"
        End If
        socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Port & " ""EXEC:" & program & """") With {.UseShellExecute = False})
        For i = 1 To 100
            If File.Exists(Port) Then Exit For
            Thread.Sleep(50)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not socat.HasExited Then socat.Kill()
    End Sub
End Class

''' <summary>
''' Runs a test on a UI thread of its own, with the program's main window shown.
''' </summary>
Public Module Ui
    Public Sub Run(test As Action(Of mainUSR))
        Dim failure As Exception = Nothing
        Dim thread As New Thread(
            Sub()
                Try
                    Using window As New mainUSR()
                        window.Show()
                        Application.DoEvents()
                        test(window)
                    End Using
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        Assert.True(thread.Join(120000), "the test did not finish")
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Clicks a control the way a user does, through its Click event.
    ''' </summary>
    Public Sub ClickOn(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs the action while a timer takes each window it opens with the next step, and closes
    ''' any window beyond them. Checks that every step was used; returns the windows' titles.
    ''' </summary>
    Public Function Answering(action As Action, ParamArray steps() As Action(Of Form)) As List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(steps)
        Dim seen As New List(Of String)
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}

        AddHandler timer.Tick,
            Sub()
                For Each window As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If window.Modal AndAlso window.Visible Then
                        seen.Add(window.Text)
                        If pending.Count > 0 Then pending.Dequeue()(window) Else window.Close()
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Assert.Empty(pending)
        Return seen
    End Function

    Private Function Find(Of T As Control)(parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) If(TypeOf c Is T, {CType(c, T)}, {}).Concat(Find(Of T)(c)))
    End Function

    Public Function Press(text As String) As Action(Of Form)
        Return Sub(window) Find(Of Button)(window).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Function

    ''' <summary>
    ''' Sets the dialog's number and presses OK.
    ''' </summary>
    Public Function Enter(value As Decimal) As Action(Of Form)
        Return Sub(window)
                   Find(Of NumericUpDown)(window).First().Value = value
                   Press("OK")(window)
               End Sub
    End Function

    ''' <summary>
    ''' Types a file name into a file dialog and presses Open or Save.
    ''' </summary>
    Public Function ChooseFile(name As String) As Action(Of Form)
        Return Sub(window)
                   Find(Of ComboBox)(window).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = name
                   Find(Of Button)(window).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' A new file name in the temporary folder.
    ''' </summary>
    Public Function NewFile() As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
    End Function

    ''' <summary>
    ''' Connects the main window to the receiver through the Connect dialog.
    ''' </summary>
    Public Sub Connect(window As mainUSR, rx As Receiver)
        Answering(Sub() window.ConSyncButton.PerformClick(),
                  Sub(dialog)
                      CType(dialog, connectForm).ddPort.Text = rx.Port
                      Press("OK")(dialog)
                  End Sub)
    End Sub
End Module
