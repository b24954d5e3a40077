''' <summary>
''' Diagnostics, surveillance and signal test, opened by their buttons in the main window.
''' Stand-in headend 1: slot 7 is the QAM-input card (the surveillance unit); slots 1, 3, 6 are
''' MainTech cards; slot 2 tuner B sits on a transponder of C/N 6.5; slot 3 tuner D is not tuned.
''' </summary>
Public Class MonitorTests

    ''' <summary>How often the stand-in received exactly this command.</summary>
    Private Shared Function Sent(ByVal Cmd As String) As Integer
        ' Head's received list is counted under Head.SyncRoot, so commands still arriving do not
        ' change it during the count.
        SyncLock Head.SyncRoot
            Return Head.Received.Where(Function(c) c = Cmd).Count
        End SyncLock
    End Function

    ''' <summary>True when the stand-in received these commands in this order (others between).</summary>
    Private Shared Function SentInOrder(ParamArray Cmds() As String) As Boolean
        SyncLock Head.SyncRoot
            ' i is the index of the next awaited command, and each match moves it on, so other
            ' commands in between are skipped. For A, B against A, X, B, i goes 0, 1, 1, 2, and
            ' the result is True.
            Dim i = 0
            For Each c In Head.Received
                If i < Cmds.Length AndAlso c = Cmds(i) Then i += 1
            Next
            Return i = Cmds.Length
        End SyncLock
    End Function

    ''' <summary>
    ''' While a dialog's loop runs (its DoEvents lets timer ticks through), asks Done every 20 ms;
    ''' when it says so, or after 60 s, calls StopIt once.
    ''' </summary>
    Private Shared Sub StopWhen(ByVal Done As Func(Of Boolean), ByVal StopIt As Action)
        ' A Tick handler on the thread that runs the dialog's loop checks Done every 20 ms, so
        ' checks and the stop happen inside that loop.
        Dim t As New Timer With {.Interval = 20}
        Dim t0 = Now
        AddHandler t.Tick, Sub()
                               ' And does not short-circuit, so Done runs on every tick. The tick
                               ' returns early only while Done is False and under 60 s have
                               ' passed.
                               If Not Done() And (Now - t0).TotalSeconds < 60 Then Exit Sub
                               ' The timer is stopped before StopIt, so StopIt runs once even if
                               ' it lets further ticks through.
                               t.Stop()
                               StopIt()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Sets the C/N of the stand-in's transponder at MHz.</summary>
    Private Shared Sub SetCN(ByVal MHz As Integer, ByVal CN As Double)
        SyncLock Head.SyncRoot
            ' First throws if no transponder has that frequency, so a wrong MHz fails the test at
            ' once.
            Head.Transponders.First(Function(tp) tp.FreqMHz = MHz).CN = CN
        End SyncLock
    End Sub

    ''' <summary>A mouse button pressed on Start/Stop (UberwachungsForm acts on MouseDown).</summary>
    Private Shared Sub Press(ByVal f As UberwachungsForm, ByVal b As MouseButtons)
        CallPrivate(f, "StartStopBut_MouseDown", f.StartStopBut, New MouseEventArgs(b, 1, 5, 5, 0))
    End Sub

    Private Shared Function Lamp(ByVal f As UberwachungsForm, ByVal Nr As String) As Color
        ' Lamps are shapes named Oval plus slot and output, such as Oval3A. The result is the
        ' colour the lamp is filled with.
        Return f.ShapeContainer2.Shapes.First(Function(s) s.Name = "Oval" & Nr).FillColor
    End Function

    ' ---------------------------------------------------------------- diagnostics

    <Fact>
    Public Sub DiagnosticsPollsTheListedTunersUntilCancelAndLogsRowsAndErrors()
        ' The dialog polls the tuners in its card list round after round, writes rows to its boxes
        ' and to date-named logs, and stores the list.
        Harness.Run(Sub()
                        Dim box = "", errs = ""
                        OnModal = Sub(m)
                                      Dim f = DirectCast(m, DiagForm)
                                      ' 2a3d lists slot 2 tuner a and slot 3 tuner d. The header
                                      ' and registry show them upper-cased.
                                      f.DiagKarten.Text = "2a3d"
                                      ' 3J queries tuner d of slot 3. Two of them mean two rounds
                                      ' have run, and a second press on StartBut cancels.
                                      StopWhen(Function() Sent("3J") >= 2, AddressOf f.StartBut.PerformClick)   ' Cancel
                                      Dim culture = Threading.Thread.CurrentThread.CurrentCulture
                                      ' The culture is restored in Finally, so a failing run does
                                      ' not leave en-US on the test thread.
                                      Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")  ' dates with slashes
                                      Try
                                          f.StartBut.PerformClick()            ' runs until Cancel
                                      Finally
                                          Threading.Thread.CurrentThread.CurrentCulture = culture
                                      End Try
                                      box = f.DiagKartenBox.Text
                                      errs = f.ErrorBox.Text
                                      f.ExitBut.PerformClick()
                                  End Sub
                        Main.DiagBut.PerformClick()
                        ' Each round selects a slot and then queries its tuner: slot 2 tuner 0,
                        ' then slot 3 tuner 3, and the same again in the second round.
                        Assert.True(SentInOrder("HSLOT2", "0J", "HSLOT3", "3J", "HSLOT2", "0J", "HSLOT3", "3J"))
                        ' 2a locks at -38.0 dBm, C/N 12.0; 3d is not tuned: -70 dBm, no C/N, BER 9.9, errors 1, 2, ...
                        Dim row1 = "-38." & vbTab & "12.0" & vbTab & "0.0" & vbTab & "0" & vbTab & "-70." & vbTab & "0.0" & vbTab & "9.9" & vbTab & "1"
                        Dim lines = Split(box, vbCrLf)
                        ' Card names head the columns, with four tabs after 2A, one per column of
                        ' its block.
                        Assert.Contains("2A" & vbTab & vbTab & vbTab & vbTab & "3D", lines)
                        Assert.Contains("dBm" & vbTab & "CN" & vbTab & "BER -7" & vbTab & "Err" & vbTab & "dBm" & vbTab & "CN" & vbTab & "BER -7" & vbTab & "Err", lines)
                        Assert.Contains(row1, lines)
                        ' Replacing the final 1 with 2 gives the second round's row, since 3d's
                        ' error count grows.
                        Assert.Contains(Left(row1, row1.Length - 1) & "2", lines)
                        ' The row is out of limits, so the error box also holds it, after a prefix
                        ' ending in a space and a tab.
                        Assert.Contains(Split(errs, vbCrLf), Function(l) l.EndsWith(" " & vbTab & row1))
                        Dim temp = Environment.GetEnvironmentVariable("Temp")
                        ' There are exactly two diag files, named by today's date. Ordering by
                        ' length puts the row log ahead of diagErr.
                        Dim logs = Directory.GetFiles(temp, "diag*.txt").Select(Function(p) Path.GetFileName(p)).ToList
                        Assert.Equal({"diag" & Now.ToString("M.d.yyyy") & ".txt", "diagErr" & Now.ToString("M.d.yyyy") & ".txt"}, logs.OrderBy(Function(n) n.Length))
                        Assert.Contains(row1, File.ReadAllText(Path.Combine(temp, logs.First(Function(n) Not n.StartsWith("diagErr")))))
                        Assert.Contains(row1, File.ReadAllText(Path.Combine(temp, logs.First(Function(n) n.StartsWith("diagErr")))))
                        ' The list is stored upper-cased under Kartdiag in the registry.
                        Assert.Equal("2A3D", My.Computer.Registry.GetValue(hauptform.RegKey, "Kartdiag", ""))
                    End Sub)
    End Sub

    ''' <summary>
    ''' Each pass runs one list briefly, and the result records whether the error box got a row.
    ''' </summary>
    <Fact>
    Public Sub DiagnosticsLogsARowWhenPowerCnBerOrErrorsAreOutOfLimits()
        Harness.Run(Sub()
                        Dim logged As New Dictionary(Of String, Boolean)
                        OnModal = Sub(m)
                                      Dim f = DirectCast(m, DiagForm)
                                      ' One pass over List; True when a row went to the error box.
                                      Dim Pass = Function(List As String) As Boolean
                                                     ' CLSBut clears the boxes, so each pass sees only
                                                     ' its own rows.
                                                     f.CLSBut.PerformClick()
                                                     f.DiagKarten.Text = List
                                                     ' Done is True at once, so the run stops at the
                                                     ' first tick.
                                                     StopWhen(Function() True, AddressOf f.StartBut.PerformClick)
                                                     f.StartBut.PerformClick()
                                                     ' Blank lines and lines that begin with a tab are
                                                     ' not counted as logged rows.
                                                     Return f.ErrorBox.Lines.Any(Function(l) l <> "" AndAlso Not l.StartsWith(vbTab))
                                                 End Function
                                      ' 7a receives output A of slot 1 (C/N 35.4): its level follows that output's attenuator
                                      SyncLock Head.SyncRoot : Head.Slots(1).Tuners(0).Attenuator = 78 : End SyncLock
                                      logged("-54 dBm") = Pass("7a")
                                      SyncLock Head.SyncRoot : Head.Slots(1).Tuners(0).Attenuator = 80 : End SyncLock
                                      logged("-55 dBm") = Pass("7a")
                                      ' 2b sits on the transponder with C/N 6.5 and BER 1.5, and
                                      ' is logged.
                                      logged("C/N 6.5, BER 1.5") = Pass("2b")
                                      logged("in limits") = Pass("2a")
                                      ' Three errors on slot 2 tuner a make its otherwise clean
                                      ' row out of limits.
                                      SyncLock Head.SyncRoot : Head.Slots(2).Tuners(0).ErrorCount = 3 : End SyncLock
                                      logged("3 errors") = Pass("2a")
                                      f.ExitBut.PerformClick()
                                  End Sub
                        Main.DiagBut.PerformClick()
                        Assert.False(logged("-54 dBm"))
                        Assert.True(logged("-55 dBm"))
                        Assert.True(logged("C/N 6.5, BER 1.5"))
                        Assert.False(logged("in limits"))
                        Assert.True(logged("3 errors"))
                    End Sub)
    End Sub

    ' ---------------------------------------------------------------- surveillance

    <Fact>
    Public Sub SurveillanceChecksTheFrontEndsAndTunesTheUnitToEachQamOutputUntilStop()
        ' With outputs checked, surveillance checks the front ends and tunes the unit to each QAM
        ' output, round after round, until Stop.
        Harness.Run(Sub()
                        Dim units As String() = Nothing
                        ' seen collects every colour lamps 1A and 3A take while the run goes,
                        ' since they change before the run ends.
                        Dim seen As New Dictionary(Of String, HashSet(Of Color)) From {{"1A", New HashSet(Of Color)}, {"3A", New HashSet(Of Color)}}
                        Dim lamp1 As Color, lamp2 As Color, lamp3 As Color, lamp6 As Color, shown1 As Color, shown3 As Color, label11 = "", label71 = "", log = ""
                        OnModal = Sub(m)
                                      Dim f = DirectCast(m, UberwachungsForm)
                                      ' The combo lists the surveillance units found. On headend 1
                                      ' this is only slot 7's card.
                                      units = f.KassetteCombo.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray
                                      ' Outputs are checked and the C/N check is off, so the run
                                      ' tunes the unit through the outputs.
                                      f.OutputCheck.Checked = True
                                      f.CheckCNBox.Checked = False
                                      StopWhen(Function()
                                                   For Each k In seen.Keys
                                                       seen(k).Add(Lamp(f, k))
                                                   Next
                                                   Return Sent("0T0338000") > 0              ' the unit is on to slot 2
                                               End Function, Sub() Press(f, MouseButtons.Left))  ' Stop
                                      Press(f, MouseButtons.Left)              ' Start: runs until Stop
                                      ' The colours are taken after Stop and before Show errors
                                      ' repaints them.
                                      lamp1 = Lamp(f, "1A") : lamp2 = Lamp(f, "2A") : lamp3 = Lamp(f, "3A") : lamp6 = Lamp(f, "6A")
                                      label11 = f.Label11.Text : label71 = f.Label71.Text
                                      log = f.StatusBox.Text
                                      f.ShowErrorBut.PerformClick()
                                      shown3 = Lamp(f, "3A") : shown1 = Lamp(f, "1A")
                                      ' The values typed here, with OK, must reach the registry as
                                      ' CNValue and CNMinValue. 12,5 keeps its comma as text.
                                      f.CNWertTextBox.Text = "4"
                                      f.CNMinTextBox.Text = "12,5"
                                      f.OkBut.PerformClick()
                                  End Sub
                        Main.UberwachungBut.PerformClick()
                        DH8TwinProgrammer.My.MyProject.Forms.UberwachungsForm = Nothing     ' OK only hid it
                        Assert.Equal({"Basis 1 cassette 7"}, units)
                        ' front ends: slot 3 (tuner D not tuned) red and logged, slot 1 yellow while checked
                        Assert.Contains(Color.Red, seen("3A"))
                        Assert.Contains(Color.Yellow, seen("1A"))
                        Assert.Equal(Color.Orange, lamp3)                  ' red, then marked after the pass
                        Assert.Equal(Color.Green, lamp6)                   ' two tuners, both locked
                        Assert.Contains(Split(log, vbCrLf), Function(l) l.StartsWith("1 3 ") And l.EndsWith("D:nolock"))
                        ' outputs: the unit tuned to slot 1's four outputs in two rounds, then on to slot 2
                        Assert.True(SentInOrder("HSLOT7", "0m3", "1m3", "0T0306000", "0S06900", "1T0314000", "1S06900", "0C8", "1C8",
                                                "0T0322000", "0S06900", "1T0330000", "1S06900", "0C8", "1C8", "1J", "0T0338000"))
                        ' Mode 3 on the unit's first tuner follows the 0m3 command.
                        Assert.Equal(3L, Head.Slots(7).Tuners(0).Mode)
                        Assert.Equal(Color.Green, lamp1)
                        Assert.Equal(Color.Yellow, lamp2)
                        ' Label11 shows slot 1's output bitrates, and Label71 names slot 7 as the
                        ' unit.
                        Assert.StartsWith("A:48.5 Mbit/s B:50.0 Mbit/s", label11)
                        Assert.Equal("Surveillance unit", label71)
                        ' Show errors marks the slots with a logged fault
                        Assert.Equal(Color.DarkOrange, shown3)
                        Assert.Equal(Color.Green, shown1)
                        Assert.Equal("4", CStr(My.Computer.Registry.GetValue(hauptform.RegKey, "CNValue", "")))
                        Assert.Equal("12,5", My.Computer.Registry.GetValue(hauptform.RegKey, "CNMinValue", ""))
                    End Sub)
    End Sub

    <Fact>
    Public Sub SurveillanceFlagsACnDropBelowThePeakAndACnUnderTheMinimum()
        Harness.Run(Sub()
                        Dim log = "", label11 = "", lamp1 As Color
                        OnModal = Sub(m)
                                      Dim f = DirectCast(m, UberwachungsForm)
                                      f.CNWertTextBox.Text = "2"       ' allowed drop below the peak, dB
                                      f.CNMinTextBox.Text = "10,5"     ' slot 1 D has 10.4
                                      Dim dropAt = 0
                                      StopWhen(Function()
                                                   ' The C/N is lowered once, after the first status
                                                   ' query, so earlier readings give a peak to compare
                                                   ' with.
                                                   If dropAt = 0 And Sent("SSTAT") >= 1 Then
                                                       SetCN(11494, 10.9)     ' slot 1 B: 2.2 dB under its 13.1
                                                       dropAt = Sent("SSTAT")
                                                   End If
                                                   If dropAt = 0 OrElse Sent("SSTAT") < dropAt + 3 Then Return False   ' all three checked again
                                                   lamp1 = Lamp(f, "1A")               ' before the end of the pass marks the lamps
                                                   Return True
                                               End Function, Sub() Press(f, MouseButtons.Left))
                                      Press(f, MouseButtons.Left)
                                      log = f.StatusBox.Text : label11 = f.Label11.Text
                                      f.Close()
                                  End Sub
                        Main.UberwachungBut.PerformClick()
                        Dim slot1 = Split(log, vbCrLf).Where(Function(l) l.StartsWith("1 1 ")).ToList
                        ' Only B falls more than 2 below its peak: 13.1 - 10.9 = 2.2. Only D, at
                        ' 10.4, is under 10,5. Values print with a decimal comma.
                        Assert.Contains(slot1, Function(l) l.EndsWith(" B CN diff 10,9  D CN Min 10,4"))
                        Assert.DoesNotContain(slot1, Function(l) l.Contains("A CN") Or l.Contains("C CN"))
                        ' Label11 shows the C/N of each of slot 1's four tuners.
                        Assert.Equal("A:12,3 B:10,9 C:11,2 D:10,4", label11)
                        Assert.Equal(Color.Red, lamp1)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SurveillanceFlagsInputErrorCountersThatGrow()
        Harness.Run(Sub()
                        Dim log = "", report = ""
                        ' The counters are set before the dialog opens, so the first pass already
                        ' sees them.
                        SyncLock Head.SyncRoot
                            Head.Slots(1).Tuners(1).Err3 = 5                   ' counted before the start
                            Head.Slots(1).Tuners(2).Inacc = 9
                        End SyncLock
                        OnModal = Sub(m)
                                      Dim f = DirectCast(m, UberwachungsForm)
                                      ' A drop of 99 and a minimum of 0 keep C/N from logging, so
                                      ' only counter lines appear.
                                      f.CNWertTextBox.Text = "99"
                                      f.CNMinTextBox.Text = "0"
                                      Dim bumpAt = 0
                                      StopWhen(Function()
                                                   ' One inaccuracy is added after the first status
                                                   ' query, so a later pass sees the count grow from 9
                                                   ' to 10.
                                                   If bumpAt = 0 And Sent("SSTAT") >= 1 Then
                                                       SyncLock Head.SyncRoot
                                                           Head.Slots(1).Tuners(2).Inacc += 1     ' slot 1 C loses a packet
                                                       End SyncLock
                                                       bumpAt = Sent("SSTAT")
                                                   End If
                                                   ' Three more status queries after the bump let later
                                                   ' passes compare the counts.
                                                   Return bumpAt > 0 AndAlso Sent("SSTAT") >= bumpAt + 3
                                               End Function, Sub() Press(f, MouseButtons.Left))
                                      Press(f, MouseButtons.Left)
                                      log = f.StatusBox.Text
                                      f.ShowACCErrBut.PerformClick()
                                      report = f.StatusBox.Text
                                      f.Close()
                                  End Sub
                        Main.UberwachungBut.PerformClick()
                        Dim slot1 = Split(log, vbCrLf).Where(Function(l) l.StartsWith("1 1 ")).ToList
                        ' the first pass reports an err3 count above 4 on its channel; later passes only growth (9 to 10)
                        Assert.Single(slot1, Function(l) l.EndsWith(" INACC Err b:: 0 err1:0 err2:0 err3:5"))
                        Assert.Single(slot1, Function(l) l.EndsWith(" INACC Err c:: 10 err1:0 err2:0 err3:0"))
                        ' Slot 1 has two lines in all: the unchanged counts of b are not logged
                        ' again.
                        Assert.Equal(2, slot1.Count)
                        ' ShowACCErrBut writes the current counters per slot and channel to the
                        ' status box.
                        Assert.Contains("B1 1 C : 10 err1:0 err2:0 err3:0" & vbCrLf, report)
                    End Sub)
    End Sub

    <Fact>
    Public Sub SurveillanceTunesToTheOutputsInSlotsAfterTheUnit()
        Harness.Run(Sub()
                        SyncLock Head.SyncRoot                      ' the unit in slot 6, the HDMI card (386/394 MHz) after it in 7
                            ' The two slot objects and their Slot numbers are swapped, so the unit
                            ' sits in slot 6. ReadHeadend then reads the new layout.
                            Dim unit = Head.Slots(7)
                            Head.Slots(7) = Head.Slots(6) : Head.Slots(7).Slot = 7
                            Head.Slots(6) = unit : unit.Slot = 6
                        End SyncLock
                        Main.ReadHeadend()
                        OnModal = Sub(m)
                                      Dim f = DirectCast(m, UberwachungsForm)
                                      f.OutputCheck.Checked = True
                                      f.InputCheck.Checked = False
                                      ' Stops when the unit reaches 386 MHz, the first output in
                                      ' slot 7 after it. Otherwise it stops when 306 MHz, slot 1's
                                      ' first output, comes a second time.
                                      StopWhen(Function() Sent("0T0386000") > 0 Or Sent("0T0306000") > 1, Sub() Press(f, MouseButtons.Left))
                                      Press(f, MouseButtons.Left)
                                      f.Close()
                                  End Sub
                        Main.UberwachungBut.PerformClick()
                        ' One tune to 386 MHz shows that outputs after the unit's slot are
                        ' visited, once per round.
                        Assert.Equal(1, Sent("0T0386000"))
                    End Sub)
    End Sub

    ' ---------------------------------------------------------------- signal test

    <Fact>
    Public Sub SignalTestRatesTheFourTunersOfTheActiveSlot()
        Harness.Run(Sub()
                        Main.SlotCombo.SelectedIndex = 2            ' slot 3: A-C locked (QPSK, QPSK, 8-PSK), D not tuned
                        Dim f As SignalTestForm = Nothing
                        OnModal = Sub(m)
                                      f = DirectCast(m, SignalTestForm)
                                      f.CloseBut.PerformClick()
                                  End Sub
                        Main.SignalTestBut.PerformClick()
                        ' The test selects the slot, reads status once, then queries tuners 0 to
                        ' 3.
                        Assert.True(SentInOrder("HSLOT3", "SSTAT", "0J", "1J", "2J", "3J"))
                        ' A: -33.1 dBm gives 68 dB, C/N 10.4 (QPSK): both green
                        Assert.Equal("Signal:68dB", f.SignalALabel.Text)
                        Assert.Equal(Color.Green, f.ShapeSignalA.FillColor)
                        ' The signal bar of tuner A is 70 wide and its C/N bar 24.
                        Assert.Equal(70, f.ShapeSignalA.Width)
                        Assert.Equal(Color.Green, f.ShapeCNA.FillColor)
                        Assert.Equal(24, f.ShapeCNA.Width)
                        Assert.Contains(" - Status      : lock", f.SignalDataTextA.Text)
                        ' D: no lock, short red bars
                        Assert.Equal("Signal:0dB", f.SignalDLabel.Text)
                        Assert.Equal(Color.Red, f.ShapeSignalD.FillColor)
                        Assert.Equal(Color.Red, f.ShapeCND.FillColor)
                        ' 5 is the width of the short red bars shown when nothing is measured.
                        Assert.Equal(5, f.ShapeSignalD.Width)
                        Assert.Equal(5, f.ShapeCND.Width)
                        Assert.Contains("nolock", f.SignalDataTextD.Text)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Tuner A of slot 2 is 8-PSK, and its C/N is rated against thresholds other than QPSK's.
    ''' </summary>
    <Fact>
    Public Sub SignalTestRates8PskByItsOwnThresholds()
        Harness.Run(Sub()
                        Main.SlotCombo.SelectedIndex = 1            ' slot 2, two tuners: A 8-PSK C/N 12.0, B QPSK C/N 6.5
                        Dim cn As New List(Of String)
                        Dim sigA As Color, sigWidth = 0, cnB As Color, cnC As Color, cnCWidth = 0
                        OnModal = Sub(m)
                                      Dim f = DirectCast(m, SignalTestForm)
                                      ' cn records colour name and width after each measurement:
                                      ' the first one at opening, then at C/N 13.5 and at 11.5.
                                      cn.Add(f.ShapeCNA.FillColor.Name & f.ShapeCNA.Width)
                                      sigA = f.ShapeSignalA.FillColor : sigWidth = f.ShapeSignalA.Width
                                      ' 11914 MHz is the transponder of tuner A. TestBut then
                                      ' measures again.
                                      SetCN(11914, 13.5)
                                      f.TestBut.PerformClick()
                                      cn.Add(f.ShapeCNA.FillColor.Name & f.ShapeCNA.Width)
                                      SetCN(11914, 11.5)
                                      f.TestBut.PerformClick()
                                      cn.Add(f.ShapeCNA.FillColor.Name & f.ShapeCNA.Width)
                                      cnB = f.ShapeCNB.FillColor : cnC = f.ShapeCNC.FillColor : cnCWidth = f.ShapeCNC.Width
                                      f.CloseBut.PerformClick()
                                  End Sub
                        Main.SignalTestBut.PerformClick()
                        ' -38.0 dBm gives 63 dB: green for 8-PSK, bar (63 - 45) * 2
                        Assert.Equal(Color.Green, sigA)
                        Assert.Equal(36, sigWidth)
                        ' C/N 12.0 yellow (QPSK would be green), 13.5 green, 11.5 red; bar (C/N - 10) * 10
                        Assert.Equal({"Yellow20", "Green35", "Red15"}, cn)
                        Assert.Equal(Color.Red, cnB)            ' QPSK under 7
                        Assert.Equal(Color.Red, cnC)            ' the card has no tuner C: short red bar
                        Assert.Equal(5, cnCWidth)
                    End Sub)
    End Sub
End Class
