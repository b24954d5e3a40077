' Runs a repeating monitoring pass over four chassis of eight slots until GVArr.Canceld is set.
' Each checked slot gets a yellow-then-green-or-red oval and a label, and timestamped entries are
' added to a per-slot log and to the combined log in StatusLockArr(0). With InputCheck ticked,
' each MainTech slot is read through CheckLockS2 and judged on lock, and optionally on C/N and
' INACC counts against values kept from earlier passes. With OutputCheck ticked, one chosen slot
' acts as a receiver that is retuned to every other Qam-output slot, and its lock results are
' judged instead. frischerstart and ResetToDefault carry state from one pass to the next: some
' passes only take baselines, and a reset pass sends reset commands instead of measuring.
Partial Public Class UberwachungsForm
    Inherits System.Windows.Forms.Form

    Public Sub Uberwachen()

        ' outputcol holds the yellow shown while a slot is being measured, and outcol holds the
        ' final green or red verdict for that slot.
        Dim outputcol As Color
        ' These four park the receiver's A/B error texts and lock infos while a four-channel slot
        ' is measured in two rounds by a two-channel receiver.
        Dim ErrB As Object, LockA As Object
        Dim ErrA As Object, LockB As Object

        ' SlotOut and DnL are only passed on to SendComdataS2Qam in the SRESET and SSAVE calls.
        ' This method never reads them itself.
        Dim SlotOut As Object
        Dim DnL As Object
        ' True on the first pass, after the nightly pause and after a reset pass. While it is
        ' True, the C/N drop, C/N minimum and INACC-increase checks are skipped and the absolute
        ' INACC check runs instead.
        Dim frischerstart As Boolean = True
        ' Both stay 0 when OutputCheck is unticked. Because Chassis and Slot start at 1, no slot
        ' is then excluded from the input check.
        Dim SurveillanceHE As Integer
        Dim SurveillanceSlot As Integer
        ' Rows 1 to 32 are addressed as (Chassis - 1) * 8 + Slot, so chassis 3 slot 5 is row 21,
        ' and columns 1 to 4 keep the best C/N seen for channels A to D. ReDim without Preserve
        ' drops the values of any earlier run, so every start builds new baselines.
        ReDim StatusArr(40, 4)
        ' Entry 0 collects the combined log shown in StatusBox, and entries 1 to 32 collect each
        ' slot's own log under the same row formula as StatusArr.
        ReDim StatusLockArr(40)
        ' These hold the Val results of the C/N readings as strings. They are compared with
        ' numbers and stored in StatusArr through implicit conversion.
        Dim cnwert0 As String
        Dim cnwert1 As String
        Dim cnwert2 As String
        Dim cnwert3 As String
        Dim cnwertmin As Object
        Dim SurveillanceFrontEnds As Boolean, FrontendOK As Boolean
        Dim QamOK As Boolean
        Dim outcol As Color
        Dim errorstr As String
        ' True only when C/N was read for the current slot. It chooses whether the log and label
        ' show C/N values or lock info.
        Dim CNChecked As Boolean = False
        Dim Constellation As Object

        ' NoMSG stays True for the whole run and is set back to False only after the loop ends.
        hauptform.NoMSG = True
        hauptform.HeadendTypeCombo.SelectedIndex = 1
        hauptform.LoadHeadend(1, False)
        ResetFarbe()
        If OutputCheck.Checked Then 'Surveillance Test Qam
            ' Val reads the leading number after "Basis " is removed, and the slot comes from the
            ' last two characters. For example, a text that starts "Basis 3" and ends "07" gives
            ' chassis 3, slot 7.
            SurveillanceHE = Val(Replace(KassetteCombo.Text, "Basis ", ""))
            SurveillanceSlot = Val(Mid(KassetteCombo.Text, KassetteCombo.Text.Length - 1))

            ' Label keys are the slot digit followed by the chassis digit, so slot 7 in chassis 3
            ' is "73".
            SetLabel(SurveillanceSlot & SurveillanceHE, "Surveillance unit")
        End If
        hauptform.SendError = False
        ' The flag is polled here and after every slot and wait step. Doevents keeps the form
        ' responsive between hardware calls.
        Do Until hauptform.GVArr.Canceld = True ' hauptschleife
            hauptform.Doevents()
            ' The window covers the minutes around 2, 3 and 4 o'clock, from 2:00 to 2:01, 2:59 to
            ' 3:01, 3:59 to 4:01 and 4:59. The pause that follows lasts at least three minutes, so
            ' it moves the clock out of the window it was entered in.
            If Now.Hour >= 2 And Now.Hour <= 4 And (Now.Minute >= 59 Or Now.Minute <= 1) Then
                StatusLockArr(0) += "Sleep at " & Now.TimeOfDay.ToString & vbCrLf
                ' 180 steps of one second each, with Doevents between them, instead of one long
                ' sleep.
                For n = 1 To 180
                    hauptform.sleep(1000)
                    hauptform.Doevents()
                Next
                ' After the pause, the next pass only re-takes baselines, so the change over the
                ' pause is not compared.
                frischerstart = True
            End If
            If InputCheck.Checked Then 'Input Frontend Test 
                StatusLabel.Text = "Checking frontends"
                ' hauptform.GV is pointed at each chassis in turn, so the SlotData reads below
                ' refer to that chassis.
                For Chassis = 1 To 4
                    hauptform.GV = hauptform.GVArr.GV5(Chassis)
                    hauptform.GVArr.ActiveHeadendNr = Chassis
                    SurveillanceFrontEnds = False
                    ' The chassis is skipped entirely, including the reset block, when none of its
                    ' eight slots is MainTech.
                    For sa = 1 To 8
                        If hauptform.GV.SlotData(sa).MainTech = True Then
                            SurveillanceFrontEnds = True 'nur wenn Frontends vorhanden
                        End If
                    Next


                    If SurveillanceFrontEnds Then
                        ' SendError is cleared here so that a send error left from an earlier
                        ' chassis does not trigger the slot reselect after the first slot.
                        hauptform.SetActiveSlot(1, False, True, False)
                        hauptform.SendError = False
                        For Slot = 1 To 8
                            hauptform.gv.activeslot = Slot
                            If hauptform.GV.SlotData(Slot).MainTech = True And Not (Chassis = SurveillanceHE And Slot = SurveillanceSlot) Then
                                hauptform.SetActiveSlot(Slot, False, False, False)
                                'check Frontends
                                If hauptform.GVArr.GV5(Chassis).SlotData(Slot).Channels > 2 Then
                                    ' Only the first three characters of each channel name are
                                    ' shown, with four names for slots of more than two channels
                                    ' and two names otherwise.
                                    StatusLabel.Text = "Checking Frontend signals " & Mid(hauptform.GVArr.GV5(Chassis).SlotData(Slot).A.ModKanal, 1, 3) & ", " & Mid(hauptform.GVArr.GV5(Chassis).SlotData(Slot).B.ModKanal, 1, 3) _
                                    & ", " & Mid(hauptform.GVArr.GV5(Chassis).SlotData(Slot).C.ModKanal, 1, 3) _
                                    & ", " & Mid(hauptform.GVArr.GV5(Chassis).SlotData(Slot).D.ModKanal, 1, 3)
                                Else
                                    StatusLabel.Text = "Checking Frontend signals " & Mid(hauptform.GVArr.GV5(Chassis).SlotData(Slot).A.ModKanal, 1, 3) & ", " & Mid(hauptform.GVArr.GV5(Chassis).SlotData(Slot).B.ModKanal, 1, 3)
                                End If

                                outputcol = Color.Yellow

                                ' Oval keys are the slot digit plus a chassis letter A to D, so
                                ' chassis 2 slot 5 is "5B". Labels for the same slot use "52".
                                Select Case Chassis
                                    Case 1
                                        SetOval(Slot & "A", outputcol)
                                    Case 2
                                        SetOval(Slot & "B", outputcol)
                                    Case 3
                                        SetOval(Slot & "C", outputcol)
                                    Case 4
                                        SetOval(Slot & "D", outputcol)
                                End Select
                                ' In a reset pass, slots are sent SRESET instead of being
                                ' measured. Errors are swallowed so that one failing card does not
                                ' stop the pass. Their ovals are left yellow.
                                If ResetToDefault = True Then 'Reset S2 Card
                                    hauptform.HeadendTypeCombo.SelectedIndex = 1
                                    hauptform.SetActiveSlot(Slot, False, True, False)
                                    Try
                                        hauptform.SendComdataS2Qam("SRESET", SlotOut, True, 1.6, DnL, True, False, False)
                                    Catch
                                    End Try
                                Else
                                    ' The error texts are cleared before the read, so only faults
                                    ' reported by this CheckLockS2 call and the checks below count
                                    ' for this slot.
                                    hauptform.GV.SlotData(Slot).A.Errortxt = ""
                                    hauptform.GV.SlotData(Slot).B.Errortxt = ""
                                    hauptform.GV.SlotData(Slot).C.Errortxt = ""
                                    hauptform.GV.SlotData(Slot).D.Errortxt = ""
                                    ' The first argument is True when the C/N box is unticked.
                                    hauptform.CheckLockS2((CheckCNBox.Checked = False), 0, True)

                                    ' The empty default makes a missing INACC0 line visible here.
                                    ' One more read follows after a second, and an error marker is
                                    ' displayed whatever that second read returns.
                                    If hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC0", True, "") = "" Then 'If Input Accumulation not present or readable second try
                                        hauptform.sleep(1000)
                                        hauptform.CheckLockS2((CheckCNBox.Checked = False), 0, True)
                                        hauptform.display("ERRRRRROOOORRR", True)
                                    End If


                                    hauptform.GV.SlotData(Slot).SSTAT = hauptform.GV.SlotData(Slot).SSTAT.Trim


                                    ' FrontendOK is True when all four error texts are
                                    ' empty, and True later leads to green. Lock faults are listed
                                    ' here, and they also stop the C/N and INACC checks from
                                    ' running.
                                    If hauptform.GV.SlotData(Slot).A.Errortxt <> "" Or hauptform.GV.SlotData(Slot).B.Errortxt <> "" Or hauptform.GV.SlotData(Slot).C.Errortxt <> "" Or hauptform.GV.SlotData(Slot).D.Errortxt <> "" Then 'Frontend Lock
                                        hauptform.display(hauptform.GV.SlotData(Slot).A.Errortxt, False)
                                        hauptform.display(hauptform.GV.SlotData(Slot).B.Errortxt, False)
                                        hauptform.display(hauptform.GV.SlotData(Slot).C.Errortxt, False)
                                        hauptform.display(hauptform.GV.SlotData(Slot).D.Errortxt, False)

                                        FrontendOK = False
                                    Else
                                        FrontendOK = True
                                    End If

                                    ' This is reset for every slot, so a slot that failed lock is
                                    ' never labelled with the C/N values of the slot before it.
                                    CNChecked = False
                                    If CheckCNBox.Checked And FrontendOK = True Then 'CnCheck Frontends
                                        CNChecked = True
                                        ' Each channel's C/N is read from its FrontEndData line.
                                        ' Text that Val reads as 0 later disables the drop check
                                        ' through CBool and the minimum check through the "> 0"
                                        ' test.
                                        cnwert0 = Val(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).A.FrontEndData, " - C/N         : ", True, "-error-"))
                                        cnwert1 = Val(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).B.FrontEndData, " - C/N         : ", True, "-error-"))
                                        cnwert2 = Val(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).C.FrontEndData, " - C/N         : ", True, "-error-"))
                                        cnwert3 = Val(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).D.FrontEndData, " - C/N         : ", True, "-error-"))
                                        If Not frischerstart Then
                                            ' This flags a drop from the best C/N seen on this
                                            ' channel. For example, a best of 14 and a reading of
                                            ' 10.5 give a drop of 3.5, which is flagged when
                                            ' CNWertTextBox holds 3. Channels with ModFreq 0 or a
                                            ' zero reading are never flagged.
                                            If StatusArr(((Chassis - 1) * 8) + Slot, 1) - cnwert0 > CNWertTextBox.Text And hauptform.GV.SlotData(Slot).A.ModFreq > 0 And CBool(cnwert0) Then
                                                hauptform.GV.SlotData(Slot).A.Errortxt = "A CN diff " & cnwert0

                                            End If

                                            If StatusArr(((Chassis - 1) * 8) + Slot, 2) - cnwert1 > CNWertTextBox.Text And hauptform.GV.SlotData(Slot).B.ModFreq > 0 And CBool(cnwert1) Then
                                                hauptform.GV.SlotData(Slot).B.Errortxt = "B CN diff " & cnwert1
                                            End If

                                            If StatusArr(((Chassis - 1) * 8) + Slot, 3) - cnwert2 > CNWertTextBox.Text And hauptform.GV.SlotData(Slot).C.ModFreq > 0 And CBool(cnwert2) Then
                                                hauptform.GV.SlotData(Slot).C.Errortxt = "C CN diff " & cnwert2
                                            End If

                                            If StatusArr(((Chassis - 1) * 8) + Slot, 4) - cnwert3 > CNWertTextBox.Text And hauptform.GV.SlotData(Slot).D.ModFreq > 0 And CBool(cnwert3) Then
                                                hauptform.GV.SlotData(Slot).D.Errortxt = "D CN diff " & cnwert3
                                            End If

                                            ' Commas are turned into dots because Val accepts only
                                            ' a dot as decimal separator, so "7,5" becomes 7.5.
                                            cnwertmin = Val(CNMinTextBox.Text.Replace(",", "."))

                                            ' The minimum check runs only when all four readings
                                            ' are above zero. On a two-channel slot whose C and D
                                            ' read 0, it is skipped for A and B too.
                                            If CDbl(cnwert0) > 0 And CDbl(cnwert1) > 0 And CDbl(cnwert2) > 0 And CDbl(cnwert3) > 0 Then
                                                ' A minimum of 0, which an empty box also gives,
                                                ' turns this check off.
                                                If cnwert0 < cnwertmin And hauptform.GV.SlotData(Slot).A.ModFreq > 0 And cnwertmin > 0 Then
                                                    hauptform.GV.SlotData(Slot).A.Errortxt = "A CN Min " & cnwert0
                                                End If
                                                If cnwert1 < cnwertmin And hauptform.GV.SlotData(Slot).B.ModFreq > 0 And cnwertmin > 0 Then
                                                    hauptform.GV.SlotData(Slot).B.Errortxt = "B CN Min " & cnwert1
                                                End If
                                                If cnwert2 < cnwertmin And hauptform.GV.SlotData(Slot).C.ModFreq > 0 And cnwertmin > 0 Then
                                                    hauptform.GV.SlotData(Slot).C.Errortxt = "C CN Min " & cnwert2
                                                End If
                                                If cnwert3 < cnwertmin And hauptform.GV.SlotData(Slot).D.ModFreq > 0 And cnwertmin > 0 Then
                                                    hauptform.GV.SlotData(Slot).D.Errortxt = "D CN Min " & cnwert3
                                                End If
                                            End If

                                            ' INACC counts are compared, as numbers, with the value
                                            ' stored on the previous pass (after its colon). A fault
                                            ' is raised only when the stored count is lower than the
                                            ' current one and the current count is above zero. If the
                                            ' INACC line is missing, the "-1" default keeps this check
                                            ' from firing.
                                            If Val(Mid(InAccArr((((Chassis - 1) * 8) + Slot), 1), 2)) < Val(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC0:", True, "-1")) And Val(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC0:", True, "-1")) > 0 Then
                                                hauptform.GV.SlotData(Slot).A.Errortxt = "INACC Err a:" & hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC0", True, "-1")
                                            End If

                                            If Val(Mid(InAccArr((((Chassis - 1) * 8) + Slot), 2), 2)) < Val(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC1:", True, "-1")) And Val(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC1:", True, "-1")) > 0 Then
                                                hauptform.GV.SlotData(Slot).B.Errortxt = "INACC Err b:" & hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC1", True, "-1")
                                            End If

                                            If Val(Mid(InAccArr((((Chassis - 1) * 8) + Slot), 3), 2)) < Val(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC2:", True, "-1")) And Val(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC2:", True, "-1")) > 0 Then
                                                hauptform.GV.SlotData(Slot).C.Errortxt = "INACC Err c:" & hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC2", True, "-1")
                                            End If

                                            If Val(Mid(InAccArr((((Chassis - 1) * 8) + Slot), 4), 2)) < Val(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC3:", True, "-1")) And Val(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC3:", True, "-1")) > 0 Then
                                                hauptform.GV.SlotData(Slot).D.Errortxt = "INACC Err d:" & hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC3", True, "-1")
                                            End If
                                        End If

                                        ' The best value only ever rises. This runs on baseline
                                        ' passes too, so the first pass seeds the values that
                                        ' later drop checks compare against. For example, a stored
                                        ' 12 and a reading of 13.2 leave 13.2.
                                        If CDbl(StatusArr(((Chassis - 1) * 8) + Slot, 1)) < cnwert0 Then StatusArr(((Chassis - 1) * 8) + Slot, 1) = cnwert0
                                        If CDbl(StatusArr(((Chassis - 1) * 8) + Slot, 2)) < cnwert1 Then StatusArr(((Chassis - 1) * 8) + Slot, 2) = cnwert1
                                        If CDbl(StatusArr(((Chassis - 1) * 8) + Slot, 3)) < cnwert2 Then StatusArr(((Chassis - 1) * 8) + Slot, 3) = cnwert2
                                        If CDbl(StatusArr(((Chassis - 1) * 8) + Slot, 4)) < cnwert3 Then StatusArr(((Chassis - 1) * 8) + Slot, 4) = cnwert3

                                        ' The lines are stored only after the increase comparison
                                        ' above has used the previous pass's values. The key has
                                        ' no colon here, so the stored text keeps the part after
                                        ' the key that the comparison's Mid skips.
                                        InAccArr((((Chassis - 1) * 8) + Slot), 1) = hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC0", True, "-1")
                                        InAccArr((((Chassis - 1) * 8) + Slot), 2) = hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC1", True, "-1")
                                        InAccArr((((Chassis - 1) * 8) + Slot), 3) = hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC2", True, "-1")
                                        InAccArr((((Chassis - 1) * 8) + Slot), 4) = hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC3", True, "-1")

                                        ' On a baseline pass, the last five characters of each
                                        ' stored INACC line are read as a number. "err3:" is
                                        ' replaced by five spaces of equal length, so that label
                                        ' is not read as part of the number. A tail of "   12"
                                        ' gives 12, which is above 4 and is flagged.
                                        If frischerstart = True Then
                                            If Val(Microsoft.VisualBasic.Right(InAccArr((((Chassis - 1) * 8) + Slot), 1).Replace("err3:", "     "), 5)) > 4 Then
                                                hauptform.GV.SlotData(Slot).A.Errortxt = "INACC Err a:" & InAccArr((((Chassis - 1) * 8) + Slot), 1)
                                            End If
                                            If Val(Microsoft.VisualBasic.Right(InAccArr((((Chassis - 1) * 8) + Slot), 2).Replace("err3:", "     "), 5)) > 4 Then
                                                hauptform.GV.SlotData(Slot).B.Errortxt = "INACC Err b:" & InAccArr((((Chassis - 1) * 8) + Slot), 2)
                                            End If
                                            If Val(Microsoft.VisualBasic.Right(InAccArr((((Chassis - 1) * 8) + Slot), 3).Replace("err3:", "     "), 5)) > 4 Then
                                                hauptform.GV.SlotData(Slot).C.Errortxt = "INACC Err c:" & InAccArr((((Chassis - 1) * 8) + Slot), 3)
                                            End If
                                            If Val(Microsoft.VisualBasic.Right(InAccArr((((Chassis - 1) * 8) + Slot), 4).Replace("err3:", "     "), 5)) > 4 Then
                                                hauptform.GV.SlotData(Slot).D.Errortxt = "INACC Err d:" & InAccArr((((Chassis - 1) * 8) + Slot), 4)
                                            End If

                                        End If

                                    End If

                                    ' This second evaluation also catches the C/N and INACC faults
                                    ' added above. For a failing slot it displays the raw SSTAT,
                                    ' the stored INACC lines, the current INACC lines and the
                                    ' error texts.
                                    If hauptform.GV.SlotData(Slot).A.Errortxt <> "" Or hauptform.GV.SlotData(Slot).B.Errortxt <> "" Or hauptform.GV.SlotData(Slot).C.Errortxt <> "" Or hauptform.GV.SlotData(Slot).D.Errortxt <> "" Then 'Frontend Lock
                                        hauptform.display(hauptform.GV.SlotData(Slot).SSTAT, False)
                                        hauptform.display(InAccArr((((Chassis - 1) * 8) + Slot), 1), False)
                                        hauptform.display(InAccArr((((Chassis - 1) * 8) + Slot), 2), False)
                                        hauptform.display(InAccArr((((Chassis - 1) * 8) + Slot), 3), False)
                                        hauptform.display(InAccArr((((Chassis - 1) * 8) + Slot), 4), False)

                                        hauptform.display(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC0", True, ""), False)
                                        hauptform.display(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC1", True, ""), False)
                                        hauptform.display(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC2", True, ""), False)
                                        hauptform.display(hauptform.GetValueLine(hauptform.GV.SlotData(Slot).SSTAT, "INACC3", True, ""), False)

                                        hauptform.display(hauptform.GV.SlotData(Slot).A.Errortxt, False)
                                        hauptform.display(hauptform.GV.SlotData(Slot).B.Errortxt, False)
                                        hauptform.display(hauptform.GV.SlotData(Slot).C.Errortxt, False)
                                        hauptform.display(hauptform.GV.SlotData(Slot).D.Errortxt, False)
                                        FrontendOK = False
                                    Else
                                        FrontendOK = True
                                    End If

                                    ' After a send error, the receiver slot is selected again and
                                    ' the flag is cleared, so the next slot starts without it.
                                    If hauptform.SendError Then
                                        hauptform.SetActiveSlot(SurveillanceSlot, False, True, False)
                                        hauptform.SendError = False
                                    End If

                                    If FrontendOK = True Then
                                        outcol = Color.Green
                                    Else
                                        outcol = Color.Red
                                        ' Without LogAll, only failing slots are logged: with
                                        ' their C/N error texts when C/N was checked, and
                                        ' otherwise with their lock infos. The combined log entry
                                        ' is prefixed with chassis and slot, for example "3 5 ".
                                        If LogAllCheck.Checked = False Then
                                            If CNChecked Then
                                                errorstr = Now.ToString & " " & Trim(hauptform.GV.SlotData(Slot).A.Errortxt & " " & hauptform.GV.SlotData(Slot).B.Errortxt _
                                                & " " & hauptform.GV.SlotData(Slot).C.Errortxt & " " & hauptform.GV.SlotData(Slot).D.Errortxt) & vbCrLf
                                            Else
                                                ' Replace with start 1, count -1 and text comparison
                                                ' removes every "Lock / " regardless of case, which
                                                ' shortens the lock info.
                                                errorstr = Now.ToString & " " & Replace("A:" & hauptform.GV.SlotData(Slot).A.LockInfo & " B:" & hauptform.GV.SlotData(Slot).B.LockInfo _
                                                & " C:" & hauptform.GV.SlotData(Slot).C.LockInfo & " D:" & hauptform.GV.SlotData(Slot).D.LockInfo, "Lock / ", "", 1, -1, CompareMethod.Text) & vbCrLf
                                            End If
                                            hauptform.display("ERRRRRROOOORRR", True)
                                            StatusLockArr(((Chassis - 1) * 8) + Slot) += errorstr
                                            StatusLockArr(0) += Chassis & " " & Slot & " " & errorstr
                                            StatusBox.Text = StatusLockArr(0)
                                            StatusBoxLabel.Text = "Status"
                                        End If
                                    End If

                                    ' With LogAll, every measured slot is logged on every pass,
                                    ' always with lock info, even when it passed or when C/N was
                                    ' checked. The fault-only branch above is then skipped.
                                    If LogAllCheck.Checked = True Then
                                        errorstr = Now.ToString & " " & Replace("A:" & hauptform.GV.SlotData(Slot).A.LockInfo & " B:" & hauptform.GV.SlotData(Slot).B.LockInfo _
                                        & " C:" & hauptform.GV.SlotData(Slot).C.LockInfo & " D:" & hauptform.GV.SlotData(Slot).D.LockInfo, "Lock / ", "", 1, -1, CompareMethod.Text) & vbCrLf

                                        StatusLockArr(((Chassis - 1) * 8) + Slot) += errorstr
                                        StatusLockArr(0) += Chassis & " " & Slot & " " & errorstr
                                        StatusBox.Text = StatusLockArr(0)
                                        StatusBoxLabel.Text = "Status"
                                    End If

                                    ' The label shows the four C/N readings when they were taken,
                                    ' and the shortened lock infos otherwise.
                                    If CNChecked Then
                                        SetLabel(Slot & Chassis, "A:" & cnwert0 & " B:" & cnwert1 & " C:" & cnwert2 & " D:" & cnwert3)
                                    Else
                                        SetLabel(Slot & Chassis, Replace("A:" & hauptform.GV.SlotData(Slot).A.LockInfo & " B:" & hauptform.GV.SlotData(Slot).B.LockInfo _
                                        & " C:" & hauptform.GV.SlotData(Slot).C.LockInfo & " D:" & hauptform.GV.SlotData(Slot).D.LockInfo, "Lock / ", "", 1, -1, CompareMethod.Text))
                                    End If
                                    Select Case Chassis
                                        Case 1
                                            SetOval(Slot & "A", outcol)
                                        Case 2
                                            SetOval(Slot & "B", outcol)
                                        Case 3
                                            SetOval(Slot & "C", outcol)
                                        Case 4
                                            SetOval(Slot & "D", outcol)
                                    End Select
                                End If

                                ' The error texts are cleared after every measured slot, including
                                ' reset passes, so nothing carries over into the next pass's
                                ' evaluation.
                                hauptform.GV.SlotData(Slot).A.Errortxt = ""
                                hauptform.GV.SlotData(Slot).B.Errortxt = ""
                                hauptform.GV.SlotData(Slot).C.Errortxt = ""
                                hauptform.GV.SlotData(Slot).D.Errortxt = ""
                                ' Exit Do leaves the whole monitoring loop, not just the slot
                                ' loop, so the end-of-pass updates of frischerstart and
                                ' ResetToDefault are skipped.
                                If hauptform.GVArr.Canceld Then
                                    Exit Do
                                End If
                            End If
                            hauptform.Doevents()
                        Next

                        ' This runs per chassis, after that chassis's slots were sent SRESET. It
                        ' then reconfigures every slot.
                        If ResetToDefault Then 'Reset Frontends
                            hauptform.sleep(3000)
                            ' All eight slots are handled here, not only MainTech slots, and the
                            ' receiver slot is not excluded.
                            For Slot = 1 To 8

                                hauptform.SetActiveSlot(Slot, False, True, False)

                                ' S2-type inputs get two extra settings on channels 0 and 1. Every
                                ' slot then gets the two settings that follow on those channels.
                                If hauptform.GV.SlotData(Slot).InputType = hauptform.S2Type Then 'Reset Frontends
                                    hauptform.SendComdataS2Qam("0S22000", "", False, 1.6, True, True, False, False)
                                    hauptform.SendComdataS2Qam("1S22000", "", False, 1.6, True, True, False, False)
                                    hauptform.SendComdataS2Qam("0T1612000", "", False, 1.6, True, True, False, False)
                                    hauptform.SendComdataS2Qam("1T1612000", "", False, 1.6, True, True, False, False)
                                End If

                                hauptform.SendComdataS2Qam("0a20", "", False, 1.6, True, True, False, False)
                                hauptform.SendComdataS2Qam("1a20", "", False, 1.6, True, True, False, False)
                                hauptform.SendComdataS2Qam("0F306000", "", False, 1.6, True, True, False, False)
                                hauptform.SendComdataS2Qam("1F314000", "", False, 1.6, True, True, False, False)

                                ' Channels 2 and 3 are configured only for S2-type slots with more
                                ' than two channels.
                                If hauptform.GV.SlotData(Slot).Channels > 2 And hauptform.GV.SlotData(Slot).InputType = hauptform.S2Type Then 'Reset
                                    hauptform.SendComdataS2Qam("2a20", "", False, 1.6, True, True, False, False)
                                    hauptform.SendComdataS2Qam("3a20", "", False, 1.6, True, True, False, False)
                                    hauptform.SendComdataS2Qam("2S22000", "", False, 1.6, True, True, False, False)
                                    hauptform.SendComdataS2Qam("3S22000", "", False, 1.6, True, True, False, False)
                                    hauptform.SendComdataS2Qam("2T1612000", "", False, 1.6, True, True, False, False)
                                    hauptform.SendComdataS2Qam("3T1612000", "", False, 1.6, True, True, False, False)
                                    hauptform.SendComdataS2Qam("2F322000", "", False, 1.6, True, True, False, False)
                                    hauptform.SendComdataS2Qam("3F330000", "", False, 1.6, True, True, False, False)
                                End If


                                ' The two settings are sent before SSAVE, and ResetCard follows
                                ' SSAVE. SSAVE passes 5 where the other calls pass 1.6.
                                hauptform.SendComdataS2Qam("SSETAR1", "", False, 1.6, True, True, False, False)
                                hauptform.SendComdataS2Qam("SSETRT2", "", False, 1.6, True, True, False, False)
                                hauptform.SendComdataS2Qam("SSAVE", SlotOut, True, 5, True, True, False, False)

                                hauptform.ResetCard(Slot)

                            Next

                            ' A 20 second wait follows each chassis's reset before the next
                            ' chassis is measured.
                            hauptform.sleep(20000)

                        End If
                    End If

                Next
                ' Marks in orange the MainTech slots with a logged fault; the other ovals keep their colour.
                ResetFarbe()
            End If 'Check Frontends

            If OutputCheck.Checked Then  'Surveillance Test Qam
                StatusLabel.Text = "Checking Qam signals"
                ' The receiver's chassis is loaded and its slot selected and read once before any
                ' retuning.
                hauptform.LoadHeadend(SurveillanceHE, False)
                hauptform.HeadendTypeCombo.SelectedIndex = 1
                hauptform.GV.ActiveSlot = SurveillanceSlot
                hauptform.SetActiveSlot(SurveillanceSlot, False, True, False)
                hauptform.CheckLockS2(True, 0, True)
                hauptform.SendError = False
                ' Each of the receiver's four channels gets the "m" parameter set to 3. The fourth
                ' argument False differs from the tuning calls below, and a True result is only
                ' displayed.
                If hauptform.ProgramParameter("m", 3, 0, False) Then hauptform.display("T2CMode:changed", True)
                If hauptform.ProgramParameter("m", 3, 1, False) Then hauptform.display("T2CMode:changed", True)
                If hauptform.ProgramParameter("m", 3, 2, False) Then hauptform.display("T2CMode:changed", True)
                If hauptform.ProgramParameter("m", 3, 3, False) Then hauptform.display("T2CMode:changed", True)

                For Chassis = 1 To 4 ' 4 HeadendKasten
                    For Slot = 1 To 8 ' Jeder Slot
                        ' The receiver slot is never measured against itself. Its label is written
                        ' again so that it stays marked.
                        If Chassis = SurveillanceHE And Slot = SurveillanceSlot Then
                            SetLabel(SurveillanceSlot & SurveillanceHE, "Surveillance unit")
                            Continue For
                        Else
                            ' Only slots whose output type is Qam are measured, and all other
                            ' slots keep their oval and label.
                            If hauptform.GVArr.GV5(Chassis).SlotData(Slot).OutputType = hauptform.QamType Then
                                outputcol = Color.Yellow
                                Select Case Chassis
                                    Case 1
                                        SetOval(Slot & "A", outputcol)
                                    Case 2
                                        SetOval(Slot & "B", outputcol)
                                    Case 3
                                        SetOval(Slot & "C", outputcol)
                                    Case 4
                                        SetOval(Slot & "D", outputcol)
                                End Select

                                If hauptform.GVArr.GV5(Chassis).SlotData(Slot).Channels > 2 Then
                                    StatusLabel.Text = "Checking Qam signals " & Mid(hauptform.GVArr.GV5(Chassis).SlotData(Slot).A.ModKanal, 1, 3) & ", " & Mid(hauptform.GVArr.GV5(Chassis).SlotData(Slot).B.ModKanal, 1, 3) _
                                    & ", " & Mid(hauptform.GVArr.GV5(Chassis).SlotData(Slot).C.ModKanal, 1, 3) _
                                    & ", " & Mid(hauptform.GVArr.GV5(Chassis).SlotData(Slot).D.ModKanal, 1, 3)
                                Else
                                    StatusLabel.Text = "Checking Qam signals " & Mid(hauptform.GVArr.GV5(Chassis).SlotData(Slot).A.ModKanal, 1, 3) & ", " & Mid(hauptform.GVArr.GV5(Chassis).SlotData(Slot).B.ModKanal, 1, 3)
                                End If

                                ' Frequencies are padded or cut to four digits and given "000".
                                ' For example, ModFreq 346 becomes "0346000" and is sent to
                                ' receiver channel 0.
                                hauptform.ProgramParameter("T", Microsoft.VisualBasic.Right("0" & Trim(CStr(hauptform.GVArr.GV5(Chassis).SlotData(Slot).A.ModFreq)), 4) & "000", 0, True)
                                ' Symbol rates are padded to five digits, so 6900 becomes "06900".
                                hauptform.ProgramParameter("S", Microsoft.VisualBasic.Right("0" & hauptform.GVArr.GV5(Chassis).SlotData(Slot).A.ModSymbolRate, 5), 0, True)

                                hauptform.ProgramParameter("T", Microsoft.VisualBasic.Right("0" & Trim(CStr(hauptform.GVArr.GV5(Chassis).SlotData(Slot).B.ModFreq)), 4) & "000", 1, True)
                                hauptform.ProgramParameter("S", Microsoft.VisualBasic.Right("0" & hauptform.GVArr.GV5(Chassis).SlotData(Slot).B.ModSymbolRate, 5), 1, True)

                                ' Only 64, 128 and 256 are mapped. Any other value leaves Constellation
                                ' as it was set for the previous channel.
                                Select Case hauptform.GVArr.GV5(Chassis).SlotData(Slot).A.QAMConstellation
                                    Case "64"
                                        Constellation = 6
                                    Case "128"
                                        Constellation = 7
                                    Case "256"
                                        Constellation = 8
                                End Select
                                ' The constellation is sent as 6, 7 or 8 for 64, 128 or 256, and a
                                ' True result only displays a change notice.
                                If hauptform.ProgramParameter("C", Constellation, 0, True) Then hauptform.display("Constelation:changed", False)

                                Select Case hauptform.GVArr.GV5(Chassis).SlotData(Slot).B.QAMConstellation
                                    Case "64"
                                        Constellation = 6
                                    Case "128"
                                        Constellation = 7
                                    Case "256"
                                        Constellation = 8
                                End Select
                                If hauptform.ProgramParameter("C", Constellation, 1, True) Then hauptform.display("Constelation:changed", False)


                                ' C and D go on receiver channels 2 and 3 only when both the
                                ' measured slot and the receiver have more than two channels. The
                                ' two-round case below handles a two-channel receiver.
                                If hauptform.GVArr.GV5(Chassis).SlotData(Slot).Channels > 2 And hauptform.GVArr.GV5(SurveillanceHE).SlotData(SurveillanceSlot).Channels > 2 Then
                                    hauptform.ProgramParameter("T", Microsoft.VisualBasic.Right("0" & Trim(CStr(hauptform.GVArr.GV5(Chassis).SlotData(Slot).C.ModFreq)), 4) & "000", 2, True)
                                    hauptform.ProgramParameter("S", Microsoft.VisualBasic.Right("0" & hauptform.GVArr.GV5(Chassis).SlotData(Slot).C.ModSymbolRate, 5), 2, True)

                                    hauptform.ProgramParameter("T", Microsoft.VisualBasic.Right("0" & Trim(CStr(hauptform.GVArr.GV5(Chassis).SlotData(Slot).D.ModFreq)), 4) & "000", 3, True)
                                    hauptform.ProgramParameter("S", Microsoft.VisualBasic.Right("0" & hauptform.GVArr.GV5(Chassis).SlotData(Slot).D.ModSymbolRate, 5), 3, True)

                                    Select Case hauptform.GVArr.GV5(Chassis).SlotData(Slot).C.QAMConstellation
                                        Case "64"
                                            Constellation = 6
                                        Case "128"
                                            Constellation = 7
                                        Case "256"
                                            Constellation = 8
                                    End Select
                                    If hauptform.ProgramParameter("C", Constellation, 2, True) Then hauptform.display("Constelation:changed", False)

                                    Select Case hauptform.GVArr.GV5(Chassis).SlotData(Slot).D.QAMConstellation
                                        Case "64"
                                            Constellation = 6
                                        Case "128"
                                            Constellation = 7
                                        Case "256"
                                            Constellation = 8
                                    End Select
                                    If hauptform.ProgramParameter("C", Constellation, 3, True) Then hauptform.display("Constelation:changed", False)

                                End If

                                ' This waits up to five seconds in 100 ms steps, and a cancel here
                                ' leaves the whole monitoring loop.
                                For wart = 1 To 50 'Auf Konstallationsänderungsbefehl warten
                                    hauptform.sleep(100)
                                    hauptform.Doevents()
                                    If hauptform.GVArr.Canceld Then
                                        Exit Do
                                    End If
                                Next


                                ' Lock results land in the receiver's SlotData entries, which the
                                ' checks below read.
                                hauptform.CheckLockS2(True, 0, True)

                                ' A four-channel slot monitored by a two-channel surveillance unit
                                ' is measured in two rounds. A and B are checked first and their
                                ' results are parked in ErrA, ErrB, LockA and LockB. Channels 0
                                ' and 1 are then retuned to C and D and checked again. The second
                                ' results are moved to C and D, and the parked A/B results are
                                ' restored.
                                If (hauptform.GVArr.GV5(Chassis).SlotData(Slot).Channels > 2 And hauptform.GVArr.GV5(SurveillanceHE).SlotData(SurveillanceSlot).Channels = 2) Then
                                    ErrA = hauptform.GV.SlotData(SurveillanceSlot).A.Errortxt
                                    ErrB = hauptform.GV.SlotData(SurveillanceSlot).B.Errortxt
                                    LockA = hauptform.GV.SlotData(SurveillanceSlot).A.LockInfo
                                    LockB = hauptform.GV.SlotData(SurveillanceSlot).B.LockInfo

                                    hauptform.ProgramParameter("T", Microsoft.VisualBasic.Right("0" & Trim(CStr(hauptform.GVArr.GV5(Chassis).SlotData(Slot).C.ModFreq)), 4) & "000", 0, True)
                                    hauptform.ProgramParameter("S", Microsoft.VisualBasic.Right("0" & hauptform.GVArr.GV5(Chassis).SlotData(Slot).C.ModSymbolRate, 5), 0, True)


                                    hauptform.ProgramParameter("T", Microsoft.VisualBasic.Right("0" & Trim(CStr(hauptform.GVArr.GV5(Chassis).SlotData(Slot).D.ModFreq)), 4) & "000", 1, True)
                                    hauptform.ProgramParameter("S", Microsoft.VisualBasic.Right("0" & hauptform.GVArr.GV5(Chassis).SlotData(Slot).D.ModSymbolRate, 5), 1, True)

                                    Select Case hauptform.GVArr.GV5(Chassis).SlotData(Slot).C.QAMConstellation
                                        Case "64"
                                            Constellation = 6
                                        Case "128"
                                            Constellation = 7
                                        Case "256"
                                            Constellation = 8
                                    End Select
                                    If hauptform.ProgramParameter("C", Constellation, 0, True) Then hauptform.display("Constelation:changed", False)

                                    Select Case hauptform.GVArr.GV5(Chassis).SlotData(Slot).D.QAMConstellation
                                        Case "64"
                                            Constellation = 6
                                        Case "128"
                                            Constellation = 7
                                        Case "256"
                                            Constellation = 8
                                    End Select
                                    If hauptform.ProgramParameter("C", Constellation, 1, True) Then hauptform.display("Constelation:changed", False)

                                    For wart = 1 To 50 'Auf Konstallationsänderungsbefehl warten
                                        hauptform.sleep(100)
                                        hauptform.Doevents()
                                        If hauptform.GVArr.Canceld Then
                                            Exit Do
                                        End If
                                    Next

                                    hauptform.CheckLockS2(True, 0, True)

                                    ' The second-round results must be copied to C and D before
                                    ' the parked A and B values are put back, or they would be
                                    ' overwritten.
                                    hauptform.GV.SlotData(SurveillanceSlot).C.Errortxt = hauptform.GV.SlotData(SurveillanceSlot).A.Errortxt
                                    hauptform.GV.SlotData(SurveillanceSlot).D.Errortxt = hauptform.GV.SlotData(SurveillanceSlot).B.Errortxt
                                    hauptform.GV.SlotData(SurveillanceSlot).C.LockInfo = hauptform.GV.SlotData(SurveillanceSlot).A.LockInfo
                                    hauptform.GV.SlotData(SurveillanceSlot).D.LockInfo = hauptform.GV.SlotData(SurveillanceSlot).B.LockInfo

                                    hauptform.GV.SlotData(SurveillanceSlot).A.Errortxt = ErrA
                                    hauptform.GV.SlotData(SurveillanceSlot).B.Errortxt = ErrB
                                    hauptform.GV.SlotData(SurveillanceSlot).A.LockInfo = LockA
                                    hauptform.GV.SlotData(SurveillanceSlot).B.LockInfo = LockB
                                End If

                                ' Channels with ModFreq 0 on the measured slot have no service, so
                                ' their errors are cleared and their lock info set to "---". They
                                ' never turn the oval red.
                                If hauptform.GVArr.GV5(Chassis).SlotData(Slot).A.ModFreq = 0 Then hauptform.GV.SlotData(SurveillanceSlot).A.Errortxt = ""
                                If hauptform.GVArr.GV5(Chassis).SlotData(Slot).B.ModFreq = 0 Then hauptform.GV.SlotData(SurveillanceSlot).B.Errortxt = ""
                                If hauptform.GVArr.GV5(Chassis).SlotData(Slot).C.ModFreq = 0 Then hauptform.GV.SlotData(SurveillanceSlot).C.Errortxt = ""
                                If hauptform.GVArr.GV5(Chassis).SlotData(Slot).D.ModFreq = 0 Then hauptform.GV.SlotData(SurveillanceSlot).D.Errortxt = ""

                                If hauptform.GVArr.GV5(Chassis).SlotData(Slot).A.ModFreq = 0 Then hauptform.GV.SlotData(SurveillanceSlot).A.LockInfo = "---"
                                If hauptform.GVArr.GV5(Chassis).SlotData(Slot).B.ModFreq = 0 Then hauptform.GV.SlotData(SurveillanceSlot).B.LockInfo = "---"
                                If hauptform.GVArr.GV5(Chassis).SlotData(Slot).C.ModFreq = 0 Then hauptform.GV.SlotData(SurveillanceSlot).C.LockInfo = "---"
                                If hauptform.GVArr.GV5(Chassis).SlotData(Slot).D.ModFreq = 0 Then hauptform.GV.SlotData(SurveillanceSlot).D.LockInfo = "---"


                                ' QamOK True means no channel has error text, which gives
                                ' green.
                                If hauptform.GV.SlotData(SurveillanceSlot).A.Errortxt <> "" Or hauptform.GV.SlotData(SurveillanceSlot).B.Errortxt <> "" Or hauptform.GV.SlotData(SurveillanceSlot).C.Errortxt <> "" Or hauptform.GV.SlotData(SurveillanceSlot).D.Errortxt <> "" Then 'Frontend Lock
                                    QamOK = False
                                Else
                                    QamOK = True
                                End If

                                ' As in the input check, only failing slots are logged without
                                ' LogAll, and with LogAll every slot is logged.
                                If QamOK = True Then
                                    outcol = Color.Green
                                Else
                                    outcol = Color.Red
                                    If LogAllCheck.Checked = False Then
                                        ' C and D lock infos are included only for slots with more
                                        ' than two channels. The measured slot's channel count
                                        ' decides this, not the receiver's.
                                        errorstr = Now.ToString & " " & Replace("A:" & hauptform.GV.SlotData(SurveillanceSlot).A.LockInfo & " B:" & hauptform.GV.SlotData(SurveillanceSlot).B.LockInfo _
                                        & IIf(hauptform.GVArr.GV5(Chassis).SlotData(Slot).Channels > 2, " C:" & hauptform.GV.SlotData(SurveillanceSlot).C.LockInfo & " D:" & hauptform.GV.SlotData(SurveillanceSlot).D.LockInfo, ""), "Lock / ", "", 1, -1, CompareMethod.Text) & vbCrLf
                                        StatusLockArr(((Chassis - 1) * 8) + Slot) += errorstr
                                        StatusLockArr(0) += Chassis & " " & Slot & " " & errorstr
                                        StatusBox.Text = StatusLockArr(0)
                                        StatusBoxLabel.Text = "Status"
                                    End If
                                End If

                                If LogAllCheck.Checked = True Then
                                    errorstr = Now.ToString & " " & Replace("A:" & hauptform.GV.SlotData(SurveillanceSlot).A.LockInfo & " B:" & hauptform.GV.SlotData(SurveillanceSlot).B.LockInfo _
                                    & IIf(hauptform.GVArr.GV5(Chassis).SlotData(Slot).Channels > 2, " C:" & hauptform.GV.SlotData(SurveillanceSlot).C.LockInfo & " D:" & hauptform.GV.SlotData(SurveillanceSlot).D.LockInfo, ""), "Lock / ", "", 1, -1, CompareMethod.Text) & vbCrLf

                                    StatusLockArr(((Chassis - 1) * 8) + Slot) += errorstr
                                    StatusLockArr(0) += Chassis & " " & Slot & " " & errorstr
                                    StatusBox.Text = StatusLockArr(0)
                                    StatusBoxLabel.Text = "Status"
                                End If

                                ' The label is keyed by the measured slot and chassis but shows
                                ' the receiver's lock results.
                                SetLabel(Slot & Chassis, Replace("A:" & hauptform.GV.SlotData(SurveillanceSlot).A.LockInfo & " B:" & hauptform.GV.SlotData(SurveillanceSlot).B.LockInfo _
                                & IIf(hauptform.GVArr.GV5(Chassis).SlotData(Slot).Channels > 2, " C:" & hauptform.GV.SlotData(SurveillanceSlot).C.LockInfo & " D:" & hauptform.GV.SlotData(SurveillanceSlot).D.LockInfo, ""), "Lock / ", "", 1, -1, CompareMethod.Text))
                                Select Case Chassis
                                    Case 1
                                        SetOval(Slot & "A", outcol)
                                    Case 2
                                        SetOval(Slot & "B", outcol)
                                    Case 3
                                        SetOval(Slot & "C", outcol)
                                    Case 4
                                        SetOval(Slot & "D", outcol)
                                End Select
                            End If
                        End If

                        ' A send error during this slot leads to the receiver slot being selected
                        ' again before the next slot is tuned.
                        If hauptform.SendError Then
                            hauptform.SetActiveSlot(SurveillanceSlot, False, True, False)
                            hauptform.SendError = False
                        End If
                        If hauptform.GVArr.Canceld Then
                            Exit Do
                        End If
                    Next
                Next

            End If
            ' The combined log is shown once more at the end of each pass, even if no slot was
            ' logged.
            StatusBox.Text = StatusLockArr(0)
            StatusBoxLabel.Text = "Status"
            ' The next pass compares against the baselines just taken, unless this pass was a
            ' reset pass. In that case the next pass takes new baselines.
            frischerstart = False
            If ResetToDefault = True Then frischerstart = True
            ' A reset request is acted on in a single pass only.
            ResetToDefault = False


        Loop

        ' These steps run only after the loop ends. Canceld is left True and NoMSG is set back to
        ' False.
        StartStopBut.Text = "Start"
        hauptform.GVArr.Canceld = True
        OkBut.Enabled = True

        hauptform.NoMSG = False

    End Sub

End Class
