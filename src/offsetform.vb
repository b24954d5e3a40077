''' <summary>
''' Programs two signed offsets, an HDMI setting and batches of raw text commands onto one of eight
''' slots chosen by radio buttons, sending each command through hauptform.SendComdataS2Qam after
''' hauptform.SetActiveSlot. ProgOffset turns the A and B radio choices into signed numbers and
''' sends them, and SaveBut_Click follows them with SSAVE unless ProgOffset set
''' hauptform.GVArr.Canceld. The Load buttons fill ListBox1 from text files whose paths are kept in
''' hauptform.GVArr, and VorBut, ZuruckBut and StartBut step through or run those lines. The
''' StoppButton field and the captions of StartBut and ResetTestBut carry stop requests between
''' repeated clicks of the same button.
''' </summary>
Public Class OffSetForm

    ''' <summary>
    ''' Set to True by a second click on StartBut; the loop of the StartBut_Click call that is still
    ''' running reads it on each pass to end the batch.
    ''' </summary>
    Dim StoppButton As Boolean

    ''' <summary>
    ''' Reads the chosen slot and the A and B offset radio groups, then sends offset A and offset B
    ''' as two separate commands; any exception is shown and sets Canceld so the caller skips
    ''' saving.
    ''' </summary>
    Private Sub ProgOffset()
        ' Cleared first so a Canceld left over from an earlier failed run does not block the SSAVE
        ' in SaveBut_Click.
        hauptform.GVArr.Canceld = False
        ' Before the card commands are sent, HeadendTypeCombo is moved from index 0 to index 1.
        If hauptform.HeadendTypeCombo.SelectedIndex = 0 Then hauptform.HeadendTypeCombo.SelectedIndex = 1
        'Select slot
        Dim aslot
        ' Each check overwrites the previous one, so the highest-numbered checked slot wins; with
        ' none checked aslot stays Nothing.
        If Slot1.Checked = True Then aslot = 1
        If Slot2.Checked = True Then aslot = 2
        If Slot3.Checked = True Then aslot = 3
        If Slot4.Checked = True Then aslot = 4
        If Slot5.Checked = True Then aslot = 5
        If Slot6.Checked = True Then aslot = 6
        If Slot7.Checked = True Then aslot = 7
        If Slot8.Checked = True Then aslot = 8
        hauptform.SetActiveSlot(aslot, False, True, False)

        'Progr. OffsetA
        Dim MyOff As Integer
        Try
            ' MyOff is built as the digit, plus 10 if OffAA is checked, negated if AMin is
            ' checked, then scaled by 10: OffA3 with OffAA and AMin gives 3, 13, -13 and finally
            ' -130, sent as 0SETZT-130.
            If OffA0.Checked = True Then MyOff = 0
            If OffA1.Checked = True Then MyOff = 1
            If OffA2.Checked = True Then MyOff = 2
            If OffA3.Checked = True Then MyOff = 3
            If OffA4.Checked = True Then MyOff = 4
            If OffA5.Checked = True Then MyOff = 5
            If OffA6.Checked = True Then MyOff = 6
            If OffA7.Checked = True Then MyOff = 7
            If OffA8.Checked = True Then MyOff = 8
            If OffA9.Checked = True Then MyOff = 9
            If OffAA.Checked = True Then MyOff = MyOff + 10
            If AMin.Checked = True Then MyOff = -MyOff
            MyOff = MyOff * 10
            ' A failed send only shows Error; offset B is still sent afterwards.
            If Not hauptform.SendComdataS2Qam("0SETZT" & MyOff, "", False, 1.6D, False, True, False, False) Then MsgBox("Error")

            'Progr. OffsetB
            MyOff = 0
            If OffB0.Checked = True Then MyOff = 0
            If OffB1.Checked = True Then MyOff = 1
            If OffB2.Checked = True Then MyOff = 2
            If OffB3.Checked = True Then MyOff = 3
            If OffB4.Checked = True Then MyOff = 4
            If OffB5.Checked = True Then MyOff = 5
            If OffB6.Checked = True Then MyOff = 6
            If OffB7.Checked = True Then MyOff = 7
            If OffB8.Checked = True Then MyOff = 8
            If OffB9.Checked = True Then MyOff = 9
            If OffBA.Checked = True Then MyOff = MyOff + 10
            If BMin.Checked = True Then MyOff = -MyOff
            MyOff = MyOff * 10
            ' The prefix for offset B depends on the slot's channel count: 2SETZT when SlotData
            ' reports exactly 4 channels, 1SETZT for any other count.
            If hauptform.GV.SlotData(aslot).Channels = 4 Then
                If Not hauptform.SendComdataS2Qam("2SETZT" & MyOff, "", False, 1.6D, False, True, False, False) Then MsgBox("Error")
            Else
                If Not hauptform.SendComdataS2Qam("1SETZT" & MyOff, "", False, 1.6D, False, True, False, False) Then MsgBox("Error")
            End If
        Catch
            ' Canceld is set only here, so SaveBut_Click sends SSAVE after every run that raised
            ' no exception, even one where a send returned False.
            MsgBox(Err.Description)
            hauptform.GVArr.Canceld = True
        End Try
    End Sub

    Private Sub SaveBut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveBut.Click
        Try
            If hauptform.HeadendTypeCombo.SelectedIndex = 0 Then hauptform.HeadendTypeCombo.SelectedIndex = 1
            ' Disabled while sending so a second click cannot start another programming run. Any
            ' exception is shown, and the button is always re-enabled below.
            SaveBut.Enabled = False
            ProgOffset()
            ' SSAVE runs only after both offsets have been sent, so it stores the values just
            ' programmed; not after an error in ProgOffset, which sets Canceld.
            If Not hauptform.GVArr.Canceld AndAlso Not hauptform.SendComdataS2Qam("SSAVE", "", False, 1.6D, False, True, False, False) Then MsgBox("Error")
        Catch
            MsgBox(Err.Description)
        End Try
        SaveBut.Enabled = True
    End Sub

    ''' <summary>
    ''' Each opening starts with both signs positive and without the +10 choice, and forces
    ''' HeadendTypeCombo to index 1 instead of only moving it off index 0 as the other handlers do.
    ''' </summary>
    Private Sub OffSetForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AMin.Checked = False
        BMin.Checked = False
        OffBA.Checked = False
        OffAA.Checked = False
        hauptform.GV.DH8TWINSoft = 0
        hauptform.HeadendTypeCombo.SelectedIndex = 1
    End Sub

    Private Sub CloseBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBut.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on a click of any of the eight slot buttons: it clears the sign and +10 choices so
    ''' values set for one slot are not carried to the next, then shows the slot's four ModKanal
    ''' values and its ZFTRIM0 and ZFTRIM2 lines from SINFO.
    ''' </summary>
    Private Sub Deletevalue(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Slot7.Click, Slot6.Click, Slot5.Click, Slot4.Click, Slot3.Click, Slot2.Click, Slot1.Click, Slot8.Click
        AMin.Checked = False
        BMin.Checked = False
        OffBA.Checked = False
        OffAA.Checked = False
        Dim S As Integer

        If Slot1.Checked = True Then S = 1
        If Slot2.Checked = True Then S = 2
        If Slot3.Checked = True Then S = 3
        If Slot4.Checked = True Then S = 4
        If Slot5.Checked = True Then S = 5
        If Slot6.Checked = True Then S = 6
        If Slot7.Checked = True Then S = 7
        If Slot8.Checked = True Then S = 8
        KanalLabel.Text = hauptform.GV.SlotData(S).A.ModKanal & " " & hauptform.GV.SlotData(S).B.ModKanal & " " & hauptform.GV.SlotData(S).C.ModKanal & " " & hauptform.GV.SlotData(S).D.ModKanal
        KanalLabel.Text &= "   -  ZF0:" & hauptform.GetValueLine(hauptform.GV.SlotData(S).SINFO, "ZFTRIM0:", True, "?")
        KanalLabel.Text &= " - ZF1:" & hauptform.GetValueLine(hauptform.GV.SlotData(S).SINFO, "ZFTRIM2:", True, "?")

    End Sub

    ''' <summary>
    ''' Sends SSETHD4V followed by the typed text to the selected slot, then SSAVE with 4D in place
    ''' of the 1.6D the other sends pass; an empty answer, including Cancel on the InputBox, sends
    ''' nothing.
    ''' </summary>
    Private Sub SetHDMIBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetHDMIBut.Click
        Dim S
        If Slot1.Checked = True Then S = 1
        If Slot2.Checked = True Then S = 2
        If Slot3.Checked = True Then S = 3
        If Slot4.Checked = True Then S = 4
        If Slot5.Checked = True Then S = 5
        If Slot6.Checked = True Then S = 6
        If Slot7.Checked = True Then S = 7
        If Slot8.Checked = True Then S = 8
        hauptform.SetActiveSlot(S, False, False, False)
        Dim Exp As Object

        Exp = InputBox("???", "???", "A")
        If Exp <> "" Then
            hauptform.SendComdataS2Qam("SSETHD4V" & Exp, "", False, 1.6D, False, True, False, False)
            hauptform.SendComdataS2Qam("SSAVE", "", False, 4D, False, True, False, False)
        End If
    End Sub

    ''' <summary>
    ''' Sends the selected ListBox1 line as one command, shows the reply through hauptform.display
    ''' and moves the selection on, so repeated clicks step through a loaded batch.
    ''' </summary>
    Private Sub VorBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VorBut.Click
        Dim S
        If Slot1.Checked = True Then S = 1
        If Slot2.Checked = True Then S = 2
        If Slot3.Checked = True Then S = 3
        If Slot4.Checked = True Then S = 4
        If Slot5.Checked = True Then S = 5
        If Slot6.Checked = True Then S = 6
        If Slot7.Checked = True Then S = 7
        If Slot8.Checked = True Then S = 8
        hauptform.SetActiveSlot(S, False, True, False)
        If hauptform.HeadendTypeCombo.SelectedIndex = 0 Then hauptform.HeadendTypeCombo.SelectedIndex = 1

        Dim Befehl As Object
        Befehl = ListBox1.SelectedItem
        hauptform.SetActiveSlot(hauptform.GV.ActiveSlot, False, True, False)
        Dim Antwort
        hauptform.SendComdataS2Qam(Befehl, Antwort, False, 1.6D, True, True, False, False)
        hauptform.display(Antwort, False)

        ' Advances to the next line and wraps after the last: with 5 items and index 4 selected, 5
        ' > 5 fails and index 0 is selected; with nothing selected (index -1) the first item is
        ' selected.
        If ListBox1.Items.Count > ListBox1.SelectedIndex + 1 Then
            ListBox1.SetSelected(ListBox1.SelectedIndex + 1, True)
        ElseIf ListBox1.Items.Count > 0 Then
            ListBox1.SetSelected(0, True)
        End If
    End Sub

    Private Sub ZuruckBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZuruckBut.Click
        ' Stops at the first line instead of wrapping as VorBut does; a SelectedIndex of -1 also
        ' exits.
        If ListBox1.SelectedIndex <= 0 Then Exit Sub
        ListBox1.SetSelected(ListBox1.SelectedIndex - 1, True)
    End Sub

    ''' <summary>
    ''' The caption decides whether a click starts or stops; a stop click sets StoppButton for the
    ''' running loop and then passes through the rest of this handler, where its own loop exits on
    ''' the first check.
    ''' </summary>
    Private Sub StartBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartBut.Click
        If StartBut.Text <> "Stop" Then
            StartBut.Text = "Stop"
            StoppButton = False
        Else
            StartBut.Text = "Start"
            StoppButton = True
        End If
        ' Each run starts from the first line.
        If ListBox1.Items.Count > 0 Then ListBox1.SetSelected(0, True)
        Dim S
        If Slot1.Checked = True Then S = 1
        If Slot2.Checked = True Then S = 2
        If Slot3.Checked = True Then S = 3
        If Slot4.Checked = True Then S = 4
        If Slot5.Checked = True Then S = 5
        If Slot6.Checked = True Then S = 6
        If Slot7.Checked = True Then S = 7
        If Slot8.Checked = True Then S = 8
        hauptform.SetActiveSlot(S, False, True, False)
        If hauptform.HeadendTypeCombo.SelectedIndex = 0 Then hauptform.HeadendTypeCombo.SelectedIndex = 1

        Dim Befehl As Object
        Dim Antwort
        ' The loop runs Count times, so one run sends each line once from the top and leaves the
        ' selection wrapped back to the first line.
        For ee = 1 To ListBox1.Items.Count
            hauptform.Doevents()
            ' StoppButton is read right after hauptform.Doevents, so a stop click handled there
            ' prevents the next command from being sent.
            If StoppButton = True Then Exit For
            Befehl = ListBox1.SelectedItem
            hauptform.SetActiveSlot(hauptform.GV.ActiveSlot, False, True, False)
            hauptform.SendComdataS2Qam(Befehl, Antwort, False, 1.6D, True, True, False, False)
            hauptform.display(Antwort, False)

            If ListBox1.Items.Count > ListBox1.SelectedIndex + 1 Then
                ListBox1.SetSelected(ListBox1.SelectedIndex + 1, True)
            Else
                ListBox1.SetSelected(0, True)
            End If
        Next
        StartBut.Text = "Start"
    End Sub

    ''' <summary>
    ''' A right-click picks a file and stores its path in Batch1; any mouse button then reloads
    ''' ListBox1 from the stored path, so a left-click reloads the last chosen file and does nothing
    ''' while Batch1 is empty.
    ''' </summary>
    Private Sub Load1But_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Load1But.MouseDown

        Dim Filt

        If e.Button = Windows.Forms.MouseButtons.Right Then
            OpenFileDialog.Filter = Filt & " (*.txt" & ")|*.txt" & "|Alle Dateien (*.*)|*.*"
            If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                hauptform.display(OpenFileDialog.FileName, False)
                hauptform.GVArr.Batch1 = OpenFileDialog.FileName
            End If
        End If
        If hauptform.GVArr.Batch1 <> "" Then
            Dim Tests() As String = Split(My.Computer.FileSystem.ReadAllText(hauptform.GVArr.Batch1), vbCrLf)
            ListBox1.Items.Clear()
            ' The loop starts at index 1, so the first line of the file is never listed; a file
            ' whose text ends in vbCrLf adds an empty last item.
            For i = 1 To UBound(Tests)
                ListBox1.Items.Add(Tests(i))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Same as Load1But_MouseDown, with the path kept in Batch2.
    ''' </summary>
    Private Sub Load2But_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Load2But.MouseDown
        Dim Filt

        If e.Button = Windows.Forms.MouseButtons.Right Then
            OpenFileDialog.Filter = Filt & " (*.txt" & ")|*.txt" & "|Alle Dateien (*.*)|*.*"
            If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                hauptform.display(OpenFileDialog.FileName, False)
                hauptform.GVArr.Batch2 = OpenFileDialog.FileName
            End If
        End If
        If hauptform.GVArr.Batch2 <> "" Then
            Dim Tests() As String = Split(My.Computer.FileSystem.ReadAllText(hauptform.GVArr.Batch2), vbCrLf)
            ListBox1.Items.Clear()
            For i = 1 To UBound(Tests)
                ListBox1.Items.Add(Tests(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same as Load1But_MouseDown, with the path kept in Batch3.
    ''' </summary>
    Private Sub Load3But_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Load3But.MouseDown
        Dim Filt

        If e.Button = Windows.Forms.MouseButtons.Right Then
            OpenFileDialog.Filter = Filt & " (*.txt" & ")|*.txt" & "|Alle Dateien (*.*)|*.*"
            If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                hauptform.display(OpenFileDialog.FileName, False)
                hauptform.GVArr.Batch3 = OpenFileDialog.FileName
            End If
        End If
        If hauptform.GVArr.Batch3 <> "" Then
            Dim Tests() As String = Split(My.Computer.FileSystem.ReadAllText(hauptform.GVArr.Batch3), vbCrLf)
            ListBox1.Items.Clear()
            For i = 1 To UBound(Tests)
                ListBox1.Items.Add(Tests(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same as Load1But_MouseDown, with the path kept in Batch4.
    ''' </summary>
    Private Sub Load4But_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Load4But.MouseDown
        Dim Filt

        If e.Button = Windows.Forms.MouseButtons.Right Then
            OpenFileDialog.Filter = Filt & " (*.txt" & ")|*.txt" & "|Alle Dateien (*.*)|*.*"
            If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                hauptform.display(OpenFileDialog.FileName, False)
                hauptform.GVArr.Batch4 = OpenFileDialog.FileName
            End If
        End If
        If hauptform.GVArr.Batch4 <> "" Then
            Dim Tests() As String = Split(My.Computer.FileSystem.ReadAllText(hauptform.GVArr.Batch4), vbCrLf)
            ListBox1.Items.Clear()
            For i = 1 To UBound(Tests)
                ListBox1.Items.Add(Tests(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Resets all eight slots in turn, waits 30 rounds of sleepWait(1000), and repeats while the
    ''' caption reads Stop Reset Test; a second click flips the caption to Reset Test, which the
    ''' running click sees in its wait loop and its While test.
    ''' </summary>
    Private Sub ResetTestBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetTestBut.Click
        If hauptform.HeadendTypeCombo.SelectedIndex = 0 Then hauptform.HeadendTypeCombo.SelectedIndex = 1

        If ResetTestBut.Text = "Stop Reset Test" Then ResetTestBut.Text = "Reset Test" Else ResetTestBut.Text = "Stop Reset Test"
        Do While ResetTestBut.Text = "Stop Reset Test"
            'Reset
            For I = 1 To 8
                hauptform.SetActiveSlot(I, False, True, False)
                hauptform.ResetCard(I)
            Next
            For I = 1 To 30
                hauptform.sleepWait(1000)
                ' The caption is checked after every wait, so a stop takes effect after one
                ' sleepWait call rather than all 30; a stop during the reset loop takes effect
                ' only after all eight ResetCard calls.
                If ResetTestBut.Text <> "Stop Reset Test" Then Exit Sub
            Next
        Loop
    End Sub
End Class
