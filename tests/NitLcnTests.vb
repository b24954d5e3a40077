''' <summary>The NIT table (NITForm) and the LCN list (LCNForm), against the stand-in.</summary>
Public Class NitLcnTests
    ''' <summary>
    ''' Label of channel S21 exactly as the channel lists show it. The LCN tests use it as the start
    ''' channel, and the NIT test uses it as the output channel, so spacing must match the items
    ''' character for character.
    ''' </summary>
    Private Const S21 As String = "S21   -   306 MHz"

    ''' <summary>Connects and reads headend 2 as well, then makes headend 1 active again.</summary>
    Private Shared Sub ConnectBoth()
        ' Headend 2 is loaded first so the connection settings and the read below apply to it. The
        ' final LoadHeadend(1, False) puts headend 1 back as the active one, which
        ' NitTableIsGeneratedFromAllHeadendsProgrammedAndKept checks through ActiveHeadendNr.
        Main.LoadHeadend(2, False)
        ' Points the connection at the loopback address and port 11222 before ReadHeadend runs.
        Main.GV.ComPort = "127.0.0.1"
        Main.GV.RemotePort = 11222
        Main.ReadHeadend()
        Main.LoadHeadend(1, False)
    End Sub

    ''' <summary>Answers the file dialog D with FileName as soon as it shows.</summary>
    Private Shared Sub AnswerFile(ByVal D As FileDialog, ByVal FileName As String, ByVal Owner As Control)
        ' BeginInvoke queues the callback and returns at once. The caller then clicks the button
        ' that opens the dialog, and the callback runs while that dialog pumps messages. If the
        ' dialog's form is not visible yet, the callback queues itself again, so it keeps retrying
        ' until the dialog shows.
        Owner.BeginInvoke(Sub()
                              Dim fl = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                              ' The dialog's form, combo box and button are read from private
                              ' fields by reflection, so no public API of the dialog is needed to
                              ' fill it in.
                              Dim form = CType(GetType(FileDialog).GetField("form", fl).GetValue(D), Form)
                              If form Is Nothing OrElse Not form.Visible Then
                                  AnswerFile(D, FileName, Owner)
                                  Exit Sub
                              End If
                              ' The name is typed into the file name box and the open/save button
                              ' is clicked, so the dialog returns as if a user had chosen
                              ' FileName.
                              CType(GetType(FileDialog).GetField("fileNameComboBox", fl).GetValue(D), ComboBox).Text = FileName
                              CType(GetType(FileDialog).GetField("openSaveButton", fl).GetValue(D), Button).PerformClick()
                          End Sub)
    End Sub

    ''' <summary>Cells First to Last of a grid row, joined with "|".</summary>
    Private Shared Function RowText(ByVal g As DataGridView, ByVal r As Integer, ByVal First As Integer, ByVal Last As Integer) As String
        ' Takes the inclusive range First..Last. For example, First = 0 and Last = 6 gives
        ' Range(0, 7), so seven cells are joined.
        Return String.Join("|", Enumerable.Range(First, Last - First + 1).Select(Function(c) CStr(g.Rows(r).Cells(c).Value)))
    End Function

    ''' <summary>
    ''' One joined string per row, for rows 0 to Rows - 1, so a whole table can be compared to an
    ''' expected list in one assert.
    ''' </summary>
    Private Shared Function GridText(ByVal g As DataGridView, ByVal Rows As Integer, ByVal First As Integer, ByVal Last As Integer) As List(Of String)
        Return Enumerable.Range(0, Rows).Select(Function(r) RowText(g, r, First, Last)).ToList
    End Function

    Private Shared Function LcnOf(ByVal Name As String) As Integer
        ' FindIndex gives the zero-based position of the first matching name, so adding 1 gives
        ' the LCN number that equals the list position. A missing name gives -1 + 1 = 0.
        Return Array.FindIndex(Main.GVArr.LCN, Function(l) l.PrgName = Name) + 1
    End Function

    <Fact>
    Public Sub NitTableIsGeneratedFromAllHeadendsProgrammedAndKept()
        Harness.Run(Sub()
                        ConnectBoth()
                        SyncLock Head(1).SyncRoot
                            ' An old entry at index 40 of output D. The later assert that output D
                            ' equals the seven generated entries only holds if the output is
                            ' cleared before programming.
                            Head(1).Slots(3).Tuners(3).Nit(40) = "040SET0x0001,0x0001,DVB-C,802000,8,6900"   ' an old entry on the Quad DUC's output D
                        End SyncLock
                        Dim progress As String = ""
                        Drive(Of NITForm)(Main.NITBut, Sub(n)
                                                           n.GenerateBut.PerformClick()
                                                           ' Records each status text of the programming
                                                           ' window, so the status that named card 3 B can be
                                                           ' checked after the form has closed.
                                                           AddHandler DH8TwinProgrammer.My.MyProject.Forms.InfoProgForm.StatusTxt.TextChanged, Sub(s, e) progress = CType(s, TextBox).Text
                                                           n.ProgBut.PerformClick()
                                                           ' A left click programs only the active headend, so
                                                           ' headend 2 must still be empty here. The right
                                                           ' click on the next line goes to the private mouse
                                                           ' handler and programs all headends.
                                                           Assert.Empty(Head(2).Slots(1).Tuners(0).Nit)
                                                           CallPrivate(n, "ProgBut_MouseDown", n.ProgBut, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
                                                           n.ExitBut.PerformClick()
                                                       End Sub)
                        ' No message box came up during generation and both programming runs.
                        Assert.Empty(Messages)
                        Assert.Contains("Prog NIT Card: 3 B", progress)
                        ' the table holds the outputs of both headends (442 MHz: headend 2, slot 1 A) after Exit
                        Assert.Equal(306.0, Main.GVArr.NIT(1).Freq)
                        ' Entries from headend 2 (442 MHz, TSID 12020) are in the table, so
                        ' generation covered both headends.
                        Assert.Contains(Main.GVArr.NIT, Function(e) e.Freq = 442 And e.TSID = "12020")
                        Dim a = Head(1).Slots(1).Tuners(0)
                        ' Entry 0 is the 306 MHz output. TSID 12020 is written as 0x2EF4, and 306
                        ' MHz as 306000, with an index padded to three digits.
                        Assert.Equal("000SET0x2EF4,0x0001,DVB-C,306000,8,6900", a.Nit(0))
                        Assert.Equal("006SET0x1D4C,0x00B0,DVB-C,370000,6,6900", a.Nit(6))
                        ' Entries 0 to 6 come from the seven rows before the first row without a
                        ' TSID; nothing after that row is sent.
                        Assert.Equal(7, a.Nit.Count)                        ' row 7 (slot 3 D) has no TSID
                        ' Outputs B, C and D of the Quad DUC in slot 3 get the same entries as
                        ' slot 1 A.
                        Assert.Equal(a.Nit.Values, Head(1).Slots(3).Tuners(1).Nit.Values)
                        Assert.Equal(a.Nit.Values, Head(1).Slots(3).Tuners(2).Nit.Values)   ' Quad DUC outputs C and D, reset first
                        Assert.Equal(a.Nit.Values, Head(1).Slots(3).Tuners(3).Nit.Values)
                        Assert.Equal("DHxBasis", a.NetworkName)
                        Assert.Equal(2, a.NitMode)
                        ' Two runs happened, the left click and the right click, so the count is
                        ' 2.
                        Assert.Equal(2, Head(1).Slots(1).NitSaveCount)      ' once per run
                        Assert.Empty(Head(1).Slots(4).Tuners(0).Nit)        ' S2 output
                        ' The right click also reached headend 2.
                        Assert.Equal(a.Nit.Values, Head(2).Slots(1).Tuners(3).Nit.Values)   ' right click: all headends
                        Assert.Equal(1, Main.GVArr.ActiveHeadendNr)
                    End Sub)
    End Sub

    <Fact>
    Public Sub LcnListIsScannedAndProgrammedWithNit()
        Harness.Run(Sub()
                        Drive(Of LCNForm)(Main.LCNBut, Sub(n)
                                                           n.NewBut.PerformClick()
                                                           n.ReadAllProg.PerformClick()
                                                           ' S21 is the start channel and 2 first channels get
                                                           ' the full NIT; every later channel gets only its
                                                           ' own LCNs.
                                                           n.Channelbox.SelectedItem = S21
                                                           n.FirstChannelsDrop.Text = "2"
                                                           n.ProgLCNBut.PerformClick()
                                                           n.ExitBut.PerformClick()
                                                       End Sub)
                        ' The scan asked about deleting programs not found, and no other message
                        ' came up.
                        Assert.Equal({"Delete programs that are not found?"}, Messages)
                        ' LcnOf is 1-based, so subtracting 1 gives the array index of ZDF HD.
                        Dim zdf = Main.GVArr.LCN(LcnOf("ZDF HD") - 1)
                        Assert.Equal(S21, zdf.Channel)
                        Assert.Equal("0x2B66", zdf.SId)
                        Assert.Equal(2, Main.GVArr.FirstChannels)
                        ' the first two channels from S21 carry the whole NIT with LCNs, their own services as local LCNs
                        Dim a = Head(1).Slots(1).Tuners(0)
                        ' Entry 1 of the first output is the 314 MHz transport.
                        Assert.Equal("001SET0x03F3,0x0001,DVB-C,314000,8,6900", a.Nit(1))
                        ' NitLcn items carry the NIT entry index before the colon, then the SID
                        ' and the LCN. Lcn items hold only the output's own SID and LCN.
                        Assert.Contains("1:0x2846," & LcnOf("Das Erste HD"), a.NitLcn)
                        Assert.Contains("0x2B66," & LcnOf("ZDF HD"), a.Lcn)
                        ' The second first channel has ZDF HD under entry 0, the 306 MHz transport
                        ' with TSID 0x2EF4 that carries it.
                        Assert.Contains("0:0x2B66," & LcnOf("ZDF HD"), Head(1).Slots(1).Tuners(1).NitLcn)
                        ' the others: N2 and local LCNs only
                        Dim rai = Head(1).Slots(3).Tuners(0)
                        ' Slot 3 A is past the first two channels, so it gets no NIT entries, yet
                        ' its NIT mode is still 2.
                        Assert.Empty(rai.Nit)
                        Assert.Equal(2, rai.NitMode)
                        Assert.Contains("0x0D49," & LcnOf("Rai 1"), rai.Lcn)
                        ' the HDMI card: its own services, LCN set as parameter
                        Assert.Equal(LcnOf("Lobby Info HD"), Head(1).Slots(6).Tuners(0).LcnValue)
                        Assert.Equal(LcnOf("Conference Room"), Head(1).Slots(6).Tuners(1).LcnValue)
                        Assert.Equal(1L, Head(1).Slots(6).Tuners(0).LcnEnable)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ProgNitSendsPaddedEntriesUpToTheFirstRowWithoutTsid()
        Harness.Run(Sub()
                        Drive(Of NITForm)(Main.NITBut, Sub(n)
                                                           n.DelNIT.PerformClick()
                                                           ' The five columns are TSID, network ID, frequency
                                                           ' in MHz with a comma as decimal mark, a modulation
                                                           ' value, and symbol rate. The all-zero fourth row
                                                           ' has no TSID, so the fifth row must not be sent.
                                                           Dim rows = {({"4660", "19", "346,5", "128", "6875"}), ({"10", "1", "330", "64", "6900"}),
                                                                       ({"17", "133", "338", "256", "6900"}), ({"0", "0", "0", "0", "0"}), ({"99", "1", "354", "256", "6900"})}
                                                           For r = 0 To 4
                                                               For c = 0 To 4
                                                                   n.datagrid.Rows(r).Cells(c + 1).Value = rows(r)(c)
                                                               Next
                                                           Next
                                                           n.ProgBut.PerformClick()
                                                       End Sub)
                        ' Worked through: 4660 becomes 0x1234, 19 becomes 0x0013, 346,5 becomes
                        ' 346500, and 128/64/256 become 7/6/8. Only three entries arrive, because
                        ' the zero row ends the list.
                        Assert.Equal({"000SET0x1234,0x0013,DVB-C,346500,7,6875", "001SET0x000A,0x0001,DVB-C,330000,6,6900",
                                      "002SET0x0011,0x0085,DVB-C,338000,8,6900"}, Head(1).Slots(1).Tuners(0).Nit.Values)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ReadNitMapsTheCardsEntriesBack()
        Harness.Run(Sub()
                        SyncLock Head(1).SyncRoot
                            Dim nit = Head(1).Slots(1).Tuners(0).Nit
                            ' Loads three entries onto output A of slot 1 so ReadNitBut has
                            ' something to map back. TSID 0x0ABC reads back as 2748.
                            nit(0) = "000SET0x0ABC,0x0013,DVB-C,346500,7,6875"
                            nit(1) = "001SET0x000A,0x0001,DVB-C,330000,6,6900"
                            nit(2) = "002SET0x0011,0x0085,DVB-C,338000,8,6900"
                        End SyncLock
                        Drive(Of NITForm)(Main.NITBut, Sub(n)
                                                           n.GenerateBut.PerformClick()
                                                           n.ausgangskanalbox.SelectedItem = S21
                                                           n.ReadNitBut.PerformClick()
                                                           ' Row 0 holds the chosen output's own transport,
                                                           ' 12020 at 306 MHz on S21. The card's three entries
                                                           ' follow in rows 1 to 3, with the channel name
                                                           ' looked up from the frequency, e.g. 346,5 gives
                                                           ' S26.
                                                           Assert.Equal({"0|12020|1|306|256|6900|S21", "1|2748|19|346,5|128|6875|S26", "2|10|1|330|64|6900|S24",
                                                                         "3|17|133|338|256|6900|S25", "5|0|0|0|0|0|"}, GridText(n.datagrid, 5, 0, 6))
                                                           ' output C of the Quad DUC card in slot 3
                                                           n.ausgangskanalbox.SelectedItem = "S29   -   370 MHz"
                                                           ' Only commands sent after this mark are checked, so
                                                           ' the earlier read of slot 1 does not count.
                                                           Dim m = Mark()
                                                           n.ReadNitBut.PerformClick()
                                                           ' Slot 3 is selected before the read command for
                                                           ' output C goes out, in that order.
                                                           Assert.Equal({"HSLOT3", "2CNIT"}, SentSince(m).Where(Function(c) c.StartsWith("HSLOT") Or c.EndsWith("CNIT")).Take(2))
                                                           ' Row 0 now shows the newly chosen output, 370 MHz.
                                                           Assert.Equal("0|370", RowText(n.datagrid, 0, 0, 0) & "|" & RowText(n.datagrid, 0, 3, 3))
                                                       End Sub)
                        ' The first read went to slot 1, the slot behind S21.
                        Assert.Contains("HSLOT1", Head.Received)
                    End Sub)
    End Sub

    <Fact>
    Public Sub UpAndDownStopAtTheEndsOfTheTable()
        Harness.Run(Sub()
                        Drive(Of NITForm)(Main.NITBut, Sub(n)
                                                           n.DelNIT.PerformClick()
                                                           ' Only rows 1 and 97 are filled, to test the top and
                                                           ' bottom of the 99-row table.
                                                           n.datagrid.Rows(1).Cells(1).Value = "4660"
                                                           n.datagrid.Rows(97).Cells(1).Value = "99"
                                                           n.datagrid.CurrentCell = n.datagrid.Rows(1).Cells(1)
                                                           ' The first Up swaps row 1 with row 0. The second
                                                           ' runs at row 0 and must change nothing.
                                                           n.UpBut.PerformClick()
                                                           n.UpBut.PerformClick()
                                                           n.datagrid.CurrentCell = n.datagrid.Rows(97).Cells(1)
                                                           ' The first Down moves 99 from row 97 to row 98, the
                                                           ' last row. The second must not move it further.
                                                           n.DownBut.PerformClick()
                                                           n.DownBut.PerformClick()
                                                           Assert.Equal({"4660", "0"}, GridText(n.datagrid, 2, 1, 1))
                                                           Assert.Equal({"0", "99"}, GridText(n.datagrid, 99, 1, 1).Skip(97))
                                                       End Sub)
                    End Sub)
    End Sub

    <Fact>
    Public Sub CreateNitUsesRemapTsidAndStopsOnATunerWithoutTsid()
        Harness.Run(Sub()
                        ' The remap value 4660 must replace slot 1 A's TSID in the NIT; it shows
                        ' up as 0x1234.
                        Main.GV.SlotData(1).A.RemapTSID = "4660"
                        Dim before As Integer
                        Drive(Of LCNForm)(Main.LCNBut, Sub(n)
                                                           n.NewBut.PerformClick()
                                                           n.Channelbox.SelectedItem = "S22   -   314 MHz"
                                                           n.FirstChannelsDrop.Text = "1"
                                                           n.ProgLCNBut.PerformClick()
                                                           ' Clearing slot 2 B's TSID makes the second run stop
                                                           ' with an error naming that card.
                                                           Main.GV.SlotData(2).B.TSID = ""
                                                           ' Queued answer for the next prompt, taken in place
                                                           ' of a user click.
                                                           Replies.Enqueue(DialogResult.Cancel)
                                                           ' Commands are counted from here, so the second run
                                                           ' can be checked alone: only HINFO is sent and no
                                                           ' NIT.
                                                           before = Head.Received.Count
                                                           n.ProgLCNBut.PerformClick()
                                                       End Sub)
                        ' Start S22 with one first channel programs only output B of slot 1. Its
                        ' entry 0 is slot 1 A at 306 MHz with the remapped TSID.
                        Assert.Equal("000SET0x1234,0x0001,DVB-C,306000,8,6900", Head(1).Slots(1).Tuners(1).Nit(0))
                        Assert.Equal("Nit Error. Scan headend!" & vbCrLf & "Basis:1" & vbCrLf & "Card:2B", Messages.Last)
                        Assert.Equal({"HINFO"}, Head.Received.Skip(before))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ProgLcnNitStartsAtTheFirstSortedFrequencyFromTheStartChannel()
        Harness.Run(Sub()
                        ConnectBoth()
                        Drive(Of LCNForm)(Main.LCNBut, Sub(n)
                                                           ' Headend 2 is chosen, so only headend 2 is
                                                           ' programmed, but frequencies from both headends are
                                                           ' sorted together.
                                                           n.Headend2.PerformClick()
                                                           n.Channelbox.SelectedItem = "S37   -   434 MHz"
                                                           n.FirstChannelsDrop.Text = "2"
                                                           n.ProgLCNBut.PerformClick()
                                                       End Sub)
                        ' sorted over both headends, 442 and 450 MHz (headend 2, slot 1 A/B) follow 434 MHz,
                        ' although headend 1's 474 MHz comes first in slot order
                        Dim h2 = Head(2).Slots(1)
                        Assert.Equal("000SET0x2EF4,0x0001,DVB-C,306000,8,6900", h2.Tuners(0).Nit(0))
                        Assert.Equal(h2.Tuners(0).Nit.Values, h2.Tuners(1).Nit.Values)
                        ' Only two first channels were asked for, so the third output and slot 2
                        ' stay empty.
                        Assert.Empty(h2.Tuners(2).Nit)
                        Assert.Empty(Head(2).Slots(2).Tuners(0).Nit)
                        ' No NIT command at all went to headend 1.
                        Assert.DoesNotContain(Head(1).Received, Function(c) c.Contains("CNIT"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ScanUpdatesTheRowWithTheSameSidAndTsidAndAppendsTheRest()
        Harness.Run(Sub()
                        Drive(Of LCNForm)(Main.LCNBut, Sub(n)
                                                           n.NewBut.PerformClick()
                                                           ' Row 1 matches a scanned service by SID 0x2B66 and
                                                           ' TSID 12020. Row 2 has a matching SID 0x2B7A, but
                                                           ' its TSID 777 does not match.
                                                           n.LCNGrid.Rows.Add(1, "Old name", "0x2B66", "", "12020")
                                                           n.LCNGrid.Rows.Add(2, "Elsewhere", "0x2B7A", "", "777")
                                                           ' Answering No keeps row 2 even though it was not
                                                           ' found.
                                                           Replies.Enqueue(DialogResult.No)    ' keep what was not found
                                                           n.ReadAllProg.PerformClick()
                                                           ' The matching row is updated in place: the name
                                                           ' becomes ZDF HD and the channel is filled in, while
                                                           ' LCN 1 stays.
                                                           Assert.Equal("1|ZDF HD|0x2B66|" & S21 & "|12020", RowText(n.LCNGrid, 0, 0, 4))
                                                           Assert.Equal("2|Elsewhere|0x2B7A||777", RowText(n.LCNGrid, 1, 0, 4))
                                                           ' 3sat HD shares its SID with row 2 but not the
                                                           ' TSID, so it is appended with the next number, 3.
                                                           Assert.Equal("3|3sat HD|0x2B7A|" & S21 & "|12020", RowText(n.LCNGrid, 2, 0, 4))
                                                       End Sub)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ScanKeepsOnlyTvOrOnlyRadioServices()
        Harness.Run(Sub()
                        Drive(Of LCNForm)(Main.LCNBut, Sub(n)
                                                           n.NewBut.PerformClick()
                                                           ' The TV filter drops the radio service but keeps
                                                           ' the TV ones.
                                                           n.TVonlyCheck.Checked = True
                                                           n.ReadAllProg.PerformClick()
                                                           Dim tv = GridText(n.LCNGrid, n.LCNGrid.RowCount, 1, 1)
                                                           Assert.Contains("Rai 1", tv)
                                                           Assert.Contains("ZDF HD", tv)
                                                           Assert.DoesNotContain("Rai Radio 1", tv)
                                                           n.NewBut.PerformClick()
                                                           ' TV only is cleared first, so only the radio filter
                                                           ' applies to the second scan.
                                                           n.TVonlyCheck.Checked = False
                                                           n.RadioScanOnly.Checked = True
                                                           n.ReadAllProg.PerformClick()
                                                           ' the HDMI card's own services are not filtered
                                                           Assert.Equal({"Rai Radio 1", "Lobby Info HD", "Conference Room"}, GridText(n.LCNGrid, n.LCNGrid.RowCount, 1, 1))
                                                       End Sub)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ExportThenImportGivesTheSameGrid()
        Harness.Run(Sub()
                        ' Files go to the folder named by the Temp environment variable.
                        Dim temp = Environment.GetEnvironmentVariable("Temp")
                        Drive(Of NITForm)(Main.NITBut, Sub(n)
                                                           n.GenerateBut.PerformClick()
                                                           ' Snapshot of columns 1 to 5 of all 99 rows before
                                                           ' export.
                                                           Dim before = GridText(n.datagrid, 99, 1, 5)
                                                           ' The answer is queued before the click because the
                                                           ' dialog opens inside the click and blocks until
                                                           ' answered.
                                                           AnswerFile(Main.SaveFileDialog, IO.Path.Combine(temp, "nit.txt"), n)
                                                           n.ExportBut.PerformClick()
                                                           ' Clearing the table first means the import alone
                                                           ' must restore every cell.
                                                           n.DelNIT.PerformClick()
                                                           AnswerFile(Main.OpenFileDialog, IO.Path.Combine(temp, "nit.txt"), n)
                                                           n.ImportBut.PerformClick()
                                                           Assert.Equal(99, n.datagrid.RowCount)
                                                           Assert.Equal(before, GridText(n.datagrid, 99, 1, 5))
                                                       End Sub)
                        ' The export writes one line per table row, 99 in all.
                        Assert.Equal(99, IO.File.ReadAllLines(IO.Path.Combine(temp, "nit.txt")).Length)
                        Drive(Of LCNForm)(Main.LCNBut, Sub(n)
                                                           n.ReadAllProg.PerformClick()
                                                           Dim rows = n.LCNGrid.RowCount
                                                           ' For the LCN list, columns 0 to 6 of every row are
                                                           ' compared after the round trip.
                                                           Dim before = GridText(n.LCNGrid, rows, 0, 6)
                                                           AnswerFile(Main.SaveFileDialog, IO.Path.Combine(temp, "lcn.txt"), n)
                                                           n.ExportBut.PerformClick()
                                                           n.NewBut.PerformClick()
                                                           AnswerFile(Main.OpenFileDialog, IO.Path.Combine(temp, "lcn.txt"), n)
                                                           n.ImportBut.PerformClick()
                                                           Assert.Equal(rows, n.LCNGrid.RowCount)
                                                           Assert.Equal(before, GridText(n.LCNGrid, rows, 0, 6))
                                                       End Sub)
                        ' The LCN import did not report an error.
                        Assert.DoesNotContain("Import Error", Messages)
                    End Sub)
    End Sub
End Class
