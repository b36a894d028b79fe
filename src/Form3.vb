''' <summary>
''' Shows a fixed reference list of numbered controller error codes, each with its name and meaning,
''' in a text box filled when the form loads.
''' </summary>
Public Class Form3


    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Codes double from 1 to 256, one per line joined by Environment.NewLine, and the columns
        ' are lined up with runs of spaces rather than tabs.
        TextBox1.Text = "1       BCMND                 ;Invalid command" & Environment.NewLine & "2       BRANGE               ;Invalid # of characters for the command" & Environment.NewLine & "4       BTIME                   ;While motor is running, certain instructions can't be performed" & Environment.NewLine & "8       BPOLES                ;Poles have to be even numbers in 2-12 range" & Environment.NewLine & "16     BPRANGE             ;Bad Proportional range. Range is 0-150" & Environment.NewLine & "32     BIRANGE              ;Bad Integrator range. Range is 0-10" & Environment.NewLine & "64     BGRANGE            ;Bad Gain range. Range is 10-254" & Environment.NewLine & "128   BRPMRANGE       ;RPM min> RPM max and RPM min<100" & Environment.NewLine & "256   BIVRANGE           ;Initial Value range is 0-1400" & Environment.NewLine
        ' Giving the label focus means the text box does not start out focused.
        Me.ActiveControl = Label1 'this is to disable to default border on the textbox
    End Sub

End Class
