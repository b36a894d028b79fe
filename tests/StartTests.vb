<Order(1)>
Public Class StartTests

    ''' <summary>
    ''' Runs the program's own application framework, which runs once a process, on a thread of
    ''' its own. check runs once the splash has gone and the main window has read the controller;
    ''' the window is then closed during a poll, which must end the program with no message box.
    ''' </summary>
    Public Shared Sub RunProgram(ByVal check As Action(Of CALRILIO))
        Dim failure As Exception = Nothing
        Dim sawSplash As Boolean = False
        Dim checked As Boolean = False
        Dim t As New Threading.Thread(
            Sub()
                Dim poll As New Timer With {.Interval = 200}
                AddHandler poll.Tick,
                    Sub()
                        Dim app = WindowsApplication1.My.Application
                        Dim main As CALRILIO = WindowsApplication1.My.Forms.CALRILIO
                        If TypeOf app.SplashScreen Is Splash AndAlso app.SplashScreen.Visible Then sawSplash = True
                        If Not main.Visible OrElse app.SplashScreen IsNot Nothing OrElse Not main.Timer1.Enabled Then Exit Sub
                        poll.Stop()
                        checked = True
                        Try
                            check(main)
                        Catch ex As Exception
                            failure = ex
                        End Try
                        CloseDuringAPoll(main)
                    End Sub
                poll.Start()
                WindowsApplication1.My.Application.Run(New String() {})
            End Sub)
        t.Start()
        Assert.IsTrue(t.Join(60000), "the program did not end")
        If failure IsNot Nothing Then Throw failure
        Assert.IsTrue(checked, "the program ended before its main window connected and polled")
        Assert.IsTrue(sawSplash, "no splash before the main window")
    End Sub

    <Test> Public Sub Start_ConnectsAndReadsEverySetting()
        RunProgram(Sub(main)
                       Assert.IsTrue(main.MainMenuStrip.Visible)
                       Assert.AreEqual("Connection Established", main.lblStatus.Text)
                       Assert.AreEqual("V2.00", main.lblVersion.Text)
                       Dim shown = {main.polesTB, main.digRPMTB, main.lowLimTB, main.uppLimTB, main.kpTB, main.kiTB, main.gainTB, main.kdpTB, main.rampTB, main.ivTB, main.spTB, main.speedTb}.Select(Function(box) box.Text)
                       Assert.AreEqual({"8", "1500", "100", "4000", "50", "5", "10", "100", "10", "20", "1500", "0"}, shown)
                       Assert.IsTrue(main.digitalRB.Checked And main.cwRB.Checked And main.brakeRB.Checked)
                   End Sub)
    End Sub

End Class
