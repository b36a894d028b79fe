Imports System.Reflection

''' <summary>
''' Drives the program's windows from the tests' own thread: the program's default instances,
''' its modal dialogs and its message boxes all run on it while it pumps messages.
''' </summary>
Public Module Ui
    Public ReadOnly Property Main As CALRILIO
        Get
            Return WindowsApplication1.My.Forms.CALRILIO
        End Get
    End Property

    ''' <summary>
    ''' The main window shown and connected to the stand-in on /dev/ttyUSB0, as the start leaves it.
    ''' </summary>
    Public Function Connected() As CALRILIO
        If Not Main.Visible Then Main.Show()
        If Not Main.connected Then ConnectTo("/dev/ttyUSB0")
        WaitUntil(Function() Main.connected AndAlso Main.Timer1.Enabled)
        Return Main
    End Function

    ''' <summary>
    ''' Setup > Connect...: disconnects if connected, then connects to port through the dialog.
    ''' </summary>
    Public Sub ConnectTo(ByVal port As String)
        Later(Sub()
                  Dim dialog = WindowsApplication1.My.Forms.Connect
                  If dialog.CloseBtn.Enabled Then dialog.CloseBtn.PerformClick()
                  dialog.portComboBox.SelectedItem = port
                  dialog.connectBtn.PerformClick()
              End Sub)
        Main.ConnectToolStripMenuItem1.PerformClick()
    End Sub

    ''' <summary>
    ''' Closes main as a user's click arrives while connected: during a poll's pause, which is while
    ''' Timer1 is stopped (a tick stops it first).
    ''' </summary>
    Public Sub CloseDuringAPoll(ByVal main As CALRILIO)
        Dim click As New Timer With {.Interval = 10}
        AddHandler click.Tick, Sub()
                                   If main.Timer1.Enabled Then Exit Sub
                                   click.Dispose()
                                   main.Close()
                               End Sub
        click.Start()
    End Sub

    ''' <summary>
    ''' Runs action once this thread pumps messages again, e.g. inside a modal dialog.
    ''' </summary>
    Public Sub Later(ByVal action As Action)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               t.Dispose()
                               action()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Runs start and answers every message box that comes up meanwhile; returns what they said.
    ''' </summary>
    Public Function MessagesOf(ByVal start As Action) As String
        Dim said As String = ""
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If box.GetType().Name <> "MessageBoxForm" Then Continue For
                    said &= CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                    box.Close()
                Next
            End Sub
        poll.Start()
        Try
            start()
        Finally
            poll.Dispose()
        End Try
        Return said
    End Function

    Public Sub WaitUntil(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 15)
        Dim watch = Diagnostics.Stopwatch.StartNew()
        Do Until condition()
            If watch.Elapsed.TotalSeconds > seconds Then Assert.Fail("timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Asks the controller over the program's own port, at the program's axis unless another
    ''' address is given, with polling held off; returns the reply without its CR.
    ''' </summary>
    Public Function Holds(ByVal query As String, Optional ByVal address As String = Nothing) As String
        Dim polling As Boolean = Main.Timer1.Enabled
        Main.Timer1.Stop()
        Main.SerialPort1.Write("@" & If(address, Main.axis) & query & vbCr)
        Dim reply As String = Main.ReceiveAscii().TrimEnd(ChrW(13))
        If polling Then Main.Timer1.Start()
        Return reply
    End Function

    ''' <summary>
    ''' Raises one of control's protected On... events, as a key or a change of focus would, or
    ''' hands it a message through its WndProc.
    ''' </summary>
    Public Sub Raise(ByVal control As Control, ByVal name As String, ByVal e As Object)
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>
    ''' Types text into the emptied box a character (WM_CHAR) at a time, so its MaxLength holds as
    ''' at the keyboard, then raises its KeyUp filter.
    ''' </summary>
    Public Sub Type(ByVal box As TextBox, ByVal text As String)
        box.Text = ""
        For Each key As Char In text
            Raise(box, "WndProc", Message.Create(box.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero))
        Next
        Raise(box, "OnKeyUp", New KeyEventArgs(Keys.None))
    End Sub
End Module
