''' <summary>
''' Repeatedly polls a list of slot and letter pairs typed into DiagKarten: for each pair it selects
''' the slot on hauptform, sends a "J" command to the QAM index taken from the letter, and reads
''' power, C/N, BER and error count from the reply. Each pass becomes one tab-separated line for
''' display, and also for displayErr when any value passes a limit. Both output routines append to a
''' text box that is cut back when it grows too long, and to a daily file in Temp. CancelFlag, set
''' by the second Start press or by Exit, ends the polling. The card list is kept in the registry
''' between Load and Exit.
''' </summary>
Public Class DiagForm
    Private CancelFlag As Boolean
    Private Sub StartBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartBut.Click
        DiagKarten.Focus()
        ' The same button starts and cancels the polling, and its caption tells which state it is
        ' in.
        If StartBut.Text <> "Cancel" Then
            StartBut.Text = "Cancel"
            CancelFlag = False
        Else
            CancelFlag = True
            StartBut.Text = "Start Diag"
            Exit Sub
        End If

        If hauptform.HeadendTypeCombo.SelectedIndex = 0 Then hauptform.HeadendTypeCombo.SelectedIndex = 1
        DiagKarten.Text = DiagKarten.Text.ToUpper

        Dim Slot As Integer
        Dim QamNo As Integer
        Dim InLine As String
        Dim DiagLine As String
        Dim KartenLine As String
        Dim AnzeigeLine As String
        Dim i As Integer
        Try

            Do Until CancelFlag
                Dim ErrFlag As Boolean = False
                ' The text is read two characters at a time, a digit and then a letter. For
                ' "3A5B", x=1 gives Val("3A5B")=3 and QAM 0, and x=3 gives slot 5 and QAM 1.
                For x = 1 To DiagKarten.Text.Length Step 2
                    Slot = Val(Mid(DiagKarten.Text, x))
                    hauptform.SetActiveSlot(Slot, False, False, False)
                    QamNo = Asc(Mid(DiagKarten.Text, x + 1, 1)) - 65
                    hauptform.SendComdataS2Qam(QamNo & "J", InLine, False, 1.6D, True, True, False, False)
                    ' Remove(n) throws on values of n characters or fewer, which also ends the
                    ' loop through the Catch.
                    DiagLine &= vbTab & hauptform.GetValueLine(InLine, " - Power       : ", False, "-error-").Remove(4) & vbTab & hauptform.GetValueLine(InLine, " - C/N         : ", False, "-error-").Remove(4).Trim & vbTab & hauptform.GetValueLine(InLine, " - BER         : ", False, "-error-").Remove(3).Trim & vbTab & hauptform.GetValueLine(InLine, " - Error Count : ", False, "-error-").Trim

                    KartenLine &= vbTab & Slot & Mid(DiagKarten.Text, x + 1, 1) & vbTab & vbTab & vbTab

                    AnzeigeLine &= vbTab & "dBm" & vbTab & "CN" & vbTab & "BER -7" & vbTab & "Err"

                    ' A slot is flagged when power is at or below -55, C/N is under 8, or BER or
                    ' error count is above zero. Only the first four or three characters of each
                    ' value are compared.
                    If Val(hauptform.GetValueLine(InLine, " - Power       : ", False, "-error-").Remove(4).Trim) <= -55 Then ErrFlag = True
                    If Val(hauptform.GetValueLine(InLine, " - C/N         : ", False, "-error-").Remove(4).Trim) < 8 Then ErrFlag = True
                    If Val(hauptform.GetValueLine(InLine, " - BER         : ", False, "-error-").Remove(3).Trim) > 0 Then ErrFlag = True
                    If Val(hauptform.GetValueLine(InLine, " - Error Count : ", False, "-error-").Trim) > 0 Then ErrFlag = True

                    ' Checked after every card, so a cancel takes effect before the whole list has
                    ' been polled.
                    If CancelFlag Then Exit Sub
                Next x
                If i Mod 50 = 0 Then
                    display("--------------------------------------------")
                    display(Now)
                    display(KartenLine.Trim)
                    display(AnzeigeLine.Trim)
                    If i = 0 Then
                        displayErr(vbTab & vbTab & vbTab & KartenLine.Trim)
                        displayErr(vbTab & vbTab & vbTab & AnzeigeLine.Trim)
                    End If
                End If
                ' The header strings are rebuilt on every pass, so they are cleared here even on
                ' passes that don't print them.
                KartenLine = ""
                AnzeigeLine = ""
                display(DiagLine.Trim)
                If ErrFlag Then displayErr(Now & " " & DiagLine)
                DiagLine = ""
                i += 1
                hauptform.Doevents()
            Loop
        Catch ex As Exception
            StartBut.Text = "Start Diag"
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub displayErr(ByVal tekst As String, Optional ByVal WriteIt As Boolean = False)
        ' Drops one trailing CRLF so the appended vbCrLf doesn't leave a blank line. When the box
        ' goes over 55000 characters, only its last 35000 are kept.
        If tekst = "" Then Exit Sub
        If tekst.Length > 2 Then
            If Mid(tekst, Len(tekst) - 1, 2) = vbCrLf Then tekst = Mid(tekst, 1, Len(tekst) - 2)
        End If
        ErrorBox.Text &= tekst & vbCrLf
        ' Trimming only shortens the box; the daily diagErr file keeps every line.
        If ErrorBox.Text.Length > 55000 Then ErrorBox.Text = Microsoft.VisualBasic.Right(ErrorBox.Text, 35000)
        ErrorBox.Refresh()
        ErrorBox.SelectionStart = ErrorBox.TextLength
        ErrorBox.SelectionLength = 1
        ErrorBox.ScrollToCaret()
        My.Computer.FileSystem.WriteAllText(Environment.GetEnvironmentVariable("Temp") & "\diagErr" & Replace(Now.Date, "/", ".") & ".txt", tekst & vbCrLf, True)
    End Sub

    Public Sub display(ByVal tekst As String, Optional ByVal WriteIt As Boolean = False)
        If tekst = "" Then Exit Sub
        If tekst.Length > 2 Then
            If Mid(tekst, Len(tekst) - 1, 2) = vbCrLf Then tekst = Mid(tekst, 1, Len(tekst) - 2)
        End If
        DiagKartenBox.Text &= tekst & vbCrLf
        ' Same trimming as displayErr, but with smaller limits: 25000 and 20000.
        If DiagKartenBox.Text.Length > 25000 Then DiagKartenBox.Text = Microsoft.VisualBasic.Right(DiagKartenBox.Text, 20000)
        DiagKartenBox.Refresh()
        DiagKartenBox.SelectionStart = DiagKartenBox.TextLength
        DiagKartenBox.SelectionLength = 1
        DiagKartenBox.ScrollToCaret()

        ' One file per day, appended. The name follows the current culture's date format, with
        ' dots for its slashes.
        My.Computer.FileSystem.WriteAllText(Environment.GetEnvironmentVariable("Temp") & "\diag" & Replace(Now.Date, "/", ".") & ".txt", tekst & vbCrLf, True)
    End Sub

    Private Sub ExitBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitBut.Click
        ' Saves the card list before closing, and the Load handler reads it back.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\DH8Twinqam", "Kartdiag", DiagKarten.Text)
        CancelFlag = True
        hauptform.Doevents()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub CLSBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CLSBut.Click
        ' Clears only the boxes; the daily files in Temp stay as they are.
        DiagKartenBox.Text = ""
        ErrorBox.Text = ""
    End Sub

    Private Sub DiagForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DiagKarten.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\DH8TwinQAM", "Kartdiag", "")
    End Sub
End Class
