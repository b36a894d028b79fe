Public Class Form4


    ''' <summary>
    ''' The codes as Read Error decodes them for the controllers other than MDC100-050101USB.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = "1: Invalid Command" & Environment.NewLine & "2: Invalid # of characters for the last instruction" & Environment.NewLine & "4: While motor is running, the last instructions can't be performed" & Environment.NewLine & "8: Poles have to be even numbers in 2-12 range" & Environment.NewLine & "16: Bad Proportional range. Range is 0-150" & Environment.NewLine & "32: Bad Integrator range. Range is 0-10" & Environment.NewLine & "64: Bad Gain range. Range is 10-254" & Environment.NewLine & "128: RPM min > RPM max and RPM min < 100" & Environment.NewLine & "256: Initial Value range is 0-1400" & Environment.NewLine
        Me.ActiveControl = Label1 'this is to disable to default border on the textbox
    End Sub

End Class
