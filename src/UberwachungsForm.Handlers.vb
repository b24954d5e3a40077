' Shows a monitoring panel for 32 slots, four bases with eight cards each, and lets the user
' choose which cassette to monitor and set the CN values. Each slot has an oval and a label. Oval
' codes put the card number first and the base letter A to D second. Label numbers are
' card*10+base. The per-slot status text lives in StatusLockArr at index (base-1)*8+card, and the
' ovals, labels and status box are painted from it. Settings go through the user's registry: Load
' reads them and OK writes them back. Start/Stop toggles hauptform.GVArr.Canceld and runs
' Uberwachen, and ResetBut only sets ResetToDefault for that loop to act on.
Partial Public Class UberwachungsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hiding keeps this form instance alive. Load fires only before the first display, so it does
    ''' not rebuild the cassette list when the form is shown again.
    ''' </summary>
    Private Sub OkBut_Click(sender As Object, e As EventArgs) Handles OkBut.Click
        'speichern
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\DH8Twinqam", "SurveillanceCard", KassetteCombo.SelectedIndex)
        ' CNValue and CNMinValue keep the raw text, decimal comma included. The key names differ
        ' only in case, and registry key names ignore case, so Load reads the same key.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\DH8Twinqam", "CNValue", CNWertTextBox.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\DH8Twinqam", "CNMinValue", CNMinTextBox.Text)

        Me.Hide()
    End Sub
    ''' <summary>
    ''' Maps a code such as "3B" (card 3, base 2) to its oval. There is no ElseIf, so every test
    ''' runs, but the codes are distinct, so at most one oval changes and an unknown code changes
    ''' nothing.
    ''' </summary>
    Public Sub SetOval(nr As String, Farbe As Color)
        If nr = "1A" Then Oval1A.FillColor = Farbe
        If nr = "1B" Then Oval1B.FillColor = Farbe
        If nr = "2A" Then Oval2A.FillColor = Farbe
        If nr = "2B" Then Oval2B.FillColor = Farbe
        If nr = "3A" Then Oval3A.FillColor = Farbe
        If nr = "3B" Then Oval3B.FillColor = Farbe

        If nr = "4A" Then Oval4A.FillColor = Farbe
        If nr = "4B" Then Oval4B.FillColor = Farbe
        If nr = "5A" Then Oval5A.FillColor = Farbe
        If nr = "5B" Then Oval5B.FillColor = Farbe
        If nr = "6A" Then Oval6A.FillColor = Farbe
        If nr = "6B" Then Oval6B.FillColor = Farbe

        If nr = "7A" Then Oval7A.FillColor = Farbe
        If nr = "7B" Then Oval7B.FillColor = Farbe
        If nr = "8A" Then Oval8A.FillColor = Farbe
        If nr = "8B" Then Oval8B.FillColor = Farbe

        If nr = "1C" Then Oval1C.FillColor = Farbe
        If nr = "1D" Then Oval1D.FillColor = Farbe
        If nr = "2C" Then Oval2C.FillColor = Farbe
        If nr = "2D" Then Oval2D.FillColor = Farbe
        If nr = "3C" Then Oval3C.FillColor = Farbe
        If nr = "3D" Then Oval3D.FillColor = Farbe

        If nr = "4C" Then Oval4C.FillColor = Farbe
        If nr = "4D" Then Oval4D.FillColor = Farbe
        If nr = "5C" Then Oval5C.FillColor = Farbe
        If nr = "5D" Then Oval5D.FillColor = Farbe
        If nr = "6C" Then Oval6C.FillColor = Farbe
        If nr = "6D" Then Oval6D.FillColor = Farbe

        If nr = "7C" Then Oval7C.FillColor = Farbe
        If nr = "7D" Then Oval7D.FillColor = Farbe
        If nr = "8C" Then Oval8C.FillColor = Farbe
        If nr = "8D" Then Oval8D.FillColor = Farbe


    End Sub

    Private Sub UberwachungsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim KN, I, K As Integer
        Dim x, y As Integer
        'Card Reset
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\DH8TwinQAM", "ResetBut", 0) = 1 Then
            ResetBut.Visible = True
        End If
        'clear Ovals
        For KN = 1 To 8
            SetOval(KN & "A", Color.LightGray)
            SetOval(KN & "B", Color.LightGray)
            SetOval(KN & "C", Color.LightGray)
            SetOval(KN & "D", Color.LightGray)
        Next

        ResetFarbe()

        'clear labels
        For x = 1 To 4
            For y = 1 To 8
                SetLabel(y & x, "")
            Next
        Next

        'rescan Kassetten
        KassetteCombo.Items.Clear()
        'Wert aus der Registry lesen und anzeigen
        CNWertTextBox.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\DH8TwinQAM", "CNValue", "14")
        CNMinTextBox.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\DH8TwinQAM", "CNMinValue", "16,5")

        ' Only slots whose InputType equals hauptform.QamType are listed, in base-then-card order;
        ' matches at base 1 card 4 and base 2 card 1 become entries 0 and 1.
        For I = 1 To 4
            For K = 1 To 8
                If hauptform.GVArr.GV5(I).SlotData(K).InputType = hauptform.QamType Then KassetteCombo.Items.Add("Basis " & I & " cassette " & K)
            Next
        Next

        ' The placeholder keeps the list non-empty, so index 0 is always a valid selection.
        If KassetteCombo.Items.Count = 0 Then
            KassetteCombo.Items.Add("No avaliable")
            KassetteCombo.SelectedIndex = 0
        Else
            Dim SavedIndex
            ' The stored value is a list position, not a base and card, so if the set of matching
            ' cassettes changes it selects whichever cassette now sits at that position; a stored
            ' index past the end falls back to 0.
            SavedIndex = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\DH8TwinQAM", "SurveillanceCard", 0)
            If SavedIndex < KassetteCombo.Items.Count Then
                KassetteCombo.SelectedIndex = SavedIndex
            Else
                KassetteCombo.SelectedIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Paints an oval orange when its card has MainTech set and its status text is non-empty.
    ''' Everything else is left as it is, so callers grey the ovals first, as Load does. For
    ''' example, base 3 card 5 reads StatusLockArr(21) and paints "5C".
    ''' </summary>
    Public Sub ResetFarbe()
        Dim X, V As Integer
        For X = 1 To 8 'KN
            If hauptform.GVArr.GV5(1).SlotData(X).MainTech = True Then
                ' The empty Then branch means only a non-empty status reaches SetOval.
                If StatusLockArr(0 + X) = "" Then
                Else
                    SetOval(X & "A", Color.Orange)
                End If
            End If
        Next
        For V = 1 To 8 'KN
            If hauptform.GVArr.GV5(2).SlotData(V).MainTech = True Then
                If StatusLockArr(8 + V) = "" Then
                Else
                    SetOval(V & "B", Color.Orange)
                End If
            End If
        Next
        For V = 1 To 8 'KN
            If hauptform.GVArr.GV5(3).SlotData(V).MainTech = True Then
                If StatusLockArr(16 + V) = "" Then
                Else
                    SetOval(V & "C", Color.Orange)
                End If
            End If
        Next
        For V = 1 To 8 'KN
            If hauptform.GVArr.GV5(4).SlotData(V).MainTech = True Then
                If StatusLockArr(24 + V) = "" Then
                Else
                    SetOval(V & "D", Color.Orange)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mid keeps at most 28 characters and leaves shorter or empty text unchanged. Nr must be
    ''' card*10+base with card 1 to 8 and base 1 to 4; any other number is ignored.
    ''' </summary>
    Public Sub SetLabel(Nr As Integer, txt As String)
        txt = Mid(txt, 1, 28)
        If Nr = 11 Then Label11.Text = txt
        If Nr = 21 Then Label21.Text = txt
        If Nr = 31 Then Label31.Text = txt
        If Nr = 41 Then Label41.Text = txt
        If Nr = 51 Then Label51.Text = txt
        If Nr = 61 Then Label61.Text = txt
        If Nr = 71 Then Label71.Text = txt
        If Nr = 81 Then Label81.Text = txt

        If Nr = 12 Then Label12.Text = txt
        If Nr = 22 Then Label22.Text = txt
        If Nr = 32 Then Label32.Text = txt
        If Nr = 42 Then Label42.Text = txt
        If Nr = 52 Then Label52.Text = txt
        If Nr = 62 Then Label62.Text = txt
        If Nr = 72 Then Label72.Text = txt
        If Nr = 82 Then Label82.Text = txt

        If Nr = 13 Then Label13.Text = txt
        If Nr = 23 Then Label23.Text = txt
        If Nr = 33 Then Label33.Text = txt
        If Nr = 43 Then Label43.Text = txt
        If Nr = 53 Then Label53.Text = txt
        If Nr = 63 Then Label63.Text = txt
        If Nr = 73 Then Label73.Text = txt
        If Nr = 83 Then Label83.Text = txt

        If Nr = 14 Then Label14.Text = txt
        If Nr = 24 Then Label24.Text = txt
        If Nr = 34 Then Label34.Text = txt
        If Nr = 44 Then Label44.Text = txt
        If Nr = 54 Then Label54.Text = txt
        If Nr = 64 Then Label64.Text = txt
        If Nr = 74 Then Label74.Text = txt
        If Nr = 84 Then Label84.Text = txt
    End Sub
    Private Sub ShowStatus(sender As Object, e As EventArgs) Handles _
        Label14.Click, Label13.Click, Label12.Click, Label11.Click, _
        Label24.Click, Label23.Click, Label22.Click, Label21.Click, Label81.Click, Label82.Click, _
        Label34.Click, Label33.Click, Label32.Click, Label31.Click, Label72.Click, Label71.Click, _
        Label44.Click, Label43.Click, Label42.Click, Label41.Click, Label62.Click, Label61.Click, _
        Label54.Click, Label53.Click, Label52.Click, Label51.Click, Label84.Click, Label83.Click, _
        Label64.Click, Label63.Click, Label74.Click, Label73.Click

        Dim KN, TN
        ' The sixth character of the name is the card and the seventh is the base, which relies on
        ' the five-letter "Label" prefix. For Label14, KN is "1" and TN is "4", and the late-bound
        ' arithmetic turns (4-1)*8+"1" into index 25.
        KN = Mid(sender.name, 6, 1)
        TN = Mid(sender.name, 7, 1)
        StatusBox.Text = StatusLockArr((TN - 1) * 8 + KN)
        ' Cards with more than two channels show the first three characters of all four ModKanal
        ' values; other cards show only A and B.
        If hauptform.GVArr.GV5(TN).SlotData(KN).Channels > 2 Then
            StatusBoxLabel.Text = "Status basis:" & TN & " card:" & KN & " " & _
            Mid(hauptform.GVArr.GV5(TN).SlotData(KN).A.ModKanal, 1, 3) & ", " _
            & Mid(hauptform.GVArr.GV5(TN).SlotData(KN).B.ModKanal, 1, 3) & ", " _
            & Mid(hauptform.GVArr.GV5(TN).SlotData(KN).C.ModKanal, 1, 3) & ", " _
            & Mid(hauptform.GVArr.GV5(TN).SlotData(KN).D.ModKanal, 1, 3)
        Else
            StatusBoxLabel.Text = "Status basis:" & TN & " card:" & KN & " " & _
            Mid(hauptform.GVArr.GV5(TN).SlotData(KN).A.ModKanal, 1, 3) & ", " _
            & Mid(hauptform.GVArr.GV5(TN).SlotData(KN).B.ModKanal, 1, 3)
        End If
    End Sub


    ''' <summary>
    ''' Paints dark orange every slot with a non-empty status on all four bases, without greying the
    ''' ovals first, so earlier marks stay. An exception in the loop is swallowed by the empty Catch
    ''' and ends the scan, so the message uses only the slots checked before it.
    ''' </summary>
    Private Sub ShowErrorBut_Click(sender As System.Object, e As System.EventArgs) Handles ShowErrorBut.Click
        Dim X, KN As Integer, Farbe As Color
        Dim AnyError As Boolean
        Try
            For X = 1 To 4
                For KN = 1 To 8
                    If StatusLockArr((X - 1) * 8 + KN) <> "" Then
                        AnyError = True
                        Farbe = Color.DarkOrange
                        Select Case X
                            Case 1
                                SetOval(KN & "A", Farbe)
                            Case 2
                                SetOval(KN & "B", Farbe)
                            Case 3
                                SetOval(KN & "C", Farbe)
                            Case 4
                                SetOval(KN & "D", Farbe)
                        End Select
                    End If
                Next
            Next
        Catch
        End Try
        ' AnyError stays False only when no slot has a status text.
        If AnyError = False Then MsgBox("No Errrors")
    End Sub

    Private Sub KassetteCombo_Click(sender As Object, e As EventArgs) Handles KassetteCombo.Click
        ' sender is late-bound here, so this relies on the handler being attached only to the
        ' ComboBox; clicking anywhere on it opens the list.
        sender.DroppedDown = True
    End Sub

    ''' <summary>
    ''' For each MainTech card, appends four lines to StatusLockArr(0), one for each InAccArr column
    ''' 1 to 4 at row (base-1)*8+card. For example, base 2 card 3 adds "B2 3 A " followed by
    ''' InAccArr(11,1). Nothing here clears slot 0, so each click adds another block after the
    ''' previous text.
    ''' </summary>
    Private Sub ShowACCErrBut_Click(sender As Object, e As EventArgs) Handles ShowACCErrBut.Click
        Dim V As Integer, y As Integer
        For V = 1 To 4
            For y = 1 To 8
                If hauptform.GVArr.GV5(V).SlotData(y).MainTech = True Then
                    StatusLockArr(0) &= "B" & V & " " & y & " " & "A " & InAccArr((V - 1) * 8 + y, 1) & vbCrLf
                    StatusLockArr(0) &= "B" & V & " " & y & " " & "B " & InAccArr((V - 1) * 8 + y, 2) & vbCrLf
                    StatusLockArr(0) &= "B" & V & " " & y & " " & "C " & InAccArr((V - 1) * 8 + y, 3) & vbCrLf
                    StatusLockArr(0) &= "B" & V & " " & y & " " & "D " & InAccArr((V - 1) * 8 + y, 4) & vbCrLf
                End If
            Next
        Next

        StatusBox.Text = StatusLockArr(0)
    End Sub

    Private Sub StartStopBut_MouseDown(sender As Object, e As MouseEventArgs) Handles StartStopBut.MouseDown
        'Reset Modus
        If e.Button = MouseButtons.Right Then
            ' A right-click stores ResetBut=1, which Load reads to show the reset button on later
            ' openings, and it skips the start/stop toggle.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\DH8Twinqam", "ResetBut", 1)
            ResetBut.Visible = True
            Exit Sub
        End If
        'end Reset Modus
        If StartStopBut.Text = "Start" Then
            hauptform.GVArr.Canceld = False
            StartStopBut.Text = "Stop"
            OkBut.Enabled = False
            Uberwachen()
        Else
            ' Stop only raises hauptform.GVArr.Canceld and makes no call into the monitoring code
            ' itself.
            StartStopBut.Text = "Start"
            hauptform.GVArr.Canceld = True
            OkBut.Enabled = True
        End If
    End Sub

    Private Sub ResetBut_Click(sender As Object, e As EventArgs) Handles ResetBut.Click
        ' This only sets the flag; Uberwachen acts on it and clears it at the end of a pass.
        ResetToDefault = True

    End Sub

    ''' <summary>
    ''' Left empty because start/stop is handled in MouseDown, which also sees the right button that
    ''' Click does not report.
    ''' </summary>
    Private Sub StartStopBut_Click(sender As Object, e As EventArgs) Handles StartStopBut.Click
    End Sub


End Class
