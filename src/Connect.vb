Imports System.IO.Ports
Public Class Connect


    ''' <summary>
    ''' Timer1 is stopped while this dialog is open, and Connect_FormClosed restarts it only if a
    ''' connection was made, so Load and FormClosed must stay paired.
    ''' </summary>
    Private Sub Connect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CALRILIO.Timer1.Stop()

        Me.BackgroundImage = Form2.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        lblComport.BackColor = Color.Transparent

        UpdateCOM() 'provide list of available serial ports

        If CALRILIO.connected = True Then

            connectBtn.Enabled = False
            portComboBox.Enabled = False

            CloseBtn.Enabled = True

        Else

            connectBtn.Enabled = True
            portComboBox.Enabled = True

            CloseBtn.Enabled = False
        End If
    End Sub


    Sub connectBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles connectBtn.Click
        ' Both controls are disabled first so a second click cannot start another open while this
        ' one runs.
        connectBtn.Enabled = False
        portComboBox.Enabled = False

        Dim temp As String

        CALRILIO.Flag = False

        If CALRILIO.Flag = False Then
            ' With DropDownList style, Text is empty only when no port has been chosen.
            If portComboBox.Text = "" Then
                MsgBox("Please select a COM Port!")
                connectBtn.Enabled = True
                portComboBox.Enabled = True
            Else

                ' A port left open by a failed attempt is closed first. A port that cannot be
                ' opened, e.g. one in use, stays closed and is reported below.
                CALRILIO.SerialPort1.Close()
                CALRILIO.SerialPort1.PortName = portComboBox.Text
                CALRILIO.SerialPort1.BaudRate = 38400

                Try
                    CALRILIO.SerialPort1.Open()
                Catch ex As Exception
                End Try

                If CALRILIO.SerialPort1.IsOpen = True Then

                    CALRILIO.SerialPort1.Write("@#$" & Chr(13))
                    CALRILIO.pause(0.05)

                    temp = CALRILIO.ReceiveAscii

                    ' The port is accepted only if the reply to this query contains "CALRILIO"; any
                    ' other reply closes the port and asks for another choice.
                    If temp.Contains("CALRILIO") Then

                        ' A reply containing "V2" sets verst to 1 and shows "V2.00"; any other
                        ' reply sets verst to 0.
                        If temp.Contains("V2") Then
                            CALRILIO.lblVersion.Text = "V2.00"
                            CALRILIO.verst = 1
                        Else
                            CALRILIO.verst = 0
                            connectBtn.Enabled = True
                            portComboBox.Enabled = True
                        End If



                        CALRILIO.SerialPort1.Write("@%" & Chr(13))
                        CALRILIO.pause(0.05)

                        temp = CALRILIO.ReceiveAscii

                        ' A one- or two-character reply loses its last character (the CR) before the
                        ' numeric check, and axis keeps its previous value if the rest is not numeric.
                        ' An empty or longer reply sets axis to "#".
                        If Len(temp) > 0 And Len(temp) < 3 Then
                            temp = Microsoft.VisualBasic.Left(temp, Len(temp) - 1)
                            If IsNumeric(temp) Then CALRILIO.axis = temp
                        Else
                            CALRILIO.axis = "#"
                        End If


                        ' Settings are read into the main form before its panels are enabled.
                        CALRILIO.readBtn_Click(Me, EventArgs.Empty) 'load data into controls and make sure all properties are in the controller and CALRILIO are the same
                        CALRILIO.Flag = True

                        CloseBtn.Enabled = True
                        portComboBox.Enabled = False
                        connectBtn.Enabled = False


                        CALRILIO.PanelsEnable(True)

                        ' connected must be True before Me.Close, because Connect_FormClosed
                        ' checks it to decide whether Timer1 starts again.
                        CALRILIO.connected = True

                        CALRILIO.lblStatus.Text = "Connection Established"
                        CALRILIO.lblStatus.ForeColor = Color.Blue
                        CALRILIO.Test = False
                        connectBtn.Enabled = True
                        portComboBox.Enabled = True

                        Me.Close()
                        Exit Sub
                    Else
                        MsgBox("Wrong Port Selected! Please choose the correct Port and try again")
                        CALRILIO.SerialPort1.Close()
                        connectBtn.Enabled = True
                        portComboBox.Enabled = True
                    End If
                Else
                    MsgBox("Com Port does not Connect!")
                    connectBtn.Enabled = True
                    portComboBox.Enabled = True
                End If

            End If


        Else

        End If
    End Sub

    Sub CloseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBtn.Click
        If CALRILIO.SerialPort1.IsOpen = True Then

            'disable disconnect btn and enable connect btn
            CloseBtn.Enabled = False
            portComboBox.Enabled = True
            connectBtn.Enabled = True

            CALRILIO.PanelsEnable(False)
            ' connected is cleared here, so closing the dialog after a disconnect leaves Timer1
            ' stopped.
            CALRILIO.connected = False

            CALRILIO.lblStatus.Text = "Not Connected"
            CALRILIO.lblStatus.ForeColor = Color.Red


            CALRILIO.SerialPort1.Close()
            connectBtn.Enabled = True
            CALRILIO.Flag = False

            'clear fields
            ClearFields()

        End If

        ' The list is refreshed whether or not a port was open.
        UpdateCOM()

    End Sub

    Sub UpdateCOM()
        Dim PortArray() As String


        PortArray = SerialPort.GetPortNames 'put list in array
        portComboBox.Items.Clear() 'clear comboxbox

        portComboBox.Items.AddRange(PortArray) 'add all items in array PortArray to combobox

    End Sub

    ''' <summary>
    ''' Refreshing on click lists ports added after the dialog opened, and clearing the items also
    ''' drops the current selection.
    ''' </summary>
    Private Sub portComboBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles portComboBox.Click
        UpdateCOM() 'provide list of available serial ports
    End Sub
    ''' <summary>
    ''' Only direct children of Panel3, Panel4 and Panel5 whose type is exactly TextBox are cleared,
    ''' so subclasses and textboxes inside nested containers keep their text.
    ''' </summary>
    Private Sub ClearFields()

        Dim ctl As Control
        Dim ctl2 As Control
        Dim ctl3 As Control


        For Each ctl In CALRILIO.Panel3.Controls
            If ctl.GetType() Is GetType(TextBox) Then
                ctl.Text = vbNullString
            End If
        Next

        For Each ctl2 In CALRILIO.Panel4.Controls
            If ctl2.GetType() Is GetType(TextBox) Then
                ctl2.Text = vbNullString
            End If
        Next

        For Each ctl3 In CALRILIO.Panel5.Controls
            If ctl3.GetType() Is GetType(TextBox) Then
                ctl3.Text = vbNullString
            End If
        Next


    End Sub


    Private Sub Connect_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If CALRILIO.connected = True Then
            CALRILIO.Timer1.Start()
        End If
    End Sub

    Private Sub portComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles portComboBox.SelectedIndexChanged

    End Sub

    Private Sub Connect_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

    End Sub

    Private Sub Connect_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

    End Sub
End Class
