<Order(4)>
Public Class MotorTests

    ''' <summary>
    ''' One shared Enter key press, raised through OnKeyPress to trigger a box's send-on-Enter
    ''' handling.
    ''' </summary>
    Private Shared ReadOnly Enter As New KeyPressEventArgs(ChrW(13))

    Private Shared Sub CtrlKey(ByVal main As CALRILIO, ByVal key As Keys)
        Raise(main, "OnKeyDown", New KeyEventArgs(Keys.Control Or key))
    End Sub

    ''' <summary>
    ''' Each test leaves the controller and the boxes at the factory settings.
    ''' </summary>
    <TearDown> Public Sub FactorySettings()
        Main.SerialPort1.Write("@" & Main.axis & "F" & vbCr)
        Main.readBtn.PerformClick()
    End Sub

    <Test> Public Sub Motion_StartStopBrakeDirectionAndMode()
        Dim main = Connected()
        main.strtBtn.PerformClick()
        ' VM reports the set speed only while the motor runs: DS 1500 in digital mode after Start,
        ' M0 after the brake.
        Assert.AreEqual("M1500", Holds("VM"))
        Assert.AreEqual("1500", main.speedTb.Text)
        main.brakeBtn.PerformClick()
        Assert.AreEqual("M0", Holds("VM"))
        Assert.AreEqual("ST.", Holds("VST"))
        CtrlKey(main, Keys.S)
        Assert.AreEqual("M1500", Holds("VM"))
        main.freewheelRB.Checked = True
        Assert.AreEqual("ST.", Holds("VST"), "the setting waits for Stop while the motor turns")
        CtrlKey(main, Keys.N)
        Assert.AreEqual("M0", Holds("VM"))
        Assert.AreEqual("ST,", Holds("VST"))
        ' speedTb is refreshed by polling, so the test waits for it instead of asserting at once.
        WaitUntil(Function() main.speedTb.Text = "0")
        main.brakeRB.Checked = True
        Assert.AreEqual("ST.", Holds("VST"))
        CtrlKey(main, Keys.S)
        CtrlKey(main, Keys.B)
        Assert.AreEqual("M0", Holds("VM"))
        main.ccwRB.Checked = True
        Assert.AreEqual("D-", Holds("VD"))
        main.cwRB.Checked = True
        Assert.AreEqual("D+", Holds("VD"))
        main.analogRB.Checked = True
        Assert.AreEqual("MOA", Holds("VMO"))
        Assert.AreEqual("S100", Holds("VS"))
        main.digitalRB.Checked = True
        Assert.AreEqual("MOD", Holds("VMO"))
    End Sub

    ''' <summary>
    ''' Each parameter goes out by a different trigger: a button, Enter in the box, or the box
    ''' losing focus.
    ''' </summary>
    <Test> Public Sub MotorParameters_SetByButtonEnterAndLeavingABox()
        Dim main = Connected()
        Type(main.polesTB, "6")
        main.polesBtn.PerformClick()
        Assert.AreEqual("P6", Holds("VP"))
        Type(main.digRPMTB, "2000")
        main.dspBtn.PerformClick()
        Assert.AreEqual("DS2000", Holds("VDS"))
        Type(main.lowLimTB, "200")
        Raise(main.lowLimTB, "OnKeyPress", Enter)
        Assert.AreEqual("N200", Holds("VN"))
        Type(main.uppLimTB, "3000")
        Raise(main.uppLimTB, "OnLostFocus", EventArgs.Empty)
        Assert.AreEqual("X3000", Holds("VX"))
    End Sub

    <Test> Public Sub MotorParameters_RangeChecksRestoreTheLastValue()
        Dim main = Connected()
        Const Order As String = "Please make sure that Lower Limit is smaller than or equal to the Upper Limit!"
        ' 99 is expected to be refused silently, with the box put back to 1500 and nothing sent.
        Type(main.digRPMTB, "99")
        Assert.AreEqual("", MessagesOf(Sub() main.dspBtn.PerformClick()))
        Assert.AreEqual("1500", main.digRPMTB.Text)
        Type(main.lowLimTB, "4001")
        ' 4001 lies above the factory upper limit 4000, so the lower limit would exceed it; the
        ' box returns to 100.
        Assert.AreEqual(Order, MessagesOf(Sub() main.AnaLowLimBtn.PerformClick()))
        Assert.AreEqual("100", main.lowLimTB.Text)
        Type(main.uppLimTB, "99")
        ' 99 lies below the lower limit 100, the same ordering rule from the other side.
        Assert.AreEqual(Order, MessagesOf(Sub() main.AnaUpLimBtn.PerformClick()))
        Assert.AreEqual("4000", main.uppLimTB.Text)
        Assert.AreEqual({"DS1500", "N100", "X4000"}, {Holds("VDS"), Holds("VN"), Holds("VX")})
    End Sub

    ''' <summary>
    ''' With this model in the label the same refusals restore the boxes without any message; the
    ''' Finally restores the default label.
    ''' </summary>
    <Test> Public Sub MotorParameters_BLWS23MDCRangesRestoreWithoutAMessage()
        Dim main = Connected()
        main.lblController.Text = "BLWS23MDC"
        Try
            Type(main.lowLimTB, "4001")
            Assert.AreEqual("", MessagesOf(Sub() main.AnaLowLimBtn.PerformClick()))
            Assert.AreEqual("100", main.lowLimTB.Text)
            Type(main.uppLimTB, "99")
            Assert.AreEqual("", MessagesOf(Sub() main.AnaUpLimBtn.PerformClick()))
            Assert.AreEqual("4000", main.uppLimTB.Text)
            Assert.AreEqual({"N100", "X4000"}, {Holds("VN"), Holds("VX")})
        Finally
            main.lblController.Text = "MDC100-050101USB"
        End Try
    End Sub

    <Test> Public Sub KeyFilters_ClearWhatIsOutOfRange()
        Dim main = Connected()
        ' 1 and the even counts 2 to 12 are kept, while odd counts above 1, 14 and letters clear
        ' the box.
        For Each poles In {"1", "2", "4", "6", "8", "10", "12"}
            Type(main.polesTB, poles)
            Assert.AreEqual(poles, main.polesTB.Text)
        Next
        For Each poles In {"3", "5", "7", "9", "11", "14", "x"}
            Type(main.polesTB, poles)
            Assert.AreEqual("", main.polesTB.Text)
        Next
        ' Each box paired with its highest accepted value; one more clears the box, and the box's
        ' name is the assertion message so a failure names it.
        Dim limits = {Tuple.Create(main.kpTB, 255), Tuple.Create(main.kiTB, 255), Tuple.Create(main.gainTB, 100),
                      Tuple.Create(main.kdpTB, 1023), Tuple.Create(main.rampTB, 99), Tuple.Create(main.ivTB, 100)}
        For Each limit In limits
            Type(limit.Item1, CStr(limit.Item2))
            Assert.AreEqual(CStr(limit.Item2), limit.Item1.Text, limit.Item1.Name)
            Type(limit.Item1, CStr(limit.Item2 + 1))
            Assert.AreEqual("", limit.Item1.Text, limit.Item1.Name)
        Next
        ' A letter after a digit clears the whole box rather than only the letter.
        Type(main.digRPMTB, "1a")
        Assert.AreEqual("", main.digRPMTB.Text)
    End Sub

    <Test> Public Sub ControllerParameters_SetByButtonEnterAndLeavingABox()
        Dim main = Connected()
        Type(main.kpTB, "60")
        main.kpBtn.PerformClick()
        Type(main.kiTB, "7")
        Raise(main.kiTB, "OnKeyPress", Enter)
        Type(main.gainTB, "20")
        main.kgBtn.PerformClick()
        Type(main.kdpTB, "500")
        Raise(main.kdpTB, "OnLostFocus", EventArgs.Empty)
        Type(main.ivTB, "30")
        main.ivBtn.PerformClick()
        Type(main.rampTB, "50")
        main.rampBtn.PerformClick()
        ' In the new version gainTB is sent as KD and kdpTB as KE, hence KD20 and KE500; in the
        ' old version gainTB goes out through ovGBtn as KG.
        Assert.AreEqual({"KP60", "KI7", "KD20", "KE500", "IV30", "T50"}, {"VKP", "VKI", "VKD", "VKE", "VIV", "VT"}.Select(Function(q) Holds(q)))
        main.SetToOldVersionToolStripMenuItem.PerformClick()
        Try
            Type(main.gainTB, "90")
            main.ovGBtn.PerformClick()
            Assert.AreEqual("KG90", Holds("VKG"))
        Finally
            main.SetToNewVersionToolStripMenuItem.PerformClick()
        End Try
    End Sub

    <Test> Public Sub ReadAll_ShowsTheControllersValues()
        Dim main = Connected()
        ' Writing to the program's port changes the controller behind the boxes, so only a read
        ' brings the values in; + then - leaves the direction counter-clockwise.
        main.SerialPort1.Write("@" & main.axis & "KP70" & vbCr)
        main.SerialPort1.Write("@" & main.axis & "+" & vbCr)
        main.SerialPort1.Write("@" & main.axis & "-" & vbCr)
        main.readBtn.PerformClick()
        Assert.AreEqual("70", main.kpTB.Text)
        Assert.IsTrue(main.ccwRB.Checked)
        main.SerialPort1.Write("@" & main.axis & "T40" & vbCr)
        main.SerialPort1.Write("@" & main.axis & "+" & vbCr)
        ' Ctrl+R is expected to read everything as readBtn does.
        CtrlKey(main, Keys.R)
        Assert.AreEqual("40", main.rampTB.Text)
        Assert.IsTrue(main.cwRB.Checked)
    End Sub

    <Test> Public Sub FactoryReset_RestoresControllerAndBoxes()
        Dim main = Connected()
        Type(main.kpTB, "60")
        main.kpBtn.PerformClick()
        Assert.AreEqual("KP60", Holds("VKP"))
        main.fRBtn.PerformClick()
        Assert.AreEqual("KP50", Holds("VKP"))
        Assert.AreEqual("50", main.kpTB.Text)
    End Sub

    <Test> Public Sub ReadError_DecodesOneLineABit()
        Dim main = Connected()
        MessagesOf(Sub() main.errBtn.PerformClick())
        Assert.AreEqual("0: There are no errors!", MessagesOf(Sub() main.errBtn.PerformClick()))
        ' KP 200 above 150 sets bit 16, KI 50 above 10 sets bit 32 and one pole sets bit 8, so the
        ' mask is 56; the program is expected to list the set bits from highest to lowest, one
        ' line each.
        Type(main.kpTB, "200")
        main.kpBtn.PerformClick()
        Type(main.kiTB, "50")
        main.kiBtn.PerformClick()
        Type(main.polesTB, "1")
        main.polesBtn.PerformClick()
        Dim nl = Environment.NewLine
        Assert.AreEqual("32: Bad Integrator range. Range is 0-10" & nl & "16: Bad Proportional range. Range is 0-150" & nl & "8: Poles have to be even numbers in 2-12 range" & nl,
                        MessagesOf(Sub() main.errBtn.PerformClick()))
        Assert.AreEqual({"KP50", "KI5", "P8"}, {Holds("VKP"), Holds("VKI"), Holds("VP")})
        ' With the box still holding 200, this sets bit 16 again; the VS reply then sits unread in
        ' the port, and Read Error must still decode only 16.
        main.kpBtn.PerformClick()
        main.SerialPort1.Write("@" & main.axis & "VS" & vbCr)
        WaitUntil(Function() main.SerialPort1.BytesToRead > 0)
        Assert.AreEqual("16: Bad Proportional range. Range is 0-150" & nl, MessagesOf(Sub() main.errBtn.PerformClick()), "a poll's reply was waiting")
    End Sub

End Class
