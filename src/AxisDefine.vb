Public Class AxisDefine

    Private Sub AxisDefine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Polling stays paused while this dialog is open; FormClosed restarts it under the same
        ' connected check.
        If CALRILIO.connected Then CALRILIO.Timer1.Stop()
        Me.BackgroundImage = Form2.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        lblAxisDefine.BackColor = Color.Transparent
        lblCurrent.BackColor = Color.Transparent
        lblCurrent.Text = "Current axis: " + CALRILIO.axis
        tbAxis.Text = ""
    End Sub

    Private Sub tbAxis_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAxis.TextChanged
        If Len(tbAxis.Text) > 2 Then
            Dim txt As Integer
            ' Removes the character just typed, left of the caret, so the box never holds more
            ' than two characters. Reassigning Text below runs this again with the caret at 0;
            ' the last character is then removed, so a pasted number keeps its first two digits.
            txt = tbAxis.SelectionStart - 1
            If txt < 0 Then txt = Len(tbAxis.Text) - 1
            tbAxis.Text = tbAxis.Text.Remove(txt, 1)
            tbAxis.Select(txt, 0)
        End If
        ' Text rejected by IsNumeric clears the whole box.
        If Not IsNumeric(tbAxis.Text) Then tbAxis.Text = ""
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If tbAxis.Text = "" Then Exit Sub
        CALRILIO.SerialPort1.Write("@~" + tbAxis.Text + Chr(13))
        CALRILIO.axis = tbAxis.Text
        Me.Close()
    End Sub

    Private Sub AxisDefine_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If CALRILIO.connected Then CALRILIO.Timer1.Start()
    End Sub
End Class
