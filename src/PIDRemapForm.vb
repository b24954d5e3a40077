' Edits the PID remapping of a card's tuners. Choosing tuner A to D reads that tuner's PAT into a
' service list. Choosing a service then reads its elementary PIDs, along with the card's stored
' sort order and delete list. The user queues PIDs into the sort and delete lists, and SetSortBut
' sends them and saves; other buttons reset one service or the whole tuner, or set or clear a
' remapped TS ID. Every command reuses TunerNr and the first six characters of FilterBoxA.Text, so
' LoadMask must have run and a service must be selected before the command buttons act on the
' intended tuner and service.
Option Explicit On
''' <summary>
''' Dialog for one card at a time. Every card command starts with the tuner number; the save commands
''' SSPMTSAVE and SSAVE have none.
''' </summary>
Public Class PIDRemapForm
    ''' <summary>
    ''' 0 to 3 for tuners A to D. LoadMask sets it from the selected tuner before the PAT query.
    ''' </summary>
    Dim TunerNr As Integer
    ''' <summary>
    ''' Setting Checked here raises only CheckedChanged, whose handler is empty, so LoadMask runs
    ''' once and the dialog always opens on tuner A.
    ''' </summary>
    Private Sub PIDRemapForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RadioButtonA.Checked = True
        Call LoadMask()
    End Sub
    Sub LoadMask()
        ' SetActiveSlot is called with the current ActiveSlot before and after the lists are
        ' cleared, with a different third argument each time; the SlotData of that same slot is
        ' read further down.
        Call hauptform.SetActiveSlot(hauptform.GV.ActiveSlot, False, True, False)
        Call EnableMask(False)
        FilterBoxA.Items.Clear()
        PIDBOX.Items.Clear()
        PIDSortOrderBox.Items.Clear()
        PIDDeleteBox.Items.Clear()
        Call hauptform.SetActiveSlot(hauptform.GV.ActiveSlot, False, False, False)
        ' This placeholder stays visible while the query runs, and Me.Show brings the dialog up
        ' before the blocking card calls below.
        FilterBoxA.Items.Add("Get PAT")
        Me.Show()
        Dim Result As String = ""
        Dim TP, TPname As String
        Try
            ' TP is a String, so TP = 0 stores "0", and Val turns it back into 0 for TunerNr and
            ' GetTPS.
            If RadioButtonA.Checked = True Then TP = 0
            If RadioButtonB.Checked = True Then TP = 1
            If RadioButtonC.Checked = True Then TP = 2
            If RadioButtonD.Checked = True Then TP = 3
            TunerNr = Val(TP)
            Call hauptform.GetTPS(Val(TP), False, Result, "")
            ' A blank reply, or one containing NO PAT, leaves only "No PAT" in the list, and the
            ' tuner fields, TS ID and PID lists are not refreshed.
            If Result.Trim <> "" Then
                FilterBoxA.Items.Clear()
                If InStr(Result, "NO PAT") = 0 Then
                    Dim temp() As String = Split(Result, vbCrLf)
                    For x = 2 To UBound(temp) - 2
                        FilterBoxA.Items.Add(hauptform.TextOnly(temp(x), ""))
                    Next
                    If RadioButtonA.Checked = True Then
                        TunerNr = 0
                        GroupBoxA.Text = "Tuner A"
                        TP = "0L"
                        TPname = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Filter
                        ' A stored RemapTSID takes precedence over the tuner's own TSID, so after
                        ' ChangeTSIDBut the box shows the remapped value; ResetTSIDBut empties it
                        ' and the tuner's TSID shows again.
                        If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.RemapTSID <> "" Then TSIDTextbox.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.RemapTSID Else TSIDTextbox.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.TSID
                        StatusLocked.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.LockInfo
                    End If
                    If RadioButtonB.Checked = True Then
                        TunerNr = 1
                        GroupBoxA.Text = "Tuner b"
                        TP = "1L"
                        TPname = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Filter
                        If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.RemapTSID <> "" Then TSIDTextbox.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.RemapTSID Else TSIDTextbox.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.TSID
                        StatusLocked.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.LockInfo
                    End If
                    If RadioButtonC.Checked = True Then
                        TunerNr = 2
                        GroupBoxA.Text = "Tuner C"
                        TP = "2L"
                        TPname = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.Filter
                        If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.RemapTSID <> "" Then TSIDTextbox.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.RemapTSID Else TSIDTextbox.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.TSID
                        StatusLocked.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.LockInfo
                    End If
                    If RadioButtonD.Checked = True Then
                        TunerNr = 3
                        GroupBoxA.Text = "Tuner d"
                        TP = "3L"
                        TPname = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.Filter
                        If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.RemapTSID <> "" Then TSIDTextbox.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.RemapTSID Else TSIDTextbox.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.TSID
                        StatusLocked.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.LockInfo
                    End If
                    Call hauptform.Display(TPname, False)
                    ' Hex reads the text as a decimal number, so "1000" shows as 0x3E8; text that
                    ' is not numeric throws, and the Catch below reports it.
                    TSIDBOX.Text = "TS ID (0x" & Hex(TSIDTextbox.Text) & " hex)"
                    ' Selecting the first service and calling the MouseUp handler directly loads
                    ' its PIDs at once; the handler reads neither sender nor e, so passing Nothing
                    ' is enough.
                    FilterBoxA.SelectedIndex = 0
                    Call FilterBoxA_MouseUp(Nothing, Nothing)
                Else
                    FilterBoxA.Items.Clear()
                    FilterBoxA.Items.Add("No PAT")
                End If
            Else
                FilterBoxA.Items.Clear()
                FilterBoxA.Items.Add("No PAT")
            End If
        Catch
            ' Errors are only shown. EnableMask(True) after the Try still runs, so the controls
            ' come back enabled.
            MsgBox(Err.Description)
        End Try
        Call EnableMask(True)
    End Sub
    ''' <summary>
    ''' Only these seven controls and the cursor are toggled; the tuner radio buttons, OK and the TS
    ''' ID buttons stay usable while a query runs.
    ''' </summary>
    Private Sub EnableMask(ByVal En As Boolean)
        If En Then Me.Cursor = Cursors.Default Else Me.Cursor = Cursors.WaitCursor
        FilterBoxA.Enabled = En
        PIDBOX.Enabled = En
        SortBut.Enabled = En
        DELBut.Enabled = En
        ResetCardBut.Enabled = En
        ResetStreamBut.Enabled = En
        SetSortBut.Enabled = En
    End Sub
    Private Sub FilterBoxA_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FilterBoxA.MouseUp
        Dim Result As String
        Dim MP, tmp1() As String
        Call hauptform.SetActiveSlot(hauptform.GV.ActiveSlot, False, False, False)
        Call EnableMask(False)
        PIDBOX.Items.Clear()
        ' With ReloadDelCheckBox unchecked, the delete list keeps its entries across service
        ' changes, and the ESDEL line below is ignored.
        If ReloadDelCheckBox.Checked Then PIDDeleteBox.Items.Clear()
        PIDSortOrderBox.Items.Clear()
        PIDBOX.Items.Add("Get PID")

        ' The service ID is the first six characters of the selected entry. For tuner 2 and an
        ' entry starting with S, this sends "2SPMT" & S & "LIST".
        Call hauptform.SendComdataS2Qam(TunerNr & "SPMT" & Mid(FilterBoxA.Text, 1, 6) & "LIST", Result, False, 1.6, False, True, False, False)

        If Result <> "" Then
            PIDBOX.Items.Clear()
            tmp1 = Split(Result, vbCrLf)
            For i = 2 To UBound(tmp1) - 2
                ' Each entry is built from characters 8 to 13 of the reply line, a type label, and
                ' the decimal PID taken from characters 10 to 13 read as hex. If those characters
                ' are "0x0100" and the line contains Type:0x02, the entry ends with " Video
                ' (256)". SetSortBut and the delete command later send the first six characters of
                ' whatever entry is queued.
                PIDBOX.Items.Add(hauptform.TextOnly(Mid(tmp1(i), 8, 6), "") & IIf(InStr(tmp1(i), "Type:0x06") <> 0, " VT/AC3", "") & IIf(InStr(tmp1(i), "Type:0x03") <> 0, " Audio", "") & IIf(InStr(tmp1(i), "Type:0x02") <> 0, " Video", "") & IIf(InStr(tmp1(i), "Type:0x1B") <> 0, " Video", "") & " (" & CDec("&H" & Mid(tmp1(i), 10, 4)) & ")")
            Next
        Else
            PIDBOX.Items.Add("No PID")
        End If

        ' The plain SPMT query returns the tuner's remap state. If that state contains 0x0000, a
        ' whole-tuner reset is sent, but Result still holds the query reply because the reset
        ' passes an empty string for its reply.
        Call hauptform.SendComdataS2Qam(TunerNr & "SPMT", Result, False, 1.6, False, True, False, False)
        If InStr(Result, "0x0000") <> 0 Then Call hauptform.SendComdataS2Qam(TunerNr & "SPMTRESET", "", False, 1.6, False, True, False, False)

        ' 0x0000 is removed only from this local copy of the reply, before parsing.
        Result = Result.Replace("0x0000", "")
        tmp1 = Split(Result, vbCrLf)
        ' Unlike the loops above, which start at index 2, parsing here starts at index 1; it still
        ' stops two lines before the end.
        For i = 1 To UBound(tmp1) - 2
            ' Only the ESSORT line for the selected service fills the sort list: after "ESSORT: ",
            ' the service ID and a space are removed, each space-separated token becomes one
            ' entry.
            If InStr(tmp1(i), "ESSORT: " & Mid(FilterBoxA.Text, 1, 6)) <> 0 Then
                MP = tmp1(i)
                MP = MP.Replace("ESSORT: " & Mid(FilterBoxA.Text, 1, 6) & " ", "")
                Dim x() As String = Split(MP, " ")
                For sm = 0 To UBound(x)
                    PIDSortOrderBox.Items.Add(x(sm))
                Next
            End If
            ' InStr returns a position and Checked converts to -1 or 0, so the And is nonzero only
            ' when ESDEL: is present and the box is checked. ESDEL lines carry no service ID, and
            ' neither does the SPMTDEL command, which names only the tuner and the PID.
            If InStr(tmp1(i), "ESDEL: ") And ReloadDelCheckBox.Checked Then
                MP = tmp1(i)
                MP = MP.Replace("ESDEL:", "").Trim
                Dim x() As String = Split(MP, " ")
                For sm = 0 To UBound(x)
                    PIDDeleteBox.Items.Add(x(sm))
                Next
            End If
        Next
        Call EnableMask(True)
    End Sub

    Private Sub OKBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBut.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub SortBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortBut.Click
        ' Appends whatever PIDBOX shows, without checking for duplicates; nothing is sent to the
        ' card until SetSortBut.
        PIDSortOrderBox.Items.Add(PIDBOX.Text)
    End Sub

    Private Sub SetSortBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetSortBut.Click
        Call EnableMask(False)
        Call hauptform.SetActiveSlot(hauptform.GV.ActiveSlot, False, True, False)
        Dim PIDS As String = ""
        Dim Res As String
        For i = 0 To PIDSortOrderBox.Items.Count - 1
            ' Entries "0x0100 Video (256)" and "0x0101 Audio (257)" give "0x0100,0x0101,"; the
            ' trailing comma is cut below, so the command ends in SORT0x0100,0x0101. An empty sort
            ' list sends no SORT command at all.
            PIDS &= Mid(PIDSortOrderBox.Items(i), 1, 6) & ","
        Next
        If PIDS.Length > 0 Then
            PIDS = Mid(PIDS, 1, PIDS.Length - 1)
            Call hauptform.SendComdataS2Qam(TunerNr & "SPMT" & Mid(FilterBoxA.Text, 1, 6) & "SORT" & PIDS, Res, False, 1.6, False, True, False, False)
        End If
        For i = 0 To PIDDeleteBox.Items.Count - 1
            ' Sends one DEL command per queued entry, skipping entries whose first six characters
            ' are blank.
            If Mid(PIDDeleteBox.Items(i), 1, 6).Trim <> "" Then Call hauptform.SendComdataS2Qam(TunerNr & "SPMTDEL" & Mid(PIDDeleteBox.Items(i), 1, 6), "", False, 1.6, False, True, False, False)
        Next
        ' The save runs even when nothing was sorted or deleted, and its reply is shown through
        ' Display.
        Call hauptform.SendComdataS2Qam("SSPMTSAVE", Res, False, 1.6, False, True, False, False)
        Call hauptform.Display(Res, False)
        Call EnableMask(True)
    End Sub

    Private Sub ResetStreamBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetStreamBut.Click
        Call EnableMask(False)
        Dim Res As Object = Nothing
        ' Resets only the selected service, then saves and reloads its PID lists;
        ' FilterBoxA_MouseUp re-enables the controls itself before the second EnableMask(True).
        Call hauptform.SendComdataS2Qam(TunerNr & "SPMT" & Mid(FilterBoxA.Text, 1, 6) & "RESET", "", False, 1.6, False, True, False, False)
        Call hauptform.SendComdataS2Qam("SSPMTSAVE", Res, False, 1.6, False, True, False, False)
        Call FilterBoxA_MouseUp(Nothing, Nothing)
        Call EnableMask(True)
    End Sub

    Private Sub ResetCardBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetCardBut.Click
        Call EnableMask(False)
        Dim Res As Object = Nothing
        ' Without a service ID, this reset covers the whole tuner rather than one service; the
        ' save and reload that follow match ResetStreamBut.
        Call hauptform.SendComdataS2Qam(TunerNr & "SPMTRESET", "", False, 1.6, False, True, False, False)
        Call hauptform.SendComdataS2Qam("SSPMTSAVE", Res, False, 1.6, False, True, False, False)
        Call FilterBoxA_MouseUp(Nothing, Nothing)
        Call EnableMask(True)
    End Sub

    Private Sub DELBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DELBut.Click
        ' Queues the shown PID for the DEL commands that SetSortBut sends.
        PIDDeleteBox.Items.Add(PIDBOX.Text)
    End Sub

    ''' <summary>
    ''' MouseClick, unlike CheckedChanged, reloads on every click, including a click on the tuner
    ''' already selected, and not when Checked is set in code.
    ''' </summary>
    Private Sub RadioButtonA_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadioButtonA.MouseClick
        Call LoadMask()
    End Sub

    Private Sub RadioButtonB_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadioButtonB.MouseClick
        Call LoadMask()
    End Sub

    Private Sub RadioButtonC_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadioButtonC.MouseClick
        Call LoadMask()
    End Sub

    Private Sub RadioButtonD_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RadioButtonD.MouseClick
        Call LoadMask()
    End Sub

    Private Sub HelpBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpBut.Click
        MsgBox("Choose your Service. Select the PID'S you want to sort or delete and press 'SetPID'" & vbLf & "To change the TSID press 'change'")
    End Sub

    Private Sub ResetTSIDBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetTSIDBut.Click
        Dim Res As Object = Nothing
        ' Sends z with 0 instead of a hex value, and saves with SSAVE. SaveTSID("") then empties
        ' the stored value, so LoadMask falls back to the tuner's TSID.
        Call hauptform.SendComdataS2Qam(TunerNr & "z0", "", False, 1.6, False, True, False, False)
        Call hauptform.SendComdataS2Qam("SSAVE", Res, False, 1.6, False, True, False, False)
        Call SaveTSID("")
        Call LoadMask()
    End Sub

    Private Sub ChangeTSIDBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeTSIDBut.Click
        Dim Res As Object = Nothing
        ' Only the first four characters are used, read as a decimal number and sent as hex. For
        ' tuner 1, "1000" sends "1z0x3E8".
        Call hauptform.SendComdataS2Qam(TunerNr & "z0x" & Hex(Mid(TSIDTextbox.Text, 1, 4)), "", False, 1.6, False, True, False, False)
        Call hauptform.SendComdataS2Qam("SSAVE", Res, False, 1.6, False, True, False, False)
        ' The same four characters are stored, so LoadMask shows this value the next time the
        ' tuner is loaded.
        Call SaveTSID(Mid(TSIDTextbox.Text, 1, 4))
        TSIDBOX.Text = "TS ID (0x" & Hex(Mid(TSIDTextbox.Text, 1, 4)) & " hex)"
    End Sub

    Private Sub SaveTSID(ByVal id As String)
        ' A TunerNr outside 0 to 3 stores nothing.
        If TunerNr = 0 Then hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.RemapTSID = id
        If TunerNr = 1 Then hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.RemapTSID = id
        If TunerNr = 2 Then hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.RemapTSID = id
        If TunerNr = 3 Then hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.RemapTSID = id
    End Sub

    ''' <summary>
    ''' These handlers are empty: tuner changes are handled by the MouseClick handlers and service
    ''' changes by FilterBoxA_MouseUp.
    ''' </summary>
    Private Sub RadioButtonB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonB.CheckedChanged

    End Sub

    Private Sub FilterBoxA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterBoxA.SelectedIndexChanged

    End Sub

    Private Sub RadioButtonA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonA.CheckedChanged

    End Sub

    Private Sub RadioButtonA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonA.Click

    End Sub
End Class
