' Turns a requested output level for one channel of one slot into attenuator and pad values, sends
' them through hauptform.SendComdataS2Qam and writes them back into hauptform.GV.SlotData, so
' later calls can rebuild the other channels' levels from what was stored. SendPegel takes one of
' three routes: DucCard slots share one attenuator among all channels, S2 output slots get the
' level sent directly, and the remaining slots pair channels 1/2 and 3/4 around a common
' attenuator with per-channel pads, or give each channel its own attenuator on 2-channel slots.
' Nothing happens unless Loaded is True, the cancel flag is clear and SetActiveSlot succeeds for
' the slot. Unless NoSave is set, the call ends with SSAVE followed by SetActiveSlot(0). The Load
' handler fills the level controls, enables AutoLevelBut only when at least one slot yields a
' GetValueLine result of 0 or more, and sets Loaded last.
Partial Public Class PegelForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Level runs negative while stored attenuators hold its negation, so a level of -10 is stored
    ''' as 10. On 4-channel slots and DUC slots, AutoLevel holds back sending until the last channel
    ''' of the group arrives (2 or 4). NoSave lets a caller set several channels in a row without
    ''' saving or releasing the slot in between.
    ''' </summary>
    Public Sub SendPegel(ByVal Slot As Integer, ByVal Kanal As Integer, ByVal level As Integer, _
                         Optional ByVal NoSave As Boolean = False, Optional ByVal AutoLevel As Boolean = False)

        ' Faktor scales the attenuator value sent in the paired and 2-channel non-S2 routes. For
        ' example, an attenuator of 12 with Faktor 2 goes out as 24. The DucCard and S2 checks run
        ' last, so they win over any HardwareVersion setting.
        Dim Faktor As Integer = 2
        If hauptform.GV.SlotData(Slot).HardwareVersion = 1 Then Faktor = 2
        If hauptform.GV.SlotData(Slot).HardwareVersion = 3 Then Faktor = 2
        If hauptform.GV.SlotData(Slot).HardwareVersion = 4 Then Faktor = 2
        If hauptform.GV.SlotData(Slot).HardwareVersion = 5 Then Faktor = 2
        If hauptform.GV.SlotData(Slot).DucCard Then Faktor = 1
        If hauptform.GV.SlotData(Slot).OutputType = hauptform.S2Type Then Faktor = 1

        ' PadFaktor is added to every pad value when it is sent but never when it is stored, so
        ' the stored ZFAttenuator values do not depend on the hardware version. Only
        ' HardwareVersion 2 makes it 2.
        Dim PadFaktor As Integer = 0
        If hauptform.GV.SlotData(Slot).HardwareVersion = 2 Then PadFaktor = 2

        Try
            ' If Canceld is set, the call returns without sending or storing anything and without
            ' showing a message.
            If Loaded And Not hauptform.GVArr.Canceld Then
                hauptform.Doevents()
                ' If SetActiveSlot returns False, nothing is sent, stored or saved, and the Catch
                ' is not reached.
                If hauptform.SetActiveSlot(Slot, False, False, False) Then

                    If hauptform.GV.SlotData(Slot).DucCard Then
                        ' Each channel's current level is rebuilt from stored state as the negated
                        ' sum of its pad and A.Attenuator. The requested channel is then
                        ' overwritten with level, and the other channels keep their previous
                        ' levels.
                        Dim Attenuatora As Integer = 0 - (hauptform.GV.SlotData(Slot).A.ZFAttenuator + hauptform.GV.SlotData(Slot).A.Attenuator)
                        Dim Attenuatorb As Integer = 0 - (hauptform.GV.SlotData(Slot).B.ZFAttenuator + hauptform.GV.SlotData(Slot).A.Attenuator)
                        Dim Attenuatorc As Integer = 0 - (hauptform.GV.SlotData(Slot).C.ZFAttenuator + hauptform.GV.SlotData(Slot).A.Attenuator)
                        Dim Attenuatord As Integer = 0 - (hauptform.GV.SlotData(Slot).D.ZFAttenuator + hauptform.GV.SlotData(Slot).A.Attenuator)

                        Select Case Kanal
                            Case 1
                                Attenuatora = level
                            Case 2
                                Attenuatorb = level
                            Case 3
                                Attenuatorc = level
                            Case 4
                                Attenuatord = level
                        End Select

                        ' HighestLevel starts at channel 1. For HDMI input, only channels 1 and 3
                        ' are compared, because the B and D pads are neither updated nor sent on
                        ' that input.
                        Dim HighestLevel = Attenuatora

                        If hauptform.GV.SlotData(Slot).InputType <> hauptform.HDMIType Then
                            ' 0 - b < -HighestLevel is the same as b > HighestLevel, so the least negative level
                            ' becomes the shared attenuator and every per-channel pad stays at
                            ' zero or above. Example: a = -10 and b = -6 give HighestLevel = -6, so
                            ' A.Attenuator = 6, A.ZFAttenuator = 4 and B.ZFAttenuator = 0.
                            If 0 - Attenuatorb < -HighestLevel Then HighestLevel = Attenuatorb

                            If hauptform.GV.SlotData(Slot).Channels = 4 Then
                                If 0 - Attenuatorc < -HighestLevel Then HighestLevel = Attenuatorc
                                If 0 - Attenuatord < -HighestLevel Then HighestLevel = Attenuatord
                            End If
                        Else
                            If hauptform.GV.SlotData(Slot).Channels = 4 Then
                                If 0 - Attenuatorc < -HighestLevel Then HighestLevel = Attenuatorc
                            End If
                        End If

                        ' All stored values are written before any command is sent. With
                        ' AutoLevel, a later call for another channel can therefore rebuild these
                        ' levels even though this call sent nothing.
                        hauptform.GV.SlotData(Slot).A.Attenuator = -HighestLevel
                        hauptform.GV.SlotData(Slot).A.ZFAttenuator = -Attenuatora + HighestLevel

                        If hauptform.GV.SlotData(Slot).InputType <> hauptform.HDMIType Then
                            hauptform.GV.SlotData(Slot).B.ZFAttenuator = -Attenuatorb + HighestLevel
                        End If

                        If hauptform.GV.SlotData(Slot).Channels = 4 Then
                            hauptform.GV.SlotData(Slot).C.ZFAttenuator = -Attenuatorc + HighestLevel
                            If hauptform.GV.SlotData(Slot).InputType <> hauptform.HDMIType Then
                                hauptform.GV.SlotData(Slot).D.ZFAttenuator = -Attenuatord + HighestLevel
                            End If
                        End If

                        ' With AutoLevel, a 2-channel slot sends only on the Kanal 2 call and a
                        ' 4-channel slot only on the Kanal 4 call. A caller stepping through the
                        ' channels in order therefore sends the whole set once, at the end.
                        If hauptform.GV.SlotData(Slot).Channels = 2 Then
                            If AutoLevel = False Or Kanal = 2 Then
                                ' Only the shared attenuator gets FreqCorr for A.ModFreq added,
                                ' while the pads get only PadFaktor. Example: A.Attenuator 6,
                                ' FreqCorr 1, A.ZFAttenuator 4 and PadFaktor 0 send "0a7" and then
                                ' "0A4".
                                hauptform.SendComdataS2Qam("0a" & (hauptform.GV.SlotData(Slot).A.Attenuator + hauptform.FreqCorr(CDec(hauptform.GV.SlotData(Slot).A.ModFreq), Slot)), "", True, 1.6D, False, True, False, False)
                                hauptform.SendComdataS2Qam("0A" & (hauptform.GV.SlotData(Slot).A.ZFAttenuator + PadFaktor), "", False, 1.6D, False, True, False, False)
                                If hauptform.GV.SlotData(Slot).InputType <> hauptform.HDMIType Then hauptform.SendComdataS2Qam("1A" & (hauptform.GV.SlotData(Slot).B.ZFAttenuator + PadFaktor), "", False, 1.6D, False, True, False, False)
                            End If
                        Else
                            If Kanal = 4 Or AutoLevel = False Then
                                hauptform.SendComdataS2Qam("0a" & (hauptform.GV.SlotData(Slot).A.Attenuator + hauptform.FreqCorr(CDec(hauptform.GV.SlotData(Slot).A.ModFreq), Slot)), "", True, 1.6D, False, True, False, False)
                                hauptform.SendComdataS2Qam("0A" & (hauptform.GV.SlotData(Slot).A.ZFAttenuator + PadFaktor), "", False, 1.6D, False, True, False, False)
                                If hauptform.GV.SlotData(Slot).InputType <> hauptform.HDMIType Then hauptform.SendComdataS2Qam("1A" & (hauptform.GV.SlotData(Slot).B.ZFAttenuator + PadFaktor), "", False, 1.6D, False, True, False, False)
                                hauptform.SendComdataS2Qam("2A" & (hauptform.GV.SlotData(Slot).C.ZFAttenuator + PadFaktor), "", False, 1.6D, False, True, False, False)
                                If hauptform.GV.SlotData(Slot).InputType <> hauptform.HDMIType Then hauptform.SendComdataS2Qam("3A" & (hauptform.GV.SlotData(Slot).D.ZFAttenuator + PadFaktor), "", False, 1.6D, False, True, False, False)
                            End If
                        End If
                    Else
                        If hauptform.GV.SlotData(Slot).Channels = 4 Then
                            ' On a 4-channel S2 slot, the same value goes to both 0a and 2a, and
                            ' only the requested channel's Attenuator is recorded. Example: level
                            ' -10, FreqCorr(0, Slot) 1 and S2OutputPegelOffset 2 send "0a13" and
                            ' "2a13".
                            If hauptform.GV.SlotData(Slot).OutputType = hauptform.S2Type Then
                                hauptform.SendComdataS2Qam("0a" & (-level + hauptform.FreqCorr(0, Slot) + hauptform.S2OutputPegelOffset), "", True, 1.6D, False, True, False, False)
                                hauptform.SendComdataS2Qam("2a" & (-level + hauptform.FreqCorr(0, Slot) + hauptform.S2OutputPegelOffset), "", True, 1.6D, False, True, False, False)
                                Select Case Kanal
                                    Case 1
                                        hauptform.GV.SlotData(Slot).A.Attenuator = -level
                                    Case 2
                                        hauptform.GV.SlotData(Slot).B.Attenuator = -level
                                    Case 3
                                        hauptform.GV.SlotData(Slot).C.Attenuator = -level
                                    Case 4
                                        hauptform.GV.SlotData(Slot).D.Attenuator = -level
                                End Select
                            Else
                                ' Channels pair as 1/2 and 3/4 with one attenuator per pair. The
                                ' requested channel takes level, and its partner's level is
                                ' rebuilt from the partner's stored pad plus the pair's stored
                                ' attenuator. Both channels of a pair use the first channel's
                                ' ModFreq for the correction.
                                Dim PegelLow As Integer
                                Dim PegelHigh As Integer
                                Dim ModFreqCorr As Decimal

                                Select Case Kanal
                                    Case 1
                                        PegelLow = level
                                        ModFreqCorr = hauptform.FreqCorr(CDec(hauptform.GV.SlotData(Slot).A.ModFreq), Slot)
                                        PegelHigh = -(hauptform.GV.SlotData(Slot).B.ZFAttenuator + hauptform.GV.SlotData(Slot).A.Attenuator)
                                    Case 2
                                        PegelHigh = level
                                        ModFreqCorr = hauptform.FreqCorr(CDec(hauptform.GV.SlotData(Slot).A.ModFreq), Slot)
                                        PegelLow = -(hauptform.GV.SlotData(Slot).A.ZFAttenuator + hauptform.GV.SlotData(Slot).A.Attenuator)
                                    Case 3
                                        PegelLow = level
                                        ModFreqCorr = hauptform.FreqCorr(CDec(hauptform.GV.SlotData(Slot).C.ModFreq), Slot)
                                        PegelHigh = -(hauptform.GV.SlotData(Slot).D.ZFAttenuator + hauptform.GV.SlotData(Slot).C.Attenuator)
                                    Case 4
                                        PegelHigh = level
                                        ModFreqCorr = hauptform.FreqCorr(CDec(hauptform.GV.SlotData(Slot).C.ModFreq), Slot)
                                        PegelLow = -(hauptform.GV.SlotData(Slot).C.ZFAttenuator + hauptform.GV.SlotData(Slot).C.Attenuator)
                                End Select

                                ' The pair attenuator is the smaller attenuation of the two, so
                                ' one pad is 0 and the other holds the difference. Example:
                                ' PegelLow -12 and PegelHigh -8 give Attenuator 8, PADLow 4 and
                                ' Padhigh 0.
                                Dim Attenuator As Integer = Math.Min(-PegelLow, -PegelHigh)
                                Dim PADLow As Integer = -PegelLow - Attenuator
                                Dim Padhigh As Integer = -PegelHigh - Attenuator

                                ' The attenuator plus frequency correction is capped at 15,
                                ' and the excess is moved into both pads. Example: 12 + 5 =
                                ' 17, so both pads gain 2 and Attenuator becomes 10. A
                                ' fractional ModFreqCorr is rounded to even when it is stored back
                                ' into the Integer.
                                If Attenuator + ModFreqCorr > 15 Then
                                    PADLow = PADLow + ((Attenuator + ModFreqCorr) - 15)
                                    Padhigh = Padhigh + ((Attenuator + ModFreqCorr) - 15)
                                    Attenuator = 15 - ModFreqCorr
                                End If


                                ' Kanal 1 and 2 send with the 0 and 1 prefixes and store into A
                                ' and B. Kanal 3 and 4 use the 2 and 3 prefixes and store into C
                                ' and D.
                                If Kanal <= 2 Then
                                    If AutoLevel = False Or Kanal = 2 Then
                                        ' DUC and S2 output are excluded here, so Faktor is 2.
                                        ' For example, Attenuator + ModFreqCorr = 15 sends "0a30".
                                        hauptform.SendComdataS2Qam("0a" & ((Attenuator + ModFreqCorr) * Faktor), "", True, 1.6D, False, True, False, False)
                                        hauptform.SendComdataS2Qam("0A" & (PADLow + PadFaktor), "", False, 1.6D, False, True, False, False)
                                        hauptform.SendComdataS2Qam("1A" & (Padhigh + PadFaktor), "", False, 1.6D, False, True, False, False)
                                    End If

                                    ' The stored values are the capped attenuator and pads without
                                    ' ModFreqCorr, Faktor or PadFaktor. That is the form the
                                    ' partner-level rebuild above reads back on the next call.
                                    hauptform.GV.SlotData(Slot).A.Attenuator = Attenuator
                                    hauptform.GV.SlotData(Slot).A.ZFAttenuator = PADLow
                                    hauptform.GV.SlotData(Slot).B.ZFAttenuator = Padhigh
                                Else
                                    If AutoLevel = False Or Kanal = 4 Then
                                        hauptform.SendComdataS2Qam("2a" & ((Attenuator + ModFreqCorr) * Faktor), "", True, 1.6D, False, True, False, False)
                                        hauptform.SendComdataS2Qam("2A" & (PADLow + PadFaktor), "", False, 1.6D, False, True, False, False)
                                        hauptform.SendComdataS2Qam("3A" & (Padhigh + PadFaktor), "", False, 1.6D, False, True, False, False)
                                    End If

                                    hauptform.GV.SlotData(Slot).C.Attenuator = Attenuator
                                    hauptform.GV.SlotData(Slot).C.ZFAttenuator = PADLow
                                    hauptform.GV.SlotData(Slot).D.ZFAttenuator = Padhigh
                                End If
                            End If
                        Else
                            If hauptform.GV.SlotData(Slot).OutputType = hauptform.S2Type Then
                                hauptform.SendComdataS2Qam((Kanal - 1) & "a" & (-level + hauptform.FreqCorr(0, Slot) + hauptform.S2OutputPegelOffset), "", True, 1.6D, False, True, False, False)
                                Select Case Kanal
                                    Case 1
                                        hauptform.GV.SlotData(Slot).A.Attenuator = -level
                                    Case 2
                                        hauptform.GV.SlotData(Slot).B.Attenuator = -level
                                End Select
                            Else
                                ' On 2-channel non-S2 slots each channel has its own attenuator
                                ' and AutoLevel is not checked, so every call sends.
                                Dim Pad1 As Integer
                                Dim Pad2 As Integer
                                Dim ModFreqCorr As Decimal

                                If Kanal = 1 Then
                                    ModFreqCorr = hauptform.FreqCorr(CDec(hauptform.GV.SlotData(Slot).A.ModFreq), Slot)
                                Else
                                    ModFreqCorr = hauptform.FreqCorr(CDec(hauptform.GV.SlotData(Slot).B.ModFreq), Slot)
                                End If

                                ' With HardwareVersion 1, the channel's ModFreq is ignored and
                                ' FreqCorr(0, Slot) is used for both channels.
                                If hauptform.GV.SlotData(Slot).HardwareVersion = 1 Then ModFreqCorr = hauptform.FreqCorr(0, Slot)

                                ' The device value is (-level + ModFreqCorr) * Faktor. Anything
                                ' above 30 goes into both pad values. Example: level -18,
                                ' ModFreqCorr 0 and Faktor 2 give 36, so PAD is 6 and Attenuator
                                ' is 30. Without overflow the pads keep their default of 0.
                                Dim Attenuator As Integer = (-level + ModFreqCorr) * Faktor

                                If Attenuator > 30 Then
                                    Dim PAD As Integer = Attenuator - 30
                                    Pad1 = PAD
                                    Pad2 = PAD
                                    Attenuator = Attenuator - PAD
                                End If

                                ' Only the requested channel's pad is sent and stored. The stored
                                ' Attenuator is -level, not the scaled device value, unlike the
                                ' paired route. For a Kanal other than 1 or 2, no pad is sent or
                                ' stored, but the attenuator command below still goes out.
                                Select Case Kanal
                                    Case 1
                                        hauptform.SendComdataS2Qam("0A" & (Pad1 + PadFaktor), "", False, 1.6D, False, True, False, False)
                                        hauptform.GV.SlotData(Slot).A.ZFAttenuator = Pad1
                                        hauptform.GV.SlotData(Slot).A.Attenuator = -level
                                    Case 2
                                        hauptform.SendComdataS2Qam("1A" & (Pad2 + PadFaktor), "", False, 1.6D, False, True, False, False)
                                        hauptform.GV.SlotData(Slot).B.ZFAttenuator = Pad2
                                        hauptform.GV.SlotData(Slot).B.Attenuator = -level
                                End Select

                                ' Here the pad is sent before the attenuator, the reverse of the
                                ' order in the other routes. The prefix digit is Kanal - 1, as in
                                ' the S2 branch.
                                hauptform.SendComdataS2Qam((Kanal - 1) & "a" & Attenuator, "", False, 1.6D, False, True, False, False)
                            End If
                        End If

                    End If

                    If Not NoSave Then
                        ' SSAVE gets a 5 s timeout instead of 1.6 s. If it fails, the raised
                        ' error lands in the Catch, which skips SetActiveSlot(0) and shows it.
                        If hauptform.SendComdataS2Qam("SSAVE", "", False, 5D, False, True, False, False) = False Then Err.Raise(999, "Send Pegel Error")
                        ' The slot is released only after SSAVE succeeds. With NoSave it stays
                        ' active for the caller's next call.
                        hauptform.SetActiveSlot(0, False, False, False)
                    End If

                End If
            End If
        Catch
            ' Every exception in the sends or state updates, including the raised SSAVE error,
            ' ends here and is shown but not rethrown. Values already stored in SlotData stay as
            ' written, and the caller gets no signal of failure.
            MsgBox(Err.Source & ": " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Loaded stays False until the end, so SendPegel does nothing while the controls are being
    ''' filled. Canceld is cleared, so a Cancel in another window does not block the levels.
    ''' </summary>
    Private Sub PegelForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Loaded = False
        hauptform.GVArr.Canceld = False
        ' InitLevels is called once for each control and its L counterpart: 32 pairs covering
        ' slots 1 to 8 and suffixes a to d.
        InitLevels(a1, L1a)
        InitLevels(b1, L1b)
        InitLevels(c1, L1c)
        InitLevels(d1, L1d)
        InitLevels(a2, L2a)
        InitLevels(b2, L2b)
        InitLevels(c2, L2c)
        InitLevels(d2, L2d)
        InitLevels(a3, L3a)
        InitLevels(b3, L3b)
        InitLevels(c3, L3c)
        InitLevels(d3, L3d)
        InitLevels(a4, L4a)
        InitLevels(b4, L4b)
        InitLevels(c4, L4c)
        InitLevels(d4, L4d)
        InitLevels(a5, L5a)
        InitLevels(b5, L5b)
        InitLevels(c5, L5c)
        InitLevels(d5, L5d)
        InitLevels(a6, L6a)
        InitLevels(b6, L6b)
        InitLevels(c6, L6c)
        InitLevels(d6, L6d)
        InitLevels(a7, L7a)
        InitLevels(b7, L7b)
        InitLevels(c7, L7c)
        InitLevels(d7, L7d)
        InitLevels(a8, L8a)
        InitLevels(b8, L8b)
        InitLevels(c8, L8c)
        InitLevels(d8, L8d)

        ' tune becomes True if any of slots 1 to 8 gives 0 or more from GetValueLine on A.Stat
        ' with the "a:" key. The loop checks every slot rather than stopping at the first match,
        ' and it reads SlotData indexes 1 to 8.
        Dim tune As Boolean
        For slot As Integer = 1 To 8
            If hauptform.GetValueLine(hauptform.GV.SlotData(slot).A.Stat, "a:", True, -1) >= 0 Then
                tune = True
            End If
        Next

        ' Summe is enabled on both branches, so only AutoLevelBut and the SetSumme call depend on
        ' tune.
        If tune Then
            Summe.Enabled = True
            AutoLevelBut.Enabled = True
            SetSumme()
        Else
            Summe.Enabled = True
            AutoLevelBut.Enabled = False
        End If

        ' This runs after SetSumme, so a GV.AttenuatorValue of 0 or more overrides whatever
        ' SetSumme wrote and is shown negated. For example, 12 appears as -12.
        If hauptform.GV.AttenuatorValue >= 0 Then Summe.Text = -hauptform.GV.AttenuatorValue

        Loaded = True
    End Sub

End Class
