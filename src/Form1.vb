Public Class Form1


    ''' <summary>
    ''' Help on tuning the speed loop with the gains the main window sets, in the order they are
    ''' usually tuned.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = "The controller sets the motor power from the error between Set Speed and Current Speed." & Environment.NewLine & "Kp (1-255)       ;Proportional gain: reacts at once to the speed error" & Environment.NewLine & "Ki (1-255)        ;Integral gain: removes the error that Kp alone leaves" & Environment.NewLine & "Kd (0-100)       ;New version: derivative gain, damps fast changes of the error" & Environment.NewLine & "Kd Param (0-1023) ;New version: parameter of the derivative term" & Environment.NewLine & "Ramp (1-99)      ;New version: how fast the speed follows a new set point" & Environment.NewLine & "1. Set Ki to 0 and raise Kp until the speed starts to oscillate, then halve Kp." & Environment.NewLine & "2. Raise Ki until the speed settles on the set point; lower it if the speed overshoots." & Environment.NewLine & "3. New version: add Kd only if overshoot remains, and a Ramp for smoother starts." & Environment.NewLine & "Change one value at a time and watch Current Speed against Set Speed." & Environment.NewLine
        Me.ActiveControl = Label1 'this is to disable to default border on the textbox
    End Sub

End Class
