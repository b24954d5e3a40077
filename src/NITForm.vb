''' <summary>
''' Edits a 99-entry network table and the network ID and name, all kept in hauptform.GVArr and
''' shown in datagrid rows 0 to 98. Each entry holds transport stream ID, original network ID,
''' frequency, QAM, symbol rate and a three-character channel label. The grid is filled from
''' GVArr.NIT on load, rebuilt from the slot data of all four headends, imported from a semicolon
''' file, cleared, or read back from one card output, and SaveNit copies rows 0 to 98 back into
''' NIT(1) to NIT(99). Programming sends the grid rows themselves, not NIT, to each matching output
''' through ProgNit, after a first pass that resets every supported card. ProgNit sets GVArr.Canceld
''' on error and the calling loops check it to stop early, while ausgangskanalbox, with "All" at
''' index 0, picks which outputs are programmed or read.
''' </summary>
Public Class NITForm
    ''' <summary>
    ''' Row last entered in the grid. Up and Down move this row and check their bounds against it.
    ''' </summary>
    Dim Rownr As Integer

    ''' <summary>
    ''' On load, grid row i-1 shows NIT(i) for i from 1 to 99, then the output channel list is
    ''' rebuilt from every NIT entry with a frequency above 0.
    ''' </summary>
    Private Sub NITForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim s As Object, KanalName As Object
        Dim Kanal(128) As String
        ' A network ID of 0 counts as unset, so it is replaced by ID 1 and a default name before
        ' the text boxes are filled; the defaults are written into GVArr, not only shown.
        If hauptform.GVArr.NetWorkID = 0 Then
            hauptform.GVArr.NetWorkID = 1
            hauptform.GVArr.NetWorkName = "DHxBasis"
        End If
        NetworkID.Text = hauptform.GVArr.NetWorkID
        NetworkName.Text = hauptform.GVArr.NetWorkName
        ausgangskanalbox.Items.Clear()
        ausgangskanalbox.Items.Add("All")
        datagrid.Rows.Clear()

        Dim i As Integer
        For i = 1 To 99
            ' The first cell holds the zero-based row number and the last the first three
            ' characters of the channel name for the frequency; Import numbers its rows from 1
            ' instead.
            datagrid.Rows.Add(i - 1, hauptform.GVArr.NIT(i).TSID, hauptform.GVArr.NIT(i).ONID, hauptform.GVArr.NIT(i).Freq, hauptform.GVArr.NIT(i).Qam, hauptform.GVArr.NIT(i).Symb, hauptform.LeftStr(hauptform.GetKanalName(hauptform.GVArr.NIT(i).Freq, True, 0), 3))
        Next
        ' s is passed to each GetKanalName call and Kanal is written at the index s holds after
        ' that call.
        s = 0
        For i = 1 To 99
            If hauptform.GVArr.NIT(i).Freq > 0 Then

                KanalName = hauptform.GetKanalName(hauptform.GVArr.NIT(i).Freq, True, s)
                Kanal(s) = KanalName
            End If
        Next
        For i = 1 To 128
            ' Index 0 of Kanal is never listed. An entry never assigned is Nothing, which VB
            ' compares equal to "", so unset indices are skipped.
            If Kanal(i) <> "" Then
                ausgangskanalbox.Items.Add(Kanal(i))
            End If
        Next
        ' Index 0 is "All", which ProgBut_Click treats as every output and ReadNitBut_Click
        ' refuses.
        ausgangskanalbox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Writes rows 0 to 98 into NIT(1) to NIT(99) and the text boxes into network ID and name. The
    ''' grid needs at least 99 rows, or Rows(i) throws. Val turns non-numeric TSID or ONID text into
    ''' a number, so "abc" gives 0 and "12x" gives 12; QAM and symbol rate are stored as the raw
    ''' cell values.
    ''' </summary>
    Private Sub SaveNit()
        Dim i As Integer
        hauptform.GVArr.NetWorkID = Val(NetworkID.Text)
        hauptform.GVArr.NetWorkName = NetworkName.Text
        For i = 0 To 98
            hauptform.GVArr.NIT(i + 1).TSID = Val(datagrid.Rows(i).Cells(1).Value)
            hauptform.GVArr.NIT(i + 1).ONID = Val(datagrid.Rows(i).Cells(2).Value)
            ' Frequency goes through hauptform.ValStr rather than Val, the same parser Export, Up,
            ' Down and ProgNit use for this column.
            hauptform.GVArr.NIT(i + 1).Freq = hauptform.ValStr(datagrid.Rows(i).Cells(3).Value)
            hauptform.GVArr.NIT(i + 1).Qam = datagrid.Rows(i).Cells(4).Value
            hauptform.GVArr.NIT(i + 1).Symb = datagrid.Rows(i).Cells(5).Value
        Next
    End Sub

    Private Sub ExitBut_Click(sender As Object, e As EventArgs) Handles ExitBut.Click
        ' Saving before closing is what keeps grid edits in GVArr.NIT; Generate also saves, but
        ' Import, Read and Delete only change the grid.
        SaveNit()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the outputs of all four headends and eight slots. Rows are numbered
    ''' from 0 in the order headend, slot, then output A, B, C, D, and only outputs whose ModFreq is
    ''' above 0 are taken.
    ''' </summary>
    Private Sub GenerateBut_Click(sender As Object, e As EventArgs) Handles GenerateBut.Click
        Dim i, d, k As Integer
        Dim Nr As Integer
        Dim s As Object, KanalName As Object
        Dim Kanal(128) As String

        datagrid.Rows.Clear()
        For i = 1 To 4
            For d = 1 To 8
                ' Slots whose MainTech is not True contribute no rows, whatever their outputs
                ' hold.
                If hauptform.GVArr.GV5(i).SlotData(d).MainTech = True Then

                    If hauptform.GVArr.GV5(i).SlotData(d).A.ModFreq > 0 Then
                        datagrid.Rows.Add(Nr, hauptform.GVArr.GV5(i).SlotData(d).A.TSID, hauptform.GVArr.GV5(i).SlotData(d).A.ONID, hauptform.GVArr.GV5(i).SlotData(d).A.ModFreq, hauptform.GVArr.GV5(i).SlotData(d).A.QAMConstellation, hauptform.GVArr.GV5(i).SlotData(d).A.ModSymbolRate, hauptform.LeftStr(hauptform.GetKanalName(hauptform.GVArr.GV5(i).SlotData(d).A.ModFreq, True, 0), 3))
                        Nr += 1
                    End If
                    If hauptform.GVArr.GV5(i).SlotData(d).B.ModFreq > 0 Then
                        datagrid.Rows.Add(Nr, hauptform.GVArr.GV5(i).SlotData(d).B.TSID, hauptform.GVArr.GV5(i).SlotData(d).B.ONID, hauptform.GVArr.GV5(i).SlotData(d).B.ModFreq, hauptform.GVArr.GV5(i).SlotData(d).B.QAMConstellation, hauptform.GVArr.GV5(i).SlotData(d).B.ModSymbolRate, hauptform.LeftStr(hauptform.GetKanalName(hauptform.GVArr.GV5(i).SlotData(d).B.ModFreq, True, 0), 3))
                        Nr += 1
                    End If
                    ' Outputs C and D are only looked at on slots reporting four channels; other
                    ' slots contribute at most A and B.
                    If hauptform.GVArr.GV5(i).SlotData(d).Channels = 4 Then
                        If hauptform.GVArr.GV5(i).SlotData(d).C.ModFreq > 0 Then
                            datagrid.Rows.Add(Nr, hauptform.GVArr.GV5(i).SlotData(d).C.TSID, hauptform.GVArr.GV5(i).SlotData(d).C.ONID, hauptform.GVArr.GV5(i).SlotData(d).C.ModFreq, hauptform.GVArr.GV5(i).SlotData(d).C.QAMConstellation, hauptform.GVArr.GV5(i).SlotData(d).C.ModSymbolRate, hauptform.LeftStr(hauptform.GetKanalName(hauptform.GVArr.GV5(i).SlotData(d).C.ModFreq, True, 0), 3))
                            Nr += 1
                        End If
                        If hauptform.GVArr.GV5(i).SlotData(d).D.ModFreq > 0 Then
                            datagrid.Rows.Add(Nr, hauptform.GVArr.GV5(i).SlotData(d).D.TSID, hauptform.GVArr.GV5(i).SlotData(d).D.ONID, hauptform.GVArr.GV5(i).SlotData(d).D.ModFreq, hauptform.GVArr.GV5(i).SlotData(d).D.QAMConstellation, hauptform.GVArr.GV5(i).SlotData(d).D.ModSymbolRate, hauptform.LeftStr(hauptform.GetKanalName(hauptform.GVArr.GV5(i).SlotData(d).D.ModFreq, True, 0), 3))
                            Nr += 1
                        End If
                    End If
                End If
            Next
        Next
        ' Pads from the next free number to 99, so the grid ends with 100 rows: three outputs give
        ' rows 0 to 2 and padding rows 3 to 99. With more than 99 outputs the loop adds nothing.
        ' Padding rows have no channel cell and a TSID of "0", which ends the ProgNit send loop.
        For k = Nr To 99
            datagrid.Rows.Add(k, "0", "0", 0, 0, 0)
        Next

        ' Saving here first lets the channel list below be rebuilt from GVArr.NIT with the
        ' generated frequencies.
        SaveNit()

        ausgangskanalbox.Items.Clear()
        ausgangskanalbox.Items.Add("All")
        s = 0
        For i = 1 To 99
            If hauptform.GVArr.NIT(i).Freq > 0 Then

                KanalName = hauptform.GetKanalName(hauptform.GVArr.NIT(i).Freq, True, s)
                Kanal(s) = KanalName
            End If
        Next
        For i = 1 To 128
            If Kanal(i) <> "" Then
                ausgangskanalbox.Items.Add(Kanal(i))
            End If
        Next
        ausgangskanalbox.SelectedIndex = 0
        datagrid.Select()
    End Sub
    ''' <summary>
    ''' Sends the network to one output, nr 0 to 3 standing for A to D, with each command prefixed
    ''' by nr. With reset it only sends N2 and CNITRESET and returns. Otherwise it sets NitNr to 2
    ''' on all four outputs of the slot in memory, sends network name and ID, then one CNIT entry
    ''' per grid row from row 0 up to the first row whose TSID is 0, so entries after a zero row are
    ''' never sent. Callers call SetActiveSlot before each ProgNit.
    ''' </summary>
    Sub ProgNit(ByVal Basis As Integer, ByVal Slot As Integer, ByVal nr As Integer, Optional ByVal reset As Boolean = False)
        Dim c As Object
        Dim tp As Integer
        Dim modtech As Integer = 0
        Dim Tmpfrq As Integer
        Dim Befehl As String
        Try
            If reset Then
                Befehl = nr & "N2"
                hauptform.SendComdataS2Qam(Befehl, "", False, 1.6D, False, True, False, False)
                Befehl = nr & "CNITRESET"
                hauptform.SendComdataS2Qam(Befehl, "", False, 1.6D, False, True, False, False)
                Exit Sub
            End If

            hauptform.GVArr.GV5(Basis).SlotData(Slot).A.NitNr = 2
            hauptform.GVArr.GV5(Basis).SlotData(Slot).B.NitNr = 2
            hauptform.GVArr.GV5(Basis).SlotData(Slot).C.NitNr = 2
            hauptform.GVArr.GV5(Basis).SlotData(Slot).D.NitNr = 2
            tp = 0
            If nr = 0 Then Tmpfrq = hauptform.GVArr.GV5(Basis).SlotData(Slot).A.ModFreq
            If nr = 1 Then Tmpfrq = hauptform.GVArr.GV5(Basis).SlotData(Slot).B.ModFreq
            If nr = 2 Then Tmpfrq = hauptform.GVArr.GV5(Basis).SlotData(Slot).C.ModFreq
            If nr = 3 Then Tmpfrq = hauptform.GVArr.GV5(Basis).SlotData(Slot).D.ModFreq


            ' Network name and ID go out as the "s" and "u" commands, so output 1 with network ID
            ' 1 sends "1u1".
            Befehl = nr & "s" & hauptform.GVArr.NetWorkName
            hauptform.SendComdataS2Qam(Befehl, "", False, 1.6D, False, True, False, False)
            Befehl = nr & "u" & hauptform.GVArr.NetWorkID
            hauptform.SendComdataS2Qam(Befehl, "", False, 1.6D, False, True, False, False)

            c = 0

            While datagrid.Rows(c).Cells(1).Value <> 0

                ' tp and c start at 0 and rise together, so both index the same row. QAM 64, 128
                ' and 256 become codes 6, 7 and 8; any other value keeps the code of the previous
                ' row, or 0 on the first row.
                Select Case datagrid.Rows(tp).Cells(4).Value
                    Case 64
                        modtech = 6
                    Case 128
                        modtech = 7
                    Case 256
                        modtech = 8
                End Select

                ' The entry index is three digits (tp 5 gives "005", tp 12 gives "012"), TSID and
                ' ONID are four hex digits, and frequency is multiplied by 1000. Example: output
                ' 0, row 0 with TSID 1, ONID 133, frequency 346, QAM 256 and symbol rate 6900
                ' gives "0CNIT000SET0x0001,0x0085,DVB-C,346000,8,6900".
                Befehl = nr & "CNIT" & Microsoft.VisualBasic.Right("00" & tp, 3) & "SET0x" & Microsoft.VisualBasic.Right("000" & Hex(Val(datagrid.Rows(c).Cells(1).Value)), 4) & ",0x" & Microsoft.VisualBasic.Right("000" & Hex(Val(datagrid.Rows(c).Cells(2).Value)), 4) & ",DVB-C," & (hauptform.ValStr(datagrid.Rows(c).Cells(3).Value) * 1000) & "," & modtech & "," & datagrid.Rows(c).Cells(5).Value

                hauptform.SendComdataS2Qam(Befehl, "", False, 1.6D, False, True, False, False)
                tp += 1
                c += 1
            End While

        Catch
            ' Any exception in the reset or send steps shows this message and sets Canceld, which
            ' the slot loops in ProgBut_Click check to stop.
            MsgBox("Nit Tabelle fehler." & vbCrLf & Err.Description)
            hauptform.GVArr.Canceld = True
        End Try
    End Sub
    ''' <summary>
    ''' Appends a line to the progress window and scrolls to it. Refresh makes the text draw at
    ''' once, since the callers run their whole send sequence inside one click handler.
    ''' </summary>
    Private Sub DISStat(ByVal txt As String)
        InfoProgForm.StatusTxt.Text += txt & vbCrLf
        InfoProgForm.StatusTxt.Refresh()
        InfoProgForm.StatusTxt.SelectionStart = InfoProgForm.StatusTxt.TextLength
        InfoProgForm.StatusTxt.SelectionLength = 1
        InfoProgForm.StatusTxt.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Programs the active headend in two passes: reset NIT on every supported card, then program
    ''' the matching outputs and save each slot that got at least one output. The grid is sent as it
    ''' stands; SaveNit is not called, so GVArr.NIT keeps its old content unless Exit or Generate
    ''' saves.
    ''' </summary>
    Private Sub ProgBut_Click(sender As Object, e As EventArgs) Handles ProgBut.Click
        ' Headend type index 0 is switched to 1 before any command is sent; ReadNitBut_Click does
        ' the same.
        If hauptform.HeadendTypeCombo.SelectedIndex = 0 Then

            hauptform.HeadendTypeCombo.SelectedIndex = 1

        End If
        Dim i As Integer
        Dim HeadendNr As Object
        Dim NitProg As Boolean = False
        ' Centres the progress window over this form.
        InfoProgForm.Left = Me.Left + (Me.Width / 2) - (InfoProgForm.Width / 2)
        InfoProgForm.Top = Me.Top + (Me.Height / 2) - (InfoProgForm.Height / 2)
        InfoProgForm.Show()

        hauptform.GVArr.Canceld = False
        ' ProgNit reads network ID and name from GVArr, so the text boxes are copied there first;
        ' Canceld is cleared so a failure from an earlier run does not stop this one.
        hauptform.GVArr.NetWorkID = Val(NetworkID.Text)
        hauptform.GVArr.NetWorkName = NetworkName.Text

        HeadendNr = hauptform.GVArr.ActiveHeadendNr


        ' First pass: resets every supported card in the active headend. A and B are always reset,
        ' C and D on the four-output types "S2->Quad" and "S2->Quad DUC".
        For i = 1 To 8
            If hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Quad DUC" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Quad" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Twin CI" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "QPSK->Qam typ 2" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "QPSK->Qam" Then
                hauptform.SetActiveSlot(i, False, False, False)

                DISStat("Reset NIT Card: " & i & " A")
                ProgNit(HeadendNr, i, 0, True)
                DISStat("Reset NIT Card: " & i & " B")
                ProgNit(HeadendNr, i, 1, True)
                If hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Quad" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Quad DUC" Then
                    DISStat("Reset NIT Card: " & i & " C")
                    ProgNit(HeadendNr, i, 2, True)
                    DISStat("Reset NIT Card: " & i & " D")
                    ProgNit(HeadendNr, i, 3, True)
                End If
                ' A failed reset on this slot ends the reset pass, and the second loop checks
                ' Canceld at its start, so nothing is programmed either.
                If hauptform.GVArr.Canceld = True Then Exit For
            End If
        Next

        ' Second pass over the same card types; all resets are finished before any slot is
        ' programmed.
        For i = 1 To 8
            If hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Quad DUC" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Quad" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Twin CI" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "QPSK->Qam typ 2" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "QPSK->Qam" Then


                If hauptform.GVArr.Canceld = True Then Exit For

                ' An output is programmed when its ModKanal equals the chosen channel text, or in
                ' every case when "All" at index 0 is chosen.
                If hauptform.GVArr.GV5(HeadendNr).SlotData(i).A.ModKanal = ausgangskanalbox.Text Or ausgangskanalbox.SelectedIndex = 0 Then
                    hauptform.SetActiveSlot(i, False, False, False)

                    DISStat("Prog NIT Card: " & i & " A")
                    ProgNit(HeadendNr, i, 0)
                    NitProg = True
                End If
                If hauptform.GVArr.Canceld = True Then Exit For

                If hauptform.GVArr.GV5(HeadendNr).SlotData(i).B.ModKanal = ausgangskanalbox.Text Or ausgangskanalbox.SelectedIndex = 0 Then
                    hauptform.SetActiveSlot(i, False, False, False)

                    DISStat("Prog NIT Card: " & i & " B")
                    ProgNit(HeadendNr, i, 1)
                    NitProg = True
                End If

                If hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Quad" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Quad DUC" Then
                    If hauptform.GVArr.Canceld = True Then Exit For

                    If hauptform.GVArr.GV5(HeadendNr).SlotData(i).C.ModKanal = ausgangskanalbox.Text Or ausgangskanalbox.SelectedIndex = 0 Then
                        hauptform.SetActiveSlot(i, False, False, False)
                        DISStat("Prog NIT Card: " & i & " C")
                        ProgNit(HeadendNr, i, 2)
                        NitProg = True
                    End If
                    If hauptform.GVArr.Canceld = True Then Exit For

                    If hauptform.GVArr.GV5(HeadendNr).SlotData(i).D.ModKanal = ausgangskanalbox.Text Or ausgangskanalbox.SelectedIndex = 0 Then
                        hauptform.SetActiveSlot(i, False, False, False)

                        DISStat("Prog NIT Card: " & i & " D")
                        ProgNit(HeadendNr, i, 3)
                        NitProg = True
                    End If
                End If

                ' NitProg marks that at least one output of this slot was programmed. Only then
                ' are SCNITSAVE and SSAVE sent, with 5 in place of the 1.6 used for the NIT
                ' commands, once per slot, and the flag is cleared for the next slot.
                If NitProg = True Then
                    hauptform.SendComdataS2Qam("SCNITSAVE", "", False, 5, False, True, False, False)
                    hauptform.SendComdataS2Qam("SSAVE", "", False, 5, False, True, False, False)
                End If
                NitProg = False

            End If
        Next

        ' The progress window is disposed when the run ends, and datagrid.Select returns focus to
        ' the grid.
        InfoProgForm.Dispose()
        datagrid.Select()
    End Sub

    ''' <summary>
    ''' Reads the NIT of the first output, in slot order and then A to D, whose ModKanal equals the
    ''' chosen channel, and then stops. "All" is refused because one output must be picked. Unlike
    ''' programming, the card-type test here leaves out "QPSK-&gt;Qam", so those cards are never
    ''' read. Canceld is not cleared here, so a failure left from the last programming run ends the
    ''' search at once.
    ''' </summary>
    Private Sub ReadNitBut_Click(sender As Object, e As EventArgs) Handles ReadNitBut.Click
        Dim i As Integer
        Dim HeadendNr As Object
        If hauptform.HeadendTypeCombo.SelectedIndex = 0 Then

            hauptform.HeadendTypeCombo.SelectedIndex = 1

        End If
        If ausgangskanalbox.Text = "All" Then
            MsgBox("Select channel" & vbCrLf & "Ausgangskanal wählen")
            Exit Sub
        End If
        InfoProgForm.Left = Me.Left + (Me.Width / 2) - (InfoProgForm.Width / 2)
        InfoProgForm.Top = Me.Top + (Me.Height / 2) - (InfoProgForm.Height / 2)
        InfoProgForm.Show()
        HeadendNr = hauptform.GVArr.ActiveHeadendNr

        For i = 1 To 8
            If hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Quad DUC" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Quad" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Twin CI" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "QPSK->Qam typ 2" Then

                If hauptform.GVArr.Canceld = True Then Exit For
                If hauptform.GVArr.GV5(HeadendNr).SlotData(i).A.ModKanal = ausgangskanalbox.Text Then
                    hauptform.SetActiveSlot(i, False, False, False)
                    DISStat("Read NIT Card: " & i & " A")
                    ReadNit(i, 0)
                    Exit For

                End If
                If hauptform.GVArr.Canceld = True Then Exit For
                If hauptform.GVArr.GV5(HeadendNr).SlotData(i).B.ModKanal = ausgangskanalbox.Text Then
                    hauptform.SetActiveSlot(i, False, False, False)
                    DISStat("read NIT Card: " & i & " B")
                    ReadNit(i, 1)
                    Exit For
                End If
                If hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Quad" Or hauptform.GVArr.GV5(HeadendNr).SlotData(i).CardType = "S2->Quad DUC" Then
                    If hauptform.GVArr.Canceld = True Then Exit For
                    If hauptform.GVArr.GV5(HeadendNr).SlotData(i).C.ModKanal = ausgangskanalbox.Text Then
                        hauptform.SetActiveSlot(i, False, False, False)
                        DISStat("Read NIT Card: " & i & " C")
                        ReadNit(i, 2)
                        Exit For
                    End If
                    If hauptform.GVArr.Canceld = True Then Exit For
                    If hauptform.GVArr.GV5(HeadendNr).SlotData(i).D.ModKanal = ausgangskanalbox.Text Then
                        hauptform.SetActiveSlot(i, False, False, False)
                        DISStat("Read NIT Card: " & i & " D")
                        ReadNit(i, 3)
                        Exit For
                    End If
                End If
            End If
        Next
        InfoProgForm.Dispose()
        datagrid.Select()
    End Sub

    ''' <summary>
    ''' Asks output NR for its table with CNIT and on success rebuilds the grid. First come rows
    ''' from memory for every output on all four headends carrying the chosen channel, numbered 0,
    ''' then one row per parsed reply line numbered from 1, then zero padding.
    ''' </summary>
    Private Sub ReadNit(ByVal Slot As Integer, ByVal NR As Integer)

        Dim tmp As Object
        Dim DataLines() As String
        Dim k As Object
        Dim rowindex As Object
        Dim ii As Integer
        Dim str() As String
        Dim j As Integer
        ' The reply text is read from tmp after the call, and the grid is left unchanged when the
        ' call returns False.
        If hauptform.SendComdataS2Qam(NR & "CNIT", tmp, False, 1.6D, False, True, False, False) Then


            datagrid.Rows.Clear()
            For j = 1 To 4
                For ii = 1 To 8
                    If hauptform.GVArr.GV5(j).SlotData(ii).CardType = "S2->Quad DUC" Or hauptform.GVArr.GV5(j).SlotData(ii).CardType = "S2->Quad" Or hauptform.GVArr.GV5(j).SlotData(ii).CardType = "S2->Twin CI" Or hauptform.GVArr.GV5(j).SlotData(ii).CardType = "QPSK->Qam typ 2" Or hauptform.GVArr.GV5(j).SlotData(ii).CardType = "QPSK->Qam" Then

                        If hauptform.GVArr.GV5(j).SlotData(ii).A.ModKanal = ausgangskanalbox.Text Then
                            datagrid.Rows.Add(0, hauptform.GVArr.GV5(j).SlotData(ii).A.TSID, hauptform.GVArr.GV5(j).SlotData(ii).A.ONID, hauptform.GVArr.GV5(j).SlotData(ii).A.ModFreq, hauptform.GVArr.GV5(j).SlotData(ii).A.QAMConstellation, hauptform.GVArr.GV5(j).SlotData(ii).A.ModSymbolRate, hauptform.LeftStr(hauptform.GetKanalName(hauptform.GVArr.GV5(j).SlotData(ii).A.ModFreq, True, 0), 3))
                        End If
                        If hauptform.GVArr.GV5(j).SlotData(ii).B.ModKanal = ausgangskanalbox.Text Then
                            datagrid.Rows.Add(0, hauptform.GVArr.GV5(j).SlotData(ii).B.TSID, hauptform.GVArr.GV5(j).SlotData(ii).B.ONID, hauptform.GVArr.GV5(j).SlotData(ii).B.ModFreq, hauptform.GVArr.GV5(j).SlotData(ii).B.QAMConstellation, hauptform.GVArr.GV5(j).SlotData(ii).B.ModSymbolRate, hauptform.LeftStr(hauptform.GetKanalName(hauptform.GVArr.GV5(j).SlotData(ii).B.ModFreq, True, 0), 3))
                        End If
                        If hauptform.GVArr.GV5(j).SlotData(ii).CardType = "S2->Quad" Or hauptform.GVArr.GV5(j).SlotData(ii).CardType = "S2->Quad DUC" Then
                            If hauptform.GVArr.GV5(j).SlotData(ii).C.ModKanal = ausgangskanalbox.Text Then
                                datagrid.Rows.Add(0, hauptform.GVArr.GV5(j).SlotData(ii).C.TSID, hauptform.GVArr.GV5(j).SlotData(ii).C.ONID, hauptform.GVArr.GV5(j).SlotData(ii).C.ModFreq, hauptform.GVArr.GV5(j).SlotData(ii).C.QAMConstellation, hauptform.GVArr.GV5(j).SlotData(ii).C.ModSymbolRate, hauptform.LeftStr(hauptform.GetKanalName(hauptform.GVArr.GV5(j).SlotData(ii).C.ModFreq, True, 0), 3))
                            End If
                            If hauptform.GVArr.GV5(j).SlotData(ii).D.ModKanal = ausgangskanalbox.Text Then
                                datagrid.Rows.Add(0, hauptform.GVArr.GV5(j).SlotData(ii).D.TSID, hauptform.GVArr.GV5(j).SlotData(ii).D.ONID, hauptform.GVArr.GV5(j).SlotData(ii).D.ModFreq, hauptform.GVArr.GV5(j).SlotData(ii).D.QAMConstellation, hauptform.GVArr.GV5(j).SlotData(ii).D.ModSymbolRate, hauptform.LeftStr(hauptform.GetKanalName(hauptform.GVArr.GV5(j).SlotData(ii).D.ModFreq, True, 0), 3))
                            End If
                        End If
                    End If
                Next
            Next
            ' Reply lines are split on CRLF and their fields on commas.
            DataLines = Split(tmp, vbCrLf)
            rowindex = 1
            For ii = 0 To DataLines.GetUpperBound(0)
                str = Split(DataLines(ii), ",")
                ' Only lines with at least six comma-separated fields are taken as entries.
                If str.GetUpperBound(0) > 4 Then
                    ' Modulation code 6, 7 or 8 becomes QAM 64, 128 or 256, the reverse of the
                    ' mapping in ProgNit; other values stay as received.
                    Select Case str(4)
                        Case 6
                            str(4) = 64
                        Case 7
                            str(4) = 128
                        Case 8
                            str(4) = 256
                    End Select
                    ' TSID is parsed as hex from character 9 of the first field and ONID from
                    ' character 3 of the second, so "0x0085" gives 133. Frequency is divided by
                    ' 1000 and shown with a comma decimal separator, so "346250" gives "346,25".
                    datagrid.Rows.Add(rowindex, Val("&h" + Mid(str(0), 9)), Val("&h" + Mid(str(1), 3)), Replace(str(3) / 1000, ".", ","), str(4), str(5), hauptform.LeftStr(hauptform.GetKanalName(str(3) / 1000, True, 0), 3))
                    rowindex += 1
                End If
            Next
            ' Padding is numbered from rowindex + 1: three parsed lines leave rowindex at 4, so
            ' the padding rows are numbered 5 to 99.
            For k = rowindex + 1 To 99
                datagrid.Rows.Add(k, "0", "0", 0, 0, 0)

            Next
        End If

    End Sub

    ''' <summary>
    ''' Writes rows 0 to 98 as lines of the form "TSID;ONID;frequency;QAM;symbol rate" ending in
    ''' CRLF, the format Import reads. Row number and channel label are not written, and an existing
    ''' file is overwritten.
    ''' </summary>
    Private Sub ExportBut_Click(sender As Object, e As EventArgs) Handles ExportBut.Click
        Dim filename, line As String,
            i As Integer
        filename = ""
        line = ""
        hauptform.SaveFileDialog.Filter = "Text (*.txt)|*.txt|Alle Dateien (*.*)|*.*"

        If hauptform.SaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            filename = hauptform.SaveFileDialog.FileName
            ' A row with TSID 1, ONID 133, frequency 346, QAM 256 and symbol rate 6900 gives
            ' "1;133;346;256;6900".
            For i = 0 To 98
                line += Val(datagrid.Rows(i).Cells(1).Value) & ";" & Val(datagrid.Rows(i).Cells(2).Value) & ";" & hauptform.ValStr(datagrid.Rows(i).Cells(3).Value) & ";" & datagrid.Rows(i).Cells(4).Value & ";" & datagrid.Rows(i).Cells(5).Value & vbCrLf
            Next
            My.Computer.FileSystem.WriteAllText(filename, line, False)
        End If
        datagrid.Select()
    End Sub

    ''' <summary>
    ''' Reads the Export format back: the first 99 lines are split on semicolons and shown as rows
    ''' numbered 1 to 99, and the channel list is rebuilt from their frequencies. GVArr.NIT is only
    ''' updated when SaveNit runs later.
    ''' </summary>
    Private Sub ImportBut_Click(sender As Object, e As EventArgs) Handles ImportBut.Click
        Dim tmp As Object
        Dim DataLines() As String
        Dim i, i2 As Integer
        Dim index As Object
        Dim str() As String
        Dim Kanal(128) As String
        Dim _Kanal As Object
        hauptform.OpenFileDialog.FileName = ""
        hauptform.OpenFileDialog.Filter = "Text (*.txt)|*.txt|Alle Dateien (*.*)|*.*"
        If hauptform.OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                tmp = System.IO.File.ReadAllText(hauptform.OpenFileDialog.FileName, System.Text.Encoding.Default)

                ' Fewer than 99 lines, a line with fewer than five fields, or a non-numeric
                ' frequency throws and ends in "Import Error". Because grid and list are cleared
                ' before the loop, only the rows read so far remain.
                DataLines = Split(tmp, vbCrLf)
                ausgangskanalbox.Items.Clear()
                ausgangskanalbox.Items.Add("All")
                datagrid.Rows.Clear()
                index = 0
                For i = 0 To 98
                    str = Split(DataLines(i), ";")
                    ' IIf evaluates both arguments, so GetKanalName runs for every line, even with
                    ' frequency 0; for 0 the label is LeftStr of 0.
                    datagrid.Rows.Add(i + 1, str(0), str(1), str(2), str(3), str(4), hauptform.LeftStr(IIf(str(2) > 0, hauptform.GetKanalName(str(2), True, 0), 0), 3))
                    If str(2) > 0 Then
                        _Kanal = hauptform.GetKanalName(str(2), True, index)
                        Kanal(index) = _Kanal
                    End If
                Next
                For i2 = 1 To 128
                    If Kanal(i2) <> "" Then
                        ausgangskanalbox.Items.Add(Kanal(i2))
                    End If
                Next
                ausgangskanalbox.SelectedIndex = 0

            Catch
                MsgBox("Import Error")
            End Try
        End If
        datagrid.Select()
    End Sub

    Private Sub UpBut_Click(sender As Object, e As EventArgs) Handles UpBut.Click
        Dim r As Object, tsid As Object, onid As Object, freq As Object, [const] As Object, symb As Object, chanValue As Object, c As Integer
        ' The bound is checked on Rownr, the row that is moved.
        If Rownr > 0 Then

            ' Swaps the entry in row Rownr with the one above for cells 1 to 6. Cell 0, the row
            ' number, stays put, so numbering does not move with the entry. The moved entry's TSID
            ' and ONID pass through Val and its frequency through ValStr, while the entry coming
            ' down is copied as is.
            r = Rownr
            tsid = Val(datagrid.Rows(r).Cells(1).Value)
            onid = Val(datagrid.Rows(r).Cells(2).Value)
            freq = hauptform.ValStr(datagrid.Rows(r).Cells(3).Value)
            [const] = datagrid.Rows(r).Cells(4).Value
            symb = datagrid.Rows(r).Cells(5).Value
            chanValue = datagrid.Rows(r).Cells(6).Value
            For c = 1 To 6
                datagrid.Rows(r).Cells(c).Value = datagrid.Rows(r - 1).Cells(c).Value
            Next
            datagrid.Rows(r - 1).Cells(1).Value = tsid
            datagrid.Rows(r - 1).Cells(2).Value = onid
            datagrid.Rows(r - 1).Cells(3).Value = freq
            datagrid.Rows(r - 1).Cells(4).Value = [const]
            datagrid.Rows(r - 1).Cells(5).Value = symb
            datagrid.Rows(r - 1).Cells(6).Value = chanValue
            datagrid.Rows(r - 1).Selected = True
            ' Setting Selected does not change the current row, so no RowEnter follows; Rownr is
            ' set here so a second click keeps moving the same entry.
            Rownr = r - 1

        End If
    End Sub

    Private Sub datagrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles datagrid.CellContentClick

    End Sub

    ''' <summary>
    ''' e.RowIndex is the zero-based grid index, the same index the Rows() calls in Up and Down use.
    ''' </summary>
    Private Sub datagrid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles datagrid.RowEnter
        Rownr = e.RowIndex
    End Sub

    Private Sub DownBut_Click(sender As Object, e As EventArgs) Handles DownBut.Click
        Dim r As Object, tsid As Object, onid As Object, freq As Object, [const] As Object, symb As Object, chanValue As Object, c As Integer

        ' Index 98 is the 99th row, so the last of 99 rows cannot move down. After Generate's 100
        ' rows, row 99 cannot be swapped either.
        If Rownr < 98 Then
            r = Rownr
            tsid = Val(datagrid.Rows(r).Cells(1).Value)
            onid = Val(datagrid.Rows(r).Cells(2).Value)
            freq = hauptform.ValStr(datagrid.Rows(r).Cells(3).Value)
            [const] = datagrid.Rows(r).Cells(4).Value
            symb = datagrid.Rows(r).Cells(5).Value
            chanValue = datagrid.Rows(r).Cells(6).Value
            For c = 1 To 6
                datagrid.Rows(r).Cells(c).Value = datagrid.Rows(r + 1).Cells(c).Value
            Next
            datagrid.Rows(r + 1).Cells(1).Value = tsid
            datagrid.Rows(r + 1).Cells(2).Value = onid
            datagrid.Rows(r + 1).Cells(3).Value = freq
            datagrid.Rows(r + 1).Cells(4).Value = [const]
            datagrid.Rows(r + 1).Cells(5).Value = symb
            datagrid.Rows(r + 1).Cells(6).Value = chanValue
            datagrid.Rows(r + 1).Selected = True
            Rownr = r + 1

        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid with 99 zero rows numbered 1 to 99 and labelled "Disabled". Because row 0
    ''' then has TSID 0, a following Prog sends only network name and ID and no entries; GVArr.NIT
    ''' changes only when SaveNit runs.
    ''' </summary>
    Private Sub DelNIT_Click(sender As Object, e As EventArgs) Handles DelNIT.Click
        Dim i As Integer
        datagrid.Rows.Clear()
        For i = 1 To 99
            datagrid.Rows.Add(i, 0, 0, 0, 0, 0, "Disabled")

        Next

    End Sub

    ''' <summary>
    ''' A right click programs all four headends in turn. Each is loaded with LoadHeadend, then the
    ''' full ProgBut_Click runs and takes its headend from GVArr.ActiveHeadendNr, and at the end the
    ''' headend active before is loaded again. Each run clears Canceld at its start, so an error on
    ''' one headend does not stop the next.
    ''' </summary>
    Private Sub ProgBut_MouseDown(sender As Object, e As MouseEventArgs) Handles ProgBut.MouseDown
        Dim i, p As Integer
        If e.Button = Windows.Forms.MouseButtons.Right Then
            p = hauptform.GVArr.ActiveHeadendNr
            For i = 1 To 4
                DISStat("Loading Headend " & i)

                hauptform.LoadHeadend(i, False)
                ProgBut_Click(Nothing, Nothing)

            Next
            hauptform.LoadHeadend(p, False)
        End If
    End Sub

End Class
