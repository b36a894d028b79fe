''' <summary>
''' Lets the user choose a motor controller model and applies that choice to the CALRILIO form. On
''' load it fills the list and, when CALRILIO is visible and connected, preselects its current
''' controller and stops its timer; it always closes CALRILIO's serial port. Confirming a choice
''' either reconnects or shows CALRILIO, then copies the name to its label and sets the poles
''' controls. Closing restarts the timer if CALRILIO is still connected.
''' </summary>
Public Class Form2
    Public Controller As String
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        controllerComboBox.Items.Clear()

        controllerComboBox.Items.Add("MDC100-050101USB")
        controllerComboBox.Items.Add("BLWS23MDC")
        controllerComboBox.Items.Add("BLY17MDC")
        controllerComboBox.Items.Add("BLY34MDC")

        If CALRILIO.Visible And CALRILIO.connected Then

            ' An unmatched label leaves nothing selected, so the user must pick an entry before
            ' confirming.
            If CALRILIO.lblController.Text = "MDC100-050101USB" Then controllerComboBox.SelectedIndex = 0
            If CALRILIO.lblController.Text = "BLWS23MDC" Then controllerComboBox.SelectedIndex = 1
            If CALRILIO.lblController.Text = "BLY17MDC" Then controllerComboBox.SelectedIndex = 2
            If CALRILIO.lblController.Text = "BLY34MDC" Then controllerComboBox.SelectedIndex = 3

            CALRILIO.Timer1.Stop()

        End If

        CALRILIO.SerialPort1.Close()

    End Sub

    Private Sub controllerBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles controllerBtn.Click

        If controllerComboBox.Text = "" Then
            MsgBox("Please select the controller you wish to use")
        Else

            ' The port is closed before TryConnection, so each reconnect attempt starts from a
            ' closed port.
            If CALRILIO.Visible And CALRILIO.connected Then
                CALRILIO.SerialPort1.Close()
                CALRILIO.TryConnection()
                Me.Hide()
            Else
                Me.Hide()
                CALRILIO.Show()
            End If
            Controller = controllerComboBox.Text
            CALRILIO.lblController.Text = controllerComboBox.Text
            Me.Close()
            CALRILIO.Refresh()
            CALRILIO.Focus()
            CALRILIO.Panel7.Focus()

        End If

        ' This runs even when nothing was chosen, so the poles controls follow whatever label
        ' CALRILIO already shows.
        If CALRILIO.lblController.Text = "BLWS23MDC" Or CALRILIO.lblController.Text = "BLY17MDC" Or CALRILIO.lblController.Text = "BLY34MDC" Then
            CALRILIO.polesBtn.Enabled = False
            CALRILIO.polesTB.Enabled = False
        Else
            CALRILIO.polesBtn.Enabled = True
            CALRILIO.polesTB.Enabled = True
        End If

    End Sub

    Private Sub Form2_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If CALRILIO.connected Then
            CALRILIO.Timer1.Start()
        End If
    End Sub
End Class
