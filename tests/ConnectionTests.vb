<Order(2)>
Public Class ConnectionTests

    <Test> Public Sub Connect_DisconnectClearsAndConnectReads()
        Dim main = Connected()
        ' Queued before the click below, because that click shows the dialog modally and the
        ' dialog's buttons can only be reached from a timer tick while it is up.
        Later(Sub()
                  WindowsApplication1.My.Forms.Connect.CloseBtn.PerformClick()
                  WindowsApplication1.My.Forms.Connect.Close()
              End Sub)
        main.ConnectToolStripMenuItem1.PerformClick()
        Assert.AreEqual("Not Connected", main.lblStatus.Text)
        Assert.IsFalse(main.SerialPort1.IsOpen)
        ' Joining the three boxes checks in one assertion that all of them were emptied by the
        ' disconnect.
        Assert.AreEqual("", main.kpTB.Text & main.polesTB.Text & main.spTB.Text)

        Dim enabledAgain As Boolean
        Dim said = MessagesOf(Sub()
                                  Later(Sub()
                                            Dim dialog = WindowsApplication1.My.Forms.Connect
                                            ' The first click has no port selected and the second
                                            ' names a port with nothing behind it; each should
                                            ' raise one message box, and MessagesOf joins their
                                            ' texts with no separator, as in the expected string
                                            ' below.
                                            dialog.connectBtn.PerformClick()
                                            dialog.portComboBox.SelectedItem = "/dev/ttyS0"
                                            dialog.connectBtn.PerformClick()
                                            ' The failed connect is expected to leave the button
                                            ' and the port list enabled for another try; And
                                            ' evaluates both sides.
                                            enabledAgain = dialog.connectBtn.Enabled And dialog.portComboBox.Enabled
                                            dialog.Close()
                                        End Sub)
                                  main.ConnectToolStripMenuItem1.PerformClick()
                              End Sub)
        Assert.AreEqual("Please select a COM Port!Com Port does not Connect!", said)
        Assert.IsTrue(enabledAgain)

        ' A stray reply joins the axis reply, which is then not a plain number.
        main.lblVersion.Text = ""
        Dim stray As New Timer With {.Interval = 10}
        AddHandler stray.Tick, Sub()
                                   If main.lblVersion.Text = "" Then Exit Sub
                                   stray.Dispose()
                                   main.SerialPort1.Write("@#VP" & vbCr)
                               End Sub
        stray.Start()
        ConnectTo("/dev/ttyUSB0")
        Assert.AreEqual("Connection Established", main.lblStatus.Text)
        Assert.AreEqual("#", main.axis)
        Assert.AreEqual("50", main.kpTB.Text)
        Assert.IsTrue(main.Panel3.Enabled And main.Timer1.Enabled)
    End Sub

    <Test> Public Sub SelectController_FollowsTheModelAndReconnects()
        Dim main = Connected()
        For Each model In {"BLWS23MDC", "MDC100-050101USB"}
            Later(Sub()
                      WindowsApplication1.My.Forms.Form2.controllerComboBox.SelectedItem = model
                      WindowsApplication1.My.Forms.Form2.controllerBtn.PerformClick()
                  End Sub)
            main.ChooseControllerToolStripMenuItem.PerformClick()
            Assert.AreEqual(model, main.lblController.Text)
            ' Only the second model in the list is expected to enable the pole box and its button.
            Assert.AreEqual(model = "MDC100-050101USB", main.polesTB.Enabled And main.polesBtn.Enabled)
            Assert.IsTrue(main.SerialPort1.IsOpen And main.connected)
            Assert.AreEqual("P8", Holds("VP"))
        Next
    End Sub

    <Test> Public Sub DefineAxis_LaterCommandsUseTheNewAxis()
        Dim main = Connected()
        For Each axis In {"12", "0"}
            Dim pasted As String = Nothing
            Later(Sub()
                      ' Setting SelectedText inserts 1234 at the caret as a paste would; the test
                      ' expects the box to hold only 12 afterwards.
                      WindowsApplication1.My.Forms.AxisDefine.tbAxis.SelectedText = "1234"
                      pasted = WindowsApplication1.My.Forms.AxisDefine.tbAxis.Text
                      WindowsApplication1.My.Forms.AxisDefine.tbAxis.Text = axis
                      WindowsApplication1.My.Forms.AxisDefine.btnOk.PerformClick()
                  End Sub)
            main.DefineAxisToolStripMenuItem.PerformClick()
            Assert.AreEqual("12", pasted)
            Assert.AreEqual(axis, main.axis)
            Assert.AreEqual(axis, Holds("%", ""))
            Assert.AreEqual("P8", Holds("VP"))
            Assert.AreEqual("", Holds("VP", If(axis = "0", "12", "0")))
        Next
    End Sub

    <Test> Public Sub Version_SwitchesLayoutAndController()
        Dim main = Connected()
        main.SetToOldVersionToolStripMenuItem.PerformClick()
        StringAssert.Contains("V1", Holds("$"))
        Assert.IsTrue(main.ovGBtn.Visible And Not main.kgBtn.Visible And Not main.rampTB.Visible)
        main.SetToNewVersionToolStripMenuItem.PerformClick()
        StringAssert.Contains("V2", Holds("$"))
        Assert.IsTrue(Not main.ovGBtn.Visible And main.kgBtn.Visible And main.rampTB.Visible)
    End Sub

    <Test> Public Sub Polling_RefreshesSpeedsUntilTheConnectionIsLost()
        Dim main = Connected()
        Dim standin = Process.Start("mono", IO.Path.Combine(TestContext.CurrentContext.TestDirectory, "../../../../stubs/controller/bin/Debug/net48/Controller.exe") & " /dev/ttyUSB7")
        Try
            WaitUntil(Function() IO.File.Exists("/dev/ttyUSB7"))
            ConnectTo("/dev/ttyUSB7")
            main.SerialPort1.Write("@#M2000" & vbCr)
            WaitUntil(Function() main.spTB.Text = "2000")
            Dim said = MessagesOf(Sub()
                                      standin.Kill()
                                      WaitUntil(Function() Not main.connected)
                                  End Sub)
            Assert.AreEqual("Connection has been lost", said)
            Assert.AreEqual("Not Connected", main.lblStatus.Text)
            Assert.AreEqual("", main.spTB.Text & main.kpTB.Text)
        Finally
            ' A killed process does not run its exit handler, so the link it would have removed is
            ' deleted here.
            If Not standin.HasExited Then standin.Kill()
            IO.File.Delete("/dev/ttyUSB7")
        End Try
    End Sub

End Class

<Order(9)>
Public Class CloseTests

    <Test> Public Sub Close_DuringAPollClosesThePortAndEveryWindowQuietly()
        Dim main = Connected()
        ' An empty result means no message box came up while the port closed mid-poll.
        Assert.AreEqual("", MessagesOf(Sub()
                                           CloseDuringAPoll(main)
                                           WaitUntil(Function() main.IsDisposed)
                                       End Sub))
        Assert.IsFalse(main.SerialPort1.IsOpen)
        Assert.IsTrue(main.IsDisposed)
        Assert.AreEqual(0, Application.OpenForms.Count)
    End Sub

End Class
