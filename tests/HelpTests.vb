''' <summary>
''' Checks the Help menu: the tuning and error-code windows with their text, and the two items that
''' hand a web address or the user guide path to an opener. The Open helper sets SHELL32_OPENER to a
''' throwaway shell script that records its first argument, so a test reads back exactly what the
''' program passed on.
''' </summary>
<Order(3)>
Public Class HelpTests

    <Test> Public Sub PITuning_OpensForm1WithItsText()
        Dim main = Connected()
        main.PITuningToolStripMenuItem.PerformClick()
        Dim help = WindowsApplication1.My.Forms.Form1
        Assert.IsTrue(help.Visible)
        StringAssert.Contains("Kp (1-255)", help.TextBox1.Text)
        help.Close()
    End Sub

    <Test> Public Sub ErrorCodes_OpensForm3ForMDC100AndForm4ForTheOthers()
        Dim main = Connected()
        main.ErrorCodesToolStripMenuItem.PerformClick()
        Assert.IsTrue(WindowsApplication1.My.Forms.Form3.Visible)
        StringAssert.Contains("256   BIVRANGE", WindowsApplication1.My.Forms.Form3.TextBox1.Text)
        WindowsApplication1.My.Forms.Form3.Close()
        ' Any controller label other than the default model is expected to select Form4; the
        ' Finally restores the label for later tests.
        main.lblController.Text = "BLY17MDC"
        Try
            main.ErrorCodesToolStripMenuItem.PerformClick()
            Dim codes = WindowsApplication1.My.Forms.Form4
            Assert.IsTrue(codes.Visible)
            StringAssert.Contains("256: Initial Value range is 0-1400", codes.TextBox1.Text)
            codes.Close()
        Finally
            main.lblController.Text = "MDC100-050101USB"
        End Try
    End Sub

    ''' <summary>
    ''' Points the shell32 stand-in at a script that writes down what it was handed, clicks item
    ''' and returns the message box text and what reached the opener.
    ''' </summary>
    Private Function Open(ByVal item As ToolStripMenuItem, ByRef opened As String) As String
        Dim record = IO.Path.GetTempFileName(), opener = IO.Path.GetTempFileName()
        ' The script writes a .part file and then renames it, so the record only appears once its
        ' text is complete.
        IO.File.WriteAllText(opener, "#!/bin/sh" & vbLf & "printf %s ""$1"" > " & record & ".part && mv " & record & ".part " & record & vbLf)
        Process.Start("chmod", "+x " & opener).WaitForExit()
        ' GetTempFileName creates the file; deleting it makes its later existence the sign that
        ' the opener ran.
        IO.File.Delete(record)
        Environment.SetEnvironmentVariable("SHELL32_OPENER", opener)
        Dim said = MessagesOf(Sub() item.PerformClick())
        opened = Nothing
        ' Only when no message box appeared is the opener expected to have run; otherwise opened
        ' stays Nothing.
        If said = "" Then WaitUntil(Function() IO.File.Exists(record)) : opened = IO.File.ReadAllText(record)
        Return said
    End Function

    <Test> Public Sub WebSite_GoesToTheOpener()
        Dim opened As String = Nothing
        Assert.AreEqual("", Open(Connected().LanletoautomationcomToolStripMenuItem, opened))
        Assert.AreEqual("http://www.motorvendor.example", opened)
    End Sub

    <Test> Public Sub UserGuide_GoesToTheOpenerOrIsMissing()
        Dim main = Connected()
        Dim guide = IO.Path.Combine(WindowsApplication1.My.Application.Info.DirectoryPath, "L011213 - MDC100-050101USB.pdf")
        Dim opened As String = Nothing
        Assert.AreEqual("", Open(main.MDC100ToolStripMenuItem, opened))
        Assert.AreEqual(guide, opened)
        ' With the guide moved aside the item is expected to fail with a message; the Finally puts
        ' the file back.
        IO.File.Move(guide, guide & ".away")
        Try
            Assert.AreEqual("There was an error trying to open the file", Open(main.MDC100ToolStripMenuItem, opened))
        Finally
            IO.File.Move(guide & ".away", guide)
        End Try
    End Sub

End Class
