''' <summary>
''' Lets the user choose which PAT entries each of the active slot's two tuners passes or blocks,
''' and sends the matching filter commands to the device through hauptform. On load it reads the
''' program list for tuners A/B, or C/D when Q34 is set, into two checked lists. It pre-checks
''' entries from the Filter and Stat strings stored in hauptform.GV.SlotData. Each Set button resets
''' its tuner, then sends either an output-all command or one P command per entry, followed by SSAVE
''' and a status refresh. It rewrites the same Filter, PalPrg and Stat strings that the next load
''' reads, and SetBut locks the buttons while the device is busy.
''' </summary>
Public Class PIDFORM
    Private CanceldDataRate As Boolean

    ''' <summary>
    ''' Only closes the dialog with an OK result; nothing is sent here, so unsent check changes are
    ''' lost.
    ''' </summary>
    Private Sub OKBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBut.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Applies FilterBoxA's check state to the first tuner of the pair (A, or C when Q34 is set)
    ''' and rebuilds that tuner's stored Filter and PalPrg strings to match.
    ''' </summary>
    Private Sub SetFilterbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetFilterbutA.Click
        Dim PC As String, allselect As Boolean

        ' Buttons stay disabled for the whole exchange; the Catch below swallows errors, so
        ' SetBut(True) at the end always runs.
        SetBut(False)
        hauptform.SetActiveSlot(hauptform.GV.ActiveSlot, False, True, False)
        ' allselect stays True only if every item is checked; an empty list also leaves it True.
        allselect = True
        For i = 0 To FilterBoxA.Items.Count - 1
            If FilterBoxA.GetItemChecked(i) = False Then allselect = False : Exit For
        Next

        ' A COFDM output type never uses output-all, so it always takes the per-entry branch even
        ' when everything is checked.
        If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).OutputType = hauptform.CofdmType Then allselect = False

        ' PC is the tuner prefix of every command: "0" for A, "2" for C. The stored Filter and
        ' PalPrg are cleared before the Try, so after an exception they hold only what was
        ' appended up to that point.
        If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = False Then
            PC = "0"
            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Filter = ""
            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.PalPrg = ""
        Else
            PC = "2"
            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.Filter = ""
            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.PalPrg = ""
        End If

        Try
            ' The R command for this tuner goes first, before either branch, e.g. "0R" for tuner
            ' A.
            hauptform.SendComdataS2Qam(PC & "R", "", False, 0.16D, False, True, False, False)
            If allselect = True Then
                ' With every entry selected, a single O1 replaces per-entry commands.
                hauptform.SendComdataS2Qam(PC & "O1", "", False, 0.16D, False, True, False, False)

                If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = False Then
                    ' Flipping "O: 0" to "O: 1" in Stat is what PIDFORM_Load later reads as
                    ' filtertuneron, so with an empty Filter it re-checks every entry.
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Stat = Replace(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Stat, "O: 0", "O: 1")
                Else
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.Stat = Replace(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.Stat, "O: 0", "O: 1")
                End If

            Else
                ' O0 switches off output-all; the loop below then sends the individual entries.
                hauptform.SendComdataS2Qam(PC & "O0", "", False, 0.16D, False, True, False, False)

                If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = False Then
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Stat = Replace(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Stat, "O: 1", "O: 0")
                Else
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.Stat = Replace(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.Stat, "O: 1", "O: 0")
                End If

                For i = 0 To FilterBoxA.Items.Count - 1
                    ' Pass mode sends each checked entry whose first six characters are longer
                    ' than two. The P command carries those six characters, e.g. prefix "0" gives
                    ' "0P" plus the first six characters of the item text.
                    If FilterBoxA.GetItemChecked(i) = True And PassFilterBut.Checked = True And Trim$(Len(Mid$(FilterBoxA.Items.Item(i), 1, 6)) > 2) Then
                        ' This pass command differs from the block command below only in its fifth
                        ' argument, True here versus False there.
                        hauptform.SendComdataS2Qam(PC & "P" + Mid$(FilterBoxA.Items.Item(i), 1, 6), "", False, 0.16D, True, True, False, False)
                        If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = False Then
                            ' Filter collects the six-character keys separated by spaces, which
                            ' Load matches with InStr against the first six characters of each PAT
                            ' line. PalPrg collects up to ten characters starting at position 8,
                            ' each followed by a comma.
                            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Filter += Mid$(FilterBoxA.Items.Item(i), 1, 6) + " "
                            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.PalPrg += Mid$(FilterBoxA.Items.Item(i), 8, 10) + ","
                        Else
                            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.Filter += Mid$(FilterBoxA.Items.Item(i), 1, 6) + " "
                            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.PalPrg += Mid$(FilterBoxA.Items.Item(i), 8, 10) + ","
                        End If
                    End If
                    ' In block mode, unchecked entries are sent instead. They are not added to
                    ' Filter or PalPrg, so Load will not re-check them from the stored filter.
                    If FilterBoxA.GetItemChecked(i) = False And BlockFilterBut.Checked = True Then
                        hauptform.SendComdataS2Qam(PC & "P" + Mid$(FilterBoxA.Items.Item(i), 1, 6), "", False, 0.16D, False, True, False, False)
                    End If
                Next
            End If

            ' SSAVE follows all tuner commands, and the lock check runs one second after it.
            hauptform.SendComdataS2Qam("SSAVE", "", False, 0.16D, False, True, False, False)
            hauptform.sleep(1000)

            ' CheckLockS2 updates hauptform's StatusQam labels; this form only mirrors their text
            ' and colour.
            hauptform.CheckLockS2(False, 0, False)
            StatusCofdmA.Text = hauptform.StatusQamA.Text
            StatusCofdmB.Text = hauptform.StatusQamB.Text
            StatusCofdmA.ForeColor = hauptform.StatusQamA.ForeColor
            StatusCofdmB.ForeColor = hauptform.StatusQamB.ForeColor
        Catch
            ' Any exception raised during the sends is reported here and not rethrown.
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Filter set error")
        End Try
        SetBut(True)
    End Sub

    ''' <summary>
    ''' Fills both lists from the PAT replies of the two tuners and restores their check marks from
    ''' the stored filter state.
    ''' </summary>
    Private Sub PIDFORM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim filter As String, T As String, PatReply As String, strSplitArray() As String, filtertuneron As Boolean

        ' "Get PAT" is a placeholder shown while the tuner reads run. Me.Show makes the form
        ' visible before those reads.
        FilterBoxA.Items.Clear()
        FilterBoxB.Items.Clear()
        FilterBoxA.Items.Add("Get PAT")
        FilterBoxB.Items.Add("Get PAT")
        Me.Show()

        PatReply = ""
        ' Q34 selects the tuner pair. ReadOutS2 reads indices 0 and 1, or 2 and 3, and T becomes
        ' "0L" or "2L". Val stops at the letter, so GetTPS receives 0 or 2.
        If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = False Then
            GroupBoxA.Text = "Tuner A"
            GroupBoxB.Text = "Tuner B"
            hauptform.ReadOutS2(0)
            hauptform.ReadOutS2(1)
            T = "0L"
            filter = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Filter
            ' filtertuneron is True when the tuner's Stat contains "O: 1", the marker the Set
            ' handlers write in their output-all branch.
            filtertuneron = InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.Stat, "O: 1") <> 0
        Else
            GroupBoxA.Text = "Tuner C"
            GroupBoxB.Text = "Tuner D"
            hauptform.ReadOutS2(2)
            hauptform.ReadOutS2(3)
            T = "2L"
            filter = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.Filter
            filtertuneron = InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.Stat, "O: 1") <> 0
        End If

        ' PatReply is read after this call as the tuner's PAT text. An empty reply, or one
        ' containing "NO PAT", leaves a single "No PAT" item.
        hauptform.GetTPS(Val(T), False, PatReply, "")

        If PatReply <> "" Then
            FilterBoxA.Items.Clear()
            If InStr(PatReply, "NO PAT") = 0 Then
                ' The reply is split on CRLF, and the loop skips the first two and last two lines.
                ' Example: seven lines (UBound 6) give indices 2 to 4, stored as list items 0 to
                ' 2. With fewer than five lines no items are added.
                strSplitArray = Split(PatReply, vbCrLf)
                hauptform.display(filter, False)
                For i = 2 To UBound(strSplitArray) - 2 Step 1
                    FilterBoxA.Items.Add(hauptform.TextOnly(strSplitArray(i), ""))
                    ' Check state is set only for lines whose TextOnly result is longer than two
                    ' characters; shorter lines stay unchecked.
                    If hauptform.TextOnly(strSplitArray(i), "").Length > 2 Then
                        ' An entry is checked if the stored filter contains the first six
                        ' characters of its raw line. It is also checked if no filter is stored
                        ' while output-all is on, since InStr gives a position and any non-zero
                        ' position counts as True.
                        If InStr(filter, Strings.Left(strSplitArray(i), 6)) Or (filter = "" And filtertuneron = True) Then
                            FilterBoxA.SetItemChecked(i - 2, True)
                        Else
                            FilterBoxA.SetItemChecked(i - 2, False)
                        End If

                        ' For these card types, a tuner with no stored filter and output-all off
                        ' starts with every entry checked.
                        If (hauptform.GV.ActiveCardsType = "S2->Twin CI" Or hauptform.GV.ActiveCardsType = "S2->Quad" Or hauptform.GV.ActiveCardsType = "S2->DVBS" Or hauptform.GV.ActiveCardsType = "QPSK->Qam typ 2" Or hauptform.GV.ActiveCardsType = "T2C->DVBS" Or hauptform.GV.ActiveCardsType = "S2->DVBS" Or hauptform.GV.ActiveCardsType = "T2C->Qam") And (filter = "" And filtertuneron = False) Then FilterBoxA.SetItemChecked(i - 2, True)
                    End If
                Next
            Else
                FilterBoxA.Items.Clear()
                FilterBoxA.Items.Add("No PAT")
            End If
        Else
            FilterBoxA.Items.Clear()
            FilterBoxA.Items.Add("No PAT")
        End If

        ' The second list uses tuner B ("1L", i.e. 1), or D ("3L", i.e. 3), with the same parsing
        ' rules as above.
        If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = False Then
            T = "1L"
            filter = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Filter
            filtertuneron = InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Stat, "O: 1") <> 0
        Else
            T = "3L"
            filter = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.Filter
            filtertuneron = InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.Stat, "O: 1") <> 0
        End If

        hauptform.GetTPS(Val(T), False, PatReply, "")
        If PatReply <> "" Then
            If InStr(PatReply, "NO PAT") = 0 Then
                FilterBoxB.Items.Clear()
                strSplitArray = Split(PatReply, vbCrLf)
                hauptform.display(filter, False)
                For i = 2 To UBound(strSplitArray) - 2 Step 1
                    FilterBoxB.Items.Add(hauptform.TextOnly(strSplitArray(i), ""))
                    If hauptform.TextOnly(strSplitArray(i), "").Length > 2 Then
                        If InStr(filter, Strings.Left(strSplitArray(i), 6)) Or (filter = "" And filtertuneron = True) Then
                            FilterBoxB.SetItemChecked(i - 2, True)
                        Else
                            FilterBoxB.SetItemChecked(i - 2, False)
                        End If

                        If (hauptform.GV.ActiveCardsType = "S2->Twin CI" Or hauptform.GV.ActiveCardsType = "S2->Quad" Or hauptform.GV.ActiveCardsType = "S2->DVBS" Or hauptform.GV.ActiveCardsType = "QPSK->Qam typ 2" Or hauptform.GV.ActiveCardsType = "T2C->DVBS" Or hauptform.GV.ActiveCardsType = "S2->DVBS" Or hauptform.GV.ActiveCardsType = "T2C->Qam") And (filter = "" And filtertuneron = False) Then FilterBoxB.SetItemChecked(i - 2, True)
                    End If
                Next
            Else
                FilterBoxB.Items.Clear()
                FilterBoxB.Items.Add("No PAT")
            End If
        Else
            FilterBoxB.Items.Clear()
            FilterBoxB.Items.Add("No PAT")
        End If

        ' The status labels copy hauptform's labels as filled by the reads above.
        StatusCofdmA.Text = hauptform.StatusQamA.Text
        StatusCofdmB.Text = hauptform.StatusQamB.Text
        StatusCofdmA.ForeColor = hauptform.StatusQamA.ForeColor
        StatusCofdmB.ForeColor = hauptform.StatusQamB.ForeColor

        ' The data-rate button becomes usable only once both lists have been loaded.
        DatenRateBut.Enabled = True
    End Sub

    ''' <summary>
    ''' Same procedure as SetFilterbut_Click, applied to FilterBoxB and the second tuner of the
    ''' pair.
    ''' </summary>
    Private Sub SetFilterbutB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetFilterbutB.Click
        Dim PC As String, allselect As Boolean

        SetBut(False)
        hauptform.SetActiveSlot(hauptform.GV.ActiveSlot, False, True, False)
        allselect = True
        For i = 0 To FilterBoxB.Items.Count - 1
            If FilterBoxB.GetItemChecked(i) = False Then allselect = False : Exit For
        Next

        If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).OutputType = hauptform.CofdmType Then allselect = False

        ' PC is "1" for tuner B or "3" for tuner D, and the Stat, Filter and PalPrg updates go to
        ' B or D accordingly.
        If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = False Then
            PC = "1"
            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Filter = ""
            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.PalPrg = ""
        Else
            PC = "3"
            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.Filter = ""
            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.PalPrg = ""
        End If

        Try
            hauptform.SendComdataS2Qam(PC & "R", "", False, 0.16D, False, True, False, False)
            If allselect = True Then
                hauptform.SendComdataS2Qam(PC & "O1", "", False, 0.16D, False, True, False, False)

                If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = False Then
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Stat = Replace(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Stat, "O: 0", "O: 1")
                Else
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.Stat = Replace(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.Stat, "O: 0", "O: 1")
                End If

            Else
                hauptform.SendComdataS2Qam(PC & "O0", "", False, 0.16D, False, True, False, False)

                If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = False Then
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Stat = Replace(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Stat, "O: 1", "O: 0")
                Else
                    hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.Stat = Replace(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.Stat, "O: 1", "O: 0")
                End If

                For i = 0 To FilterBoxB.Items.Count - 1
                    ' The same pass rule as for list A applies here: checked entries with a
                    ' six-character key longer than two are sent and recorded.
                    If FilterBoxB.GetItemChecked(i) = True And PassFilterBut.Checked = True And Trim$(Len(Mid$(FilterBoxB.Items.Item(i), 1, 6)) > 2) Then
                        hauptform.SendComdataS2Qam(PC & "P" + Mid$(FilterBoxB.Items.Item(i), 1, 6), "", False, 0.16D, True, True, False, False)
                        If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 = False Then
                            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.Filter += Mid$(FilterBoxB.Items.Item(i), 1, 6) + " "
                            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.PalPrg += Mid$(FilterBoxB.Items.Item(i), 8, 10) + ","
                        Else
                            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.Filter += Mid$(FilterBoxB.Items.Item(i), 1, 6) + " "
                            hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.PalPrg += Mid$(FilterBoxB.Items.Item(i), 8, 10) + ","
                        End If
                    End If
                    ' In block mode, unchecked entries are sent and not recorded.
                    If FilterBoxB.GetItemChecked(i) = False And BlockFilterBut.Checked = True Then
                        hauptform.SendComdataS2Qam(PC & "P" + Mid$(FilterBoxB.Items.Item(i), 1, 6), "", False, 0.16D, False, True, False, False)
                    End If
                Next
            End If

            ' The save command and the one-second wait are the same as for the first tuner.
            hauptform.SendComdataS2Qam("SSAVE", "", False, 0.16D, False, True, False, False)
            hauptform.sleep(1000)

            hauptform.CheckLockS2(False, 0, False)
            StatusCofdmA.Text = hauptform.StatusQamA.Text
            StatusCofdmB.Text = hauptform.StatusQamB.Text
            StatusCofdmA.ForeColor = hauptform.StatusQamA.ForeColor
            StatusCofdmB.ForeColor = hauptform.StatusQamB.ForeColor
        Catch
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Filter set error")
        End Try
        SetBut(True)
    End Sub

    ''' <summary>
    ''' Either status label triggers a fresh lock check, and the click refreshes both labels, not
    ''' just the one clicked.
    ''' </summary>
    Private Sub StatusCofdmA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusCofdmA.Click
        SetBut(False)
        hauptform.CheckLockS2(False, 0, False)
        StatusCofdmA.Text = hauptform.StatusQamA.Text
        StatusCofdmB.Text = hauptform.StatusQamB.Text
        StatusCofdmA.ForeColor = hauptform.StatusQamA.ForeColor
        StatusCofdmB.ForeColor = hauptform.StatusQamB.ForeColor
        SetBut(True)
    End Sub

    Private Sub StatusCofdmB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusCofdmB.Click
        SetBut(False)
        hauptform.CheckLockS2(False, 0, False)
        StatusCofdmA.Text = hauptform.StatusQamA.Text
        StatusCofdmB.Text = hauptform.StatusQamB.Text
        StatusCofdmA.ForeColor = hauptform.StatusQamA.ForeColor
        StatusCofdmB.ForeColor = hauptform.StatusQamB.ForeColor
        SetBut(True)
    End Sub
    ''' <summary>
    ''' Enables or disables the buttons that start device traffic. The lists, the set-all and
    ''' clear-all buttons, and DatenRateBut are left unchanged.
    ''' </summary>
    Private Sub SetBut(ByVal TF As Boolean)
        OKBut.Enabled = TF
        StatusCofdmA.Enabled = TF
        StatusCofdmB.Enabled = TF
        SetFilterbutA.Enabled = TF
        SetFilterbutB.Enabled = TF
    End Sub

    ''' <summary>
    ''' Changes only the check marks; nothing reaches the device until the matching Set button is
    ''' pressed.
    ''' </summary>
    Private Sub SetAllA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAllA.Click
        Dim i As Integer
        For i = 0 To FilterBoxA.Items.Count - 1
            FilterBoxA.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub DelAllA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelAllA.Click
        Dim i As Integer
        For i = 0 To FilterBoxA.Items.Count - 1
            FilterBoxA.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub SetAllB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetAllB.Click
        Dim i As Integer
        For i = 0 To FilterBoxB.Items.Count - 1
            FilterBoxB.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub DelAllB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelAllB.Click
        Dim i As Integer
        For i = 0 To FilterBoxB.Items.Count - 1
            FilterBoxB.SetItemChecked(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Shows a warning when the box is clicked; the click still changes the check state as usual.
    ''' </summary>
    Private Sub BATCheckboxA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BATCheckboxA.Click
        MsgBox("Nur für bestimmte Sky Transponders! Nur änders auf Anweisung" + vbLf + "Only for some Sky Transponders do not change!")
    End Sub

    Private Sub BATCheckBoxB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BATCheckBoxB.Click
        MsgBox("Nur für bestimmte Sky Transponders! Nur änders auf Anweisung" + vbLf + "Only for some Sky Transponders do not change!")
    End Sub

    ''' <summary>
    ''' Polls lock status repeatedly while DatenRateBut has focus. Application.DoEvents inside the
    ''' loop lets the user click elsewhere, which moves focus away and ends the loop.
    ''' </summary>
    Private Sub DatenRateBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatenRateBut.Click
        CanceldDataRate = False
        Overflowlabel.Visible = False
        DataRateText.Text = ""
        Do While DatenRateBut.Focused = True
            hauptform.CheckLockS2(False, 0, False)
            StatusCofdmA.Text = hauptform.StatusQamA.Text
            StatusCofdmB.Text = hauptform.StatusQamB.Text
            StatusCofdmA.ForeColor = hauptform.StatusQamA.ForeColor
            StatusCofdmB.ForeColor = hauptform.StatusQamB.ForeColor

            ' Each pass appends one line with three characters from position 8 of each tuner's
            ' status text, separated by five spaces.
            DataRateText.Text = DataRateText.Text + Mid$(StatusCofdmA.Text, 8, 3) + "     " + Mid$(StatusCofdmB.Text, 8, 3) + vbCrLf
            ' Moving the caret to the end and scrolling to it keeps the newest line visible.
            DataRateText.SelectionStart = DataRateText.TextLength
            DataRateText.SelectionLength = 1
            DataRateText.ScrollToCaret()

            ' A red status colour on either tuner shows the overflow label. It stays visible until
            ' the button is pressed again, which hides it.
            If StatusCofdmA.ForeColor = Color.Red Or StatusCofdmB.ForeColor = Color.Red Then Overflowlabel.Visible = True

            Application.DoEvents()
        Loop
    End Sub
End Class
