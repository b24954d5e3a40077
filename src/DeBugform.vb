''' <summary>
''' A log window that restores its position and size from the registry on load and keeps its display
''' sized to the window. On close it writes False to the Protocol registry value, shows the main
''' form's protocol button again and clears the main form's debug-active flag. Its buttons clear the
''' log, open the day's debug text file in Explorer, or send a typed command to the active slot,
''' where "dump" prints stored status for slots 1 to 8.
''' </summary>
Public Class DeBugform

    Private Sub DeBugform_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub
    Private Sub DeBugform_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\SOFTWARE\DH8Twinqam", "Protocol", False) : Hauptform.ProtocolBut.Visible = True
        Hauptform.GVArr.DebugFormActive = False
    End Sub
    Private Sub DeBugform_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Hidden windows are skipped; otherwise the display keeps fixed margins, so a 400-high
        ' window gives a 340-high display.
        If Me.Visible Then display.Height = Me.Height - 60 : display.Width = Me.Width - 25
    End Sub
    Private Sub DeBugform_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Registry key names ignore case, so this reads the same key that closing writes. Missing
        ' values fall back to the defaults given here.
        Me.Top = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\DH8TwinQAM", "Protocoltop", 0)
        Me.Left = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\DH8TwinQAM", "Protocolleft", 0)
        Me.Height = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\DH8TwinQAM", "Protocolheight", 170)
        Me.Width = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\DH8TwinQAM", "Protocolwidth", 140)
        display.Height = Me.Height - 60 : display.Width = Me.Width - 25
    End Sub
    Private Sub CLSBut_Click(sender As Object, e As EventArgs) Handles CLSBut.Click
        display.Text = ""
    End Sub
    Private Sub OpenTxtBut_Click(sender As Object, e As EventArgs) Handles OpenTxtBut.Click
        Hauptform.display("Open Text", True)
        ' The date is turned into text in the current culture, so the file name follows that
        ' format; its slashes become dots to keep it a single file name.
        Shell("explorer.exe " & Environment.GetEnvironmentVariable("Temp") & "\Error debug" & Replace(Now.Date, "/", ".") & ".txt")
    End Sub
    Private Sub TerminalBut_Click(sender As Object, e As EventArgs) Handles TerminalBut.Click
        ' Static keeps the last sent command as the next prompt's default across clicks.
        Static inputcommand As String = "SINFO"
        ' With no active slot (0), the button does nothing.
        If Hauptform.GV.ActiveSlot <> 0 Then

            If Hauptform.HeadendTypeCombo.SelectedIndex = 0 Then Hauptform.HeadendTypeCombo.SelectedIndex = 1
            Dim TypedCommand As Object = InputBox("Command", "", inputcommand)
            If TypedCommand = "dump" Then
                For i = 1 To 8
                    Hauptform.display("slot:" & i & " " & Hauptform.GV.SlotData(i).SINFO, True)
                    Hauptform.display("slot:" & i & "a " & Hauptform.GV.SlotData(i).A.Stat, True)
                    Hauptform.display("slot:" & i & "b " & Hauptform.GV.SlotData(i).B.Stat, True)
                    Hauptform.display("slot:" & i & "c " & Hauptform.GV.SlotData(i).C.Stat, True)
                    Hauptform.display("slot:" & i & "d " & Hauptform.GV.SlotData(i).D.Stat, True)
                Next
            Else
                Dim outstr As String
                Hauptform.SetActiveSlot(Hauptform.GV.ActiveSlot, False, True, False)
                ' The default command is updated only after this send.
                Hauptform.SendComdataS2Qam(TypedCommand, outstr, False, 1.6, True, True, False, False) : inputcommand = TypedCommand
                Hauptform.display(outstr, False)
            End If
        End If
    End Sub

End Class
