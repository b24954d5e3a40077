''' <summary>
''' Edits an ordered list of services in a grid and writes it to the slot cards of up to four
''' headends as logical channel numbers, where a service's number is its row position plus one.
''' Scanning walks the eight slots of the active headend, gets each tuner's service list through
''' hauptform, and AddPat merges the lines into the grid; DeleteProgramsNotFound can then drop rows
''' whose channel stayed empty. SaveLCN copies the grid into hauptform.GVArr.LCN, which LoadLCN,
''' ProgramLCN and ProgLCNNIT read, so both programming paths call SaveLCN first. Programming either
''' sends plain LCN lists per tuner (ProgLCNNoNit) or has createNit gather and sort the tuners of
''' all four headends into NITArrSort, after which SendNit writes network table entries plus LCN
''' entries. Long operations share hauptform.GVArr.Canceld, which each step checks to stop early,
''' and BarValue, which drives the progress bar.
''' </summary>
Public Class LCNForm
    ''' <summary>
    ''' Row number for the next row AddPat appends; ScanAllProg seeds it with the current row count
    ''' so new rows continue the numbering.
    ''' </summary>
    Dim prgnr As Integer
    ''' <summary>
    ''' Index of the grid row that the move, delete and insert handlers work on, read from
    ''' CurrentRow at the start of each handler.
    ''' </summary>
    Dim Rownr As Integer

    ''' <summary>
    ''' Tuner entries gathered by createNit in headend and slot order; it is re-dimensioned on each
    ''' run, so every element past the last gathered entry is empty.
    ''' </summary>
    Dim NITArr(100) As hauptform.CardDataStruc
    ''' <summary>
    ''' Copy of NITArr sorted by ModFreq; ProgLCNNIT walks it and stops at the first entry whose
    ''' TSID and ONID both give 0, so the empty elements after the gathered ones act as the end
    ''' marker.
    ''' </summary>
    Dim NITArrSort(100) As hauptform.CardDataStruc

    ''' <summary>
    ''' Progress count shared by ProgramLCN and ProgLCNNIT; the programming button handlers reset it
    ''' to 0 before each run.
    ''' </summary>
    Dim BarValue As Integer
    ''' <summary>
    ''' Text of the service type file read in LCNForm_Load, or a header line if that read fails.
    ''' </summary>
    Dim ServiceTyp As String
    Private Sub ExitBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitBut.Click
        ' On Error Resume Next lets each statement fail on its own, so the settings are still
        ' copied back and the form still closes if SaveLCN or the dispose raises.
        On Error Resume Next
        SaveLCN()
        InfoForm.Dispose()
        ' Copies the form's network settings into GVArr, the same fields StartProgLCN copies
        ' before programming, so they survive closing the form.
        hauptform.GVArr.NetWorkID = Val(NetworkID.Text)
        hauptform.GVArr.NetWorkName = NetworkName.Text
        hauptform.GVArr.FirstChannels = Val(FirstChannelsDrop.Text)
        hauptform.GVArr.NITLCNSelect = NitLCNCheckBox.Checked
        hauptform.GVArr.NITonlySelect = LCNChecked.Checked
        hauptform.GVArr.PDS = PDS.Text
        Me.Close()
        Dispose()
    End Sub
    ''' <summary>
    ''' Scans the service lists of every slot of the active headend and merges them into the grid
    ''' through AddPat, then saves the grid. A slot takes part only when MainTech is set, and its
    ''' tuners beyond A are read only when its Channels value allows them.
    ''' </summary>
    Sub ScanAllProg()
        Dim TPS As String = ""
        Dim KanalNr As Integer = 0
        hauptform.HeadendTypeCombo.SelectedIndex = 1

        ' New rows are numbered after the existing ones, e.g. with 12 rows the first new service
        ' gets 13.
        prgnr = LCNGrid.RowCount

        ' Centers the progress form over this form: Left 100 and Width 800 with an info form 300
        ' wide give 100 + 400 - 150 = 350.
        InfoProgForm.Left = Left + Width / 2 - InfoProgForm.Width / 2
        InfoProgForm.Top = Top + Height / 2 - InfoProgForm.Height / 2
        InfoProgForm.Label1.Text = "Scanning LCN" & vbNewLine
        InfoProgForm.Show()
        ' Clearing the flag here stops a cancel from an earlier run from ending this one; every
        ' later check in the loop reads it.
        hauptform.GVArr.Canceld = False

        For Slot As Integer = 1 To 8
            ' ActiveSlot and ActiveCardsType are switched before any test, so the last slot
            ' visited stays set until SetActiveSlot receives slot 0 at the label.
            hauptform.GV.ActiveSlot = Slot
            hauptform.GV.ActiveCardsType = hauptform.GV.SlotData(Slot).CardType
            If hauptform.GV.SlotData(Slot).MainTech = True Then
                ' And binds tighter than Or, so this reads: a DucCard slot below "V2.30", or a
                ' non-DucCard slot below "V1.44", both compared as strings. The return comes
                ' before the label, so neither SaveLCN nor the dispose runs and the progress form
                ' is only hidden.
                If hauptform.GV.SlotData(Slot).DucCard = True And hauptform.GV.SlotData(Slot).Software < "V2.30" Or hauptform.GV.SlotData(Slot).DucCard = False And hauptform.GV.SlotData(Slot).Software < "V1.44" Then
                    MsgBox("Update firmware to use LCN")
                    hauptform.GVArr.Canceld = True
                    InfoProgForm.Hide()
                    Exit Sub
                End If
                ' An HDMI input has no scanned list, so its lines are built here in the scanned
                ' layout: ServiceID "00A1" and name "News" give "0x00A1: 0x01News", with the SID
                ' in columns 1 to 6, the type in 9 to 12 and the name from 13, as AddPat reads it.
                If (hauptform.GV.SlotData(Slot).OutputType = hauptform.QamType Or hauptform.GV.SlotData(Slot).OutputType = hauptform.CofdmType) And hauptform.GV.SlotData(Slot).InputType = hauptform.HDMIType Then
                    hauptform.SetActiveSlot(Slot, False, False, False)
                    hauptform.ReadoutHDMI(0)
                    TPS = vbNewLine & vbNewLine & "0x" & hauptform.GV.SlotData(Slot).A.ServiceID & ": 0x01" & hauptform.GV.SlotData(Slot).A.ProgramName
                    If hauptform.GV.SlotData(Slot).Channels >= 2 Then
                        hauptform.ReadoutHDMI(1)
                        TPS &= vbNewLine & "0x" & hauptform.GV.SlotData(Slot).B.ServiceID & ": 0x01" & hauptform.GV.SlotData(Slot).B.ProgramName
                    End If
                    ' AddPat drops pieces of 3 characters or fewer and the piece after the final
                    ' newline, so the blank lines around the entries add no rows.
                    TPS &= vbNewLine & vbNewLine
                    ' A and B go in one AddPat call, so both services are stored under A's channel
                    ' and A's TSID, with no program filter.
                    AddPat(TPS, hauptform.GV.SlotData(Slot).A.ModKanal, "", hauptform.GV.SlotData(Slot).A.TSID)


                    ' Only a slot whose Channels is exactly 4 has C and D read; they are stored
                    ' under C's channel and TSID.
                    If hauptform.GV.SlotData(Slot).Channels = 4 Then
                        hauptform.ReadoutHDMI(2)
                        TPS = vbNewLine & vbNewLine & "0x" & hauptform.GV.SlotData(Slot).C.ServiceID & ": 0x01" & hauptform.GV.SlotData(Slot).C.ProgramName
                        hauptform.ReadoutHDMI(3)
                        TPS &= vbNewLine & "0x" & hauptform.GV.SlotData(Slot).D.ServiceID & ": 0x01" & hauptform.GV.SlotData(Slot).D.ProgramName
                        TPS &= vbNewLine & vbNewLine
                        AddPat(TPS, hauptform.GV.SlotData(Slot).C.ModKanal, "", hauptform.GV.SlotData(Slot).C.TSID)
                    End If
                Else
                    If hauptform.GV.SlotData(Slot).OutputType = hauptform.QamType Or hauptform.GV.SlotData(Slot).OutputType = hauptform.CofdmType Then
                        ' Q34 is cleared before tuners 0 and 1 and set again before tuners 2 and
                        ' 3; ProgLCNNoNit keeps the same order.
                        hauptform.GV.SlotData(Slot).Q34 = False
                        hauptform.SetActiveSlot(Slot, False, False, False)
                        hauptform.displayInfo("Scanning " & Slot & " A")
                        ' GetTPS fills TPS by reference, FilterTVPrograms keeps the wanted service
                        ' types, and AddPat stores the lines under the tuner's channel, using
                        ' RemapTSID instead of TSID when it is set.
                        GetTPS(0, TPS)
                        TPS = FilterTVPrograms(TPS, 0, hauptform.GV.SlotData(Slot).A.ONID)
                        AddPat(TPS, hauptform.GV.SlotData(Slot).A.ModKanal, hauptform.GV.SlotData(Slot).A.Filter, IIf(hauptform.GV.SlotData(Slot).A.RemapTSID <> "", hauptform.GV.SlotData(Slot).A.RemapTSID, hauptform.GV.SlotData(Slot).A.TSID))
                        ' Cancel checks jump to the label instead of returning, so the slot reset
                        ' and SaveLCN still run and rows merged so far are kept.
                        If hauptform.GVArr.Canceld = True Then GoTo exitProgrammingLCN
                        hauptform.displayInfo("Scanning " & Slot & " B")
                        GetTPS(1, TPS)
                        TPS = FilterTVPrograms(TPS, 1, hauptform.GV.SlotData(Slot).B.ONID)
                        If hauptform.GVArr.Canceld = True Then GoTo exitProgrammingLCN
                        AddPat(TPS, hauptform.GV.SlotData(Slot).B.ModKanal, hauptform.GV.SlotData(Slot).B.Filter, IIf(hauptform.GV.SlotData(Slot).B.RemapTSID <> "", hauptform.GV.SlotData(Slot).B.RemapTSID, hauptform.GV.SlotData(Slot).B.TSID))

                        If hauptform.GV.SlotData(Slot).Channels = 4 Then
                            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = True
                            hauptform.displayInfo("Scanning " & Slot & " C")
                            GetTPS(2, TPS)
                            TPS = FilterTVPrograms(TPS, 2, hauptform.GV.SlotData(Slot).C.ONID)
                            If hauptform.GVArr.Canceld = True Then GoTo exitProgrammingLCN
                            AddPat(TPS, hauptform.GV.SlotData(Slot).C.ModKanal, hauptform.GV.SlotData(Slot).C.Filter, IIf(hauptform.GV.SlotData(Slot).C.RemapTSID <> "", hauptform.GV.SlotData(Slot).C.RemapTSID, hauptform.GV.SlotData(Slot).C.TSID))

                            hauptform.displayInfo("Scanning " & Slot & " D")
                            GetTPS(3, TPS)
                            TPS = FilterTVPrograms(TPS, 3, hauptform.GV.SlotData(Slot).D.ONID)
                            AddPat(TPS, hauptform.GV.SlotData(Slot).D.ModKanal, hauptform.GV.SlotData(Slot).D.Filter, IIf(hauptform.GV.SlotData(Slot).D.RemapTSID <> "", hauptform.GV.SlotData(Slot).D.RemapTSID, hauptform.GV.SlotData(Slot).D.TSID))
                        End If
                        If hauptform.GVArr.Canceld = True Then GoTo exitProgrammingLCN
                    End If
                End If
            End If
        Next
' Reached on normal end and on cancel: passes slot 0 to SetActiveSlot, saves the merged rows to
' GVArr.LCN and disposes the progress form.
exitProgrammingLCN:

        hauptform.SetActiveSlot(0, False, False, False)
        SaveLCN()
        InfoProgForm.Dispose()
    End Sub
    Private Sub ReadAllProg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadAllProg.Click
        ' When DH8TWINSoft exceeds 13, GetHeadendnr is compared with the headend this form edits;
        ' Cancel aborts, OK scans anyway.
        If hauptform.GetHeadendnr() <> hauptform.GVArr.ActiveHeadendNr And hauptform.GV.DH8TWINSoft > 13 Then
            If (MsgBox("Wrong Headend", MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxSetForeground)) = vbCancel Then Exit Sub
        End If
        ' The reset is offered only with more than 2 rows. Clearing the channel column marks every
        ' row as not found; AddPat sets it again for each service the scan finds, so
        ' DeleteProgramsNotFound can drop the rest.
        If LCNGrid.RowCount > 2 Then
            If MsgBox("Reset Channel List", MsgBoxStyle.YesNo) = vbYes Then
                Dim activeslot
                Dim rownr As Integer
                For rownr = 0 To LCNGrid.RowCount - 1
                    activeslot = True
                    LCNGrid.Rows(rownr).Cells(3).Value = ""
                Next
            End If
        End If
        ' The delete prompt follows the scan because it reads the channel values the scan has just
        ' written.
        ScanAllProg()
        DeleteProgramsNotFound()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from GVArr.LCN, dropping every entry that has a SID but no channel and
    ''' renumbering the rest from 1. Entries with no SID stay as blank placeholder rows, so reserved
    ''' positions survive. Example: (A, channel 5), (B, no channel), (blank), (C, channel 7) become
    ''' row 1 A, row 2 blank, row 3 C, and C's LCN drops from 4 to 3.
    ''' </summary>
    Sub DeleteProgramsNotFound()
        If MsgBox("Delete programs that are not found?", MsgBoxStyle.YesNo) <> vbYes Then Exit Sub
        ' SaveLCN must run first: the grid is cleared next and the loop reads only the array it
        ' fills.
        SaveLCN()
        ' The last index is taken before the clear, because RowCount is 0 afterwards; it matches
        ' the count SaveLCN has just stored.
        Dim lastrow As Integer = LCNGrid.RowCount - 1
        LCNGrid.Rows.Clear()
        Dim aktrow As Integer = 0
        For a As Integer = 0 To lastrow
            ' The empty branch is the drop: an entry with a SID and no channel adds no row and
            ' does not advance aktrow.
            If hauptform.GVArr.LCN(a).Channel = "" And hauptform.GVArr.LCN(a).SId <> "" Then
            ElseIf hauptform.GVArr.LCN(a).SId = "" Then
                LCNGrid.Rows.Add(aktrow + 1, "")
                aktrow += 1
            Else
                Dim sid As String = hauptform.GVArr.LCN(a).SId
                ' Rewriting "0x" as "&H" lets IsNumeric and CLng read the SID as hex, so "0x00A1"
                ' stores 161 in column 6; any other text stores 0.
                sid = sid.Replace("0x", "&H")
                LCNGrid.Rows.Add(aktrow + 1, hauptform.GVArr.LCN(a).PrgName, hauptform.GVArr.LCN(a).SId, hauptform.GVArr.LCN(a).Channel, hauptform.GVArr.LCN(a).TSID, hauptform.GVArr.LCN(a).ServiceTyp, If(IsNumeric(sid), CLng(sid), 0))
                aktrow += 1
            End If
        Next

    End Sub
    ''' <summary>
    ''' Merges the lines of one service list into the grid. A row matches a line when its SID equals
    ''' the line's SID and its TSID equals the given TSID or is empty. A matching row is updated in
    ''' place, so it keeps its position and its LCN, and an unmatched line is appended with number
    ''' prgnr + 1.
    ''' </summary>
    Sub AddPat(ByVal TPS As String, ByVal kanal As String, ByVal PrgFilter As String, ByVal TSID As String)
        Dim RowFound As Boolean
        ' Column where the name starts: 9 when column 9 holds no "0x" type, 13 once a line carries
        ' one; the value carries over to the following lines.
        Dim StartPoint As Integer = 9
        Try
            If TPS <> "" Then
                ' A list containing "NO PAT" anywhere is skipped as a whole.
                If InStr(TPS, "NO PAT") = 0 Then
                    Dim Zeilen() As String = Split(TPS, vbNewLine)
                    ' The loop stops one short of the last piece, which after a trailing newline
                    ' is empty.
                    For a = 0 To UBound(Zeilen) - 1
                        If Zeilen(a).Length > 3 Then
                            If Strings.Right(Zeilen(a), 1) = "*" Then
                            End If
                            RowFound = False
                            ' A SID found in PrgFilter is reported and then kept by the next test;
                            ' an empty filter keeps every line. InStr searches the whole filter
                            ' text, so any SID that occurs inside it matches.
                            If InStr(PrgFilter, Mid(Zeilen(a), 1, 6)) Then hauptform.display(" Prog Filter:" & Mid(Zeilen(a), 1, 6), False)

                            If InStr(PrgFilter, Mid(Zeilen(a), 1, 6)) Or PrgFilter = "" Then

                                If Mid(Zeilen(a), 9, 2).ToLower = "0x" Then
                                    StartPoint = 13
                                End If

                                For b = 0 To LCNGrid.RowCount - 1
                                    ' A row without TSID, for example from an import, is claimed
                                    ' by the first list holding its SID. A row with another TSID
                                    ' is left alone, so one SID on two transport streams gives two
                                    ' rows.
                                    If Trim(LCNGrid.Rows(b).Cells(2).Value) = Trim(Mid(Zeilen(a), 1, 6)) And (LCNGrid.Rows(b).Cells(4).Value = TSID Or LCNGrid.Rows(b).Cells(4).Value = "") Then
                                        RowFound = True
                                        ' Column 6 gets the numeric SID, e.g. "0x00A1" becomes
                                        ' "&H00A1" and then 161.
                                        LCNGrid.Rows(b).Cells(6).Value = CLng(Mid(Zeilen(a), 1, 6).Replace("0x", "&H"))
                                        LCNGrid.Rows(b).Cells(5).Value = Mid(Zeilen(a), 9, 4)
                                        LCNGrid.Rows(b).Cells(4).Value = TSID
                                        LCNGrid.Rows(b).Cells(3).Value = kanal
                                        LCNGrid.Rows(b).Cells(2).Value = Mid(Zeilen(a), 1, 6)
                                        LCNGrid.Rows(b).Cells(1).Value = hauptform.TextOnly(Mid(Zeilen(a), StartPoint), "")
                                        ' GoTo skips the append, so only the first matching row is
                                        ' updated.
                                        GoTo weiter
                                    End If
                                Next

                                ' A match always leaves through GoTo, so this is reached only for
                                ' unmatched lines; the append uses the same column layout as the
                                ' update.
                                If RowFound = False Then
                                    prgnr += 1
                                    LCNGrid.Rows.Add(prgnr, hauptform.TextOnly(Mid(Zeilen(a), StartPoint), ""), Mid(Zeilen(a), 1, 6), kanal, TSID, Mid(Zeilen(a), 9, 4), CLng(Mid(Zeilen(a), 1, 6).Replace("0x", "&H")))
                                End If
                            End If
                        End If
weiter:
                    Next
                End If
            End If
        Catch
            ' Any error, such as CLng on a SID that is not a number, stops the rest of this list
            ' and shows the message; rows already merged stay.
            MsgBox(Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps columns 1 to 4 of the current row with the row above; column 0 stays, so the program
    ''' takes over the number above as its LCN. Columns 5 and 6 are not swapped and stay with the
    ''' position. Row 0 cannot move up, so focus just returns to the grid.
    ''' </summary>
    Private Sub UpBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpBut.Click
        Rownr = LCNGrid.CurrentRow.Index
        If Rownr < 1 Then LCNGrid.Select() : Exit Sub
        Dim a = Rownr
        Dim PrgName = LCNGrid.Rows(a).Cells(1).Value
        Dim Sid = LCNGrid.Rows(a).Cells(2).Value
        Dim kanal = LCNGrid.Rows(a).Cells(3).Value
        Dim TSID = LCNGrid.Rows(a).Cells(4).Value


        For b = 1 To 4
            LCNGrid.Rows(a).Cells(b).Value = LCNGrid.Rows(a - 1).Cells(b).Value
        Next
        LCNGrid.Rows(a - 1).Cells(1).Value = PrgName
        LCNGrid.Rows(a - 1).Cells(2).Value = Sid
        LCNGrid.Rows(a - 1).Cells(3).Value = kanal
        LCNGrid.Rows(a - 1).Cells(4).Value = TSID
        ' Selecting and moving the current cell to the new row lets repeated clicks keep moving
        ' the same program.
        LCNGrid.Rows(a - 1).Selected = True
        Rownr = a - 1
        LCNGrid.CurrentCell = LCNGrid(0, Rownr)
        LCNGrid.Select()
    End Sub
    ''' <summary>
    ''' Moves columns 1 to 4 of the double-clicked row to the 1-based position typed in, shifting
    ''' the rows between by one. From index 2 to Nr 5, rows 3 and 4 move up into 2 and 3 and the
    ''' program lands at index 4; from index 5 to Nr 2, rows 1 to 4 move down one. Input that Val
    ''' reads as 0 or less moves nothing.
    ''' </summary>
    Private Sub LCNGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LCNGrid.DoubleClick
        ' The first SaveLCN sorts the grid by column 0 before the row index is read; the second
        ' one stores the new order.
        SaveLCN()
        Rownr = LCNGrid.CurrentRow.Index
        Dim NewRownr
        Dim a
        Dim PrgName
        Dim Sid
        Dim kanal
        Dim TSID
        NewRownr = Val(InputBox("Nr."))
        If NewRownr > 0 Then
            NewRownr -= 1
            a = Rownr
            PrgName = LCNGrid.Rows(a).Cells(1).Value
            Sid = LCNGrid.Rows(a).Cells(2).Value
            kanal = LCNGrid.Rows(a).Cells(3).Value
            TSID = LCNGrid.Rows(a).Cells(4).Value

            ' Moving down the list: each row between shifts up one before the saved values are
            ' written at the target.
            If a < NewRownr Then
                For b = a To (NewRownr - 1)
                    LCNGrid.Rows(b).Cells(1).Value = LCNGrid.Rows(b + 1).Cells(1).Value
                    LCNGrid.Rows(b).Cells(2).Value = LCNGrid.Rows(b + 1).Cells(2).Value
                    LCNGrid.Rows(b).Cells(3).Value = LCNGrid.Rows(b + 1).Cells(3).Value
                    LCNGrid.Rows(b).Cells(4).Value = LCNGrid.Rows(b + 1).Cells(4).Value
                Next
                LCNGrid.Rows(NewRownr).Cells(1).Value = PrgName
                LCNGrid.Rows(NewRownr).Cells(2).Value = Sid
                LCNGrid.Rows(NewRownr).Cells(3).Value = kanal
                LCNGrid.Rows(NewRownr).Cells(4).Value = TSID
            Else
                ' Moving up the list: the step runs backwards so each row is copied down before it
                ' is overwritten.
                For b = a To (NewRownr + 1) Step -1
                    LCNGrid.Rows(b).Cells(1).Value = LCNGrid.Rows(b - 1).Cells(1).Value
                    LCNGrid.Rows(b).Cells(2).Value = LCNGrid.Rows(b - 1).Cells(2).Value
                    LCNGrid.Rows(b).Cells(3).Value = LCNGrid.Rows(b - 1).Cells(3).Value
                    LCNGrid.Rows(b).Cells(4).Value = LCNGrid.Rows(b - 1).Cells(4).Value
                Next

                LCNGrid.Rows(NewRownr).Cells(1).Value = PrgName
                LCNGrid.Rows(NewRownr).Cells(2).Value = Sid
                LCNGrid.Rows(NewRownr).Cells(3).Value = kanal
                LCNGrid.Rows(NewRownr).Cells(4).Value = TSID
            End If

        End If
        SaveLCN()
    End Sub

    Private Sub LCNGrid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles LCNGrid.RowEnter

    End Sub

    ''' <summary>
    ''' Mirror of UpBut: swaps columns 1 to 4 with the row below, keeping column 0; the last row
    ''' cannot move down.
    ''' </summary>
    Private Sub DownBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownBut.Click
        Rownr = LCNGrid.CurrentRow.Index
        If LCNGrid.CurrentRow.Index >= (LCNGrid.RowCount - 1) Then LCNGrid.Select() : Exit Sub
        Dim a = Rownr
        Dim PrgName = LCNGrid.Rows(a).Cells(1).Value
        Dim Sid = LCNGrid.Rows(a).Cells(2).Value
        Dim kanal = LCNGrid.Rows(a).Cells(3).Value
        Dim TSID = LCNGrid.Rows(a).Cells(4).Value

        For b = 1 To 4
            LCNGrid.Rows(a).Cells(b).Value = LCNGrid.Rows(a + 1).Cells(b).Value
        Next

        LCNGrid.Rows(a + 1).Cells(1).Value = PrgName
        LCNGrid.Rows(a + 1).Cells(2).Value = Sid
        LCNGrid.Rows(a + 1).Cells(3).Value = kanal
        LCNGrid.Rows(a + 1).Cells(4).Value = TSID
        LCNGrid.Rows(a + 1).Selected = True
        Rownr = a + 1
        LCNGrid.CurrentCell = LCNGrid(0, Rownr)
        LCNGrid.Select()
    End Sub
    ''' <summary>
    ''' Sorts the grid by column 0 and copies columns 1 to 5 of each row into GVArr.LCN(row), so
    ''' array index + 1 is the LCN programming sends. The array gets RowCount + 1 elements: with 10
    ''' rows it holds LCN(0) to LCN(10), and the programming loops stop at GetUpperBound - 1 = 9.
    ''' Column 6 is not stored; LoadLCN derives it from the SID again.
    ''' </summary>
    Private Sub SaveLCN()
        hauptform.GVArr.LCNCount = LCNGrid.RowCount
        ' Preserve keeps existing entries when the array grows; entries past the new bound are
        ' dropped when it shrinks.
        ReDim Preserve hauptform.GVArr.LCN(LCNGrid.RowCount)
        ' Sorting first makes the array order follow the numbers in column 0 rather than whatever
        ' display order a user sort left.
        LCNGrid.Sort(LCNGrid.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
        LCNGrid.Refresh()
        For a As Integer = 0 To LCNGrid.RowCount - 1
            ' A row with neither SID nor TSID is blanked in every stored column, so it stays a
            ' placeholder that still holds its number.
            If LCNGrid.Rows(a).Cells(2).Value = "" And LCNGrid.Rows(a).Cells(4).Value = "" Then
                LCNGrid.Rows(a).Cells(1).Value = ""
                LCNGrid.Rows(a).Cells(2).Value = ""
                LCNGrid.Rows(a).Cells(3).Value = ""
                LCNGrid.Rows(a).Cells(4).Value = ""
                LCNGrid.Rows(a).Cells(5).Value = ""
            End If
            hauptform.GVArr.LCN(a).PrgName = LCNGrid.Rows(a).Cells(1).Value
            hauptform.GVArr.LCN(a).SId = LCNGrid.Rows(a).Cells(2).Value
            hauptform.GVArr.LCN(a).Channel = LCNGrid.Rows(a).Cells(3).Value
            hauptform.GVArr.LCN(a).TSID = LCNGrid.Rows(a).Cells(4).Value
            hauptform.GVArr.LCN(a).ServiceTyp = LCNGrid.Rows(a).Cells(5).Value
        Next

    End Sub
    ''' <summary>
    ''' Loops through index LCNCount - 1, the last row; the spare element SaveLCN leaves after it
    ''' is not loaded.
    ''' </summary>
    Sub LoadLCN()
        ' The grid is rebuilt from GVArr.LCN, so unsaved grid edits are lost.
        LCNGrid.Rows.Clear()
        Dim nr = hauptform.GVArr.LCNCount
        ' The empty Catch ends the load quietly on any error, keeping the rows added so far.
        Try
            For a As Integer = 0 To hauptform.GVArr.LCNCount - 1
                ' An entry with neither name nor SID becomes a placeholder row with blank columns
                ' 1 to 3.
                If hauptform.GVArr.LCN(a).PrgName = "" And hauptform.GVArr.LCN(a).SId = "" Then
                    LCNGrid.Rows.Add(a + 1, "", "", "")
                Else
                    Dim sid As String = hauptform.GVArr.LCN(a).SId
                    sid = sid.Replace("0x", "&H")

                    ' A SID that is no number gets 0 in the hidden numeric column.
                    LCNGrid.Rows.Add(a + 1, hauptform.GVArr.LCN(a).PrgName, hauptform.GVArr.LCN(a).SId, hauptform.GVArr.LCN(a).Channel, hauptform.GVArr.LCN(a).TSID, hauptform.GVArr.LCN(a).ServiceTyp, If(IsNumeric(sid), CLng(sid), 0))
                End If
            Next
        Catch
        End Try

    End Sub
    Private Sub LCNForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The width ends left of HelpText, hiding it; HelpBut toggles between this width and one
        ' that shows it.
        Me.Width = HelpText.Left - 30
        ' NetWorkID 0 is treated as unset: network ID 1 and a default name are stored back into
        ' GVArr.
        If hauptform.GVArr.NetWorkID = 0 Then
            hauptform.GVArr.NetWorkID = 1
            hauptform.GVArr.NetWorkName = "DHxBasis"
        End If

        NetworkID.Text = hauptform.GVArr.NetWorkID
        NetworkName.Text = hauptform.GVArr.NetWorkName
        PDS.Text = hauptform.GVArr.PDS
        ' A FirstChannels of 0 is shown as 1.
        FirstChannelsDrop.Text = IIf(hauptform.GVArr.FirstChannels = 0, 1, hauptform.GVArr.FirstChannels)
        NitLCNCheckBox.Checked = True
        LCNChecked.Checked = True
        NitOnlyCheckBox.Checked = False

        Channelbox.Items.Clear()
        ' Each arrD line is split on ";": field 0 is the channel name and field 1 the frequency,
        ' so "S21;306" shows as "S21   -   306 MHz". ProgLCNNIT passes the chosen text to GetFreq
        ' as the start of the band.
        For a As Integer = 0 To UBound(hauptform.arrD)
            Channelbox.Items.Add(Split(hauptform.arrD(a), ";")(0) & "   -   " & Split(hauptform.arrD(a), ";")(1) & " MHz")
        Next
        Channelbox.SelectedIndex = 27
        LoadLCN()
        ' An ActiveHeadendNr outside 1 to 4 leaves every headend button unchecked.
        Select Case hauptform.GVArr.ActiveHeadendNr
            Case 1
                Headend1.Checked = True
            Case 2
                Headend2.Checked = True
            Case 3
                Headend3.Checked = True
            Case 4
                Headend4.Checked = True

        End Select
        Dim temppath As String
        Try
            ' An updated file in the Temp folder takes priority over servicetyp.txt in WorkDir; if
            ' reading fails, ServiceTyp gets only the header line.
            If System.IO.File.Exists(Environment.GetEnvironmentVariable("Temp") & "\" & "servicetypUpdated.txt") = True Then
                temppath = Environment.GetEnvironmentVariable("Temp") & "\" & "servicetypUpdated.txt"
            Else
                temppath = hauptform.WorkDir & "servicetyp.txt"
            End If
            ServiceTyp = System.IO.File.ReadAllText(temppath, System.Text.Encoding.Default)
        Catch
            ServiceTyp = "TSID-PrgId,ServiceTyp"
        End Try
    End Sub
    ''' <summary>
    ''' NIT path: saves the grid, builds the sorted table from all four headends, then programs the
    ''' active headend's slots; a cancel inside createNit skips the sending.
    ''' </summary>
    Sub ProgLCNNIT()
        hauptform.GVArr.LCNModus = True
        SaveLCN()
        Dim TPS As String = ""
        Dim LCNin100 As Integer = 0
        createNit()
        If hauptform.GVArr.Canceld Then Exit Sub
        SendNit()

    End Sub

    ''' <summary>
    ''' Non-NIT path: on each QAM or COFDM slot of the active headend, ProgramLCN sends the saved
    ''' entries for each tuner's channel, B when Channels exceeds 1 and C and D when it exceeds 2,
    ''' then the slot is stored with the two save commands. A cancel jumps to the label, so slot 0
    ''' is still set.
    ''' </summary>
    Sub ProgLCNNoNit()
        hauptform.GVArr.LCNModus = True
        SaveLCN()
        Dim TPS As String = ""
        Dim LCNin100 As Integer = 0
        hauptform.HeadendTypeCombo.SelectedIndex = 1
        ' Cleared before the loop so only a cancel from this run ends it.
        hauptform.GVArr.Canceld = False
        For slot As Integer = 1 To 8
            Dim activeslot As Boolean = False
            hauptform.GV.ActiveSlot = slot
            hauptform.GV.ActiveCardsType = hauptform.GV.SlotData(slot).CardType
            If hauptform.GV.SlotData(slot).OutputType = hauptform.CofdmType Or hauptform.GV.SlotData(slot).OutputType = hauptform.QamType Then
                hauptform.SetEditColor(slot)
                hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = False
                hauptform.SetActiveSlot(slot, False, False, False)
                ProgramLCN(0, hauptform.GV.SlotData(slot).A.ModKanal, slot)
                If hauptform.GVArr.Canceld = True Then GoTo exitProgrammingLCN
                LCNin100 += 1
                If hauptform.GV.SlotData(slot).Channels > 1 Then
                    ProgramLCN(1, hauptform.GV.SlotData(slot).B.ModKanal, slot)
                    If hauptform.GVArr.Canceld = True Then GoTo exitProgrammingLCN
                    LCNin100 += 1
                End If

                If hauptform.GV.SlotData(slot).Channels > 2 Then
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = True
                    ProgramLCN(2, hauptform.GV.SlotData(slot).C.ModKanal, slot)
                    If hauptform.GVArr.Canceld = True Then GoTo exitProgrammingLCN
                    LCNin100 += 1
                    ProgramLCN(3, hauptform.GV.SlotData(slot).D.ModKanal, slot)
                    If hauptform.GVArr.Canceld = True Then GoTo exitProgrammingLCN
                    LCNin100 += 1
                End If
                hauptform.SendComdataS2Qam("SCNITSAVE", "", False, 8D, False, True, False, False)
                hauptform.SendComdataS2Qam("SSAVE", "", False, 8D, False, True, False, False)
                If hauptform.GVArr.Canceld = True Then GoTo exitProgrammingLCN
            End If
        Next
exitProgrammingLCN:
        hauptform.SetActiveSlot(0, False, False, False)
    End Sub

    ''' <summary>
    ''' Reads one tuner's service list into TPS unless canceled, leaving TPS unchanged in that case.
    ''' A call that raises after sleep(500) is retried once without the wait; a second failure
    ''' reaches the caller.
    ''' </summary>
    Sub GetTPS(ByVal nr As Integer, ByRef TPS As String)
        If hauptform.GVArr.Canceld = True Then Exit Sub
        Try
            hauptform.sleep(500)
            hauptform.GetTPS(nr, False, TPS, "")
        Catch
            hauptform.GetTPS(nr, False, TPS, "")
        End Try
    End Sub
    ''' <summary>
    ''' Replaces the grid with a tab-separated file: each line with 3 to 6 fields fills columns 1
    ''' onward, matching the six fields ExportBut writes. Other lines are skipped but still use up a
    ''' number, because column 0 is the line index + 1. An error shows a message and keeps the rows
    ''' read so far.
    ''' </summary>
    Private Sub ImportBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportBut.Click
        Dim Daten
        Dim LcnDaten(128) As String
        hauptform.OpenFileDialog.FileName = ""
        hauptform.OpenFileDialog.Filter = "Text (*.txt)|*.txt|Alle Dateien (*.*)|*.*"
        If hauptform.OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                Daten = System.IO.File.ReadAllText(hauptform.OpenFileDialog.FileName, System.Text.Encoding.Default)
                Dim Zeilen() As String = Split(Daten, vbNewLine)
                LCNGrid.Rows.Clear()
                Dim data() As String
                ' The last piece after the final newline is not read.
                For rownr As Integer = 0 To Zeilen.GetUpperBound(0) - 1
                    data = Split(Zeilen(rownr), vbTab)
                    If UBound(data) = 2 Then
                        LCNGrid.Rows.Add(rownr + 1, data(0), data(1), data(2))
                    ElseIf UBound(data) = 3 Then
                        LCNGrid.Rows.Add(rownr + 1, data(0), data(1), data(2), data(3))
                    ElseIf UBound(data) = 4 Then
                        LCNGrid.Rows.Add(rownr + 1, data(0), data(1), data(2), data(3), data(4))
                    ElseIf UBound(data) = 5 Then
                        LCNGrid.Rows.Add(rownr + 1, data(0), data(1), data(2), data(3), data(4), data(5))
                    End If
                Next
            Catch
                MsgBox("Import Error")
            End Try
        End If
        ' SaveLCN runs even when the dialog is canceled, storing the unchanged grid.
        SaveLCN()
        LCNGrid.Select()
    End Sub
    ''' <summary>
    ''' Writes columns 1 to 6 of each row tab separated, one row per line; column 0 is not written,
    ''' so an import numbers rows by line order.
    ''' </summary>
    Private Sub ExportBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportBut.Click
        Dim Daten As String = ""
        Dim file As String = ""
        hauptform.SaveFileDialog.Filter = "Text (*.txt)|*.txt|Alle Dateien (*.*)|*.*"""
        If hauptform.SaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            file = hauptform.SaveFileDialog.FileName
            For a As Integer = 0 To LCNGrid.RowCount - 1
                Daten = Daten & LCNGrid.Rows(a).Cells(1).Value & vbTab & LCNGrid.Rows(a).Cells(2).Value & vbTab & LCNGrid.Rows(a).Cells(3).Value & vbTab & LCNGrid.Rows(a).Cells(4).Value & vbTab & LCNGrid.Rows(a).Cells(5).Value & vbTab & LCNGrid.Rows(a).Cells(6).Value & vbNewLine
            Next
            My.Computer.FileSystem.WriteAllText(file, Daten, False)
        End If
        LCNGrid.Select()
    End Sub
    ''' <summary>
    ''' Clears every row's channel and, on each QAM or COFDM slot of the active headend, sends each
    ''' tuner the LCNCLR, CNITRESET, s, u0 and N2 commands, then the two save commands, and sets
    ''' NitNr to 1 for all four tuners. Tuners C and D are reached only when Channels is 4. The
    ''' channel column is cleared in the grid only; GVArr.LCN is not saved here.
    ''' </summary>
    Private Sub DeleteLCNBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteLCNBut.Click
        hauptform.GVArr.LCNModus = False
        Dim TPS As String = ""
        hauptform.HeadendTypeCombo.SelectedIndex = 1
        For a = 0 To LCNGrid.RowCount - 1
            LCNGrid.Rows(a).Cells(3).Value = ""
        Next
        InfoProgForm.Left = Left + Width / 2 - InfoProgForm.Width / 2
        InfoProgForm.Top = Top + Height / 2 - InfoProgForm.Height / 2
        InfoProgForm.Label1.Text = "Scanning LCN"
        InfoProgForm.Show()
        For Slot As Integer = 1 To 8
            hauptform.GV.ActiveSlot = Slot
            hauptform.GV.ActiveCardsType = hauptform.GV.SlotData(Slot).CardType
            If hauptform.GV.SlotData(Slot).OutputType = hauptform.CofdmType Or hauptform.GV.SlotData(Slot).OutputType = hauptform.QamType Then
                hauptform.LoadSlotData(Slot)
                hauptform.SetActiveSlot(Slot, False, False, False)
                hauptform.displayInfo("Erase LCN " & Slot & " A")
                ' ProgramLCN sends "s" plus the network name and "u" plus the network ID, so "s"
                ' alone and "u0" send an empty name and ID 0 with the same prefixes.
                hauptform.SendComdataS2Qam(0 & "LCNCLR", "", False, 1.6D, True, True, False, False)
                hauptform.SendComdataS2Qam("0CNITRESET", "", False, 1.6D, True, True, False, False)
                hauptform.SendComdataS2Qam(0 & "s", "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam(0 & "u0", "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam(0 & "N2", "", False, 1.6D, True, True, False, False)
                hauptform.displayInfo("Erase LCN " & Slot & " B")
                hauptform.SendComdataS2Qam(1 & "LCNCLR", "", False, 1.6D, True, True, False, False)
                hauptform.SendComdataS2Qam(1 & "s", "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam(1 & "u0", "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam(1 & "N2", "", False, 1.6D, True, True, False, False)
                hauptform.SendComdataS2Qam("1CNITRESET", "", False, 1.6D, True, True, False, False)
                If hauptform.GV.SlotData(Slot).Channels = 4 Then
                    hauptform.displayInfo("Erase LCN " & Slot & " C")
                    hauptform.SendComdataS2Qam(2 & "LCNCLR", "", False, 1.6D, True, True, False, False)
                    hauptform.SendComdataS2Qam("2CNITRESET", "", False, 1.6D, True, True, False, False)
                    hauptform.SendComdataS2Qam(2 & "s", "", False, 1.6D, False, True, False, False)
                    hauptform.SendComdataS2Qam(2 & "u0", "", False, 1.6D, False, True, False, False)
                    hauptform.SendComdataS2Qam(2 & "N2", "", False, 1.6D, True, True, False, False)

                    hauptform.displayInfo("Erase LCN " & Slot & " D")
                    hauptform.SendComdataS2Qam(3 & "LCNCLR", "", False, 1.6D, True, True, False, False)
                    hauptform.SendComdataS2Qam("3CNITRESET", "", False, 1.6D, True, True, False, False)
                    hauptform.SendComdataS2Qam(3 & "s", "", False, 1.6D, False, True, False, False)
                    hauptform.SendComdataS2Qam(3 & "u0", "", False, 1.6D, False, True, False, False)
                    hauptform.SendComdataS2Qam(3 & "N2", "", False, 1.6D, True, True, False, False)
                End If
                hauptform.SendComdataS2Qam("SCNITSAVE", "", False, 8D, False, True, False, False)
                hauptform.SendComdataS2Qam("SSAVE", "", False, 8D, False, True, False, False)
                hauptform.GV.SlotData(Slot).A.NitNr = 1
                hauptform.GV.SlotData(Slot).B.NitNr = 1
                hauptform.GV.SlotData(Slot).C.NitNr = 1
                hauptform.GV.SlotData(Slot).D.NitNr = 1

            End If
        Next
        hauptform.SetActiveSlot(0, False, False, False)
        InfoProgForm.Dispose()
    End Sub

    Private Sub ProgLCNBut_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProgLCNBut.LocationChanged


    End Sub

    ''' <summary>
    ''' Right-click runs the programming once per headend 1 to 4, loading each first and restoring
    ''' the one active before; a cancel stops after the current headend.
    ''' </summary>
    Private Sub ProgLCNBut_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ProgLCNBut.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim active As Integer = hauptform.GVArr.ActiveHeadendNr

            InfoProgForm.Left = Left + Width / 2 - InfoProgForm.Width / 2
            InfoProgForm.Top = Top + Height / 2 - InfoProgForm.Height / 2
            InfoProgForm.Label1.Text = "Programming LCN"
            InfoProgForm.StatusTxt.Text = "Prog LCN" & vbNewLine
            InfoProgForm.Show()
            hauptform.GVArr.Canceld = False

            InfoProgForm.bar.Visible = True
            ' With 40 rows, FirstChannels "2" and LCN checked the maximum is 40 × (2 + 1) = 120;
            ' the + with an integer converts the text to a number.
            InfoProgForm.bar.Maximum = LCNGrid.RowCount * (FirstChannelsDrop.Text + IIf(LCNChecked.Checked, 1, 0))
            BarValue = 0
            InfoProgForm.bar.Value = 0

            For Headend As Integer = 1 To 4

                hauptform.LoadHeadend(Headend, False)
                hauptform.display("Basis :" & Headend & " --- " & Now, False)
                hauptform.sleep(1000)
                StartProgLCN()
                If hauptform.GVArr.Canceld = True Then Exit For
            Next
            hauptform.LoadHeadend(active, False)
        End If
        InfoProgForm.Dispose()
    End Sub

    Private Sub HelpBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpBut.Click
        ' The collapsed width set in LCNForm_Load is the reference; any other width counts as
        ' expanded.
        If Me.Width = HelpText.Left - 30 Then
            Me.Width = HelpText.Left + HelpText.Width + 20
        Else
            Me.Width = HelpText.Left - 30
        End If
    End Sub

    Private Sub ReadAllProg_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadAllProg.HandleDestroyed

    End Sub

    ''' <summary>
    ''' Right-click scans all four headends before a single DeleteProgramsNotFound, so rows from
    ''' every headend build up in the grid and a program found on any of them keeps its row. A
    ''' cancel ends the loop, but the original headend is still restored.
    ''' </summary>
    Private Sub ReadAllProg_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ReadAllProg.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If LCNGrid.RowCount > 2 Then
                If MsgBox("Reset Channel List", MsgBoxStyle.YesNo) = vbYes Then
                    Dim activeslot
                    Dim rownr As Integer
                    For rownr = 0 To LCNGrid.RowCount - 1
                        activeslot = True
                        LCNGrid.Rows(rownr).Cells(3).Value = ""
                    Next
                End If
            End If

            Dim temp As Integer = hauptform.GVArr.ActiveHeadendNr
            For headnr As Integer = 1 To 4
                hauptform.LoadHeadend(headnr, False)
                hauptform.sleep(2000)
                ScanAllProg()
                If hauptform.GVArr.Canceld Then Exit For
            Next
            hauptform.LoadHeadend(temp, False)
            DeleteProgramsNotFound()
        End If
    End Sub

    ''' <summary>
    ''' Right-click runs the erase once per headend 1 to 4, waiting after each load, then restores
    ''' the headend that was active.
    ''' </summary>
    Private Sub DeleteLCNBut_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeleteLCNBut.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim headendnr As Integer = hauptform.GVArr.ActiveHeadendNr
            For a As Integer = 1 To 4
                hauptform.LoadHeadend(a, False)
                hauptform.sleep(1000)
                DeleteLCNBut_Click(Nothing, Nothing)
            Next
            hauptform.LoadHeadend(headendnr, False)
        End If
    End Sub
    ''' <summary>
    ''' Collects every used tuner of all four headends into NITArr: a tuner counts when its slot
    ''' outputs QAM or COFDM and its ModFreq is above 0, B only with more than one channel, C and D
    ''' only with exactly four. A tuner without TSID asks the user: OK skips that tuner, Cancel sets
    ''' Canceld and ends. NITArrSort then receives the entries, with RemapTSID in place of TSID
    ''' where set, sorted by ModFreq.
    ''' </summary>
    Private Sub createNit()
        ReDim NITArr(100)
        If hauptform.HeadendTypeCombo.SelectedIndex = 0 Then hauptform.HeadendTypeCombo.SelectedIndex = 1

        ' Counts the gathered entries and is the next free index; as a new local it starts at 0.
        Dim nitnr As Integer
        For headend As Integer = 1 To 4
            For slot As Integer = 1 To 8
                If hauptform.GVArr.GV5(headend).SlotData(slot).OutputType = hauptform.QamType Or hauptform.GVArr.GV5(headend).SlotData(slot).OutputType = hauptform.CofdmType Then
                    If hauptform.GVArr.GV5(headend).SlotData(slot).A.ModFreq > 0 Then
                        If hauptform.GVArr.GV5(headend).SlotData(slot).A.TSID <> "" Then
                            NITArr(nitnr) = hauptform.GVArr.GV5(headend).SlotData(slot).A
                            nitnr += 1
                        Else
                            If MsgBox("Nit Error. Scan headend!" & vbNewLine & "Basis:" & headend & vbNewLine & "Card:" & slot & "A", MsgBoxStyle.OkCancel) = vbCancel Then
                                hauptform.GVArr.Canceld = True
                                Exit Sub
                            End If
                        End If
                    End If
                    If hauptform.GVArr.GV5(headend).SlotData(slot).B.ModFreq > 0 And hauptform.GVArr.GV5(headend).SlotData(slot).Channels > 1 Then
                        If hauptform.GVArr.GV5(headend).SlotData(slot).B.TSID <> "" Then
                            NITArr(nitnr) = hauptform.GVArr.GV5(headend).SlotData(slot).B
                            nitnr += 1
                        Else
                            If MsgBox("Nit Error. Scan headend!" & vbNewLine & "Basis:" & headend & vbNewLine & "Card:" & slot & "B", MsgBoxStyle.OkCancel) = vbCancel Then
                                hauptform.GVArr.Canceld = True
                                Exit Sub
                            End If
                        End If
                    End If
                    If hauptform.GVArr.GV5(headend).SlotData(slot).Channels = 4 Then
                        If hauptform.GVArr.GV5(headend).SlotData(slot).C.ModFreq > 0 Then
                            If hauptform.GVArr.GV5(headend).SlotData(slot).C.TSID <> "" Then
                                NITArr(nitnr) = hauptform.GVArr.GV5(headend).SlotData(slot).C
                                nitnr += 1
                            Else
                                If MsgBox("Nit Error. Scan headend!" & vbNewLine & "Basis:" & headend & vbNewLine & "Card:" & slot & "C", MsgBoxStyle.OkCancel) = vbCancel Then
                                    hauptform.GVArr.Canceld = True
                                    Exit Sub
                                End If
                            End If
                        End If
                        If hauptform.GVArr.GV5(headend).SlotData(slot).D.ModFreq > 0 Then
                            If hauptform.GVArr.GV5(headend).SlotData(slot).D.TSID <> "" Then
                                NITArr(nitnr) = hauptform.GVArr.GV5(headend).SlotData(slot).D
                                nitnr += 1
                            Else
                                If MsgBox("Nit Error. Scan headend!" & vbNewLine & "Basis:" & headend & vbNewLine & "Card:" & slot & "D", MsgBoxStyle.OkCancel) = vbCancel Then
                                    hauptform.GVArr.Canceld = True
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Next

        Dim keys(100) As Object
        ' Copying before the remap keeps NITArr and NITArrSort index for index, which lets keys(a)
        ' read NITArr while the sort later reorders NITArrSort.
        Array.Copy(NITArr, NITArrSort, 100)

        For a As Integer = 0 To nitnr - 1
            ' The remap is written to both arrays so the TSID check below sees the remapped value.
            If NITArrSort(a).RemapTSID <> "" Then
                NITArrSort(a).TSID = NITArrSort(a).RemapTSID
                NITArr(a).TSID = NITArrSort(a).RemapTSID
            End If
            If NITArr(a).TSID = "" Then
                MsgBox("Nit Error. Scan headend!")
                hauptform.GVArr.Canceld = True
                Exit Sub
            End If
            ' ModFreq values 330, 306 and 314 become the keys, and after the sort NITArrSort holds
            ' the entries in order 306, 314, 330.
            keys(a) = NITArr(a).ModFreq
        Next
        ' Only the first nitnr entries are sorted; those after stay empty and end ProgLCNNIT's
        ' walk.
        Array.Sort(keys, NITArrSort, 0, nitnr)

    End Sub
    ''' <summary>
    ''' Programs the active headend only, while the table covers all four: on each QAM or COFDM slot
    ''' ProgLCNNIT runs for tuner 0, for tuner 1 when Channels exceeds 1 and for tuners 2 and 3 when
    ''' it is 4, with SetActiveSlot before each; then the slot is stored with SCNITSAVE and SSAVE.
    ''' After a cancel the loop ends and slot 0 is set.
    ''' </summary>
    Private Sub SendNit()
        Dim headend As Integer = hauptform.GVArr.ActiveHeadendNr
        For a As Integer = 1 To 8
            If hauptform.GVArr.GV5(headend).SlotData(a).OutputType = hauptform.QamType Or hauptform.GVArr.GV5(headend).SlotData(a).OutputType = hauptform.CofdmType Then
                If hauptform.GVArr.Canceld = True Then Exit For
                hauptform.SetActiveSlot(a, False, True, False)
                DISStat("Prog NIT Card: " & a & " A")
                ProgLCNNIT(headend, a, 0, False)
                If hauptform.GVArr.Canceld = True Then Exit For
                If hauptform.GVArr.GV5(headend).SlotData(a).Channels > 1 Then
                    hauptform.SetActiveSlot(a, False, True, False)
                    DISStat("Prog NIT Card: " & a & " B")
                    ProgLCNNIT(headend, a, 1, False)
                End If
                If hauptform.GVArr.GV5(headend).SlotData(a).Channels = 4 Then
                    If hauptform.GVArr.Canceld = True Then Exit For
                    hauptform.SetActiveSlot(a, False, True, False)
                    DISStat("Prog NIT Card: " & a & " C")
                    ProgLCNNIT(headend, a, 2, False)
                    If hauptform.GVArr.Canceld = True Then Exit For
                    hauptform.SetActiveSlot(a, False, True, False)
                    DISStat("Prog NIT Card: " & a & " D")
                    ProgLCNNIT(headend, a, 3, False)
                End If
                hauptform.SendComdataS2Qam("SCNITSAVE", "", False, 8D, False, True, False, False)
                hauptform.SendComdataS2Qam("SSAVE", "", False, 8D, False, True, False, False)
            End If
        Next
        hauptform.SetActiveSlot(0, False, False, False)

    End Sub
    ''' <summary>
    ''' Programs one tuner. A tuner whose channel is among the first FirstChannels entries of
    ''' NITArrSort from the chosen start frequency carries the full table: a CNIT entry for every
    ''' other transport stream, each followed by the LCN entries on that channel, while its own
    ''' channel's LCNs go through ProgramLCN. Any other tuner gets N2, the saves and, if enabled,
    ''' only its own LCN list. Errors show a message and cancel.
    ''' </summary>
    Sub ProgLCNNIT(ByVal Basis As Integer, ByVal Slot As Integer, ByVal Tuner As Integer, Optional ByVal reset As Boolean = False)

        Dim NitEntry As Integer = 0
        Dim QamCode As Integer = 0
        Dim count As Integer = 0
        Dim StartPoint As Integer = 0
        Dim CardFreq As String

        Dim CnitStr
        Dim Ret2

        Dim Fec As Integer
        Dim GuardInterval As Integer
        Dim FirstChannels
        Dim StartChannelsBand

        Dim qamtype As String = "DVB-C"

        Try
            ' NitNr is set to 2 for all four tuners of the slot in GV5(Basis), whichever tuner is
            ' programmed.
            hauptform.GVArr.GV5(Basis).SlotData(Slot).A.NitNr = 2
            hauptform.GVArr.GV5(Basis).SlotData(Slot).B.NitNr = 2
            hauptform.GVArr.GV5(Basis).SlotData(Slot).C.NitNr = 2
            hauptform.GVArr.GV5(Basis).SlotData(Slot).D.NitNr = 2

            ' CardFreq holds the tuner's ModKanal and is compared with the entries' ModKanal, not
            ' with their frequency; a Tuner outside 0 to 3 leaves it unset.
            If Tuner = 0 Then CardFreq = hauptform.GVArr.GV5(Basis).SlotData(Slot).A.ModKanal
            If Tuner = 1 Then CardFreq = hauptform.GVArr.GV5(Basis).SlotData(Slot).B.ModKanal
            If Tuner = 2 Then CardFreq = hauptform.GVArr.GV5(Basis).SlotData(Slot).C.ModKanal
            If Tuner = 3 Then CardFreq = hauptform.GVArr.GV5(Basis).SlotData(Slot).D.ModKanal

            hauptform.sleep(1000)
            ' HDMI input slots skip both resets.
            If hauptform.GV.SlotData(Slot).InputType <> hauptform.HDMIType Then
                hauptform.SendComdataS2Qam(Tuner & "CNITRESET", "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam(Tuner & "LCNCLR", "", False, 1.6D, False, True, False, False)
            End If
            If hauptform.GV.SlotData(Slot).OutputType = hauptform.CofdmType Then qamtype = "DVB-T"

            FirstChannels = Val(FirstChannelsDrop.Text)
            StartChannelsBand = hauptform.GetFreq(Channelbox.Text)

            ' StartPoint becomes the first sorted entry at or above the band start, and stays 0 if
            ' there is none. With ModFreq 306, 314, 330, 338 and a band start of 320, StartPoint
            ' is 2.
            For a As Integer = 0 To NITArrSort.Count - 1
                If NITArrSort(a).ModFreq >= StartChannelsBand Then
                    StartPoint = a
                    Exit For
                End If
            Next
            ' With that example and FirstChannels 2, the tuners on the channels of entries 2 and 3
            ' carry the full table.
            If hauptform.GV.SlotData(Slot).InputType <> hauptform.HDMIType And (CardFreq = NITArrSort(StartPoint).ModKanal Or (CardFreq = NITArrSort(StartPoint + 1).ModKanal And FirstChannels >= 2) Or (CardFreq = NITArrSort(StartPoint + 2).ModKanal And FirstChannels >= 3) Or (CardFreq = NITArrSort(StartPoint + 3).ModKanal And FirstChannels = 4)) Then
                hauptform.display("Basis:" & Basis & " Slot:" & Slot & " Freq:" & CardFreq, False)
                hauptform.SendComdataS2Qam(Tuner & "s" & hauptform.GVArr.NetWorkName, "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam(Tuner & "u" & hauptform.GVArr.NetWorkID, "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam(Tuner & "N2", "", False, 1.6D, False, True, False, False)

                ' The walk starts at entry 0, not StartPoint, so the table lists every gathered
                ' stream of all headends, and ends at the first entry whose TSID and ONID both
                ' give 0.
                While Val(NITArrSort(NitEntry).TSID) <> 0 Or Val(NITArrSort(NitEntry).ONID) <> 0
                    If CardFreq <> NITArrSort(NitEntry).ModKanal Then
                        ' QAM 64, 128 and 256 map to codes 6, 7 and 8; any other constellation
                        ' keeps the code of the previous entry.
                        Select Case NITArrSort(NitEntry).QAMConstellation
                            Case 64
                                QamCode = 6
                            Case 128
                                QamCode = 7
                            Case 256
                                QamCode = 8
                        End Select
                        hauptform.displayInfo("Nit:" & NitEntry & " Freq:" & NITArrSort(NitEntry).ModKanal)
                        If hauptform.GV.SlotData(Slot).OutputType = hauptform.CofdmType Then
                            ' FEC 1/2 to 7/8 map to 0 to 4 and guard interval 1/4 to 1/32 map to 0
                            ' to 3; an unlisted value keeps the previous code.
                            Select Case NITArrSort(NitEntry).FEC
                                Case "1/2"
                                    Fec = 0
                                Case "2/3"
                                    Fec = 1
                                Case "3/4"
                                    Fec = 2
                                Case "5/6"
                                    Fec = 3
                                Case "7/8"
                                    Fec = 4
                            End Select
                            Select Case NITArrSort(NitEntry).GuardInterval
                                Case "1/4"
                                    GuardInterval = 0
                                Case "1/8"
                                    GuardInterval = 1
                                Case "1/16"
                                    GuardInterval = 2
                                Case "1/32"
                                    GuardInterval = 3
                            End Select

                            ' The entry number is padded to three digits and TSID and ONID to four
                            ' hex digits: tuner 1, entry 5, TSID 10 and ONID 1 begin
                            ' "1CNIT005SET0x000A,0x0001,DVB-T," followed by the frequency times
                            ' 1000, the fixed 2, the QAM code, FEC, guard interval and bandwidth.
                            CnitStr = Tuner & "CNIT" & Strings.Right("00" & NitEntry, 3) & "SET0x" & Strings.Right("000" & Hex(Val(NITArrSort(NitEntry).TSID)), 4) & ",0x" & Strings.Right("000" & Hex(Val(NITArrSort(NitEntry).ONID)), 4) & ",DVB-T," & hauptform.ValStr(NITArrSort(NitEntry).ModFreq) * 1000 & ",2," & QamCode & "," & Fec & "," & GuardInterval & "," & NITArrSort(NitEntry).Bandwidth
                        Else
                            ' Same head with DVB-C, then the frequency times 1000, the QAM code
                            ' and the symbol rate; with QAM 256 the code is 8.
                            CnitStr = Tuner & "CNIT" & Strings.Right("00" & NitEntry, 3) & "SET0x" & Strings.Right("000" & Hex(Val(NITArrSort(NitEntry).TSID)), 4) & ",0x" & Strings.Right("000" & Hex(Val(NITArrSort(NitEntry).ONID)), 4) & ",DVB-C," & hauptform.ValStr(NITArrSort(NitEntry).ModFreq) * 1000 & "," & QamCode & "," & NITArrSort(NitEntry).ModSymbolRate
                        End If

                        ' A failed send shows the whole command and the walk goes on.
                        If hauptform.SendComdataS2Qam(CnitStr, "", False, 1.6D, True, True, False, False) = False Then MsgBox("Cnit Error:" & CnitStr)
                        count = 0
                        If NitOnlyCheckBox.Checked = False Then
                            ' Each saved entry on this entry's channel is sent with its SID and b
                            ' + 1 as LCN, plus its service type when NitLCNServiceCheckBox is
                            ' checked; tuner 0, entry 2, SID 0x00A1 at index 7 gives
                            ' "0CNIT2LCN0x00A1,8", with the entry number unpadded here. The loop
                            ' stops before the spare element SaveLCN adds.
                            For b = 0 To hauptform.GVArr.LCN.GetUpperBound(0) - 1
                                If hauptform.GVArr.LCN(b).Channel = NITArrSort(NitEntry).ModKanal Then
                                    count += 1
                                    hauptform.displayInfo("LCN " & hauptform.GVArr.LCN(b).PrgName)
                                    hauptform.display(Now, False)
                                    If NitLCNServiceCheckBox.Checked Then
                                        Ret2 = hauptform.SendComdataS2Qam(Tuner & "CNIT" & NitEntry & "LCN" & hauptform.GVArr.LCN(b).SId & "," & b + 1 & "," & hauptform.GVArr.LCN(b).ServiceTyp, "", False, 1.6D, True, True, False, False)
                                    Else
                                        Ret2 = hauptform.SendComdataS2Qam(Tuner & "CNIT" & NitEntry & "LCN" & hauptform.GVArr.LCN(b).SId & "," & b + 1, "", False, 1.6D, True, True, False, False)
                                    End If
                                    If Ret2 = False Then hauptform.display("***************Nit Error**************************", False)
                                    BarValue += 1
                                    If InfoProgForm.bar.Maximum > BarValue Then InfoProgForm.bar.Value = BarValue
                                    ' Leaving after the 63rd send caps each entry at 63 LCN lines.
                                    If count >= 63 Then Exit For
                                End If
                                ' A cancel returns without the final save commands.
                                If hauptform.GVArr.Canceld = True Then Exit Sub
                            Next
                        End If
                    Else
                        ' The tuner's own channel gets no CNIT entry; its LCNs go out through
                        ' ProgramLCN unless NIT-only is checked.
                        If NitOnlyCheckBox.Checked = False Then ProgramLCN(Tuner, CardFreq, Slot)
                    End If
                    NitEntry += 1
                End While
                hauptform.SendComdataS2Qam("SCNITSAVE", "", False, 8D, False, True, False, False)
                hauptform.SendComdataS2Qam("SSAVE", "", False, 8D, False, True, False, False)

            Else
                ' Only here does LCNChecked decide whether the tuner's own list is sent; the
                ' table-carrying branch does not test it.
                If hauptform.GV.SlotData(Slot).InputType <> hauptform.HDMIType Then
                    hauptform.SendComdataS2Qam(Tuner & "N2", "", False, 1.6D, False, True, False, False)
                    hauptform.SendComdataS2Qam("SCNITSAVE", "", False, 8D, False, True, False, False)
                    hauptform.SendComdataS2Qam("SSAVE", "", False, 8D, False, True, False, False)
                End If
                If NitOnlyCheckBox.Checked = False Then
                    If LCNChecked.Checked Then ProgramLCN(Tuner, CardFreq, Slot)
                End If
            End If
        Catch
            ' Any exception ends this tuner and sets Canceld, which stops SendNit's loop.
            MsgBox("Nit Tabelle fehler." & vbNewLine & Err.Description)
            hauptform.GVArr.Canceld = True
        End Try
    End Sub

    ''' <summary>
    ''' Appends a line to the status box and scrolls to its end so the newest step stays visible.
    ''' </summary>
    Private Sub DISStat(ByVal txt As String)
        InfoProgForm.StatusTxt.Text = InfoProgForm.StatusTxt.Text & txt & vbNewLine
        InfoProgForm.StatusTxt.Refresh()
        InfoProgForm.StatusTxt.SelectionStart = InfoProgForm.StatusTxt.TextLength
        InfoProgForm.StatusTxt.SelectionLength = 1
        InfoProgForm.StatusTxt.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Sends the LCN of every saved entry whose Channel equals ModKanal to one tuner, using b + 1
    ''' as the LCN. Without the NitLCN option the tuner's lists are first reset; network name and ID
    ''' are always sent. HDMI slots program parameter "f" on the tuner whose ServiceID matches,
    ''' other slots get LCNADD lines, at most 63 per call. Errors show a message and cancel.
    ''' </summary>
    Function ProgramLCN(ByVal tuner As Integer, ByVal ModKanal As String, ByVal Slot As Integer) As Boolean

        Dim count As Integer = 0
        hauptform.GV.ActiveSlot = Slot
        Try
            If NitLCNCheckBox.Checked = False Then
                hauptform.display("Test N2", False)
                hauptform.SendComdataS2Qam(tuner & "N2", "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam(tuner & "CNITRESET", "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam(tuner & "LCNCLR", "", False, 1.6D, False, True, False, False)
            End If

            hauptform.SendComdataS2Qam(tuner & "s" & hauptform.GVArr.NetWorkName, "", False, 1.6D, False, True, False, False)
            hauptform.SendComdataS2Qam(tuner & "u" & hauptform.GVArr.NetWorkID, "", False, 1.6D, False, True, False, False)

            ' The bound stops before the spare element SaveLCN adds, so every real row is visited
            ' once.
            For b = 0 To hauptform.GVArr.LCN.GetUpperBound(0) - 1
                If hauptform.GVArr.LCN(b).Channel = ModKanal Then
                    hauptform.displayInfo("LCN " & hauptform.GVArr.LCN(b).PrgName)
                    If hauptform.GV.SlotData(Slot).InputType = hauptform.HDMIType Then

                        hauptform.display(hauptform.GV.SlotData(Slot).A.ServiceID, False)
                        ' ServiceID is compared with the SID minus "0x". A and B are programmed
                        ' only when tuner is 0, C and D only when tuner is 2, so calls for tuners
                        ' 1 and 3 program nothing on HDMI slots.
                        If hauptform.GV.SlotData(Slot).A.ServiceID = hauptform.GVArr.LCN(b).SId.Replace("0x", "") And tuner = 0 Then
                            ' Index 9 gives LCN 10, Hex gives "A", "000A" is passed to TRight, and
                            ' "0x" is put in front.
                            If hauptform.ProgramParameter("f", "0x" & hauptform.TRight("000" & Hex(b + 1), 4), 0, True) = False Then
                                MsgBox("LCN Error")
                            End If
                            hauptform.ProgramParameter("e", 1, 0, False)
                        End If
                        If hauptform.GV.SlotData(Slot).Channels > 1 Then

                            If hauptform.GV.SlotData(Slot).B.ServiceID = hauptform.GVArr.LCN(b).SId.Replace("0x", "") And tuner = 0 Then
                                If hauptform.ProgramParameter("f", "0x" & hauptform.TRight("000" & Hex(b + 1), 4), 1, True) = False Then
                                    MsgBox("LCN Error")
                                End If
                                hauptform.ProgramParameter("e", 1, 1, False)
                            End If
                        End If

                        If hauptform.GV.SlotData(Slot).Channels > 2 Then
                            If hauptform.GV.SlotData(Slot).C.ServiceID = hauptform.GVArr.LCN(b).SId.Replace("0x", "") And tuner = 2 Then
                                If hauptform.ProgramParameter("f", "0x" & hauptform.TRight("000" & Hex(b + 1), 4), 2, True) = False Then
                                    MsgBox("LCN Error")
                                End If
                                hauptform.ProgramParameter("e", 1, 2, False)
                            End If
                        End If
                        If hauptform.GV.SlotData(Slot).Channels > 3 Then
                            If hauptform.GV.SlotData(Slot).D.ServiceID = hauptform.GVArr.LCN(b).SId.Replace("0x", "") And tuner = 2 Then
                                If hauptform.ProgramParameter("f", "0x" & hauptform.TRight("000" & Hex(b + 1), 4), 3, True) = False Then
                                    MsgBox("LCN Error")
                                End If
                                hauptform.ProgramParameter("e", 1, 3, False)
                            End If
                        End If

                    Else
                        hauptform.display(" LCNADD Nr " & count, False)
                        ' count rises for every match, so from the 64th match on entries are
                        ' skipped rather than sent.
                        If count < 63 Then
                            If hauptform.SendComdataS2Qam(tuner & "LCNADD" & hauptform.GVArr.LCN(b).SId & "," & b + 1, "", False, 1.6D, True, True, False, False) = False Then
                                MsgBox("LCN Error")
                            End If
                        End If
                        count += 1
                    End If
                    BarValue += 1
                    ' The bar only moves while below its maximum, so extra matches cannot push the
                    ' value past it.
                    If InfoProgForm.bar.Maximum > BarValue Then InfoProgForm.bar.Value = BarValue
                    ' A cancel is only checked on matching entries.
                    If hauptform.GVArr.Canceld = True Then Exit For
                End If
            Next
        Catch
            MsgBox("ProgramLCN Error :" & Err.Description)
            hauptform.GVArr.Canceld = True
        End Try

    End Function
    ''' <summary>
    ''' Stores the form's settings in GVArr first, because ProgLCNNIT and ProgramLCN read the
    ''' network name and ID from there, not from the text boxes.
    ''' </summary>
    Private Sub StartProgLCN()
        hauptform.HeadendTypeCombo.SelectedIndex = 1
        hauptform.GVArr.NetWorkID = Val(NetworkID.Text)
        hauptform.GVArr.NetWorkName = NetworkName.Text
        hauptform.GVArr.FirstChannels = Val(FirstChannelsDrop.Text)
        hauptform.GVArr.NITLCNSelect = NitLCNCheckBox.Checked
        hauptform.GVArr.NITonlySelect = LCNChecked.Checked
        hauptform.GVArr.PDS = PDS.Text

        Try
            ' Either NIT option selects the NIT path. An error from either path is shown and
            ' cancels, as in ProgramLCN.
            If NitLCNCheckBox.Checked = True Or NitOnlyCheckBox.Checked = True Then
                ProgLCNNIT()

            Else
                ProgLCNNoNit()
            End If
        Catch
            MsgBox("ProgramLCN Error :" & Err.Description)
            hauptform.GVArr.Canceld = True
        End Try
    End Sub

    ''' <summary>
    ''' Programs the active headend once, after the same headend check as a scan; the right-click
    ''' handler repeats the same run for all four headends.
    ''' </summary>
    Private Sub ProgLCNBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgLCNBut.Click
        If hauptform.GetHeadendnr() <> hauptform.GVArr.ActiveHeadendNr And hauptform.GV.DH8TWINSoft > 13 Then
            If (MsgBox("Wrong Headend", MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.MsgBoxSetForeground)) = vbCancel Then Exit Sub
        End If

        InfoProgForm.Left = Left + Width / 2 - InfoProgForm.Width / 2
        InfoProgForm.Top = Top + Height / 2 - InfoProgForm.Height / 2
        InfoProgForm.Label1.Text = "Programming LCN"
        InfoProgForm.StatusTxt.Text = "Prog LCN" & vbNewLine
        InfoProgForm.Show()
        hauptform.GVArr.Canceld = False

        InfoProgForm.bar.Visible = True
        InfoProgForm.bar.Maximum = LCNGrid.RowCount * (FirstChannelsDrop.Text + IIf(LCNChecked.Checked, 1, 0))
        BarValue = 0
        InfoProgForm.bar.Value = 0


        StartProgLCN()

        InfoProgForm.Dispose()
    End Sub


    ''' <summary>
    ''' Removes the current row and renumbers column 0 from 1 without gaps, so every row below moves
    ''' up one LCN; GVArr.LCN changes only at the next SaveLCN.
    ''' </summary>
    Private Sub DelBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelBut.Click
        Dim a As Integer
        Rownr = LCNGrid.CurrentRow.Index
        LCNGrid.Rows.RemoveAt(Rownr)
        For a = 0 To LCNGrid.Rows.Count - 1
            LCNGrid.Rows(a).Cells(0).Value = a + 1
        Next
    End Sub

    Private Sub NewBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewBut.Click
        ' Only the grid is cleared; GVArr.LCN keeps the old list until the next SaveLCN.
        LCNGrid.Rows.Clear()
    End Sub

    Private Sub Headend1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Headend1.CheckedChanged
    End Sub

    Private Sub Headend1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Headend1.Click
        ' GV is stored under the headend active before the switch; doing this after LoadHeadend
        ' would file it under the new number. The same order is kept by the other headend buttons.
        hauptform.GVArr.GV5(hauptform.GVArr.ActiveHeadendNr) = hauptform.GV
        hauptform.LoadHeadend(1, False)
    End Sub

    Private Sub Headend2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Headend2.CheckedChanged
    End Sub

    Private Sub Headend2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Headend2.Click
        hauptform.GVArr.GV5(hauptform.GVArr.ActiveHeadendNr) = hauptform.GV
        hauptform.LoadHeadend(2, False)
    End Sub

    Private Sub Headend3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Headend3.CheckedChanged
    End Sub

    Private Sub Headend3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Headend3.Click
        hauptform.GVArr.GV5(hauptform.GVArr.ActiveHeadendNr) = hauptform.GV
        hauptform.LoadHeadend(3, False)
    End Sub

    Private Sub Headend4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Headend4.Click
        hauptform.GVArr.GV5(hauptform.GVArr.ActiveHeadendNr) = hauptform.GV
        hauptform.LoadHeadend(4, False)
    End Sub

    ''' <summary>
    ''' Inserts the requested number of blank rows at the current row, or at the top of an empty
    ''' grid, and renumbers column 0. With 3 at row 5, three blanks fill positions 6 to 8 and every
    ''' program from row 5 on gets an LCN 3 higher; input that Val reads as 0 or less inserts
    ''' nothing.
    ''' </summary>
    Private Sub unusedBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles unusedBut.Click

        Dim a As Integer
        Dim y = Val(InputBox("How many / wie viele ?.", , 1))
        If y > 0 Then
            For z = 1 To y
                If LCNGrid.RowCount = 0 Then
                    Rownr = 0
                Else
                    Rownr = LCNGrid.CurrentRow.Index
                End If
                LCNGrid.Rows.Insert(Rownr, 1)
                For b As Integer = 0 To 4
                    LCNGrid.Rows(Rownr).Cells(b).Value = ""
                Next
                For a = 0 To LCNGrid.Rows.Count - 1
                    LCNGrid.Rows(a).Cells(0).Value = a + 1
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns the list unchanged when neither box is checked; otherwise keeps only lines longer
    ''' than 6 whose type at columns 9 to 12, the same field AddPat reads, is found in the TV list
    ''' with TVonlyCheck checked or in "0x02" with RadioScanOnly checked. With both checked the
    ''' result holds both kinds; lines without a type are dropped.
    ''' </summary>
    Function FilterTVPrograms(ByVal tps As String, ByVal card As Integer, ByVal ONID As String) As String
        If TVonlyCheck.Checked = False And RadioScanOnly.Checked = False Then Return tps
        Dim ZeileStr
        Dim ProgPack As String = ""
        Dim total_Str_Line() As String = Split(tps, vbNewLine)
        If total_Str_Line.Length > 0 Then
            For a As Integer = 0 To total_Str_Line.Length - 1
                ZeileStr = ""
                If total_Str_Line(a).Length > 6 Then
                    ' InStr searches the list text, so "0x19" is found at position 6 and kept.
                    If InStr("0x01 0x19 0x16 0x1F", Mid(total_Str_Line(a), 9, 4)) And TVonlyCheck.Checked Then
                        ProgPack &= total_Str_Line(a) & vbNewLine
                    ElseIf InStr("0x02", Mid(total_Str_Line(a), 9, 4)) And RadioScanOnly.Checked Then
                        ProgPack &= total_Str_Line(a) & vbNewLine
                    End If
                End If
            Next
        End If
        Return ProgPack

    End Function

    Private Sub NitOnlyCheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NitOnlyCheckBox.Click
        ' Checking NIT-only clears NitLCN and LCN; unchecking it sets both. Either way one of the
        ' NIT boxes is checked afterwards, so StartProgLCN takes the NIT path.
        NitLCNCheckBox.Checked = Not NitOnlyCheckBox.Checked
        LCNChecked.Checked = NitLCNCheckBox.Checked
    End Sub

    ''' <summary>
    ''' Writes each row's number and name, tab separated, one row per line.
    ''' </summary>
    Private Sub PrgListBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrgListBut.Click
        Dim Daten As String = ""
        Dim file As String = ""
        hauptform.SaveFileDialog.Filter = "Text (*.txt)|*.txt|Alle Dateien (*.*)|*.*"""
        If hauptform.SaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            file = hauptform.SaveFileDialog.FileName
            For a As Integer = 0 To LCNGrid.RowCount - 1
                Daten = Daten & LCNGrid.Rows(a).Cells(0).Value & vbTab & LCNGrid.Rows(a).Cells(1).Value & vbNewLine
            Next
            My.Computer.FileSystem.WriteAllText(file, Daten, False)
        End If
        LCNGrid.Select()
    End Sub

    ''' <summary>
    ''' On each QAM or COFDM slot of the active headend, clears the remap list of all four tuners,
    ''' sends "z" with "0x", a tuner letter and the slot number (slot 3 gives "0z0xa3" to "3z0xd3"),
    ''' then adds an RMAPADD line of SID and row + 1 on every tuner whose ModKanal equals a row's
    ''' channel. Row + 1 equals the LCN only while the grid order matches column 0.
    ''' </summary>
    Private Sub RemapBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemapBut.Click
        If hauptform.HeadendTypeCombo.SelectedIndex = 0 Then hauptform.HeadendTypeCombo.SelectedIndex = 1

        Dim headend As Integer = hauptform.GVArr.ActiveHeadendNr
        For a As Integer = 1 To 8
            If hauptform.GVArr.GV5(headend).SlotData(a).OutputType = hauptform.QamType Or hauptform.GVArr.GV5(headend).SlotData(a).OutputType = hauptform.CofdmType Then
                hauptform.SetActiveSlot(a, False, True, False)
                hauptform.SendComdataS2Qam("0RMAPCLR", "", False, 1.6D, True, True, False, False)
                hauptform.SendComdataS2Qam("1RMAPCLR", "", False, 1.6D, True, True, False, False)
                hauptform.SendComdataS2Qam("2RMAPCLR", "", False, 1.6D, True, True, False, False)
                hauptform.SendComdataS2Qam("3RMAPCLR", "", False, 1.6D, True, True, False, False)
                hauptform.SendComdataS2Qam("0z0xa" & a, "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam("1z0xb" & a, "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam("2z0xc" & a, "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam("3z0xd" & a, "", False, 1.6D, False, True, False, False)
                For rownr As Integer = 0 To LCNGrid.RowCount - 1
                    If hauptform.GV.SlotData(a).A.ModKanal = LCNGrid.Rows(rownr).Cells(3).Value Then
                        If hauptform.SendComdataS2Qam(0 & "RMAPADD " & LCNGrid.Rows(rownr).Cells(2).Value & "," & rownr + 1, "", False, 1.6D, True, True, False, False) = False Then
                            MsgBox("LCN Error")
                        End If
                    End If
                    If hauptform.GV.SlotData(a).B.ModKanal = LCNGrid.Rows(rownr).Cells(3).Value Then
                        If hauptform.SendComdataS2Qam(1 & "RMAPADD " & LCNGrid.Rows(rownr).Cells(2).Value & "," & rownr + 1, "", False, 1.6D, True, True, False, False) = False Then
                            MsgBox("LCN Error")
                        End If
                    End If
                    If hauptform.GV.SlotData(a).C.ModKanal = LCNGrid.Rows(rownr).Cells(3).Value Then
                        If hauptform.SendComdataS2Qam(2 & "RMAPADD " & LCNGrid.Rows(rownr).Cells(2).Value & "," & rownr + 1, "", False, 1.6D, True, True, False, False) = False Then
                            MsgBox("LCN Error")
                        End If
                    End If
                    If hauptform.GV.SlotData(a).D.ModKanal = LCNGrid.Rows(rownr).Cells(3).Value Then
                        If hauptform.SendComdataS2Qam(3 & "RMAPADD " & LCNGrid.Rows(rownr).Cells(2).Value & "," & rownr + 1, "", False, 1.6D, True, True, False, False) = False Then
                            MsgBox("LCN Error")
                        End If
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sends the same remap clears as RemapBut on each QAM or COFDM slot of the active headend,
    ''' then "z0" without a suffix to each tuner, and adds no remap entries.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim headend As Integer = hauptform.GVArr.ActiveHeadendNr
        For a As Integer = 1 To 8
            If hauptform.GVArr.GV5(headend).SlotData(a).OutputType = hauptform.QamType Or hauptform.GVArr.GV5(headend).SlotData(a).OutputType = hauptform.CofdmType Then

                hauptform.SetActiveSlot(a, False, True, False)

                hauptform.SendComdataS2Qam("0RMAPCLR", "", False, 1.6D, True, True, False, False)
                hauptform.SendComdataS2Qam("1RMAPCLR", "", False, 1.6D, True, True, False, False)
                hauptform.SendComdataS2Qam("2RMAPCLR", "", False, 1.6D, True, True, False, False)
                hauptform.SendComdataS2Qam("3RMAPCLR", "", False, 1.6D, True, True, False, False)
                hauptform.SendComdataS2Qam("0z0", "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam("1z0", "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam("2z0", "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam("3z0", "", False, 1.6D, False, True, False, False)
            End If
        Next
    End Sub
End Class
