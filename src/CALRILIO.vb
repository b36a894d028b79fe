''' <summary>
''' Drives a motor controller over a serial port from a Windows form. It finds the controller by
''' probing each COM port, reads its settings into text boxes and radio buttons, sends edited values
''' back, and polls the set and measured speed every 200 ms. Most commands are written as "@", the
''' axis string, a command and a carriage return, and ReceiveAscii collects each reply once the byte
''' count stops growing. Every wait goes through pause, which loops on Application.DoEvents, so
''' other handlers (Timer1_Tick among them) can run in the middle of any exchange; readBtn_Click and
''' errBtn_Click stop Timer1 for that reason. The verst field, set by TryConnection or by the
''' version menu items, picks both the control layout (newViewapp or oldViewapp) and the gain
''' queries and commands, while KeyUp handlers filter typing and Enter and most Set buttons call the
''' LostFocus routines that send values.
''' </summary>
Public Class CALRILIO
    Delegate Sub SetTextCallBack(ByVal [text] As String)
    Private Delegate Sub UpdateFormDelegate()

    'Stores characters we received and used UpdateForm to update the form
    Private comBuffer() As Byte
    Private UpdateFormDelegate1 As UpdateFormDelegate
    Private msg As String = ""
    ''' <summary>
    ''' Set by TryConnection, LostConnection and the Connect dialog. CALRILIO_Load and Timer1_Tick
    ''' read it.
    ''' </summary>
    Public connected As Boolean = False
    Public Temp1 As String
    Public Temp2 As String 'variable that will hold current text of fields
    Public Temp3 As String
    Public LastSent As String
    Public ErrorMessage As String
    ''' <summary>
    ''' Seconds that ReceiveAscii waits for the first byte of a reply before it gives up and returns
    ''' an empty string.
    ''' </summary>
    Public Const DefaultTimeout As Single = 0.5
    Private myPort As Array  'COM port array

    ''' <summary>
    ''' poles, dsp, lowLim, uppLim and the gain fields cache the last values read from or accepted
    ''' by the controller. The LostFocus handlers put a cached value back into its box when a new
    ''' entry is refused, and lowLim and uppLim are checked against each other.
    ''' </summary>
    Private poles As Integer
    Private dsp As Integer
    Private lowLim As Integer 'lowerlimit of the analog input
    Private uppLim As Integer 'upper limit of the analog input
    Private kp As Integer
    Private ki As Integer
    Private gain As Integer
    Private ovgain As Integer
    Private kdp As Integer
    Private ramp As Integer
    Private iv As Integer
    ''' <summary>
    ''' Set True after brakeBtn_Click sends a stop command, and False on load and on start.
    ''' </summary>
    Private StopRead As Boolean '
    Public Test As Boolean 'For testing diff functions
    Public Flag As Boolean 'lost connection flag that indicates what message to display
    Private Flag1 As Boolean 'This flag is used to prevent errors when enter button is pressed. 
    'pressing enter also moves the focus out of the field and executes the lost focus sub, which is then repeated
    Private Flag2 As Boolean 'Used to prevent timer1 starting if brake button is pressed by user
    ''' <summary>
    ''' Set to 0 or 1 from the controller's "V1" or "V2" reply in TryConnection, or by the version
    ''' menu items. readBtn_Click and the kdp and ramp KeyUp handlers branch on it, and any other
    ''' value makes readBtn_Click skip all the gain queries.
    ''' </summary>
    Public verst As Integer '0=old version, and 1=new
    ''' <summary>
    ''' Goes between "@" and the command letter in each command built from it; TryConnection sets it
    ''' to "#" after a successful connection.
    ''' </summary>
    Public axis As String

    'This is a api32 function that opens websites or runs programs when it is available outside visual studio
    Declare Function ShellExecute Lib "shell32.dll" _
  Alias "ShellExecuteA" (ByVal hwnd As Integer, _
   ByVal lpOperation As String, _
   ByVal lpFile As String, _
   ByVal lpParameters As String, _
   ByVal lpDirectory As String, _
   ByVal nShowCmd As Integer) _
  As Integer


    Protected Sub CALRILIO_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Test = True
        StopRead = False
        ' Lets CALRILIO_KeyDown see the Ctrl shortcuts while a text box has focus.
        Me.KeyPreview = True
        ' Timer1_Tick stops the timer while it works and starts it again at the end, so this
        ' interval is the gap between the end of one poll and the start of the next.
        Me.Timer1.Interval = 200 '
        Flag1 = False
        Flag2 = False
        ' Sets connected only when some port answered with a version string; otherwise the block
        ' below is skipped and polling is not started here.
        TryConnection() '
        If connected Then
            Try
                ' readBtn_Click stops Timer1 and starts it again only after every reply has
                ' parsed. A Convert.ToInt32 failure on an empty or unexpected reply lands in the
                ' Catch below with Timer1 stopped and the panels still disabled.
                readBtn_Click(Me, EventArgs.Empty)
                Timer1.Enabled = True '
            Catch ex As Exception
                MsgBox("A communication error has ocurred")
                Me.readBtn.Enabled = True 'to be able to read from the beginning
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reports whether received bytes are waiting, without reading them.
    ''' </summary>
    Function BufferHasData() As Boolean ' Function to check if buffer has data
        If SerialPort1.BytesToRead > 0 Then Return True
        Return False
    End Function '

    ''' <summary>
    ''' Returns the whole reply as one string. It returns "" and sets ErrorMessage when nothing
    ''' arrives within DefaultTimeout or the buffer is emptied while it waits.
    ''' </summary>
    Function ReceiveAscii() As String 'this functions reads reults from the serial port
        'Reads data received on the serial port as ASCII. Waits DefaultTimeout
        Dim start As Single = DateAndTime.Timer
        ' DateAndTime.Timer counts seconds since midnight, so the difference is in seconds;
        ' DoEvents keeps the form responsive during the wait.
        While SerialPort1.BytesToRead = 0   'Waits for data to arrive or timeout
            Application.DoEvents()
            If DateAndTime.Timer - start > DefaultTimeout Then GoTo Timeout
        End While

        'sending the command takes longer at 115000 baud and is returning each part
        'of data.  We need to ensure we get everything.
        Dim OldByte As Short = 0
        Dim NewByte As Short = SerialPort1.BytesToRead
        ' Samples the byte count every 0.1 s until two samples match. With counts 5, then 9, then
        ' 9, the loop ends after two pauses, so even a complete reply costs at least one 0.1 s
        ' pause.
        Do While OldByte <> NewByte
            OldByte = SerialPort1.BytesToRead
            pause(0.1)
            NewByte = SerialPort1.BytesToRead
        Loop

        ' A handler run during the pauses may have taken the reply; Mono's ReadExisting would then
        ' wait for ever.
        If SerialPort1.BytesToRead = 0 Then GoTo Timeout
        ' ReadExisting takes everything buffered, so an earlier reply that was never read comes
        ' back joined to the front of this one.
        Return SerialPort1.ReadExisting

' Reached on the first-byte timeout and when the buffer was emptied during settling. Callers get
' "" and cope through IsNumeric guards, Val returning 0, or a Convert.ToInt32 exception.
Timeout:
        'Error message if a data is not in the port
        ErrorMessage = "ERROR: There is no data in the serial port!"
        Return ""
    End Function

    ''' <summary>
    ''' Busy-waits x seconds while pumping messages, so clicks, key presses and Timer1 ticks can all
    ''' run inside any pause. Callers pass literals, which VB allows for a ByRef parameter by
    ''' passing a temporary.
    ''' </summary>
    Sub pause(ByRef x As Single)
        'Pauses execution for "time" seconds.
        Dim start As Single = DateAndTime.Timer
        Do While DateAndTime.Timer - start < x  'this command dont allow anything to run within these paranthesis for x seconds. application.doevents backs some windows function 
            Application.DoEvents()    'Allows other events to fire while waiting.
        Loop
    End Sub
    'this function reads errors and puts them in a string
    Private Sub errBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles errBtn.Click
        ' The "!" query returns the error word as decimal text. The tests below peel it apart from
        ' 256 down to 1, subtracting each bit once it is reported so the next test sees only lower
        ' bits. For example 72 gives the 64 line, leaves 8, gives the 8 line and ends at 0.
        Dim Errors As Integer
        Dim DisplayedErrors As String

        ' As in readBtn_Click, polling is held off so that it neither takes nor joins the reply; a
        ' click during a poll's pause finds that poll's reply waiting, which is dropped.
        Timer1.Stop()
        ' Drops leftover bytes so that ReceiveAscii sees only the reply to this query.
        SerialPort1.DiscardInBuffer()
        SerialPort1.Write("@" + axis + "!" + Chr(13)) 'pause 0.05, and read back a call to error can be done this way also @!
        pause(0.05)
        ' Trim removes the trailing carriage return. Val of an empty reply, as after a timeout, is
        ' 0, which shows the no-errors message.
        Errors = Val(ReceiveAscii.Trim(Chr(13)))
        DisplayedErrors = Nothing
        If Errors > 255 Then
            DisplayedErrors = DisplayedErrors & "256: Initial Value range is 0-1400" & Environment.NewLine
            Errors = Errors - 256
        End If
        If Errors > 127 Then
            DisplayedErrors = DisplayedErrors & "128: RPM min > RPM max and RPM min < 100" & Environment.NewLine
            Errors = Errors - 128
        End If
        If Errors > 63 Then
            DisplayedErrors = DisplayedErrors & "64: Bad Gain range. Range is 10-254" & Environment.NewLine
            Errors = Errors - 64
        End If
        If Errors > 31 Then
            DisplayedErrors = DisplayedErrors & "32: Bad Integrator range. Range is 0-10" & Environment.NewLine
            Errors = Errors - 32
        End If
        If Errors > 15 Then
            DisplayedErrors = DisplayedErrors & "16: Bad Proportional range. Range is 0-150" & Environment.NewLine
            Errors = Errors - 16
        End If
        If Errors > 7 Then
            DisplayedErrors = DisplayedErrors & "8: Poles have to be even numbers in 2-12 range" & Environment.NewLine
            Errors = Errors - 8
        End If
        If Errors > 3 Then
            DisplayedErrors = DisplayedErrors & "4: While motor is running, the last instructions can't be performed" & Environment.NewLine
            Errors = Errors - 4
        End If
        If Errors > 1 Then
            DisplayedErrors = DisplayedErrors & "2: Invalid # of characters for the last instruction" & Environment.NewLine
            Errors = Errors - 2
        End If
        If Errors > 0 Then
            DisplayedErrors = DisplayedErrors & "1: Invalid Command" & Environment.NewLine
            Errors = Errors - 1
        End If
        ' DisplayedErrors is still Nothing only when no bit matched; VB's = compares Nothing as an
        ' empty string.
        If DisplayedErrors = Nothing Then DisplayedErrors = "0: There are no errors!"
        MsgBox(DisplayedErrors)
        Me.errBtn.Focus() 'this prevents mouse over highlight of the button
        ' MsgBox blocks this handler, so polling resumes only after the message is dismissed.
        Timer1.Start()

    End Sub

    ''' <summary>
    ''' Sends the start command "S" and then refreshes both speed boxes at once instead of waiting
    ''' for the next tick.
    ''' </summary>
    Private Sub strtBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles strtBtn.Click
        Flag2 = False
        pause(0.001)
        SerialPort1.Write("@" + axis + "S" + Chr(13))
        pause(0.01)
        StopRead = False
        strtBtn.Enabled = False
        pause(0.01)
        strtBtn.Enabled = True

        'Get the status!
        Timer1.Stop()
        Timer1_Tick(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Sends "F" and then rereads every setting, so the form shows what the controller now holds.
    ''' </summary>
    Private Sub fRBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles fRBtn.Click
        SerialPort1.Write("@" + axis + "F" + Chr(13))
        pause(0.05)
        readBtn_Click(Connect.connectBtn, New System.EventArgs())
        Me.fRBtn.Focus()
        Me.fRBtn.Enabled = False
        pause(0.01)
        Me.fRBtn.Enabled = True
        Me.Panel7.Focus()
    End Sub

    ''' <summary>
    ''' Reads every setting shown on the form, one query at a time. Each "@"+axis+"V…" query is
    ''' followed by a 10 ms pause and ReceiveAscii, and the reply is stripped of its echoed letters
    ''' and the carriage return. Timer1 is stopped and the panels disabled for the duration, so
    ''' neither polling nor edits can interleave with these replies.
    ''' </summary>
    Sub readBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles readBtn.Click
        Dim limS, TempStatus As String
        Dim found As Boolean
        Dim marker As String

        Timer1.Stop()
        PanelsEnable(False)

        'Read speed + readout from speed and display in box
        SerialPort1.Write("@" + axis + "VM" + Chr(13))
        pause(0.01)
        TempStatus = ReceiveAscii()
        ' Trim removes the letter from both ends, and the trailing CR shields the end: "M1500"+CR
        ' becomes "1500"+CR, then "1500". IsNumeric keeps the old text when the reply was empty.
        limS = TempStatus.Trim("M"c)
        limS = limS.Trim(Chr(13))
        If IsNumeric(limS) Then speedTb.Text = limS

        'set speed and display in box
        SerialPort1.Write("@" + axis + "VS" + Chr(13))
        pause(0.01)
        TempStatus = ReceiveAscii()
        limS = TempStatus.Trim("S"c)
        limS = limS.Trim(Chr(13))

        If IsNumeric(limS) Then spTB.Text = limS

        'current # of poles
        SerialPort1.Write("@" + axis + "VP" + Chr(13))
        pause(0.01)
        TempStatus = ReceiveAscii()
        limS = TempStatus.Trim("P"c)
        limS = limS.Trim(Chr(13))
        polesTB.Text = limS
        ' Unlike the two speeds, this value and the ones below are parsed without a check. An
        ' empty or unexpected reply throws out of the handler, leaving Timer1 stopped and the
        ' panels disabled.
        poles = Convert.ToInt32(polesTB.Text)

        'digital speed set point
        SerialPort1.Write("@" + axis + "VDS" + Chr(13))
        pause(0.01)
        TempStatus = ReceiveAscii()
        limS = TempStatus.Trim("D"c)
        limS = limS.Trim("S"c)
        limS = limS.Trim(Chr(13))
        digRPMTB.Text = limS
        dsp = Convert.ToInt32(digRPMTB.Text)

        'lower speed limit 
        SerialPort1.Write("@" + axis + "VN" + Chr(13))
        pause(0.01)
        TempStatus = ReceiveAscii()
        limS = TempStatus.Trim("N"c)
        limS = limS.Trim(Chr(13))
        lowLimTB.Text = limS
        lowLim = Convert.ToInt32(lowLimTB.Text)

        'upper speed limit
        SerialPort1.Write("@" + axis + "VX" + Chr(13))
        pause(0.01)
        TempStatus = ReceiveAscii()
        limS = TempStatus.Trim("X"c)
        limS = limS.Trim(Chr(13))
        uppLimTB.Text = limS
        uppLim = Convert.ToInt32(uppLimTB.Text)

        'brake/freewheel
        SerialPort1.Write("@" + axis + "VST" + Chr(13))
        pause(0.01)
        TempStatus = ReceiveAscii()
        ' Only the presence of the marker matters. Any reply containing "." counts as brake, and
        ' anything else, a timeout included, counts as freewheel.
        marker = "."
        found = TempStatus.Contains(marker)
        If found Then
            ' A change in these Checked values raises freewheelRB_CheckedChanged, which sends a
            ' stop command back when the speed box starts with "0".
            brakeRB.Checked = True
            freewheelRB.Checked = False
        Else
            freewheelRB.Checked = True
            brakeRB.Checked = False
        End If

        'set speed direction: cw=+ and ccw = -
        SerialPort1.Write("@" + axis + "VD" + Chr(13))
        pause(0.01)
        TempStatus = ReceiveAscii()
        marker = "+"
        found = TempStatus.Contains(marker)
        If found Then
            ' A change here raises cwRB_CheckedChanged, which writes the direction back to the
            ' controller.
            cwRB.Checked = True
            ccwRB.Checked = False
        Else
            ccwRB.Checked = True
            cwRB.Checked = False
        End If

        'get the mode: Analog or digital A=analog D=digital
        SerialPort1.Write("@" + axis + "VMO" + Chr(13))
        pause(0.01)
        TempStatus = ReceiveAscii()
        marker = "A"
        found = TempStatus.Contains(marker)
        If found Then
            ' A change here raises analogRB_CheckedChanged, which sends "A" or "D" and, for
            ' analog, possibly a start command.
            analogRB.Checked = True
            digitalRB.Checked = False
        Else
            analogRB.Checked = False
            digitalRB.Checked = True
        End If

        SerialPort1.Write("@" + axis + "VKP" + Chr(13))
        pause(0.01)
        TempStatus = ReceiveAscii()
        limS = TempStatus.Trim("K"c)
        limS = limS.Trim("P"c)
        limS = limS.Trim(Chr(13))
        kpTB.Text = limS
        kp = Convert.ToInt32(kpTB.Text)

        SerialPort1.Write("@" + axis + "VKI" + Chr(13))
        pause(0.01)
        TempStatus = ReceiveAscii()
        limS = TempStatus.Trim("K"c)
        limS = limS.Trim("I"c)
        limS = limS.Trim(Chr(13))
        kiTB.Text = limS
        ki = Convert.ToInt32(kiTB.Text)

        ' The old layout reads the gain with VKG into ovgain. The new one reads VKD into gain,
        ' then VKE and VT, which the old layout does not show.
        If verst = 0 Then
            SerialPort1.Write("@" + axis + "VKG" + Chr(13))
            pause(0.01)
            TempStatus = ReceiveAscii()
            limS = TempStatus.Trim("K"c)
            limS = limS.Trim("G"c)
            limS = limS.Trim(Chr(13))
            gainTB.Text = limS
            ovgain = Convert.ToInt32(gainTB.Text)
        End If
        If verst = 1 Then
            SerialPort1.Write("@" + axis + "VKD" + Chr(13))
            pause(0.01)
            TempStatus = ReceiveAscii()
            limS = TempStatus.Trim("K"c)
            limS = limS.Trim("D"c)
            limS = limS.Trim(Chr(13))
            gainTB.Text = limS
            gain = Convert.ToInt32(gainTB.Text)
        End If

        If verst = 1 Then
            SerialPort1.Write("@" + axis + "VKE" + Chr(13))
            pause(0.01)
            TempStatus = ReceiveAscii()
            limS = TempStatus.Trim("K"c)
            limS = limS.Trim("E"c)
            limS = limS.Trim(Chr(13))
            kdpTB.Text = limS
            kdp = Convert.ToInt32(kdpTB.Text)
        End If

        If verst = 1 Then
            SerialPort1.Write("@" + axis + "VT" + Chr(13))
            pause(0.01)
            TempStatus = ReceiveAscii()
            ' The ramp reply is stripped of both R and T.
            limS = TempStatus.Trim("R"c)
            limS = limS.Trim("T"c)
            limS = limS.Trim(Chr(13))
            rampTB.Text = limS
            ramp = Convert.ToInt32(rampTB.Text)
        End If

        SerialPort1.Write("@" + axis + "VIV" + Chr(13))
        pause(0.01)
        TempStatus = ReceiveAscii()
        limS = TempStatus.Trim("I"c)
        limS = limS.Trim("V"c)
        limS = limS.Trim(Chr(13))
        ivTB.Text = limS
        iv = Convert.ToInt32(ivTB.Text)

        pause(0.01)
        ' Reached only when every parse above succeeded.
        PanelsEnable(True)
        Panel7.Focus()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Runs after each key. Any character other than 0-9 clears the whole box, and then only the
    ''' listed texts survive. "1" is kept so that "10" and "12" can be typed digit by digit; typing
    ''' "3" or "14" empties the box.
    ''' </summary>
    Private Sub polesTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles polesTB.KeyUp
        'Validates that only single digits are entered in the PoleTextbox
        Dim i As Integer
        Dim StartChar As Integer = 1
        Dim LenInput As Integer
        Dim Flag As Boolean
        Dim Digit As Integer

        '-------Disregards anything but numbers in the textbox---------------
        LenInput = Len(polesTB.Text)
        i = StartChar
        Do While i <= LenInput   'search through the full length of the string, counting up by 1
            Flag = False
            For Digit = 0 To 9
                ' Str of a non-negative digit has a leading space, e.g. Str(7) is " 7", so
                ' Right(…, 1) gives the bare digit to compare.
                If Mid(polesTB.Text, i, 1) = Strings.Right(Str(Digit), 1) Then
                    Flag = True
                    Exit For
                End If
            Next Digit
            ' Once the box is cleared, later passes read Mid of an empty string, get "" and leave
            ' Flag False.
            If Flag = False Then polesTB.Text = ""
            i = i + 1
        Loop

        Flag = False
        Select Case polesTB.Text
            Case Is = "1" : Flag = True
            Case Is = "2" : Flag = True
            Case Is = "4" : Flag = True
            Case Is = "6" : Flag = True
            Case Is = "8" : Flag = True
            Case Is = "10" : Flag = True
            Case Is = "12" : Flag = True
        End Select
        If Flag = False Then polesTB.Text = ""
    End Sub

    ''' <summary>
    ''' Digit filter only; the set-point range is checked in digRPMTB_LostFocus when the value is
    ''' sent.
    ''' </summary>
    Private Sub digRPMTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles digRPMTB.KeyUp
        'disregards anything but numbers in the textbox
        Dim i As Integer
        Dim StartChar As Integer = 1
        Dim LenInput As Integer
        Dim Flag As Boolean
        Dim Digit As Integer

        LenInput = Len(digRPMTB.Text)
        i = StartChar
        Do While i <= LenInput
            Flag = False
            For Digit = 0 To 9
                If Mid(digRPMTB.Text, i, 1) = Strings.Right(Str(Digit), 1) Then
                    Flag = True
                    Exit For
                End If
            Next Digit
            If Flag = False Then digRPMTB.Text = ""
            i = i + 1
        Loop
    End Sub

    ''' <summary>
    ''' Digit filter only; lowLimTB_LostFocus checks the range and the relation to uppLim.
    ''' </summary>
    Private Sub lowLimTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lowLimTB.KeyUp
        'Disregards anything but numbers in the textbox
        Dim i As Integer
        Dim StartChar As Integer = 1
        Dim LenInput As Integer
        Dim Flag As Boolean
        Dim Digit As Integer

        LenInput = Len(lowLimTB.Text)
        i = StartChar
        Do While i <= LenInput
            Flag = False
            For Digit = 0 To 9
                If Mid(lowLimTB.Text, i, 1) = Strings.Right(Str(Digit), 1) Then
                    Flag = True
                    Exit For
                End If
            Next Digit
            If Flag = False Then lowLimTB.Text = ""
            i = i + 1
        Loop
    End Sub

    ''' <summary>
    ''' Digit filter only; uppLimTB_LostFocus checks the range and the relation to lowLim.
    ''' </summary>
    Private Sub uppLimTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles uppLimTB.KeyUp
        'Disregards anything but numbers in the textbox
        Dim i As Integer
        Dim StartChar As Integer = 1
        Dim LenInput As Integer
        Dim Flag As Boolean
        Dim Digit As Integer

        LenInput = Len(uppLimTB.Text)
        i = StartChar
        Do While i <= LenInput
            Flag = False
            For Digit = 0 To 9
                If Mid(uppLimTB.Text, i, 1) = Strings.Right(Str(Digit), 1) Then
                    Flag = True
                    Exit For
                End If
            Next Digit
            If Flag = False Then uppLimTB.Text = ""
            i = i + 1
        Loop
    End Sub

    ''' <summary>
    ''' Same digit filter, followed by a range check that keeps 0-255.
    ''' </summary>
    Private Sub kpTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles kpTB.KeyUp
        'taking care of non numeric values for kpTB
        Dim i As Integer
        Dim StartChar As Integer = 1
        Dim LenInput As Integer
        Dim Flag As Boolean
        Dim Digit As Integer
        Dim result As Boolean

        LenInput = Len(kpTB.Text)
        i = StartChar
        Do While i <= LenInput
            Flag = False
            For Digit = 0 To 9
                If Mid(kpTB.Text, i, 1) = Strings.Right(Str(Digit), 1) Then
                    Flag = True
                    Exit For
                End If
            Next Digit
            If Flag = False Then kpTB.Text = ""
            i = i + 1
        Loop


        ' Flag is True here only when the box is non-empty and every character was a digit,
        ' because a cleared box leaves Flag False. An empty box skips the range check. For example
        ' "255" stays and "300" is cleared.
        If Flag = True Then
            result = False
            Dim num As Integer = CType(kpTB.Text, Integer)
            If num < 256 Then  ' check to see if the number falls in the range specified
                result = True
            End If
            If result = False Then kpTB.Text = ""
        End If
    End Sub

    Private Sub kiTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles kiTB.KeyUp
        Dim i As Integer
        Dim StartChar As Integer = 1
        Dim LenInput As Integer
        Dim Flag As Boolean
        Dim Digit As Integer
        Dim result As Boolean

        LenInput = Len(kiTB.Text)
        i = StartChar
        Do While i <= LenInput
            Flag = False
            For Digit = 0 To 9
                If Mid(kiTB.Text, i, 1) = Strings.Right(Str(Digit), 1) Then
                    Flag = True
                    Exit For
                End If
            Next Digit
            If Flag = False Then kiTB.Text = ""
            i = i + 1
        Loop

        ' The check allows 0-255; MaxLength 3 on kiTB lets every value of it be typed.
        If Flag = True Then
            result = False
            Dim num As Integer = CType(kiTB.Text, Integer)

            If num < 256 Then
                result = True
            End If
            If result = False Then kiTB.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The filter and the 0-1023 range apply only in the new layout (verst 1). In the old layout
    ''' this box is hidden and typing is not checked.
    ''' </summary>
    Private Sub kdpTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles kdpTB.KeyUp
        Dim i As Integer
        Dim Flag As Boolean
        Dim Digit As Integer
        Dim result As Boolean

        If verst = 1 Then
            Dim StartChar As Integer = 1
            Dim LenInput As Integer
            LenInput = Len(kdpTB.Text)
            i = StartChar
            Do While i <= LenInput
                Flag = False
                For Digit = 0 To 9
                    If Mid(kdpTB.Text, i, 1) = Strings.Right(Str(Digit), 1) Then
                        Flag = True
                        Exit For
                    End If
                Next Digit
                If Flag = False Then kdpTB.Text = ""
                i = i + 1
            Loop

            If Flag = True Then
                result = False

                Dim num As Integer = CType(kdpTB.Text, Integer)
                If num < 1024 Then
                    result = True
                End If
                If result = False Then kdpTB.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern with a range of 0-99, again only in the new layout.
    ''' </summary>
    Private Sub rampTB_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles rampTB.KeyUp
        Dim i As Integer
        Dim Flag As Boolean
        Dim Digit As Integer
        Dim result As Boolean

        If verst = 1 Then
            Dim StartChar As Integer = 1
            Dim LenInput As Integer
            LenInput = Len(rampTB.Text)
            i = StartChar
            Do While i <= LenInput
                Flag = False
                For Digit = 0 To 9
                    If Mid(rampTB.Text, i, 1) = Strings.Right(Str(Digit), 1) Then
                        Flag = True
                        Exit For
                    End If
                Next Digit
                If Flag = False Then rampTB.Text = ""
                i = i + 1
            Loop

            If Flag = True Then
                result = False

                Dim num As Integer = CType(rampTB.Text, Integer)
                If num < 100 Then
                    result = True
                End If
                If result = False Then rampTB.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Digit filter for gainTB with a range of 0-100.
    ''' </summary>
    Private Sub ovGTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gainTB.KeyUp
        Dim i As Integer
        Dim StartChar As Integer = 1
        Dim LenInput As Integer
        Dim Flag As Boolean
        Dim Digit As Integer
        Dim result As Boolean

        LenInput = Len(gainTB.Text)
        i = StartChar
        Do While i <= LenInput
            Flag = False
            For Digit = 0 To 9
                If Mid(gainTB.Text, i, 1) = Strings.Right(Str(Digit), 1) Then
                    Flag = True
                    Exit For
                End If
            Next Digit
            If Flag = False Then gainTB.Text = ""
            i = i + 1
        Loop

        If Flag = True Then
            result = False
            Dim num As Integer = CType(gainTB.Text, Integer)
            If num < 101 Then
                result = True
            End If
            If result = False Then gainTB.Text = " "
        End If
    End Sub

    ''' <summary>
    ''' Digit filter for gainTB with a range of 0-100; a value such as "150" clears the box.
    ''' </summary>
    Private Sub gainTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gainTB.KeyUp
        Dim i As Integer
        Dim StartChar As Integer = 1
        Dim LenInput As Integer
        Dim Flag As Boolean
        Dim Digit As Integer
        Dim result As Boolean

        LenInput = Len(gainTB.Text)
        i = StartChar
        Do While i <= LenInput
            Flag = False
            For Digit = 0 To 9
                If Mid(gainTB.Text, i, 1) = Strings.Right(Str(Digit), 1) Then
                    Flag = True
                    Exit For
                End If
            Next Digit
            If Flag = False Then gainTB.Text = ""
            i = i + 1
        Loop

        If Flag = True Then
            result = False
            Dim num As Integer = CType(gainTB.Text, Integer)
            If num < 101 Then
                result = True
            End If
            If result = False Then gainTB.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Digit filter for the initial value with a range of 0-100.
    ''' </summary>
    Private Sub ivTB_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ivTB.KeyUp
        Dim i As Integer
        Dim StartChar As Integer = 1
        Dim LenInput As Integer
        Dim Flag As Boolean
        Dim Digit As Integer
        Dim result As Boolean

        LenInput = Len(ivTB.Text)
        i = StartChar
        Do While i <= LenInput
            Flag = False
            For Digit = 0 To 9
                If Mid(ivTB.Text, i, 1) = Strings.Right(Str(Digit), 1) Then
                    Flag = True
                    Exit For
                End If
            Next Digit
            If Flag = False Then ivTB.Text = ""
            i = i + 1
        Loop

        If Flag = True Then
            result = False
            Dim num As Integer = CType(ivTB.Text, Integer)
            If num < 101 Then
                result = True
            End If
            If result = False Then ivTB.Text = ""
        End If
    End Sub

    'Leave focus events send commands to update field once they are changed.

    Private Sub polesTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles polesTB.LostFocus
        ' An empty box or a closed port sends nothing. Otherwise the text goes out unchanged after
        ' "P", relying on polesTB_KeyUp having already emptied invalid entries.
        If polesTB.Text = Nothing Or SerialPort1.IsOpen = False Then Exit Sub
        Temp2 = polesTB.Text
        SerialPort1.Write("@" + axis + "P" + Temp2 + Chr(13))
        pause(0.05)
    End Sub

    ''' <summary>
    ''' Sends without the empty-box and open-port checks of polesTB_LostFocus.
    ''' </summary>
    Private Sub polesBtn_Click(sender As System.Object, e As System.EventArgs) Handles polesBtn.Click
        Temp2 = polesTB.Text
        SerialPort1.Write("@" + axis + "P" + Temp2 + Chr(13))
        pause(0.05)
    End Sub

    ''' <summary>
    ''' For the controller named in the check, the set point must be 100-9999; for any controller it
    ''' must be above 99. A refused value puts the cached dsp back and sends nothing, so "50" is
    ''' replaced by the last accepted set point.
    ''' </summary>
    Private Sub digRPMTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles digRPMTB.LostFocus
        Dim value As Integer
        If digRPMTB.Text = Nothing Or SerialPort1.IsOpen = False Then Exit Sub
        Temp2 = digRPMTB.Text
        value = Convert.ToInt32(Temp2)
        If lblController.Text = "BLWS23MDC" Then
            If value < 100 Or value > 9999 Then
                digRPMTB.Text = Convert.ToString(dsp)
                Exit Sub
            End If
        End If
        If value > 99 Then 'min number is 100 for FD/digital version
            ' The text converts implicitly to Integer, and dsp holds the new value before the "M"
            ' command is written.
            dsp = Temp2 'update the speed as well as limits
            SerialPort1.Write("@" + axis + "M" + Temp2 + Chr(13))
            pause(0.05)
        Else
            digRPMTB.Text = Convert.ToString(dsp) 'pulling down data
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Sends "[" plus the value when it lies between 0 and the cached uppLim, then caches it. With
    ''' uppLim at 3000, entering 3500 shows the warning and puts lowLim back, while 500 is sent and
    ''' becomes lowLim.
    ''' </summary>
    Private Sub lowLimTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lowLimTB.LostFocus
        Dim LowerLim As Integer = 0
        Dim value As Integer
        If lowLimTB.Text = Nothing Or SerialPort1.IsOpen = False Then Exit Sub
        Temp2 = lowLimTB.Text
        value = Convert.ToInt32(Temp2)
        If lblController.Text = "BLWS23MDC" Then
            If value < 0 Or value > 4000 Then
                lowLimTB.Text = Convert.ToString(lowLim)
                Exit Sub
            End If
        End If
        If value > uppLim Then
            MsgBox("Please make sure that Lower Limit is smaller than or equal to the Upper Limit!", MsgBoxStyle.Exclamation)
            lowLimTB.Text = Convert.ToString(lowLim)
        Else
            If value < LowerLim Then '0 rpm 
                lowLimTB.Text = Convert.ToString(lowLim)
            Else
                SerialPort1.Write("@" + axis + "[" + Temp2 + Chr(13))
                pause(0.05)  'alows the txt to be read but doesn't update the box
                lowLim = value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors lowLimTB_LostFocus: "]" plus the value is sent only when it is not below lowLim. For
    ''' the named controller it must also be 100-4000.
    ''' </summary>
    Private Sub uppLimTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles uppLimTB.LostFocus
        Dim value As Integer
        If uppLimTB.Text = Nothing Or SerialPort1.IsOpen = False Then Exit Sub
        Temp2 = uppLimTB.Text
        value = Convert.ToInt32(Temp2)
        If lblController.Text = "BLWS23MDC" Then
            If value < 100 Or value > 4000 Then
                uppLimTB.Text = Convert.ToString(uppLim)
                Exit Sub
            End If
        End If
        If lowLim > value Then
            MsgBox("Please make sure that Lower Limit is smaller than or equal to the Upper Limit!", MsgBoxStyle.Exclamation)
            uppLimTB.Text = Convert.ToString(uppLim)
        Else
            SerialPort1.Write("@" + axis + "]" + Temp2 + Chr(13))
            pause(0.05)  'alows the txt to be read but doesn't update the box
            uppLim = value
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' The kp, ki, gain, ramp, kdp and iv routines send the text as typed after their command
    ''' letters; their ranges are enforced only by the KeyUp filters.
    ''' </summary>
    Private Sub kpTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles kpTB.LostFocus
        If kpTB.Text = Nothing Or SerialPort1.IsOpen = False Then Exit Sub
        Temp2 = kpTB.Text
        SerialPort1.Write("@" + axis + "KP" + Temp2 + Chr(13))
        pause(0.05)
    End Sub

    Private Sub kiTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles kiTB.LostFocus
        If kiTB.Text = Nothing Or SerialPort1.IsOpen = False Then Exit Sub
        Temp2 = kiTB.Text
        SerialPort1.Write("@" + axis + "KI" + Temp2 + Chr(13))
        pause(0.05)
    End Sub

    ''' <summary>
    ''' Sends the gain with "KG", the old-layout command; ovGBtn_Click calls it.
    ''' </summary>
    Private Sub ovGTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If gainTB.Text = Nothing Or SerialPort1.IsOpen = False Then Exit Sub
        Temp2 = gainTB.Text
        SerialPort1.Write("@" + axis + "KG" + Temp2 + Chr(13))
        pause(0.05)
    End Sub

    ''' <summary>
    ''' Sends the gain with "KD", the new-layout command, each time gainTB loses focus.
    ''' </summary>
    Private Sub gainTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles gainTB.LostFocus
        If gainTB.Text = Nothing Or SerialPort1.IsOpen = False Then Exit Sub
        Temp2 = gainTB.Text
        SerialPort1.Write("@" + axis + "KD" + Temp2 + Chr(13))
        pause(0.05)
    End Sub

    Private Sub rampTB_LostFocus(sender As System.Object, e As System.EventArgs) Handles rampTB.LostFocus ' new version 1 command
        If rampTB.Text = Nothing Or SerialPort1.IsOpen = False Then Exit Sub
        Temp2 = rampTB.Text
        SerialPort1.Write("@" + axis + "T" + Temp2 + Chr(13))
        pause(0.05)
    End Sub

    Private Sub kdpTB_LostFocus(sender As System.Object, e As System.EventArgs) Handles kdpTB.LostFocus ' new version 1 command
        If kdpTB.Text = Nothing Or SerialPort1.IsOpen = False Then Exit Sub
        Temp2 = kdpTB.Text
        SerialPort1.Write("@" + axis + "KE" + Temp2 + Chr(13))
        pause(0.05)
    End Sub

    Private Sub ivTB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ivTB.LostFocus
        If ivTB.Text = Nothing Or SerialPort1.IsOpen = False Then Exit Sub
        Temp2 = ivTB.Text
        SerialPort1.Write("@" + axis + "IV" + Temp2 + Chr(13))
        pause(0.05)
    End Sub


    ''' <summary>
    ''' Writes the direction chosen in Panel1 when focus leaves it: "+" for cw and "-" otherwise.
    ''' </summary>
    Private Sub Panel1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.LostFocus
        If cwRB.Checked = True Then
            SerialPort1.Write("@" + axis + "+" + Chr(13))
            pause(0.05)
        Else
            SerialPort1.Write("@" + axis + "-" + Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' Writes the mode chosen in Panel2 when focus leaves it: "A" for analog and "D" otherwise.
    ''' </summary>
    Private Sub Panel2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.LostFocus
        If analogRB.Checked = True Then
            SerialPort1.Write("@" + axis + "A" + Chr(13))
            pause(0.05)
        Else
            SerialPort1.Write("@" + axis + "D" + Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' Enter sends the value at once by calling the field's LostFocus routine; the handlers below
    ''' follow the same pattern for each field.
    ''' </summary>
    Private Sub polesTB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles polesTB.KeyPress
        If e.KeyChar = Chr(13) Then
            Flag1 = True
            polesTB_LostFocus(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub digRPMTB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles digRPMTB.KeyPress
        If e.KeyChar = Chr(13) Then
            Flag1 = True
            digRPMTB_LostFocus(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub lowLimTB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lowLimTB.KeyPress
        If e.KeyChar = Chr(13) Then
            Flag1 = True
            lowLimTB_LostFocus(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub uppLimTB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles uppLimTB.KeyPress
        If e.KeyChar = Chr(13) Then
            Flag1 = True
            uppLimTB_LostFocus(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub kpTB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles kpTB.KeyPress
        If e.KeyChar = Chr(13) Then
            Flag1 = True
            kpTB_LostFocus(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub kiTB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles kiTB.KeyPress
        If e.KeyChar = Chr(13) Then
            Flag1 = True
            kiTB_LostFocus(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub kdpTB_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles kdpTB.KeyPress
        If e.KeyChar = Chr(13) Then
            Flag1 = True
            kdpTB_LostFocus(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub rampTB_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles rampTB.KeyPress
        If e.KeyChar = Chr(13) Then
            Flag1 = True
            rampTB_LostFocus(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub ovGTB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            Flag1 = True
            ovGTB_LostFocus(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub gainTB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles gainTB.KeyPress
        If e.KeyChar = Chr(13) Then
            Flag1 = True
            gainTB_LostFocus(Me, EventArgs.Empty)
        End If
    End Sub

    Private Sub ivTB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ivTB.KeyPress
        If e.KeyChar = Chr(13) Then
            Flag1 = True
            ivTB_LostFocus(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Works while a text box has focus because CALRILIO_Load sets KeyPreview. Modifiers =
    ''' Keys.Control matches Ctrl alone, so Ctrl+Shift+S does nothing. Ctrl+B and Ctrl+N both run
    ''' brakeBtn_Click, which picks brake or freewheel from the radio buttons.
    ''' </summary>
    Private Sub CALRILIO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then
            strtBtn_Click(Me, New System.EventArgs())
        ElseIf e.KeyCode = Keys.C And e.Modifiers = Keys.Control Then
            Connect.ShowDialog()
        ElseIf e.KeyCode = Keys.B And e.Modifiers = Keys.Control Then
            brakeBtn_Click(Me, New System.EventArgs())
        ElseIf e.KeyCode = Keys.N And e.Modifiers = Keys.Control Then
            brakeBtn_Click(Me, New System.EventArgs())
        ElseIf e.KeyCode = Keys.R And e.Modifiers = Keys.Control Then
            readBtn_Click(Me, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Raised by user clicks and also by readBtn_Click setting the radio buttons, so a read that
    ''' changes the direction writes it straight back.
    ''' </summary>
    Private Sub cwRB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cwRB.CheckedChanged
        If ccwRB.Checked = True Then
            SerialPort1.Write("@" + axis + "-" + Chr(13))
            pause(0.05)
        Else
            SerialPort1.Write("@" + axis + "+" + Chr(13))
            pause(0.05)
        End If
    End Sub

    ''' <summary>
    ''' Switching to analog sends "A", plus "S" unless the measured speed text starts with "0". So
    ''' "1500" or an empty box sends both, while "0" sends only "A". Leaving analog sends "D".
    ''' </summary>
    Private Sub analogRB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles analogRB.CheckedChanged
        Dim speed As String
        speed = speedTb.Text
        If analogRB.Checked = True Then
            SerialPort1.Write("@" + axis + "A" + Chr(13))
            pause(0.05)
            If speed.StartsWith("0") Then
            Else
                SerialPort1.Write("@" + axis + "S" + Chr(13))
                pause(0.05)
            End If
        Else
            SerialPort1.Write("@" + axis + "D" + Chr(13))
            pause(0.05)
        End If
    End Sub

    ''' <summary>
    ''' Sends the stop style only when the measured speed text starts with "0": "," when freewheel
    ''' is chosen and "." when it is left for brake. These are the same characters brakeBtn_Click
    ''' sends for each choice.
    ''' </summary>
    Private Sub freewheelRB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles freewheelRB.CheckedChanged
        If freewheelRB.Checked = True Then
            If speedTb.Text.StartsWith("0") Then
                SerialPort1.Write("@" + axis + "," + Chr(13))
                pause(0.05)
            End If
        Else
            If speedTb.Text.StartsWith("0") Then
                SerialPort1.Write("@" + axis + "." + Chr(13))
                pause(0.05)
            End If
        End If
    End Sub

    Private Sub CALRILIO_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SerialPort1.Close()
        pause(0.01)
    End Sub

    ''' <summary>
    ''' Sends the stop chosen by the radio buttons ("." for brake, "," for freewheel), waits 0.3 s,
    ''' and sets StopRead and Flag2. Timer1 keeps running, so a tick can run inside these pauses.
    ''' </summary>
    Private Sub brakeBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles brakeBtn.Click
        pause(0.001)
        If brakeRB.Checked Then
            SerialPort1.Write("@" + axis + "." + Chr(13))
            pause(0.3)
            StopRead = True
            Me.brakeBtn.Focus()
            Me.brakeBtn.Enabled = False
            pause(0.01)
            Me.brakeBtn.Enabled = True
            ' Setting Checked to the value it already has raises no CheckedChanged event, so no
            ' command is sent here.
            brakeRB.Checked = True
            freewheelRB.Checked = False
        Else
            SerialPort1.Write("@" + axis + "," + Chr(13))
            pause(0.3)
            StopRead = True
            Me.brakeBtn.Focus()
            Me.brakeBtn.Enabled = False
            pause(0.01)
            Me.brakeBtn.Enabled = True
            brakeRB.Checked = False
            freewheelRB.Checked = True
        End If
        Flag2 = True
    End Sub

    Private Sub PITuningToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PITuningToolStripMenuItem.Click
        Form1.Show()
    End Sub

    ''' <summary>
    ''' Chooses which error-code window to show from the exact text in lblController.
    ''' </summary>
    Private Sub ErrorCodesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorCodesToolStripMenuItem.Click
        If lblController.Text.Equals("MDC100-050101USB") Then
            Form3.Show()
        Else
            Form4.Show()
        End If
    End Sub
    Private Sub ConnectToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem1.Click
        Connect.ShowDialog()

    End Sub

    Private Sub ChooseControllerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChooseControllerToolStripMenuItem.Click
        Form2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Probes the port names in turn at 38400 baud with "@#$" and stops at the first that answers,
    ''' or at once if SerialPort1 is still open. A reply containing "V2" selects the new layout
    ''' (verst 1). A reply containing "V1" selects the old layout (verst 0). Any other reply closes
    ''' that port.
    ''' </summary>
    Sub TryConnection()
        Dim TempStatus As String
        Dim TempPorts() As String
        ' Ports are tried in the order GetPortNames returns them; the same SerialPort1 object is
        ' reused, and only PortName changes.
        TempPorts = System.IO.Ports.SerialPort.GetPortNames()
        Dim Port As String
        SerialPort1.BaudRate = 38400
        For Each Port In TempPorts
            ' Stops at the first port that stayed open after a version reply. A port that answered
            ' anything else was closed, so the next name is tried.
            If SerialPort1.IsOpen Then Exit For
            SerialPort1.PortName = Port
            Try
                If SerialPort1.IsOpen = False Then
                    SerialPort1.Open()
                    pause(0.05)
                End If
                If SerialPort1.IsOpen Then
                    ' This probe carries no axis. A reply containing "V2" or "V1" is accepted.
                    SerialPort1.Write("@#$" + Chr(13))
                    pause(0.05)
                    TempStatus = ReceiveAscii()
                    If TempStatus.Contains("V2") Then
                        lblStatus.Text = "Connection Established"
                        lblStatus.ForeColor = Color.Blue
                        ' Remove(0, 7) drops the first seven characters of the reply. A shorter
                        ' reply throws and reaches the Catch, which closes the port. newViewapp
                        ' then overwrites this label with "V2.00".
                        lblVersion.Text = TempStatus.Remove(0, 7)
                        lblVersion.ForeColor = Color.Blue
                        newViewapp()
                        connected = True
                        PanelsEnable(True)
                        verst = 1

                    ElseIf TempStatus.Contains("V1") Then
                        lblStatus.Text = "Connection Established"
                        lblStatus.ForeColor = Color.Blue
                        lblVersion.Text = TempStatus.Remove(0, 7)
                        lblVersion.ForeColor = Color.Blue
                        oldViewapp()
                        connected = True
                        PanelsEnable(True)
                        verst = 0

                    Else
                        SerialPort1.Close()
                        PanelsEnable(False)
                        oldViewapp()
                        'the controller does not respond or the version is lower than 1
                    End If
                End If
            Catch ex As Exception
                ' A port that fails to open or throws during the probe is closed and disposed, and
                ' the loop moves on to the next name.
                If SerialPort1.IsOpen Then
                    SerialPort1.Close()
                    SerialPort1.Dispose()
                End If
            End Try
        Next Port
        If connected = True Then
            ' Asks for the axis with "@%". A one- or two-character reply whose text without its
            ' last character is numeric, e.g. "0"+CR, sets axis to "#", and so does an empty or
            ' longer reply. Only a short non-numeric reply leaves axis unchanged.
            SerialPort1.Write("@%" + Chr(13))
            pause(0.05)
            Dim axisReply As String = ReceiveAscii()
            If Len(axisReply) > 0 And Len(axisReply) < 3 Then  'or "0=0"
                axisReply = Strings.Left(axisReply, Len(axisReply) - 1)
                If IsNumeric(axisReply) = True Then axis = "#"
            Else : axis = "#"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the setting panels and the axis menu together. readBtn_Click,
    ''' TryConnection and LostConnection use it to block edits while the port is busy or gone.
    ''' </summary>
    Sub PanelsEnable(ByVal state As Boolean)
        Panel3.Enabled = state
        Panel4.Enabled = state
        Panel5.Enabled = state
        Panel6.Enabled = state
        DefineAxisToolStripMenuItem.Enabled = state
    End Sub

    Private Sub DefineAxisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefineAxisToolStripMenuItem.Click
        AxisDefine.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the site through the shell's default handler; a result below 32 is treated as failure.
    ''' </summary>
    Private Sub LanletoautomationcomToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LanletoautomationcomToolStripMenuItem.Click
        Dim result As Integer
        Dim operation As String = "open"
        Dim Location As String = "http://www.motorvendor.example"
        ' "" rather than Nothing for the parameters: Mono cannot pass Nothing to a Declare's String.
        result = ShellExecute(Me.Handle.ToInt32, operation, Location, "", "", 0)
        If result < 32 Then MsgBox("There was an error trying to open the web site", MsgBoxStyle.Critical)
    End Sub

    Private Sub MDC100ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MDC100ToolStripMenuItem.Click
        Dim result As Integer
        Dim operation As String = "open"
        ' Looks for the manual beside the executable; a missing file gives a result below 32 and
        ' the error box.
        Dim Location As String = My.Application.Info.DirectoryPath & "\L011213 - MDC100-050101USB.pdf"
        result = ShellExecute(Me.Handle.ToInt32, operation, Location, "", "", 0)
        If result < 32 Then MsgBox("There was an error trying to open the file", MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' This Set button and the ones below run the matching LostFocus routine, so buttons, Enter and
    ''' leaving the field share one check-and-send path.
    ''' </summary>
    Private Sub dspBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dspBtn.Click
        digRPMTB_LostFocus(Me, EventArgs.Empty)
    End Sub

    Private Sub AnaLowLimBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnaLowLimBtn.Click
        lowLimTB_LostFocus(Me, EventArgs.Empty)
    End Sub

    Private Sub AnaUpLimBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnaUpLimBtn.Click
        uppLimTB_LostFocus(Me, EventArgs.Empty)
    End Sub

    Private Sub kpBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kpBtn.Click
        kpTB_LostFocus(Me, EventArgs.Empty)
    End Sub

    Private Sub kiBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kiBtn.Click
        kiTB_LostFocus(Me, EventArgs.Empty)
    End Sub

    Private Sub kgBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kgBtn.Click
        gainTB_LostFocus(Me, EventArgs.Empty)
    End Sub

    Private Sub kdpBtn_Click(sender As System.Object, e As System.EventArgs) Handles kdpBtn.Click
        kdpTB_LostFocus(Me, EventArgs.Empty)
    End Sub

    Private Sub rampBtn_Click(sender As System.Object, e As System.EventArgs) Handles rampBtn.Click
        rampTB_LostFocus(Me, EventArgs.Empty)
    End Sub


    Private Sub ivBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ivBtn.Click
        ivTB_LostFocus(Me, EventArgs.Empty)
    End Sub

    Private Sub CALRILIO_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If SerialPort1.IsOpen Then SerialPort1.Close()
        Timer1.Stop()
        Timer1.Enabled = False
        ' Application.Exit closes every open form of the program, not only this one. Under Mono it
        ' raises this event again, so it is called only when the close did not come from it.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub

    ''' <summary>
    ''' Stops itself first because one tick outlasts the 200 ms interval: two pauses of 0.125 s, one
    ''' of 0.04 s, and at least 0.1 s of settling in each ReceiveAscii, about 0.49 s. Timer1 is
    ''' restarted only at the end. An exception handled below therefore ends polling until
    ''' readBtn_Click or CALRILIO_Load starts it again.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Try
            If SerialPort1.IsOpen Then
                Dim limS, reply As String

                ' Queries set speed first, then measured speed. Each reply is shown only if
                ' numeric, so a timed-out poll leaves the boxes as they were.
                SerialPort1.Write("@" + axis + "VS" + Chr(13))
                pause(0.125)
                reply = ReceiveAscii()
                limS = reply.Trim("S"c)
                limS = limS.Trim(Chr(13))
                If IsNumeric(limS) Then spTB.Text = limS
                pause(0.04)

                SerialPort1.Write("@" + axis + "VM" + Chr(13))
                pause(0.125)
                reply = ReceiveAscii()
                limS = reply.Trim("M"c)
                limS = limS.Trim(Chr(13))
                If IsNumeric(limS) Then speedTb.Text = limS
            Else
                ' With the port closed and connected already False, the tick ends without
                ' restarting Timer1. With connected still True it reports the lost connection,
                ' which sets connected to False, so the message appears once.
                If connected = False Then Exit Sub
                LostConnection()
                Exit Sub
            End If
        Catch ex As System.InvalidOperationException
            ' Both LostConnection and Exit Sub belong to this single-line If; only a disposed form
            ' falls through to the exit path below.
            If Not Me.IsDisposed Then LostConnection() : Exit Sub
            ' The window was closed during a pause, whose DoEvents took the quit message (Mono). It
            ' is posted again, to a window that still exists rather than the closed main form.
            My.Application.ApplicationContext.MainForm = Nothing
            Application.Exit()
            Exit Sub
        Catch ex As System.IO.IOException '
            LostConnection()
            Exit Sub
        Catch ex As System.TimeoutException ' Mono's Write on a port that has gone away
            LostConnection()
            Exit Sub
        End Try
        Timer1.Start() 'runs continuously repeatedly
    End Sub

    ''' <summary>
    ''' Disables the panels, closes the port, clears the shown values and tells the user. Its only
    ''' caller, Timer1_Tick, has already stopped the timer, so polling stays off until readBtn_Click
    ''' starts it again.
    ''' </summary>
    Private Sub LostConnection()
        PanelsEnable(False)
        SerialPort1.Close()
        Flag = False
        connected = False
        lblStatus.Text = "Not Connected"
        lblStatus.ForeColor = Color.Red
        ClearFields()
        MsgBox("Connection has been lost")
    End Sub

    ''' <summary>
    ''' Empties every control whose type is exactly TextBox in Panel3 through Panel5. Panel6 and any
    ''' control derived from TextBox keep their text.
    ''' </summary>
    Private Sub ClearFields()
        Dim c As Control
        For Each c In Panel3.Controls
            If c.GetType() Is GetType(System.Windows.Forms.TextBox) Then
                c.Text = Nothing
            End If
        Next c
        For Each c In Panel4.Controls
            If c.GetType() Is GetType(System.Windows.Forms.TextBox) Then
                c.Text = Nothing
            End If
        Next c
        For Each c In Panel5.Controls
            If c.GetType() Is GetType(System.Windows.Forms.TextBox) Then
                c.Text = Nothing
            End If
        Next c
    End Sub

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click

    End Sub

    Private Sub lblStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStatus.Click

    End Sub

    Private Sub speedTb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles speedTb.TextChanged

    End Sub

    ''' <summary>
    ''' Sends "O1" to put the controller in the old mode and shows the old layout. The next
    ''' readBtn_Click then queries VKG instead of VKD, VKE and VT.
    ''' </summary>
    Private Sub SetToOldVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetToOldVersionToolStripMenuItem.Click
        SerialPort1.Write("@" + axis + "O1" + Chr(13))
        verst = 0
        oldViewapp()
        pause(0.05)
    End Sub

    ''' <summary>
    ''' Sends "O0" to put the controller in the new mode and shows the new layout, whose gain box is
    ''' read with VKD and sent with "KD".
    ''' </summary>
    Private Sub SetToNewVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetToNewVersionToolStripMenuItem.Click
        SerialPort1.Write("@" + axis + "O0" + Chr(13))
        verst = 1
        newViewapp()
        pause(0.05)
    End Sub

    Sub newViewapp()
        'variable names are assigned to the buttons shared by old and new versions
        'names are changed, the look is also changed
        'old controls are disabled and new controls are enabled
        'when the controller version is downgraded, the program behaves as if the old
        'version controller is connected.
        kpBtn.Visible = True
        kiBtn.Visible = True
        kgBtn.Visible = True
        kdpBtn.Visible = True
        ivBtn.Visible = True
        rampBtn.Visible = True
        errBtn.Visible = True
        ' ovGBtn is hidden, so in this layout the gain box is sent through kgBtn with "KD".
        ' oldViewapp swaps the two buttons so the box is sent through ovGBtn with "KG".
        ovGBtn.Visible = False

        kpTB.Visible = True
        kiTB.Visible = True
        gainTB.Visible = True
        kdpTB.Visible = True
        ivTB.Visible = True
        rampTB.Visible = True

        ' Locations are in pixels within each control's parent and place the shared boxes and
        ' buttons for the six-field layout.
        kpTB.Location = New Point(181, 12)
        kiTB.Location = New Point(181, 57)
        ivTB.Location = New Point(181, 191)
        gainTB.Location = New Point(181, 102)

        errBtn.Location = New Point(94, 273)
        kpBtn.Location = New Point(38, 3)
        kiBtn.Location = New Point(38, 48)
        ivBtn.Location = New Point(38, 183)

        kpBtn.Text = "Set Kp (1-255)"
        kiBtn.Text = "Set Ki (1-255)"
        ivBtn.Text = "Set Initial Power(1-100)"
        ' Overwrites the version text that TryConnection copied from the controller's reply.
        lblVersion.Text = "V2.00"
    End Sub
    Sub oldViewapp()
        'variable names are assigned to the buttons shared by old and new versions
        'names are changed, the look is also changed
        'old controls are disabled and new controls are enabled
        'when the controller version is upgraded, the program behaves as if the new
        'version controller is connected.

        kpBtn.Visible = True
        kiBtn.Visible = True
        kgBtn.Visible = False
        kdpBtn.Visible = False
        ivBtn.Visible = True
        rampBtn.Visible = False
        errBtn.Visible = True
        ovGBtn.Visible = True

        kpTB.Visible = True
        kiTB.Visible = True
        gainTB.Visible = True
        kdpTB.Visible = False
        ivTB.Visible = True
        rampTB.Visible = False

        ' The old layout spaces the four shared boxes further apart, since the kdp and ramp rows
        ' are hidden.
        kpTB.Location = New Point(181, 27)
        kiTB.Location = New Point(181, 87)
        ivTB.Location = New Point(181, 207)
        gainTB.Location = New Point(181, 147)

        errBtn.Location = New Point(94, 256)
        kpBtn.Location = New Point(38, 17)
        kiBtn.Location = New Point(38, 77)
        ivBtn.Location = New Point(38, 197)

        kpBtn.Text = "Set Kp"
        kiBtn.Text = "Set Ki"
        ivBtn.Text = "Set Initial Power"
    End Sub
    ''' <summary>
    ''' Gain button of the old layout; it sends gainTB with "KG".
    ''' </summary>
    Private Sub ovGBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ovGBtn.Click
        ovGTB_LostFocus(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' These handlers route to the same LostFocus routines as ivBtn, kpBtn and kiBtn.
    ''' </summary>
    Private Sub ovIVBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ivTB_LostFocus(Me, EventArgs.Empty)
    End Sub

    Private Sub ovKpBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        kpTB_LostFocus(Me, EventArgs.Empty)
    End Sub

    Private Sub ovKiBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        kiTB_LostFocus(Me, EventArgs.Empty)
    End Sub

    Private Sub ovKpTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ovKiTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ovGTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ovIVTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub kpTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kpTB.TextChanged

    End Sub

    Private Sub lblVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblVersion.Click

    End Sub

    Private Sub lblController_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblController.Click

    End Sub

    Private Sub lowLimTB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lowLimTB.TextChanged

    End Sub
End Class
