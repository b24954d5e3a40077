' Fills and applies a common level offset across slots 1 to 8 of hauptform.GV.SlotData, and runs
' an automatic leveling pass for those slots. SetSumme builds the Summe choice list, either from
' hauptform.GV.AttenuatorValue or from the range every counted slot attenuator can absorb.
' Choosing an entry either rewrites AttenuatorValue or pushes a new level per slot channel through
' SendPegel. AutoLevelBut computes target levels from BasisLevelComboBox and QamDiff. Both
' handlers act only when Loaded is True and IForm is False; they show InfoForm while working,
' honour hauptform.GVArr.Canceld between slots and finish by calling PegelForm_Load to refresh.
Partial Public Class PegelForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Both handlers do nothing until this is True.
    ''' </summary>
    Public Loaded As Boolean
    ''' <summary>
    ''' True while InfoForm is showing a running pass; it blocks a second pass from starting in
    ''' either handler.
    ''' </summary>
    Public IForm As Boolean

    Friend WithEvents Summe As System.Windows.Forms.ComboBox
    Friend WithEvents QamDiff As System.Windows.Forms.ComboBox
    Friend WithEvents BasisLevelComboBox As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Rebuilds the Summe entries from highest to lowest and resets its text. A non-negative
    ''' AttenuatorValue drives a fixed 16-entry list. Otherwise the list is the span that keeps
    ''' every counted slot attenuator within SummePegelMax.
    ''' </summary>
    Public Sub SetSumme()
        Dim Upper As Decimal = 0
        Dim Lower As Decimal = 0
        ' Max and Min start at plus and minus SummePegelMax and are only ever narrowed by the slot
        ' loop below.
        Dim Max As Decimal = SummePegelMax
        Dim Min As Decimal = CDec(SummePegelMax) * -1

        If Not hauptform.GV.AttenuatorValue < 0 Then
            Summe.Items.Clear()
            If dBuse Then
                ' With AttenuatorValue 5 the list runs 5, 4 … -10, and the text starts at 0.
                For i = hauptform.GV.AttenuatorValue To -15 + hauptform.GV.AttenuatorValue Step -1
                    Me.Summe.Items.Add(i)
                Next
                Summe.Text = 0
            Else
                ' The list is always 0 to -15, and the text shows the negated AttenuatorValue, for
                ' example 5 gives -5. The selection handler negates it back.
                For i = 0 To -15 Step -1
                    Me.Summe.Items.Add(i)
                Next
                Summe.Text = hauptform.GV.AttenuatorValue * -1
            End If
        Else
            ' A slot counts only when GetValueLine on its A.Stat for "a:" gives 0 or more, using
            ' "-1" as the fallback.
            For i = 1 To 8
                If hauptform.GetValueLine(hauptform.GV.SlotData(i).A.Stat, "a:", True, "-1") >= 0 Then
                    If hauptform.GV.SlotData(i).DucCard And (hauptform.GV.SlotData(i).Channels = 4) Then
                        ' Each attenuator caps Max at its own value and raises Min to that value
                        ' minus SummePegelMax. For example, with SummePegelMax 10 and attenuators
                        ' 3 and 6, Max becomes 3 and Min becomes -4. A slot matched by several
                        ' branches is harmless, since repeating the same min and max has no
                        ' effect.
                        Upper = hauptform.GV.SlotData(i).A.Attenuator
                        Lower = (-SummePegelMax) + hauptform.GV.SlotData(i).A.Attenuator
                        If Upper < Max Then Max = Upper
                        If Lower > Min Then Min = Lower
                    End If
                    If hauptform.GV.SlotData(i).CardType = "S2->Quad" Then
                        Upper = hauptform.GV.SlotData(i).A.Attenuator
                        Lower = (-SummePegelMax) + hauptform.GV.SlotData(i).A.Attenuator
                        If Upper < Max Then Max = Upper
                        If Lower > Min Then Min = Lower

                        Upper = hauptform.GV.SlotData(i).C.Attenuator
                        Lower = (-SummePegelMax) + hauptform.GV.SlotData(i).C.Attenuator
                        If Upper < Max Then Max = Upper
                        If Lower > Min Then Min = Lower
                    End If
                    ' For two-channel slots both A and B narrow the range.
                    If (hauptform.GV.SlotData(i).Channels = 2) And (hauptform.GetValueLine(hauptform.GV.SlotData(i).A.Stat, "a:", True, "-1") >= 0) Then
                        Upper = hauptform.GV.SlotData(i).A.Attenuator
                        Lower = (-SummePegelMax) + hauptform.GV.SlotData(i).A.Attenuator
                        If Upper < Max Then Max = Upper
                        If Lower > Min Then Min = Lower

                        Upper = hauptform.GV.SlotData(i).B.Attenuator
                        Lower = (-SummePegelMax) + hauptform.GV.SlotData(i).B.Attenuator
                        If Upper < Max Then Max = Upper
                        If Lower > Min Then Min = Lower
                    End If
                    If hauptform.GV.SlotData(i).Channels = 1 Then
                        Upper = hauptform.GV.SlotData(i).A.Attenuator
                        Lower = (-SummePegelMax) + hauptform.GV.SlotData(i).A.Attenuator
                        If Upper < Max Then Max = Upper
                        If Lower > Min Then Min = Lower
                    End If
                End If
            Next i
            Summe.Items.Clear()

            ' If the narrowing leaves Min above Max, the loop adds nothing and the list stays
            ' empty.
            For i = Max To Min Step -1
                Me.Summe.Items.Add(i)
            Next
            Summe.Text = 0
        End If
    End Sub
    Private Sub Summe_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Summe.MouseClick
        ' Opens the drop-down on any click inside the box, not only on its arrow.
        sender.DroppedDown = True
    End Sub
    Private Sub Summe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Summe.SelectedIndexChanged
        Dim Diff
        ' Ignored before loading finishes and while a pass is running, so InfoForm is never shown
        ' twice.
        If Me.Loaded And Not IForm Then
            If Not hauptform.GV.AttenuatorValue < 0 Then
                If dBuse Then
                    hauptform.display("Attn:" & hauptform.GV.AttenuatorValue, False)
                    ' Subtracts the chosen value from AttenuatorValue: 5 with a selection of -3
                    ' gives 8. The reload rebuilds the list around the new value.
                    hauptform.GV.AttenuatorValue = hauptform.GV.AttenuatorValue - Summe.Text
                    PegelForm_Load(Nothing, Nothing)
                Else
                    ' Negates the selection, undoing the sign flip SetSumme applies to the text:
                    ' -5 gives 5.
                    hauptform.GV.AttenuatorValue = -Summe.Text
                End If
                hauptform.display("Attn:" & hauptform.GV.AttenuatorValue, False)
                hauptform.SetOutputAntenuator()
                PegelForm_Load(Nothing, Nothing)
                ' When AttenuatorValue is non-negative, only it changes, and the per-slot pass
                ' below is skipped.
                Exit Sub
            End If

            ' Any exception ends processing with a message; IForm is reset and InfoForm disposed
            ' there too.
            Try

                ' Centres InfoForm over this form.
                InfoForm.Left = Me.Left + Me.Width / 2 - InfoForm.Width / 2
                InfoForm.Top = Me.Top + Me.Height / 2 - InfoForm.Height / 2
                InfoForm.Info.Text = ""
                ' Set before InfoForm is shown so that selections made meanwhile are dropped by
                ' the guard above.
                IForm = True
                ' Cleared so that an earlier cancel does not stop this run. Once it is set during
                ' the loop, the remaining slots are skipped.
                hauptform.GVArr.Canceld = False
                InfoForm.Show()

                For i = 1 To 8
                    If Not hauptform.GVArr.Canceld Then
                        If hauptform.GetValueLine(hauptform.GV.SlotData(i).A.Stat, "a:", True, "-1") >= 0 Then
                            If (hauptform.GV.SlotData(i).Channels = 4) And hauptform.GV.SlotData(i).DucCard Then
                                ' For four-channel DucCard slots the stored A attenuator is
                                ' permanently lowered by the selection. The sent level is
                                ' -(Attenuator + ZFAttenuator), clamped to at most 0. For example,
                                ' attenuator 4 with selection -2 becomes 6; with ZFAttenuator 1
                                ' the sent level is -7.
                                hauptform.GV.SlotData(i).A.Attenuator -= Val(Summe.Text)
                                Diff = (hauptform.GV.SlotData(i).A.Attenuator + hauptform.GV.SlotData(i).A.ZFAttenuator) * -1
                                If (Diff > 0) Then Diff = 0
                                InfoForm.Info.Text = "Card " & i & "A Level:" & Diff
                                SendPegel(i, 1, Diff, False, False)
                            End If
                            If hauptform.GV.SlotData(i).CardType = "S2->Quad" Then
                                ' S2->Quad slots update A and C the same way, and send them as
                                ' channels 1 and 3.
                                hauptform.GV.SlotData(i).A.Attenuator -= Val(Summe.Text)
                                Diff = (hauptform.GV.SlotData(i).A.Attenuator + hauptform.GV.SlotData(i).A.ZFAttenuator) * -1
                                If (Diff > 0) Then Diff = 0
                                InfoForm.Info.Text = "Card " & i & "A Level:" & Diff
                                SendPegel(i, 1, Diff, False, False)
                                hauptform.GV.SlotData(i).C.Attenuator -= Val(Summe.Text)
                                Diff = (hauptform.GV.SlotData(i).C.Attenuator + hauptform.GV.SlotData(i).C.ZFAttenuator) * -1
                                If (Diff > 0) Then Diff = 0
                                InfoForm.Info.Text = "Card " & i & "C Level:" & Diff
                                SendPegel(i, 3, Diff, False, False)
                            End If
                            If (hauptform.GV.SlotData(i).Channels = 2) And (hauptform.GetValueLine(hauptform.GV.SlotData(i).A.Stat, "a:", True, "-1") >= 0) Then
                                ' Two-channel slots send A and B without changing their stored
                                ' attenuators. The level is -(Attenuator - selection), clamped to
                                ' at most 0: attenuator 4 with selection -2 sends -6. Only channel
                                ' A passes True as the fourth SendPegel argument.
                                Diff = (hauptform.GV.SlotData(i).A.Attenuator - Summe.Text) * -1
                                If (Diff > 0) Then Diff = 0
                                InfoForm.Info.Text = "Card " & i & "A " & Diff
                                SendPegel(i, 1, Diff, True, False)
                                Diff = (hauptform.GV.SlotData(i).B.Attenuator - Summe.Text) * -1
                                If (Diff > 0) Then Diff = 0
                                InfoForm.Info.Text = "Card " & i & "B Level:" & Diff
                                SendPegel(i, 2, Diff, False, False)
                            End If

                            If hauptform.GV.SlotData(i).Channels = 1 Then
                                ' One-channel slots follow the same formula as two-channel slots,
                                ' for A only.
                                Diff = (hauptform.GV.SlotData(i).A.Attenuator - Summe.Text) * -1
                                If (Diff > 0) Then Diff = 0
                                InfoForm.Info.Text = "Card " & i & "A Level:" & Diff
                                SendPegel(i, 1, Diff, True, False)
                            End If
                        End If
                    End If
                Next i
                ' Normal end: the guard is released, InfoForm is disposed, the cancel flag is
                ' cleared, and the form reloads to show the new attenuator values.
                IForm = False
                InfoForm.Dispose()
                hauptform.GVArr.Canceld = False
                PegelForm_Load(Nothing, Nothing)
            Catch
                IForm = False
                InfoForm.Dispose()
                MsgBox(Err.Description)
            End Try
        End If
    End Sub

    Private Sub AutoLevelBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoLevelBut.Click
        ' The form stays disabled for the whole pass. It is re-enabled on success and again after
        ' the Try, so it also recovers after an error or when the guard skips the work.
        Me.Enabled = False
        Dim Level

        ' BasisLevel is kept as the combo text and converted implicitly wherever it is used in
        ' arithmetic.
        Dim BasisLevel As Object = BasisLevelComboBox.Text
        hauptform.display("Headend " & hauptform.GV.DHxHeadend, False)
        ' QamDiff converted once with Val. Some branches below re-read QamDiff.Text instead; both
        ' give the same value.
        Dim sollist As Integer = Val(QamDiff.Text)
        If Loaded And Not IForm Then
            Dim offset = 0
            Try

                InfoForm.Left = Me.Left + Me.Width / 2 - InfoForm.Width / 2
                InfoForm.Top = Me.Top + Me.Height / 2 - InfoForm.Height / 2
                InfoForm.Info.Text = ""
                InfoForm.Show()
                IForm = True
                For i = 1 To 8
                    offset = 0
                    If Not hauptform.GVArr.Canceld Then
                        ' Only slots with a non-negative A status and MainTech set are leveled.
                        If ((hauptform.GetValueLine(hauptform.GV.SlotData(i).A.Stat, "a:", True, "-1") >= 0) And hauptform.GV.SlotData(i).MainTech) Then
                            ' S2Type outputs get a fixed -10 on channels 1 and 2, each preceded by
                            ' a 200 ms pause.
                            If hauptform.GV.SlotData(i).OutputType = hauptform.S2Type Then
                                Level = -10
                                InfoForm.Info.Text = "Card " & i & "A Level:" & Level
                                InfoForm.Info.Refresh()
                                hauptform.sleep(200)
                                SendPegel(i, 1, Level, True, True)
                                InfoForm.Info.Text = "Card " & i & "B Level:" & Level
                                InfoForm.Info.Refresh()
                                hauptform.sleep(200)
                                SendPegel(i, 2, Level, False, False)
                            End If

                            ' For HDMI or AV inputs, a channel with QAM 256 gets -BasisLevel and
                            ' any other constellation gets -(QamDiff + BasisLevel). For example,
                            ' BasisLevel 4 and QamDiff 2 give -4 and -6. Channel C is sent as 3
                            ' only when the slot has more than two channels.
                            If (hauptform.GV.SlotData(i).InputType = hauptform.HDMIType) Or (hauptform.GV.SlotData(i).InputType = hauptform.AVType) Then
                                If hauptform.GV.SlotData(i).A.QAMConstellation = 256 Then
                                    Level = -BasisLevel
                                Else
                                    Level = -(Val(QamDiff.Text) + Val(BasisLevel))
                                End If
                                InfoForm.Info.Text = "Card " & i & "A Level:" & Level
                                InfoForm.Info.Refresh()
                                SendPegel(i, 1, Level, False, False)
                                If hauptform.GV.SlotData(i).Channels > 2 Then
                                    If hauptform.GV.SlotData(i).C.QAMConstellation = 256 Then
                                        Level = -BasisLevel
                                    Else
                                        Level = -(Val(QamDiff.Text) + Val(BasisLevel))
                                    End If
                                    InfoForm.Info.Text = "Card " & i & "C Level:" & Level
                                    InfoForm.Info.Refresh()
                                    SendPegel(i, 3, Level, False, False)
                                End If
                            ElseIf (hauptform.GV.SlotData(i).OutputType = hauptform.QamType) Or (hauptform.GV.SlotData(i).OutputType = hauptform.CofdmType) Then
                                If hauptform.GV.SlotData(i).A.QAMConstellation = 256 Then
                                    Level = -BasisLevel
                                Else
                                    Level = -(sollist + BasisLevel)
                                End If
                                InfoForm.Info.Text = "Card " & i & "A Level:" & Level
                                InfoForm.Info.Refresh()
                                hauptform.sleep(200)
                                SendPegel(i, 1, Level, True, True)
                                If (Not hauptform.GV.SlotData(i).InputType = hauptform.HDMIType) Then
                                    If hauptform.GV.SlotData(i).B.QAMConstellation = 256 Then
                                        Level = -BasisLevel
                                    Else
                                        Level = -(sollist + BasisLevel)
                                    End If
                                    InfoForm.Info.Text = "Card " & i & "B Level:" & Level
                                    InfoForm.Info.Refresh()
                                    hauptform.sleep(200)
                                    ' Four-channel slots send B with both trailing flags True;
                                    ' other slots send it with both False.
                                    If hauptform.GV.SlotData(i).Channels = 4 Then
                                        SendPegel(i, 2, Level, True, True)
                                    Else
                                        SendPegel(i, 2, Level, False, False)
                                    End If
                                End If
                                ' C and D are sent only for four-channel slots. D is the only
                                ' channel sent with the flags False, True.
                                If (hauptform.GV.SlotData(i).Channels = 4) And (hauptform.GetValueLine(hauptform.GV.SlotData(i).A.Stat, "a:", True, "-1") >= 0) Then
                                    If hauptform.GV.SlotData(i).C.QAMConstellation = 256 Then
                                        Level = -BasisLevel
                                    Else
                                        Level = -(Val(QamDiff.Text) + BasisLevel)
                                    End If
                                    InfoForm.Info.Text = "Card " & i & "C Level:" & Level
                                    InfoForm.Info.Refresh()
                                    hauptform.sleep(200)
                                    SendPegel(i, 3, Level, True, True)
                                    If Not hauptform.GV.SlotData(i).InputType = hauptform.HDMIType Then
                                        If hauptform.GV.SlotData(i).D.QAMConstellation = 256 Then
                                            Level = -BasisLevel
                                        Else
                                            Level = -(sollist + BasisLevel)
                                        End If

                                        Level = Level + offset
                                        InfoForm.Info.Text = "Card " & i & "D Level:" & Level
                                        InfoForm.Info.Refresh()
                                        hauptform.sleep(200)
                                        SendPegel(i, 4, Level, False, True)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                ' After the slots are done, a non-negative AttenuatorValue is updated as in the
                ' selection handler. Without dBuse, the headend count first resets Summe: headend
                ' 4 with BasisLevel 4 gives -4 (attenuator 4), and headend 8 gives -5 (attenuator
                ' 5). Any other headend keeps the current Summe text.
                If Not hauptform.GV.AttenuatorValue < 0 Then
                    If dBuse Then
                        hauptform.display("Attn:" & hauptform.GV.AttenuatorValue, False)
                        hauptform.GV.AttenuatorValue = hauptform.GV.AttenuatorValue - Summe.Text
                        PegelForm_Load(Nothing, Nothing)
                    Else
                        hauptform.display("headend " & hauptform.GV.DHxHeadend, False)
                        If hauptform.GV.DHxHeadend = 4 Then
                            Summe.Text = -4 - (4 - BasisLevel)
                        End If
                        If hauptform.GV.DHxHeadend = 8 Then
                            Summe.Text = -5 - (4 - BasisLevel)
                        End If
                        hauptform.GV.AttenuatorValue = -Summe.Text
                    End If
                    hauptform.display("Attn:" & hauptform.GV.AttenuatorValue, False)
                    hauptform.SetOutputAntenuator()
                End If

                IForm = False
                hauptform.GVArr.Canceld = False
                InfoForm.Dispose()
                ' Slot 0 is selected through SetActiveSlot after the pass; the three flags are
                ' passed as False.
                hauptform.SetActiveSlot(0, False, False, False)
                Me.Enabled = True
                IForm = False
                PegelForm_Load(Nothing, Nothing)
            Catch ex As Exception
                ' On any error the guard is released and InfoForm is disposed. The slots already
                ' sent keep their new levels, and the form is re-enabled after the Try.
                IForm = False
                InfoForm.Dispose()
                MsgBox(Err.Description)
            End Try
        End If
        Me.Enabled = True
    End Sub
End Class
