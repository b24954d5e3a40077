' Fills one channel's level selector and its label on a form that shows output levels per card
' slot, reading every value from the slot data held by hauptform.GV. The sender control's name
' carries both the channel letter and the slot number, so each selector is set up by calling
' InitLevels with that control and its label. SummePegelMax and dBuse are form-wide state:
' InitLevels writes SummePegelMax, and dBuse switches the selector from attenuation steps to
' absolute dB values.
Partial Public Class PegelForm
    Inherits System.Windows.Forms.Form

    Public SummePegelMax As Integer
    Public dBuse As Boolean


    Public Sub InitLevels(sender As Object, senderLabel As Object)
        ' The slot number is whatever follows the first character of the control name, so "b7"
        ' reads slot 7.
        Dim Slot As Object = Val(Mid(sender.NAME, 2))
        Dim Kanal As Object
        Dim Wert, Pegel As Integer
        Dim ModKanal, HD As String
        ' The first letter of the name picks the channel; any letter other than a to d leaves
        ' Kanal unset and Pegel at 0.
        Select Case sender.NAME.ToString.First
            Case "a"
                Kanal = 1
                Pegel = -(hauptform.GV.SlotData(Slot).A.Attenuator + hauptform.GV.SlotData(Slot).A.ZFAttenuator)
                ' As for channel B, off DUC and four-channel cards A.Attenuator is the whole level;
                ' the pad SendPegel splits off above 30 (kept in A.ZFAttenuator) is part of it.
                If Not (hauptform.GV.SlotData(Slot).DucCard Or hauptform.GV.SlotData(Slot).Channels = 4) Then Pegel = -hauptform.GV.SlotData(Slot).A.Attenuator
                ModKanal = hauptform.GV.SlotData(Slot).A.ModKanal
                HD = IIf(hauptform.GV.SlotData(Slot).A.QAMConstellation = 256, " HD", "")
            Case "b"
                Kanal = 2
                If hauptform.GV.SlotData(Slot).CardType = "S2->Quad" Or hauptform.GV.SlotData(Slot).DucCard = True Or hauptform.GV.SlotData(Slot).Channels = 4 Then
                    ' On these cards channel B shares A's main attenuator and adds only its own
                    ' pad from B.ZFAttenuator.
                    Pegel = -(hauptform.GV.SlotData(Slot).A.Attenuator + hauptform.GV.SlotData(Slot).B.ZFAttenuator)
                Else
                    Pegel = -(hauptform.GV.SlotData(Slot).B.Attenuator)
                End If
                ModKanal = hauptform.GV.SlotData(Slot).B.ModKanal
                HD = IIf(hauptform.GV.SlotData(Slot).B.QAMConstellation = 256, " HD", "")
            Case "c"
                Kanal = 3
                ' The checks below run in order and the last one that matches wins; if none
                ' matches, Pegel stays 0.
                If hauptform.GV.SlotData(Slot).DucCard = True And hauptform.GV.SlotData(Slot).Channels = 4 Then Pegel = -(hauptform.GV.SlotData(Slot).A.Attenuator + hauptform.GV.SlotData(Slot).C.ZFAttenuator)
                If hauptform.GV.SlotData(Slot).CardType = "S2->Quad" Then Pegel = -(hauptform.GV.SlotData(Slot).C.Attenuator + hauptform.GV.SlotData(Slot).C.ZFAttenuator)
                If hauptform.GV.SlotData(Slot).Channels = 4 And hauptform.GV.SlotData(Slot).HardwareVersion = 3 Then Pegel = -(hauptform.GV.SlotData(Slot).C.Attenuator + hauptform.GV.SlotData(Slot).C.ZFAttenuator)
                If hauptform.GV.SlotData(Slot).Channels = 4 And hauptform.GV.SlotData(Slot).HardwareVersion = 5 Then Pegel = -(hauptform.GV.SlotData(Slot).C.Attenuator + hauptform.GV.SlotData(Slot).C.ZFAttenuator)
                If hauptform.GV.SlotData(Slot).OutputType = hauptform.S2Type Then Pegel = -(hauptform.GV.SlotData(Slot).C.Attenuator + hauptform.GV.SlotData(Slot).C.ZFAttenuator)

                ModKanal = hauptform.GV.SlotData(Slot).C.ModKanal
                HD = IIf(hauptform.GV.SlotData(Slot).C.QAMConstellation = 256, " HD", "")
            Case "d"
                Kanal = 4
                ' Channel D has fewer cases than C; with no match Pegel stays 0.
                If hauptform.GV.SlotData(Slot).DucCard = True And hauptform.GV.SlotData(Slot).Channels = 4 Then Pegel = -(hauptform.GV.SlotData(Slot).A.Attenuator + hauptform.GV.SlotData(Slot).D.ZFAttenuator)
                If hauptform.GV.SlotData(Slot).CardType = "S2->Quad" Then Pegel = -(hauptform.GV.SlotData(Slot).C.Attenuator + hauptform.GV.SlotData(Slot).D.ZFAttenuator)
                If hauptform.GV.SlotData(Slot).Channels = 4 And hauptform.GV.SlotData(Slot).HardwareVersion = 3 Then Pegel = -(hauptform.GV.SlotData(Slot).C.Attenuator + hauptform.GV.SlotData(Slot).D.ZFAttenuator)
                ModKanal = hauptform.GV.SlotData(Slot).D.ModKanal
                HD = IIf(hauptform.GV.SlotData(Slot).D.QAMConstellation = 256, " HD", "")
        End Select
        ' A String compared with Nothing also counts "" as Nothing, so empty names are skipped; a
        ' non-empty name needs at least three characters, and " HD" is appended for 256-QAM.
        If ModKanal <> Nothing Then ModKanal = ModKanal.Substring(0, 3) & HD
        ' Text, label and visibility are set only when GetValueLine reads a non-negative "a:"
        ' value from channel A's status; its fallback argument is -1.
        If hauptform.GetValueLine(hauptform.GV.SlotData(Slot).A.Stat, "a:", True, "-1") >= 0 Then
            ' HDMI and AV inputs show channel 1, plus channel 3 on cards with more than two
            ' channels; controls are only made visible here, never hidden.
            If hauptform.GV.SlotData(Slot).InputType = hauptform.HDMIType Or hauptform.GV.SlotData(Slot).InputType = hauptform.AVType Then
                If Kanal = 1 Or (Kanal = 3 And hauptform.GV.SlotData(Slot).Channels > 2) Then
                    sender.visible = True
                    senderLabel.visible = True
                End If
            Else

                If (hauptform.GV.SlotData(Slot).Channels = 2) And (Kanal = 1 Or Kanal = 2) Then
                    sender.visible = True
                    senderLabel.visible = True
                End If
                If hauptform.GV.SlotData(Slot).Channels = 4 Then
                    senderLabel.visible = True
                    sender.visible = True
                End If
            End If
            If hauptform.GV.AttenuatorValue >= 0 Then
                Dim Voffset As Integer = 0

                If hauptform.GV.SlotData(Slot).OutputType = hauptform.S2Type Then Voffset = -6
                ' Example: headend 4, S2 output, Pegel -10, AttenuatorValue 5 gives 107 - 6 - 10 -
                ' 5 = 86, shown as "  (86dB)".
                If hauptform.GV.DHxHeadend = 4 Then ModKanal &= "  (" & 107 + Voffset + Pegel - hauptform.GV.AttenuatorValue & "dB)"

                If hauptform.GV.DHxHeadend = 8 Then
                    ' Hardware version 1 ignores the S2 offset; versions 2, 3 and 5 apply it.
                    If hauptform.GV.SlotData(Slot).HardwareVersion = 1 Then ModKanal &= "  (" & 109 + Pegel - hauptform.GV.AttenuatorValue & "dB)"
                    If hauptform.GV.SlotData(Slot).HardwareVersion = 2 Then ModKanal &= "  (" & 109 + Voffset + Pegel - hauptform.GV.AttenuatorValue & "dB)"
                    If hauptform.GV.SlotData(Slot).HardwareVersion = 3 Then ModKanal &= "  (" & 109 + Voffset + Pegel - hauptform.GV.AttenuatorValue & "dB)"
                    If hauptform.GV.SlotData(Slot).HardwareVersion = 5 Then ModKanal &= "  (" & 109 + Voffset + Pegel - hauptform.GV.AttenuatorValue & "dB)"
                End If
            End If
            sender.text = Pegel
            senderLabel.text = ModKanal

        End If
        If hauptform.GV.SlotData(Slot).DucCard = True Or hauptform.GV.SlotData(Slot).CardType <> "" Then
            SummePegelMax = hauptform.MaxPegel
            sender.Items.Clear()
            ' With MaxPegel 30 the list holds 31 entries, from 0 down to -30.
            For Wert = 0 To -hauptform.MaxPegel Step -1
                sender.Items.Add(Wert)
            Next
        End If
        ' This runs even when the status check above failed, so a dB list can be filled without
        ' the label being updated.
        If dBuse Then
            sender.Items.Clear()
            For Wert = 102 To 80 Step -1
                sender.Items.Add(Wert)
            Next
            ' Example: Pegel -10 and AttenuatorValue 5 select 102 - 10 - 5 = 87 from the 102 to 80
            ' list.
            sender.text = 102 + Pegel - hauptform.GV.AttenuatorValue
        End If
    End Sub

End Class
