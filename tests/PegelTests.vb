''' <summary>Output levels (PegelForm, opened by the main window's PegelBut), against the stand-in.</summary>
Public Class PegelTests

    ''' <summary>
    ''' Position in the received-command list up to which Sent has already reported. It is one value
    ''' shared by every headend index, so it has to be set back when the tests turn to another
    ''' headend's list, as the common-level test does before reading headend 2.
    ''' </summary>
    Private Shared Mark As Integer

    ''' <summary>The commands headend h received since the last call.</summary>
    Private Shared Function Sent(Optional ByVal h As Integer = 1) As String()
        ' Slicing and moving the mark under one lock means a command added by code holding the
        ' same SyncRoot can't fall between the two reads and be skipped by the next call.
        SyncLock Head(h).SyncRoot
            ' With the mark at or beyond the count, Skip yields an empty array.
            Dim r = Head(h).Received.Skip(Mark).ToArray
            ' The next call starts after everything returned here, so calling Sent just to discard
            ' traffic leaves only what a later step causes.
            Mark = Head(h).Received.Count
            Return r
        End SyncLock
    End Function

    ''' <summary>
    ''' Reads one tuner of one slot on headend h under the same lock, so the tests check the state
    ''' the headend ended up with and not only the commands it was sent.
    ''' </summary>
    Private Shared Function Tuner(ByVal Slot As Integer, ByVal t As Integer, Optional ByVal h As Integer = 1) As Headend.TunerState
        SyncLock Head(h).SyncRoot
            Return Head(h).Slots(Slot).Tuners(t)
        End SyncLock
    End Function

    ''' <summary>
    ''' IndexOf compares with Equals, so Level must be boxed as the same type the list holds. A
    ''' value that isn't found gives -1, which clears the selection instead of picking. The tests
    ''' rely on the change of SelectedIndex to make the form send.
    ''' </summary>
    Private Shared Sub Pick(ByVal c As ComboBox, ByVal Level As Integer)
        c.SelectedIndex = c.Items.IndexOf(Level)
    End Sub

    <Fact>
    Public Sub LevelsChosenInPegelFormReachTheCards()
        Harness.Run(Sub()
                        ' Discarded before the form opens, so the exact match after the first pick
                        ' also shows that opening the form sends nothing.
                        Sent()
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p)
                                                               Assert.Equal("S21 HD", p.L1a.Text)
                                                               Assert.Equal("S29", p.L3c.Text)
                                                               Assert.Equal("-22", p.a2.Text)
                                                               Assert.True(p.d1.Visible)
                                                               Assert.False(p.c2.Visible)
                                                               ' Two-channel card: (5 + correction 1) * 2 = 12
                                                               ' stays under 30, so the attenuator gets 12 and the
                                                               ' pad only the fixed 2. The slot is selected first,
                                                               ' and slot 0 again after the save.
                                                               Pick(p.a2, -5)
                                                               Assert.Equal({"HSLOT2", "0A2", "0a12", "SSAVE", "HSLOT0"}, Sent())
                                                               ' Pair c/d on slot 1's four-channel card: the less
                                                               ' negative of c1 -10 and d1 -20 gives (10 + 1) * 2 =
                                                               ' 22 for tuner 2. c's pad is 0 and d's pad is the 10
                                                               ' dB difference.
                                                               Pick(p.c1, -10)
                                                               Assert.Equal({"HSLOT1", "2a22", "2A0", "3A10", "SSAVE", "HSLOT0"}, Sent())
                                                               ' Slot 3's card shares one attenuator: its least
                                                               ' negative level is -18, so 18 + 1 = 19. Only d3 at
                                                               ' -25 gets a pad, 25 - 18 = 7, yet every pad is
                                                               ' rewritten.
                                                               Pick(p.d3, -25)
                                                               Assert.Equal({"HSLOT3", "0a19", "0A0", "1A0", "2A0", "3A7", "SSAVE", "HSLOT0"}, Sent())
                                                           End Sub)
                        ' Checked after the form closes, so the values stay on the headend and
                        ' closing doesn't undo them.
                        Assert.Equal(12.0, Tuner(2, 0).Attenuator)
                        Assert.Equal(22.0, Tuner(1, 2).Attenuator)
                        Assert.Equal(10.0, Tuner(1, 3).Pad)
                        Assert.Equal(7.0, Tuner(3, 3).Pad)
                        ' Reopening reads the levels back: the three picked values and d1's
                        ' untouched -20.
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p)
                                                               Assert.Equal({"-5", "-10", "-20", "-25"}, {p.a2.Text, p.c1.Text, p.d1.Text, p.d3.Text})
                                                           End Sub)
                    End Sub)
    End Sub

    <Fact>
    Public Sub DucCardSharesTheLeastNegativeLevelAndPadsCarryTheRest()
        Harness.Run(Sub()
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p)
                                                               ' Cleared after the form opens, so only the pick's
                                                               ' commands are compared.
                                                               Sent()
                                                               ' b3 -10 becomes the least negative level: the
                                                               ' shared attenuator is 10 + 1 = 11, the three
                                                               ' outputs at -18 each get an 8 dB pad, and b3's pad
                                                               ' is 0.
                                                               Pick(p.b3, -10)
                                                               Assert.Equal({"HSLOT3", "0a11", "0A8", "1A0", "2A8", "3A8", "SSAVE", "HSLOT0"}, Sent())
                                                           End Sub)
                        Assert.Equal(11.0, Tuner(3, 0).Attenuator)
                        Assert.Equal({8.0, 0.0, 8.0, 8.0}, Enumerable.Range(0, 4).Select(Function(t) Tuner(3, t).Pad).ToArray)
                    End Sub)
    End Sub

    <Fact>
    Public Sub FourChannelPairCapsAttenuatorWithCorrectionAt15()
        Harness.Run(Sub()
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p)
                                                               Sent()
                                                               ' With b1 at -20, a1 also carries its own 5 dB below
                                                               ' b1, so its pad is 6 + 5 = 11 against b1's 6. The
                                                               ' capped 15 is doubled to 30 for tuner 0.
                                                               Pick(p.a1, -25)
                                                               ' attenuator 20 + correction 1 = 21: 6 moves into both pads
                                                               Assert.Equal({"HSLOT1", "0a30", "0A11", "1A6", "SSAVE", "HSLOT0"}, Sent())
                                                           End Sub)
                        Assert.Equal(30.0, Tuner(1, 0).Attenuator)
                        Assert.Equal(6.0, Tuner(1, 1).Pad)
                    End Sub)
    End Sub

    <Fact>
    Public Sub TwoChannelCardSplitsValueAbove30IntoPad()
        Harness.Run(Sub()
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p)
                                                               Sent()
                                                               Pick(p.a2, -20)
                                                               ' (20 + correction 1) * 2 = 42: 12 into the pad, + 2 for hardware 2
                                                               Assert.Equal({"HSLOT2", "0A14", "0a30", "SSAVE", "HSLOT0"}, Sent())
                                                           End Sub)
                        ' 30 is the top attenuator value here; the 12 dB above it plus the fixed 2
                        ' make the pad 14.
                        Assert.Equal(30.0, Tuner(2, 0).Attenuator)
                        Assert.Equal(14.0, Tuner(2, 0).Pad)
                        ' Still -20 after reopening, so the level shown counts the pad as well;
                        ' the capped attenuator alone would give a smaller level.
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p) Assert.Equal("-20", p.a2.Text))
                    End Sub)
    End Sub

    <Fact>
    Public Sub S2OutputGetsNegatedLevelPlusCorrectionAtZeroAndOffset()
        Harness.Run(Sub()
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p)
                                                               Sent()
                                                               ' b4 on slot 4 drives tuner 1 only: -9 goes out as
                                                               ' 9, with no pad command, unlike the cards above.
                                                               Pick(p.b4, -9)
                                                               Assert.Equal({"HSLOT4", "1a9", "SSAVE", "HSLOT0"}, Sent())
                                                           End Sub)
                        Assert.Equal(9.0, Tuner(4, 1).Attenuator)
                    End Sub)
    End Sub

    <Fact>
    Public Sub NothingIsSentWhileLoadingOrWhenCanceled()
        Harness.Run(Sub()
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p)
                                                               ' The pick's commands are then discarded, so the
                                                               ' next opening starts from an empty record.
                                                               Pick(p.a2, -5)
                                                               Sent()
                                                           End Sub)
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p)
                                                               ' the reload refilled a2, which changed its selection
                                                               Assert.Empty(Sent())
                                                               ' With the cancel flag set, the b2 pick sends
                                                               ' nothing, and tuner 1 of slot 2 keeping 22 shows
                                                               ' nothing reached the headend either.
                                                               Main.GVArr.Canceld = True
                                                               Pick(p.b2, -7)
                                                               Assert.Empty(Sent())
                                                               ' Cleared again before the form closes, so the flag
                                                               ' doesn't stay set for the rest of this run.
                                                               Main.GVArr.Canceld = False
                                                           End Sub)
                        Assert.Equal(22.0, Tuner(2, 1).Attenuator)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ACancelLeftByAnotherWindowDoesNotBlockAPickedLevel()
        Harness.Run(Sub()
                        ' as the transponder list's Cancel and the end of surveillance leave it
                        Main.GVArr.Canceld = True
                        ' The commands expected below equal those of the four-channel test, so a
                        ' flag set before the form opened doesn't stop a pick.
                        Sent()
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p) Pick(p.a1, -25))
                        Assert.Equal({"HSLOT1", "0a30", "0A11", "1A6", "SSAVE", "HSLOT0"}, Sent())
                    End Sub)
    End Sub

    <Fact>
    Public Sub CommonLevelShiftsEachCardOrSetsTheHeadendAttenuator()
        Harness.Run(Sub()
                        ' headend 1 has no common attenuator: every card is shifted by the choice
                        Sent()
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p)
                                                               ' IndexOf fails between a boxed Integer and a boxed
                                                               ' Decimal, so this headend's list needs the Decimal
                                                               ' literal; headend 2 below matches an Integer.
                                                               p.Summe.SelectedIndex = p.Summe.Items.IndexOf(-2D)
                                                               Assert.Equal("-2", p.a7.Text)
                                                           End Sub)
                        ' Without a common attenuator, the shift lands on every card. Slot 1's -20
                        ' becomes -22: 22 + 1 = 23 is capped at 15 and doubled to 30, with the 8
                        ' over the cap in the pad. Slot 3's -18 becomes -20, giving 20 + 1 = 21.
                        Assert.DoesNotContain(Sent(), Function(c) c.StartsWith("HATT"))
                        Assert.Equal({4.0, 4.0}, {Tuner(7, 0).Attenuator, Tuner(7, 1).Attenuator})
                        Assert.Equal({30.0, 8.0}, {Tuner(1, 0).Attenuator, Tuner(1, 0).Pad})
                        Assert.Equal(21.0, Tuner(3, 0).Attenuator)
                        Assert.Equal(2.0, Tuner(4, 0).Attenuator)
                        ' headend 2 has one (0): the choice goes there alone; levels shown in dB
                        Main.HeadendCombo.SelectedIndex = 1
                        Main.GV.ComPort = "127.0.0.1"
                        Main.GV.RemotePort = 11222
                        Main.ReadHeadend()
                        ' Sent's single mark still holds headend 1's count, so it is reset; the
                        ' following Sent(2) then discards what reading the headend sent.
                        Mark = 0
                        Sent(2)
                        ' Set on the form's default instance before Drive opens it, so the levels
                        ' come up in dB.
                        DH8TwinProgrammer.My.MyProject.Forms.PegelForm.dBuse = True
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p)
                                                               Assert.Equal("82", p.a1.Text)
                                                               Assert.Equal("S38 HD  (89dB)", p.L1a.Text)
                                                               ' Only HATT3 goes out, and every shown level drops
                                                               ' by 3, from 82 to 79, instead of the cards being
                                                               ' rewritten.
                                                               p.Summe.SelectedIndex = p.Summe.Items.IndexOf(-3)
                                                               Assert.Equal({"HATT3"}, Sent(2))
                                                               Assert.Equal("79", p.a1.Text)
                                                           End Sub)
                        Assert.Equal(3, Head(2).Attenuator)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AutoLevelFollowsBaseAndQamDifferenceWithCorrectionOffAndOn()
        Harness.Run(Sub()
                        Drive(Of PegelForm)(Main.PegelBut, Sub(p)
                                                               ' Checked means no frequency correction for this
                                                               ' run: slot 3's attenuator is the base 4 itself, and
                                                               ' slot 1's card doubles it to 8.
                                                               p.NorCorr.Checked = True
                                                               p.AutoLevelBut.PerformClick()
                                                               ' base 4; 4 + QAM difference 2 for 64-QAM (slot 3 C); no correction
                                                               Assert.Equal("-6", p.c3.Text)
                                                               Assert.Equal({8.0, 8.0}, {Tuner(1, 0).Attenuator, Tuner(1, 2).Attenuator})
                                                               Assert.Equal({4.0, 2.0}, {Tuner(3, 0).Attenuator, Tuner(3, 2).Pad})
                                                               Assert.Equal({8.0, 2.0}, {Tuner(6, 0).Attenuator, Tuner(6, 0).Pad})
                                                               ' A run with correction on, whose result the last
                                                               ' run below must reproduce.
                                                               p.NorCorr.Checked = False
                                                               p.AutoLevelBut.PerformClick()
                                                               ' no base level: the run stops with a message and the form stays usable
                                                               p.BasisLevelComboBox.Text = ""
                                                               p.AutoLevelBut.PerformClick()
                                                               Assert.True(p.Enabled)
                                                               ' Exactly one message is recorded, so the empty base
                                                               ' stops the run before anything else reports.
                                                               Assert.Single(Messages)
                                                               SyncLock Head.SyncRoot
                                                                   ' Zeroed so the final 10 can't be left over from the
                                                                   ' run above, which wrote the same value.
                                                                   Head.Slots(1).Tuners(0).Attenuator = 0
                                                               End SyncLock
                                                               ' A valid base again: the run must still work after
                                                               ' the aborted one.
                                                               p.BasisLevelComboBox.Text = "4"
                                                               p.AutoLevelBut.PerformClick()
                                                           End Sub)
                        ' correction on again: 1 dB at 306 and 354 MHz (doubled on slot 1's card)
                        Assert.Equal({10.0, 5.0}, {Tuner(1, 0).Attenuator, Tuner(3, 0).Attenuator})
                        Assert.Equal(22.0, Tuner(2, 0).Attenuator)
                    End Sub)
    End Sub
End Class
