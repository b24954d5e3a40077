''' <summary>
''' Program filter (PIDFORM), CI filter (CIFilterform) and PID remap (PIDRemapForm), each
''' opened the way the main window opens it, against the stand-in headend 1.
''' </summary>
Public Class FilterTests
    ''' <summary>
    ''' Reads each item back through CStr, in list order, so the test compares the list's texts with
    ''' plain string arrays.
    ''' </summary>
    Private Shared Function Items(ByVal Box As ListBox) As String()
        Return Box.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray
    End Function

    ''' <summary>
    ''' Only the checked items, in list order. An unticked list gives an empty array, which
    ''' Assert.Empty accepts.
    ''' </summary>
    Private Shared Function Ticked(ByVal Box As CheckedListBox) As String()
        Return Box.CheckedItems.Cast(Of Object).Select(Function(x) CStr(x)).ToArray
    End Function

    ''' <summary>Runs the data-rate loop of the program filter; it ends when the focus moves on.</summary>
    Private Shared Sub MeasureDataRate(ByVal p As PIDFORM)
        ' The loop started below ends only when the focus leaves DatenRateBut. This Windows Forms
        ' timer ticks on the same UI thread after 800 ms, moves the focus to OKBut and so ends the
        ' measurement.
        Dim t As New Timer With {.Interval = 800}
        ' The handler stops the timer first, so it fires once even if the loop runs past another
        ' interval.
        AddHandler t.Tick, Sub()
                               t.Stop()
                               p.OKBut.Focus()
                           End Sub
        t.Start()
        ' The focus must sit on DatenRateBut before the click, because the loop ends as soon as
        ' the focus is elsewhere.
        p.DatenRateBut.Focus()
        p.DatenRateBut.PerformClick()
        ' PerformClick returns only after the loop has ended, so by now the timer has fired and
        ' can be disposed.
        t.Dispose()
    End Sub

    ''' <summary>
    ''' Uses slot combo index 1, which is slot 2 of headend 1 (index n is slot n + 1 throughout
    ''' these tests). It sets tuner A's pass filter, checks the commands and what the head and GV
    ''' keep, then sets a block filter.
    ''' </summary>
    <Fact>
    Public Sub ProgramFilterSetsTheCardsFilterAndShowsTheOverflow()
        Harness.Run(Sub()
                        Main.SlotCombo.SelectedIndex = 1
                        Drive(Of Form)(Main.PIDBut, Sub(f)
                                                        Dim p = CType(f, PIDFORM)
                                                        ' Before any change, all three programs of tuner A
                                                        ' are ticked, and all four of tuner B.
                                                        Assert.Equal({"0x0081: 0x19Sky Cinema HD", "0x0082: 0x19Sky Atlantic HD", "0x0085: 0x01Sky Sport News"}, Items(p.FilterBoxA))
                                                        Assert.Equal(3, p.FilterBoxA.CheckedItems.Count)
                                                        Assert.Equal(4, p.FilterBoxB.CheckedItems.Count)
                                                        MeasureDataRate(p)
                                                        ' Only the start of the rate text is checked. With
                                                        ' all three programs the first figure is 62 and the
                                                        ' overflow label shows; with one program unticked it
                                                        ' drops to 19 and the label hides.
                                                        Assert.StartsWith("62.     30." & vbCrLf, p.DataRateText.Text)
                                                        Assert.True(p.Overflowlabel.Visible)
                                                        p.FilterBoxA.SetItemChecked(0, False)
                                                        Dim m = Mark()
                                                        p.SetFilterbutA.PerformClick()
                                                        ' The Like pattern keeps only tuner 0's R, O and P
                                                        ' commands and SSAVE. It shows that a pass filter
                                                        ' sends O0, then one P per ticked program in list
                                                        ' order (0x0082, 0x0085), then saves.
                                                        Assert.Equal({"0R", "0O0", "0P0x0082", "0P0x0085", "SSAVE"}, SentSince(m).Where(Function(c) c Like "0[ROP]*" Or c = "SSAVE"))
                                                        MeasureDataRate(p)
                                                        Assert.StartsWith("19.     30." & vbCrLf, p.DataRateText.Text)
                                                        Assert.False(p.Overflowlabel.Visible)
                                                    End Sub)
                        ' These checks run after Drive has closed the dialog, against what headend
                        ' 1 recorded for slot 2.
                        Dim tu = Head.Slots(2).Tuners(0)
                        Assert.False(tu.FilterAll)
                        Assert.Equal({&H82, &H85}, tu.Filter)
                        ' Exactly one SSAVE reached the card in the first dialog.
                        Assert.Equal(1, Head.Slots(2).SaveCount)
                        With Main.GV.SlotData(2).A
                            ' GV keeps the filter as each SID followed by one space, so two
                            ' programs give "0x0082 0x0085 ".
                            Assert.Equal("0x0082 0x0085 ", .Filter)
                            ' PalPrg holds one comma-terminated entry per program. Each entry is
                            ' cut from the list text (see the CI test), so only "Sky A" and "Sky
                            ' S" are matched, not the full names.
                            Assert.Matches("^[^,]*Sky A[^,]*,[^,]*Sky S[^,]*,$", .PalPrg)
                            Assert.Contains("O: 0", .Stat)
                        End With
                        ' Messages collects the text of every message box shown. An empty list
                        ' means neither dialog complained.
                        Assert.Empty(Messages)
                        Drive(Of Form)(Main.PIDBut, Sub(f)
                                                        Dim p = CType(f, PIDFORM)
                                                        p.BlockFilterBut.Checked = True        ' the block filter sends the unticked programs
                                                        p.PassFilterBut.Checked = False
                                                        For i = 0 To 2
                                                            ' Ticks items 1 and 2 and unticks item 0, so under
                                                            ' the block filter only 0x0081 is sent as a P
                                                            ' command.
                                                            p.FilterBoxA.SetItemChecked(i, i > 0)
                                                        Next
                                                        Dim m = Mark()
                                                        p.SetFilterbutA.PerformClick()
                                                        Assert.Equal({"0R", "0O0", "0P0x0081", "SSAVE"}, SentSince(m).Where(Function(c) c Like "0[ROP]*" Or c = "SSAVE"))
                                                    End Sub)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Checks that a slot without CI disables both group boxes. On slot 2 it sets a CI filter for
    ''' tuner A alone, and for tuner B together with the program filter. It then reopens the dialog
    ''' to check the ticks and saves both again.
    ''' </summary>
    <Fact>
    Public Sub CiFilterDescramblesTheTickedProgramsAndTicksThemAgain()
        Harness.Run(Sub()
                        Main.SlotCombo.SelectedIndex = 0
                        Dim m = Mark()
                        Drive(Of Form)(Main.CIFilterBut, Sub(f)
                                                             Dim c = CType(f, CIFilterform)
                                                             Assert.False(c.GroupBoxA.Enabled Or c.GroupBoxB.Enabled)
                                                         End Sub)
                        ' Opening the dialog on that slot must send no command ending in L.
                        Assert.DoesNotContain(SentSince(m), Function(x) x.EndsWith("L"))
                        Main.SlotCombo.SelectedIndex = 1
                        m = Mark()
                        Drive(Of Form)(Main.CIFilterBut, Sub(f)
                                                             Dim c = CType(f, CIFilterform)
                                                             Assert.True(c.GroupBoxA.Enabled And c.GroupBoxB.Enabled)
                                                             Assert.Equal(3, c.FilterBoxA.Items.Count)
                                                             Assert.Empty(Ticked(c.FilterBoxA))
                                                             c.FilterBoxA.SetItemChecked(0, True)
                                                             c.SetFilterbutA.PerformClick()
                                                             c.SetPrgFilterCheck.Checked = True
                                                             c.FilterBoxB.SetItemChecked(3, True)
                                                             c.SetFilterbutB.PerformClick()
                                                         End Sub)
                        Dim s = SentSince(m)
                        ' Tuner A's set sends only K, V and SSAVE, because SetPrgFilterCheck is
                        ' still off. Tuner B's set, with it on, also sends R, O0 and P for the
                        ' same SID before V.
                        Assert.Equal({"0K", "0V0x0081", "SSAVE", "1K", "1R", "1O0", "1P0x6F41", "1V0x6F41", "SSAVE"}, s.Where(Function(c) c Like "[01][KROPV]*" Or c = "SSAVE"))
                        Dim a = Head.Slots(2).Tuners(0), b = Head.Slots(2).Tuners(1)
                        Assert.Equal({&H81}, a.CiFilter)
                        ' A's program filter is untouched, so it still passes everything. B has
                        ' the CI SID as its program filter too.
                        Assert.True(a.FilterAll)
                        Assert.Equal({&H6F41}, b.CiFilter)
                        Assert.Equal({&H6F41}, b.Filter)
                        Assert.False(b.FilterAll)
                        Assert.Equal("0x0081 ", Main.GV.SlotData(2).A.CIFilter)
                        Dim keyA = "", keyB = ""
                        Drive(Of Form)(Main.CIFilterBut, Sub(f)
                                                             Dim c = CType(f, CIFilterform)
                                                             ' On reopening, each list ticks exactly the programs
                                                             ' of the saved CI filter.
                                                             Assert.Equal({"0x0081: 0x19Sky Cinema HD"}, Ticked(c.FilterBoxA))
                                                             Assert.Equal({"0x6F41: 0x01BR Fernsehen"}, Ticked(c.FilterBoxB))
                                                             ' saved again with the program filter: only the items ticked now stay
                                                             c.SetPrgFilterCheck.Checked = True
                                                             ' Setting Checked does not raise MouseClick, so the
                                                             ' handler is called by hand. Its sender and event
                                                             ' arguments are Nothing.
                                                             CallPrivate(c, "SetPrgFilterCheck_MouseClick", Nothing, Nothing)
                                                             c.FilterBoxA.SetItemChecked(0, False) : c.FilterBoxA.SetItemChecked(1, True)
                                                             ' The item texts are kept so they can be compared
                                                             ' with GV after the dialog has closed.
                                                             keyA = CStr(c.FilterBoxA.Items(1))
                                                             c.SetFilterbutA.PerformClick()
                                                             c.FilterBoxB.SetItemChecked(3, False) : c.FilterBoxB.SetItemChecked(2, True)
                                                             keyB = CStr(c.FilterBoxB.Items(2))
                                                             c.SetFilterbutB.PerformClick()
                                                         End Sub)
                        ' The same four checks run for tuner A and tuner B. After a set with the
                        ' program filter on, both filters hold only the newly ticked program.
                        For Each t In {New With {.D = Main.GV.SlotData(2).A, .K = keyA}, New With {.D = Main.GV.SlotData(2).B, .K = keyB}}
                            Assert.Equal(Left(t.K, 6) & " ", t.D.Filter)
                            Assert.Equal(Left(t.K, 6) & " ", t.D.CIFilter)
                            ' Mid(K, 8, 10) takes ten characters from position 8. For "0x0082:
                            ' 0x19Sky Atlantic HD" that gives " 0x19Sky A", stored with a trailing
                            ' comma.
                            Assert.Equal(Mid(t.K, 8, 10) & ",", t.D.PalPrg)
                            Assert.Equal(Mid(t.K, 8, 10) & ",", t.D.CIPrg)
                        Next
                        Assert.Empty(Messages)
                    End Sub)
    End Sub

    ''' <summary>
    ''' Works on slot 1, tuner A, program 0x2B66. It builds a sort order and a delete list, saves
    ''' them, reloads them and clears them with both resets. It then remaps the TSID and resets it,
    ''' and finally checks the No PAT case on tuner D.
    ''' </summary>
    <Fact>
    Public Sub PidRemapSortsDeletesResetsAndRemapsTheTsid()
        Harness.Run(Sub()
                        Main.SlotCombo.SelectedIndex = 0
                        Dim tu = Head.Slots(1).Tuners(0)
                        Drive(Of Form)(Main.PIDRemapBut, Sub(f)
                                                             Dim r = CType(f, PIDRemapForm)
                                                             Assert.Equal(4, r.FilterBoxA.Items.Count)
                                                             Assert.Equal("0x2B66: 0x19ZDF HD", r.FilterBoxA.Text)
                                                             ' Each PID is shown in hex with its decimal value in
                                                             ' brackets; for example 0x1A2A = 1×4096 + 10×256 +
                                                             ' 2×16 + 10 = 6698.
                                                             Assert.Equal({"0x1A2A Video (6698)", "0x1A2B Audio (6699)", "0x1A2E VT/AC3 (6702)", "0x1A30 VT/AC3 (6704)"}, Items(r.PIDBOX))
                                                             ' The sort order follows the order of the clicks:
                                                             ' 0x1A2B first, then 0x1A2A. That is what the head
                                                             ' stores under SID 0x2B66.
                                                             r.PIDBOX.SelectedIndex = 1 : r.SortBut.PerformClick()
                                                             r.PIDBOX.SelectedIndex = 0 : r.SortBut.PerformClick()
                                                             r.PIDBOX.SelectedIndex = 3 : r.DELBut.PerformClick()
                                                             r.SetSortBut.PerformClick()
                                                             ' Only SetSortBut stores the order and delete list,
                                                             ' and it counts as one PID save.
                                                             Assert.Equal({&H1A2B, &H1A2A}, tu.PidSort.Single(Function(p) p.Key = &H2B66).Value)
                                                             Assert.Equal({&H1A30}, tu.PidDelete)
                                                             Assert.Equal(1, Head.Slots(1).PidSaveCount)
                                                             ' Calling the MouseUp handler reloads the sort and
                                                             ' delete boxes from the card, so the check covers
                                                             ' what was stored.
                                                             CallPrivate(r, "FilterBoxA_MouseUp", Nothing, Nothing)
                                                             Assert.Equal({"0x1A2B", "0x1A2A"}, Items(r.PIDSortOrderBox))
                                                             Assert.Equal({"0x1A30"}, Items(r.PIDDeleteBox))
                                                             ' Resetting the stream clears only the sort order;
                                                             ' the deleted PID stays until the card is reset.
                                                             r.ResetStreamBut.PerformClick()
                                                             Assert.Empty(tu.PidSort)
                                                             Assert.Empty(r.PIDSortOrderBox.Items)
                                                             Assert.Equal({&H1A30}, tu.PidDelete)
                                                             r.ResetCardBut.PerformClick()
                                                             Assert.Empty(tu.PidDelete)
                                                             ' Each reset adds one PID save, so 1 from SetSortBut
                                                             ' + 1 + 1 = 3.
                                                             Assert.Equal(3, Head.Slots(1).PidSaveCount)
                                                             r.TSIDTextbox.Text = "1000"
                                                             r.ChangeTSIDBut.PerformClick()
                                                         End Sub)
                        ' 1000 is sent as hex to tuner 0: 1000 = 0x3E8.
                        Assert.Contains("0z0x3E8", SentSince(0))
                        Assert.Equal(1000, tu.RemapTsid)
                        ' SaveCount is separate from PidSaveCount; only the TSID change added to
                        ' it.
                        Assert.Equal(1, Head.Slots(1).SaveCount)
                        Assert.Equal("1000", Main.GV.SlotData(1).A.RemapTSID)
                        Drive(Of Form)(Main.PIDRemapBut, Sub(f)
                                                             Dim r = CType(f, PIDRemapForm)
                                                             Assert.Equal("1000", r.TSIDTextbox.Text)
                                                             r.ResetTSIDBut.PerformClick()
                                                             ' The reset shows the stream's own TSID, 12020
                                                             ' (0x2EF4 in the hex test).
                                                             Assert.Equal("12020", r.TSIDTextbox.Text)
                                                         End Sub)
                        Assert.Equal(0, tu.RemapTsid)
                        ' After the reset, the head holds 0 and GV an empty string.
                        Assert.Equal("", Main.GV.SlotData(1).A.RemapTSID)
                        Assert.Empty(Messages)
                        SyncLock Head.SyncRoot
                            Head.Slots(1).Tuners(3).T = 0                     ' tuner D receives no PAT
                        End SyncLock
                        Drive(Of Form)(Main.PIDRemapBut, Sub(f)
                                                             Dim r = CType(f, PIDRemapForm)
                                                             r.RadioButtonD.Checked = True
                                                             ' Checking RadioButtonD alone does not reload, so
                                                             ' LoadMask is called to list tuner D's programs.
                                                             r.LoadMask()
                                                             Assert.Equal({"No PAT"}, Items(r.FilterBoxA))
                                                             Dim m = Mark()
                                                             r.ResetCardBut.PerformClick()
                                                             ' Even with no PAT, resetting the card sends the
                                                             ' reset command for tuner 3.
                                                             Assert.Contains("3SPMTRESET", SentSince(m))
                                                         End Sub)
                    End Sub)
    End Sub

    <Fact>
    Public Sub NoPatOrAnEmptyReplyListsOnlyNoPat()
        Harness.Run(Sub()
                        Main.SlotCombo.SelectedIndex = 4
                        Drive(Of Form)(Main.PIDBut, Sub(f)
                                                        Dim p = CType(f, PIDFORM)
                                                        Assert.Equal(4, p.FilterBoxA.Items.Count)
                                                        Assert.Equal({"No PAT"}, Items(p.FilterBoxB))
                                                    End Sub)
                        Main.GVArr.UseTCP = True
                        Main.GV.RemotePort = 11229
                        Drive(Of Form)(Main.PIDBut, Sub(f)
                                                        Dim p = CType(f, PIDFORM)
                                                        Assert.Equal({"No PAT"}, Items(p.FilterBoxA))
                                                        Assert.Equal({"No PAT"}, Items(p.FilterBoxB))
                                                    End Sub)
                        ' UseTCP is set back before the body ends.
                        Main.GVArr.UseTCP = False
                    End Sub)
    End Sub

    <Fact>
    Public Sub CofdmOutputNeverSendsO1()
        Harness.Run(Sub()
                        Main.SlotCombo.SelectedIndex = 4
                        Dim m = Mark()
                        Drive(Of Form)(Main.PIDBut, Sub(f)
                                                        Dim p = CType(f, PIDFORM)
                                                        Assert.Equal(4, p.FilterBoxA.CheckedItems.Count)
                                                        p.SetFilterbutA.PerformClick()
                                                    End Sub)
                        Assert.Contains("0O0", SentSince(m))
                        Assert.DoesNotContain("0O1", SentSince(m))
                        Dim tu = Head.Slots(5).Tuners(0)
                        Assert.False(tu.FilterAll)
                        ' The head's filter keeps the four SIDs in list order and does not pass
                        ' everything.
                        Assert.Equal({&H2B66, &H2B7A, &H2B7C, &H2B84}, tu.Filter)
                    End Sub)
    End Sub

    <Fact>
    Public Sub TheListKeepsTheSidInItsFirstSixCharacters()
        Harness.Run(Sub()
                        Dim tu = Head.Slots(1).Tuners(1)
                        SyncLock Head.SyncRoot
                            tu.FilterAll = False
                            ' The head's state is changed under its own lock, since it is also
                            ' read by the server side.
                            tu.Filter.AddRange({&H2848, &H284A})
                        End SyncLock
                        Main.SlotCombo.SelectedIndex = 0
                        ' Mark is taken inside the dialog, just before the click, so only the
                        ' commands of that set are compared.
                        Dim m = 0
                        Drive(Of Form)(Main.PIDBut, Sub(f)
                                                        Dim p = CType(f, PIDFORM)
                                                        ' Left(x, 6) cuts each item to its SID, such as
                                                        ' "0x2848", and the list is in ascending SID order.
                                                        Assert.Equal({"0x2846", "0x2848", "0x2849", "0x284A"}, Items(p.FilterBoxB).Select(Function(x) Left(x, 6)))
                                                        Assert.Equal({"0x2848: 0x19arte HD", "0x284A: 0x19ONE HD"}, Ticked(p.FilterBoxB))
                                                        m = Mark()
                                                        p.SetFilterbutB.PerformClick()
                                                    End Sub)
                        Assert.Equal({"1P0x2848", "1P0x284A"}, SentSince(m).Where(Function(c) c.StartsWith("1P")))
                        Assert.Equal({&H2848, &H284A}, tu.Filter)
                        Assert.Equal("0x2848 0x284A ", Main.GV.SlotData(1).B.Filter)
                    End Sub)
    End Sub

    <Fact>
    Public Sub AnAllTickedListIsAnEmptyFilterWithTheOutputFlagOn()
        Harness.Run(Sub()
                        Dim tu = Head.Slots(3).Tuners(2)
                        SyncLock Head.SyncRoot
                            tu.FilterAll = False
                        End SyncLock
                        Main.SlotCombo.SelectedIndex = 2
                        ' After GOTOCDBut, group A stands for tuner C, so its commands begin with
                        ' 2.
                        Main.GOTOCDBut.PerformClick()
                        Dim m = Mark()
                        Drive(Of Form)(Main.PIDBut, Sub(f)
                                                        Dim p = CType(f, PIDFORM)
                                                        Assert.Equal("Tuner C", p.GroupBoxA.Text)
                                                        Assert.Equal(3, p.FilterBoxA.Items.Count)
                                                        Assert.Empty(Ticked(p.FilterBoxA))
                                                        p.SetAllA.PerformClick()
                                                        p.SetFilterbutA.PerformClick()
                                                    End Sub)
                        Assert.Contains("2O1", SentSince(m))
                        Assert.DoesNotContain(SentSince(m), Function(c) c.StartsWith("2P"))
                        ' Ticking all programs is stored as pass all with an empty list, not as a
                        ' list of every SID.
                        Assert.True(tu.FilterAll)
                        Assert.Empty(tu.Filter)
                        Assert.Equal("", Main.GV.SlotData(3).C.Filter)
                        Assert.Contains("O: 1", Main.GV.SlotData(3).C.Stat)
                        Drive(Of Form)(Main.PIDBut, Sub(f)
                                                        Dim p = CType(f, PIDFORM)
                                                        ' When reopened, pass all shows as every program
                                                        ' ticked.
                                                        Assert.Equal(3, p.FilterBoxA.CheckedItems.Count)
                                                    End Sub)
                    End Sub)
    End Sub

    <Fact>
    Public Sub TheTsidIsShownAsHex()
        Harness.Run(Sub()
                        SyncLock Head.SyncRoot
                            Head.Slots(1).Tuners(1).RemapTsid = &H1234
                        End SyncLock
                        ' The program reads its copy of the card only through ReadHeadend, so the
                        ' change is loaded here before the dialog opens.
                        Main.ReadHeadend()
                        Main.SlotCombo.SelectedIndex = 0
                        Drive(Of Form)(Main.PIDRemapBut, Sub(f)
                                                             Dim r = CType(f, PIDRemapForm)
                                                             Assert.Equal("12020", r.TSIDTextbox.Text)
                                                             Assert.Equal("TS ID (0x2EF4 hex)", r.TSIDBOX.Text)
                                                             r.RadioButtonB.Checked = True
                                                             ' Setting Checked does not raise MouseClick, so the
                                                             ' handler that loads tuner B is called directly.
                                                             CallPrivate(r, "RadioButtonB_MouseClick", Nothing, Nothing)
                                                             ' 0x1234 = 1×4096 + 2×256 + 3×16 + 4 = 4660.
                                                             Assert.Equal("4660", r.TSIDTextbox.Text)
                                                             Assert.Equal("TS ID (0x1234 hex)", r.TSIDBOX.Text)
                                                         End Sub)
                    End Sub)
    End Sub
End Class
