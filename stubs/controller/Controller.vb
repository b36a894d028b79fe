''' <summary>
''' Stand-in for the motor controller, which is a device these machines do not have. It serves a
''' pseudo-terminal linked as /dev/ttyUSB0 (or the name given on the command line), keeps the
''' controller's settings, answers the queries of shared/CONTROLLER.md from them, takes set
''' commands silently, and records an error bit for each command it refuses, reported on "!".
''' </summary>
Module Controller
    Declare Function posix_openpt Lib "libc" (ByVal flags As Integer) As Integer
    Declare Function grantpt Lib "libc" (ByVal fd As Integer) As Integer
    Declare Function unlockpt Lib "libc" (ByVal fd As Integer) As Integer
    Declare Function ptsname Lib "libc" (ByVal fd As Integer) As IntPtr
    Declare Function open Lib "libc" (ByVal path As String, ByVal flags As Integer) As Integer
    Declare Function read Lib "libc" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Declare Function write Lib "libc" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Declare Function tcgetattr Lib "libc" (ByVal fd As Integer, ByVal termios As Byte()) As Integer
    Declare Function tcsetattr Lib "libc" (ByVal fd As Integer, ByVal action As Integer, ByVal termios As Byte()) As Integer
    Declare Sub cfmakeraw Lib "libc" (ByVal termios As Byte())
    Declare Function symlink Lib "libc" (ByVal target As String, ByVal link As String) As Integer
    Declare Function unlink Lib "libc" (ByVal path As String) As Integer

    Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100

    Private ReadOnly Factory As New Dictionary(Of String, Integer) From {
        {"P", 8}, {"DS", 1500}, {"N", 100}, {"X", 4000}, {"KP", 50}, {"KI", 5}, {"KG", 100},
        {"KD", 10}, {"KE", 100}, {"T", 10}, {"IV", 20}}
    Private Values As New Dictionary(Of String, Integer)(Factory)
    Private Brake As String = ".", Direction As String = "+", Mode As String = "D"
    Private Axis As String = "0", Version As String = "V2.00"
    Private Running As Boolean, Errors As Integer

    Sub Main(ByVal args As String())
        Dim link As String = If(args.Length > 0, args(0), "/dev/ttyUSB0")
        Dim master As Integer = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then Throw New InvalidOperationException("no pseudo-terminal")
        Dim slave As String = Runtime.InteropServices.Marshal.PtrToStringAnsi(ptsname(master))
        ' Holding the slave open keeps reads on the master alive between the program's opens.
        Dim held As Integer = open(slave, O_RDWR Or O_NOCTTY)
        Dim termios(63) As Byte
        tcgetattr(held, termios)
        cfmakeraw(termios)
        tcsetattr(held, 0, termios)
        unlink(link)
        If symlink(slave, link) <> 0 Then Throw New InvalidOperationException("cannot link " & link)
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() unlink(link)
        Console.WriteLine("controller stand-in on " & link & " -> " & slave)

        Dim buffer(255) As Byte, line As New Text.StringBuilder
        Do
            Dim count As Integer = read(master, buffer, New IntPtr(buffer.Length)).ToInt32()
            If count <= 0 Then Threading.Thread.Sleep(50) : Continue Do
            For i As Integer = 0 To count - 1
                If buffer(i) <> 13 Then line.Append(ChrW(buffer(i))) : Continue For
                Dim reply As String = Answer(line.ToString())
                line.Clear()
                If reply IsNot Nothing Then
                    Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(reply & vbCr)
                    write(master, bytes, New IntPtr(bytes.Length))
                End If
            Next
        Loop
    End Sub

    ''' <summary>
    ''' Carries out one command without its CR; returns the reply to a query, Nothing otherwise.
    ''' </summary>
    Function Answer(ByVal command As String) As String
        If Not command.StartsWith("@") Then Return Nothing
        command = command.Substring(1)
        If command = "%" Then Return Axis
        If command.StartsWith("~") Then
            If IsNumeric(command.Substring(1)) Then Axis = CInt(command.Substring(1)).ToString() Else Errors = Errors Or 2
            Return Nothing
        End If
        Dim address As String
        If command.StartsWith("#") Then
            address = "#"
        Else
            address = New String(command.TakeWhile(AddressOf Char.IsDigit).ToArray())
        End If
        If address = "" OrElse (address <> "#" AndAlso CInt(address).ToString() <> Axis) Then Return Nothing
        Dim code As String = command.Substring(address.Length)

        Select Case code
            Case "$" : Return "MDC100 CALRILIO " & Version
            Case "!"
                Dim mask As Integer = Errors
                Errors = 0
                Return mask.ToString()
            Case "VM" : Return "M" & If(Running, SetSpeed(), 0)
            Case "VS" : Return "S" & SetSpeed()
            Case "VDS" : Return "DS" & Values("DS")
            Case "VST" : Return "ST" & Brake
            Case "VD" : Return "D" & Direction
            Case "VMO" : Return "MO" & Mode
            Case "VP", "VN", "VX", "VKP", "VKI", "VKG", "VKD", "VKE", "VT", "VIV"
                Return code.Substring(1) & Values(code.Substring(1))
            Case "S" : Running = True
            Case ".", "," : Brake = code : Running = False
            Case "+", "-" : Direction = code
            Case "A", "D" : Mode = code
            Case "F" : Values = New Dictionary(Of String, Integer)(Factory) : Running = False
            Case "O1", "O0"
                If Running Then Errors = Errors Or 4 Else Version = If(code = "O1", "V1.00", "V2.00")
            Case Else
                SetValue(code)
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The digital set point in digital mode, the lower limit in analog mode (no analog input).
    ''' </summary>
    Function SetSpeed() As Integer
        Return If(Mode = "A", Values("N"), Values("DS"))
    End Function

    ''' <summary>
    ''' A set command with a value: P, M, [, ], KP, KI, KG, KD, KE, T or IV. A value out of range
    ''' sets its error bit and is not taken.
    ''' </summary>
    Sub SetValue(ByVal code As String)
        Dim name As String = New String(code.TakeWhile(Function(c) Not Char.IsDigit(c)).ToArray())
        Dim text As String = code.Substring(name.Length)
        name = If(name = "M", "DS", If(name = "[", "N", If(name = "]", "X", name)))
        If Not Values.ContainsKey(name) Then Errors = Errors Or 1 : Exit Sub
        If text = "" OrElse text.Length > 4 OrElse Not text.All(AddressOf Char.IsDigit) Then Errors = Errors Or 2 : Exit Sub
        Dim value As Integer = CInt(text)
        Dim bit As Integer = 0
        Select Case name
            Case "P"
                If Running Then bit = 4 Else If value < 2 Or value > 12 Or value Mod 2 = 1 Then bit = 8
            Case "KP" : If value > 150 Then bit = 16
            Case "KI" : If value > 10 Then bit = 32
            Case "KG" : If value < 10 Or value > 254 Then bit = 64
            Case "N" : If value > Values("X") Then bit = 128
            Case "X" : If value < 100 Or value < Values("N") Then bit = 128
            Case "IV" : If value > 1400 Then bit = 256
        End Select
        If bit = 0 Then Values(name) = value Else Errors = Errors Or bit
    End Sub
End Module
