''' <summary>The main window's link to the headend, against the stand-in.</summary>
Public Class LinkTests
    ''' <summary>
    ''' Clicking ComPortBut opens the port dialog, and the handler assigned to OnModal drives that
    ''' dialog. The assertions then check the slot data the main window read back from Head, and
    ''' that this data lives in the stored headend.
    ''' </summary>
    <Fact>
    Public Sub ConnectReadsTheHeadendsSlots()
        Harness.Run(Sub()
                        ' ComPort is emptied first, so the connection that follows comes only from
                        ' the entry chosen in the dialog.
                        Main.GV.ComPort = ""
                        ' The handler picks the TCP entry, host and port joined by a colon, and
                        ' confirms with OK, as a user would.
                        OnModal = Sub(f)
                                      Dim c = CType(f, ComPortForm)
                                      c.ComList.SelectedItem = "127.0.0.1:11221"
                                      c.OKBut.PerformClick()
                                  End Sub
                        Main.ComPortBut.PerformClick()
                        ' After the read, the window is enabled again. Slot 1 is a four-channel
                        ' S2->Quad card with QAM output whose output A sits at 306 MHz. Slot 6 has
                        ' an HDMI input, and slot 8 has no card type.
                        Assert.True(Main.Enabled)
                        Assert.Equal("S2->Quad", Main.GV.SlotData(1).CardType)
                        Assert.Equal(4, Main.GV.SlotData(1).Channels)
                        Assert.Equal(Main.QamType, Main.GV.SlotData(1).OutputType)
                        Assert.Equal(306.0, Main.GV.SlotData(1).A.ModFreq)
                        Assert.StartsWith("S21", Main.GV.SlotData(1).A.ModKanal)
                        Assert.Equal(Main.HDMIType, Main.GV.SlotData(6).InputType)
                        Assert.True(String.IsNullOrEmpty(Main.GV.SlotData(8).CardType))
                        ' GV is the same instance as entry 1 of GV5, so the read filled the stored
                        ' headend itself.
                        Assert.Same(Main.GV, Main.GVArr.GV5(1))
                        ' HSLOT8 among the received commands shows that the read reached slot 8,
                        ' even though it is empty.
                        Assert.Contains("HSLOT8", Head.Received)
                    End Sub, False)
    End Sub

    ''' <summary>
    ''' Covers the same read over a serial device instead of TCP, so both link paths end at the same
    ''' headend.
    ''' </summary>
    <Fact>
    Public Sub SerialPortReadsTheHeadend()
        Harness.Run(Sub()
                        ' The started process bridges a pseudo-terminal, linked at /dev/ttyUSB9,
                        ' to Head's TCP port. The serial port then talks to the same headend.
                        Dim link = Process.Start("socat", "pty,link=/dev/ttyUSB9,raw,echo=0 tcp:127.0.0.1:11221")
                        Try
                            Dim t = Main.NowTimer
                            ' Checks every 50 for the link file, for at most about 5 s as NowTimer
                            ' counts. The Or evaluates both sides on each pass.
                            Do Until File.Exists("/dev/ttyUSB9") Or Main.NowTimer - t > 5
                                Main.sleep(50)
                            Loop
                            OnModal = Sub(f)
                                          Dim c = CType(f, ComPortForm)
                                          ' The dialog lists the device in upper case. The stored
                                          ' ComPort, asserted below, keeps the real lower-case
                                          ' path.
                                          c.ComList.SelectedItem = "/DEV/TTYUSB9"
                                          c.OKBut.PerformClick()
                                      End Sub
                            Main.ComPortBut.PerformClick()
                            Assert.Equal("/dev/ttyUSB9", Main.GV.ComPort)
                            Assert.True(Main.SP1.IsOpen)
                            Assert.Equal("S2->Twin CI", Main.GV.SlotData(2).CardType)
                        Finally
                            ' Runs even when an assertion fails. The port is closed, the bridging
                            ' process killed and the link file removed, so a later run waits for a
                            ' fresh link.
                            Main.ClosePort()
                            link.Kill()
                            File.Delete("/dev/ttyUSB9")
                        End Try
                    End Sub, False)
    End Sub

    ''' <summary>
    ''' Two headends are read one after the other, and switching between them must bring each one's
    ''' own slot data back.
    ''' </summary>
    <Fact>
    Public Sub SwitchingHeadendsKeepsEachOnesData()
        Harness.Run(Sub()
                        ' Index 1 of HeadendCombo is headend 2. Selecting it alone makes GV point
                        ' to GV5(2).
                        Main.HeadendCombo.SelectedIndex = 1
                        Assert.Equal(2, Main.GVArr.ActiveHeadendNr)
                        Assert.Same(Main.GVArr.GV5(2), Main.GV)
                        ' Headend 2 is reached on the same host at port 11222, and its slot 2
                        ' holds a different card than headend 1's.
                        Main.GV.ComPort = "127.0.0.1"
                        Main.GV.RemotePort = 11222
                        Main.ReadHeadend()
                        Assert.Equal(2, Main.GetHeadendnr())
                        Assert.Equal("QPSK->Qam typ 2", Main.GV.SlotData(2).CardType)
                        ' Switching back to headend 1 restores its own slot 2 card. Reading
                        ' headend 2 therefore left headend 1's data untouched.
                        Main.LoadHeadend(1, False)
                        Assert.Equal("S2->Twin CI", Main.GV.SlotData(2).CardType)
                        Assert.Equal(1, Main.GetHeadendnr())
                        ' a dialog that leaves headend 2 active, as the surveillance loop does: the window names and shows it
                        OnModal = Sub(f)
                                      Main.GVArr.ActiveHeadendNr = 2
                                      Main.GV = Main.GVArr.GV5(2)
                                      f.Close()
                                  End Sub
                        ' The dialog closes at once. The checks after it show that the window took
                        ' headend 2 over: combo index 1, the port button text as host:port, and
                        ' the slot 2 label with its card type.
                        Main.ProgBut.PerformClick()
                        Assert.Equal(1, Main.HeadendCombo.SelectedIndex)
                        Assert.Equal("127.0.0.1:11222", Main.ComPortBut.Text)
                        Assert.StartsWith("Slot 2: QPSK->Qam typ 2", Main.SlotGroup.Controls.Cast(Of Control).First(Function(c) c.Text.StartsWith("Slot 2:")).Text)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Tuner A of slot 2 gets values typed into the main window, and its status label follows the
    ''' lock the card reports.
    ''' </summary>
    <Fact>
    Public Sub TunerSettingsReachTheCardAndShowTheLock()
        Harness.Run(Sub()
                        ' SlotCombo index 1 is slot 2. Its first tuner, Tuners(0), is tuner A.
                        Main.SlotCombo.SelectedIndex = 1
                        Main.satfreqA.Text = "11494"
                        Main.symbolrateA.Text = "22000"
                        Main.outputqamA.Text = "256"
                        Main.sendalltunerdata1.PerformClick()
                        Dim t = Head.Slots(2).Tuners(0)
                        ' The frequency arrives in kHz, so 11494 MHz becomes 11494000. C holds the
                        ' QAM order, 256.
                        Assert.Equal(11494000L, t.T)
                        Assert.Equal(256, t.C)
                        Assert.StartsWith("Lock / ", Main.StatusQamA.Text)
                        Assert.Equal(Color.Green, Main.StatusQamA.ForeColor)
                        ' At 11500 MHz the card reports no lock, and the label shows nolock in
                        ' red.
                        Main.satfreqA.Text = "11500"
                        Main.sendalltunerdata1.PerformClick()
                        Assert.Equal("nolock", Main.StatusQamA.Text)
                        Assert.Equal(Color.Red, Main.StatusQamA.ForeColor)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Covers the card command paths that report failure: an empty slot, an *ERR answer and no
    ''' answer within the timeout.
    ''' </summary>
    <Fact>
    Public Sub CardCommandsFailOnErrTimeoutAndEmptySlots()
        Harness.Run(Sub()
                        Dim r As String = ""
                        ' Slot 8 holds no card, so selecting it returns False. Slot 1 has a card
                        ' and returns True.
                        Assert.False(Main.SetActiveSlot(8, False, False, False))
                        Assert.True(Main.SetActiveSlot(1, False, False, False))
                        ' XYZ is answered with *ERR. The call counts this as a failure but still
                        ' hands the reply back in r.
                        Assert.False(Main.SendComdataS2Qam("XYZ", r, False, 1.6D, False, True, False))
                        Assert.EndsWith("*ERR" & vbCrLf, r)
                        ' With the remote port moved to 11229, no answer comes. The call fails, r
                        ' stays empty, and the time taken must lie between 0.4 and 3 around the
                        ' 0.5 timeout.
                        Main.GV.RemotePort = 11229
                        Dim t = Main.NowTimer
                        Assert.False(Main.SendComdataS2Qam("SINFO", r, False, 0.5D, False, True, False))
                        Assert.Equal("", r)
                        Assert.InRange(Main.NowTimer - t, 0.4, 3)
                        ' With UseTCP set and the port restored, the same SINFO succeeds and
                        ' returns the card's TYPE line.
                        Main.GVArr.UseTCP = True
                        Main.GV.RemotePort = 11221
                        Assert.True(Main.SendComdataS2Qam("SINFO", r, False, 1.6D, False, True, False))
                        Assert.Contains("TYPE: S2->Quad", r)
                    End Sub)
    End Sub
End Class
