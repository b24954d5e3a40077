''' <summary>
''' Lets the user pick, for tuners A and B of the active slot, which entries from a device readout
''' go to the CI module, and optionally to the program filter too. On load, each tuner whose
''' CIModule text contains "active" or "ready" gets its checked list filled from hauptform.GetTPS,
''' with ticks restored from the stored CIFilter keys. Each set button sends a clear command, then
''' one command per ticked entry, then SSAVE through hauptform, and rebuilds the slot's stored key
''' and name strings in the same pass. SetBut locks the buttons while a device exchange runs, so
''' exchanges cannot overlap.
''' </summary>
Public Class CIFilterform

    Private Sub OKBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBut.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Writes tuner A's ticked entries to the device and to the active slot's A data. Commands for
    ''' A start with 0, and SetFilterbutB_Click sends the same set prefixed with 1.
    ''' </summary>
    Private Sub SetFilterbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetFilterbutA.Click
        Dim ii As Integer
        ' Buttons stay disabled until the end of the method, whether the commands succeed or fail.
        SetBut(False)
        hauptform.SetActiveSlot(hauptform.GV.ActiveSlot, False, True, False)
        Try
            hauptform.SendComdataS2Qam("0K", "", False, 1.6D, False, True, False, False)
            ' These two commands are sent only when the program filter is set as well; its keys
            ' and names are then rebuilt from the ticked items too.
            If SetPrgFilterCheck.Checked Then
                hauptform.SendComdataS2Qam("0R", "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam("0O0", "", False, 1.6D, False, True, False, False)
                hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Filter = ""
                hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.PalPrg = ""
            End If
            ' Both strings are emptied before the loop, so afterward they hold only the entries
            ' ticked now.
            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.CIFilter = ""
            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.CIPrg = ""
            For ii = 0 To FilterBoxA.Items.Count - 1
                If FilterBoxA.GetItemChecked(ii) Then
                    ' Each list item begins with a six-character key, and characters 8 to 17 hold
                    ' the name. For an item "AAAAAA Name", Mid(…,1,6) gives "AAAAAA" and
                    ' Mid(…,8,10) gives "Name", since Mid returns only what is there.
                    hauptform.SendComdataS2Qam("0V" + Mid(FilterBoxA.Items(ii), 1, 6), "", False, 1.6D, False, True, False, False)
                    If SetPrgFilterCheck.Checked Then
                        hauptform.SendComdataS2Qam("0P" + Mid(FilterBoxA.Items(ii), 1, 6), "", False, 1.6D, True, True, False, False)
                        ' Keys are stored space-terminated and names comma-terminated. Ticking two
                        ' items "AAAAAA X" and "BBBBBB Y" leaves "AAAAAA BBBBBB " and "X,Y,". Load
                        ' later finds ticks by searching these strings for each key.
                        hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Filter = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Filter + Mid(FilterBoxA.Items(ii), 1, 6) + " "
                        hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.PalPrg = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.PalPrg + Mid(FilterBoxA.Items(ii), 8, 10) + ","
                    End If
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.CIFilter = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.CIFilter + Mid(FilterBoxA.Items(ii), 1, 6) + " "
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.CIPrg = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.CIPrg + Mid(FilterBoxA.Items(ii), 8, 10) + ","
                End If
            Next
            ' SSAVE is sent once, after all entries. The one-second pause comes before the lock
            ' check whose status is then copied into the label.
            hauptform.SendComdataS2Qam("SSAVE", "", False, 1.6D, False, True, False, False)
            hauptform.sleep(1000)
            hauptform.CheckLockS2(False, 0, False)
            StatusCofdmA.Text = hauptform.StatusQamA.Text
        Catch
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Filter set error")
        End Try
        SetBut(True)
    End Sub

    ''' <summary>
    ''' Fills both lists from the device. SetPrgFilterCheck_MouseClick also calls this method to
    ''' rebuild the lists.
    ''' </summary>
    Private Sub CIFilterform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ret As String
        Dim str() As String
        Dim i, j As Integer
        ret = ""
        j = 0
        ' CompareMethod.Text makes both searches case-insensitive. The integer results are
        ' combined with Or, so a match on either word is enough.
        If InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.CIModule, "active", CompareMethod.Text) Or InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.CIModule, "ready", CompareMethod.Text) Then
            FilterBoxA.Items.Clear()
            FilterBoxA.Items.Add("Get PAT")
            GroupBoxA.Enabled = True
            ' The form is shown early, so the "Get PAT" placeholder is visible while the slow
            ' readouts below run.
            Show()
            GroupBoxA.Text = "Tuner A " + hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.CIModule.Replace("active", "")
            hauptform.ReadOutS2(0)
            hauptform.ReadOutS2(1)
            hauptform.GetTPS(0, False, ret, "")
            ' If GetTPS returns nothing, the placeholder stays and nothing can be ticked.
            If ret <> "" Then
                FilterBoxA.Items.Clear()
                If InStr(ret, "NO PAT") = 0 Then
                    str = Split(ret, vbCrLf)
                    hauptform.display(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.CIFilter, False)
                    For i = 2 To UBound(str) - 2
                        ' An entry is listed if its key is already in the program filter, if there
                        ' is no program filter, or if the program-filter box is ticked. So ticking
                        ' that box shows every entry.
                        If (InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Filter, Microsoft.VisualBasic.Left(str(i), 6))) Or hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Filter = "" Or SetPrgFilterCheck.Checked Then
                            FilterBoxA.Items.Add(hauptform.TextOnly(str(i), ""))
                            If InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.CIFilter, Microsoft.VisualBasic.Left(str(i), 6)) Then
                                ' j counts the items actually added, because i also counts skipped
                                ' lines and cannot index the list.
                                FilterBoxA.SetItemChecked(j, True)
                            Else
                                FilterBoxA.SetItemChecked(j, False)
                            End If
                            ' On "S2->Twin CI" cards, an empty CIFilter forces every box unticked,
                            ' whatever the key search found.
                            If hauptform.GV.ActiveCardsType = "S2->Twin CI" And hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.CIFilter = "" Then
                                FilterBoxA.SetItemChecked(j, False)
                            End If
                            j = j + 1
                        End If
                    Next
                Else
                    FilterBoxA.Items.Add("No PAT")
                End If
            End If
            StatusCofdmA.Text = hauptform.StatusQamA.Text
        End If
        '************************** Tuner B ***********************************
        If InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.CIModule, "active", CompareMethod.Text) Or InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.CIModule, "ready", CompareMethod.Text) Then
            GroupBoxB.Text = "Tuner B " + hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.CIModule.Replace("active", "")
            GroupBoxB.Enabled = True
            FilterBoxB.Items.Clear()
            FilterBoxB.Items.Add("Get PAT")
            Show()
            ' ret is cleared because it still holds tuner A's readout.
            ret = ""
            hauptform.GetTPS(1, False, ret, "")
            If ret <> "" Then
                FilterBoxB.Items.Clear()
                If InStr(ret, "NO PAT") = 0 Then
                    str = Split(ret, vbCrLf)
                    hauptform.display(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.CIFilter, False)
                    ' j must restart for B's list, since A's pass left it at A's item count.
                    j = 0
                    For i = 2 To UBound(str) - 2
                        If (InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Filter, Microsoft.VisualBasic.Left(str(i), 6))) Or hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Filter = "" Or SetPrgFilterCheck.Checked Then
                            FilterBoxB.Items.Add(hauptform.TextOnly(str(i), ""))
                            If InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.CIFilter, Microsoft.VisualBasic.Left(str(i), 6)) Then
                                FilterBoxB.SetItemChecked(j, True)
                            Else
                                FilterBoxB.SetItemChecked(j, False)
                            End If
                            If hauptform.GV.ActiveCardsType = "S2->Twin CI" And hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.CIFilter = "" Then
                                FilterBoxB.SetItemChecked(j, False)
                                FilterBoxB.Refresh()
                            End If
                            j = j + 1
                        End If
                    Next
                Else
                    FilterBoxB.Items.Add("No PAT")
                End If
            End If
            StatusCofdmB.Text = hauptform.StatusQamB.Text
        End If
    End Sub

    Private Sub StatusCofdmA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusCofdmA.Click
        SetBut(False)
        hauptform.CheckLockS2(False, 0, False)
        StatusCofdmA.Text = hauptform.StatusQamA.Text
        SetBut(True)
    End Sub

    Private Sub StatusCofdmB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetBut(False)
        hauptform.CheckLockS2(False, 0, False)
        StatusCofdmA.Text = hauptform.StatusQamA.Text
        SetBut(True)
    End Sub

    ''' <summary>
    ''' Locks or unlocks every button that starts a device exchange, so a second exchange cannot
    ''' begin while one is running.
    ''' </summary>
    Private Sub SetBut(ByVal TF As Boolean)
        OKBut.Enabled = TF
        StatusCofdmA.Enabled = TF
        SetFilterbutA.Enabled = TF
        SetFilterbutB.Enabled = TF
    End Sub

    ''' <summary>
    ''' Same procedure as SetFilterbutA_Click for tuner B, except that here the P command goes out
    ''' before the V command and both use True as the fifth argument.
    ''' </summary>
    Private Sub SetFilterbutB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetFilterbutB.Click
        Dim ii As Integer
        SetBut(False)
        hauptform.SetActiveSlot(hauptform.GV.ActiveSlot, False, True, False)
        Try
            hauptform.SendComdataS2Qam("1K", "", False, 1.6D, False, True, False, False)
            If SetPrgFilterCheck.Checked Then
                hauptform.SendComdataS2Qam("1R", "", False, 1.6D, False, True, False, False)
                hauptform.SendComdataS2Qam("1O0", "", False, 1.6D, False, True, False, False)
                hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Filter = ""
                hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.PalPrg = ""
            End If
            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.CIFilter = ""
            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.CIPrg = ""
            For ii = 0 To FilterBoxB.Items.Count - 1
                If FilterBoxB.GetItemChecked(ii) Then
                    If SetPrgFilterCheck.Checked Then
                        hauptform.SendComdataS2Qam("1P" + Mid(FilterBoxB.Items(ii), 1, 6), "", False, 1.6D, True, True, False, False)
                        hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Filter = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Filter + Mid(FilterBoxB.Items(ii), 1, 6) + " "
                        hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.PalPrg = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.PalPrg + Mid(FilterBoxB.Items(ii), 8, 10) + ","
                    End If
                    hauptform.SendComdataS2Qam("1V" + Mid(FilterBoxB.Items(ii), 1, 6), "", False, 1.6D, True, True, False, False)
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.CIFilter = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.CIFilter + Mid(FilterBoxB.Items(ii), 1, 6) + " "
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.CIPrg = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.CIPrg + Mid(FilterBoxB.Items(ii), 8, 10) + ","
                End If
            Next
            hauptform.SendComdataS2Qam("SSAVE", "", False, 1.6D, False, True, False, False)
            hauptform.sleep(1000)
            hauptform.CheckLockS2(False, 0, False)
            StatusCofdmB.Text = hauptform.StatusQamB.Text
        Catch
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Filter set error")
        End Try
        SetBut(True)
    End Sub

    ''' <summary>
    ''' Only ticking the box reloads the lists, so the entries filtered out by the program filter
    ''' now appear. Unticking leaves the lists as they are until the next load.
    ''' </summary>
    Private Sub SetPrgFilterCheck_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SetPrgFilterCheck.MouseClick
        If SetPrgFilterCheck.Checked Then
            CIFilterform_Load(Nothing, Nothing)
        End If
    End Sub
End Class
