''' <summary>
''' Shows signal readings for the four front ends A to D of the active slot in hauptform.GV.
''' TestBut_Click also runs once from Load. It copies each front end's FrontEndData into a text box,
''' then parses the Power and C/N values from the same text. For each reading it sets a label, a bar
''' width and a green, yellow or red colour, with thresholds chosen by whether the text contains
''' "8-PSK ". All input comes from hauptform's shared GV state and its GetValueLine helper, and the
''' form keeps no state of its own between calls.
''' </summary>
Public Class SignalTestForm

    ''' <summary>
    ''' Only closes this form and does not touch hauptform's data.
    ''' </summary>
    Private Sub CloseBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBut.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the same four blocks in turn for front ends A, B, C and D, each writing only its own
    ''' labels and shapes, so a change to one block's thresholds must be repeated in the other
    ''' three.
    ''' </summary>
    Private Sub TestBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestBut.Click
        ' cn is Decimal so it keeps the fractional C/N value, while sig is Integer, so the Double
        ' from Val is converted to a whole number when assigned.
        Dim cn As Decimal, sig As Integer, DataStr As Object, Constellation As Integer
        ' Called before any FrontEndData is read in this handler.
        hauptform.CheckLockS2(False, 0, False)
        ' Each front end's text has its own index digit (0J to 3J, each followed by a carriage
        ' return) removed, along with every "*OK", before it is shown.
        SignalDataTextA.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.FrontEndData.Replace("0J" & vbCr, "").Replace("*OK", "")
        SignalDataTextB.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.FrontEndData.Replace("1J" & vbCr, "").Replace("*OK", "")
        SignalDataTextC.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.FrontEndData.Replace("2J" & vbCr, "").Replace("*OK", "")
        SignalDataTextD.Text = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.FrontEndData.Replace("3J" & vbCr, "").Replace("*OK", "")
        ' Text longer than five characters loses its last character and gets the matching INACC
        ' line (index 0 to 3) from the slot's SSTAT appended, while shorter text is shown as it
        ' is.
        If SignalDataTextA.Text.Length > 5 Then SignalDataTextA.Text = Mid(SignalDataTextA.Text, 1, SignalDataTextA.Text.Length - 1) & " - " & hauptform.GetValueLine(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).SSTAT, "INACC0:", True, "")
        If SignalDataTextB.Text.Length > 5 Then SignalDataTextB.Text = Mid(SignalDataTextB.Text, 1, SignalDataTextB.Text.Length - 1) & " - " & hauptform.GetValueLine(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).SSTAT, "INACC1:", True, "")
        If SignalDataTextC.Text.Length > 5 Then SignalDataTextC.Text = Mid(SignalDataTextC.Text, 1, SignalDataTextC.Text.Length - 1) & " - " & hauptform.GetValueLine(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).SSTAT, "INACC2:", True, "")
        If SignalDataTextD.Text.Length > 5 Then SignalDataTextD.Text = Mid(SignalDataTextD.Text, 1, SignalDataTextD.Text.Length - 1) & " - " & hauptform.GetValueLine(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).SSTAT, "INACC3:", True, "")

        ' Parsing uses the raw FrontEndData, not the trimmed text box contents.
        DataStr = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.FrontEndData
        ' GetValueLine returns "-error-" when the label is absent, so Val("-err") gives 0 and sig
        ' becomes 101. A value of "-45.3" is cut to "-45." and gives sig = 101 - 45 = 56.
        sig = 101 + Val(Strings.Left(hauptform.GetValueLine(DataStr, " - Power       : ", True, "-error-"), 4))
        ' Only the first four characters are parsed, so "12.34" yields 12.3 and a missing value
        ' ("-error-") yields 0.
        cn = Val(Strings.Left(hauptform.GetValueLine(DataStr, " - C/N         : ", True, "-error-"), 4))
        Constellation = 4
        ' A C/N of zero also zeroes the signal value, so the label below reads "Signal:0dB".
        If cn = 0 Then sig = 0
        ' InStr returns the position of "8-PSK " or 0, and any nonzero position counts as True, so
        ' 8-PSK thresholds are used whenever that text appears anywhere in the data.
        If InStr(DataStr, "8-PSK ") Then
            Constellation = 8
        End If
        SignalALabel.Text = "Signal:" & sig & "dB"
        CNALabel.Text = "CN:" & cn & "dB"
        If cn > 0 Then
            If Constellation = 4 Then
                ' For QPSK, 50 to 75 is green, 46 to 49 and 76 to 80 are yellow, and below 40 or
                ' above 80 is red. Values from 40 to 45 match no line, so the shape keeps whatever
                ' colour it had before.
                If sig >= 50 And sig < 76 Then ShapeSignalA.FillColor = Color.Green
                If sig > 45 And sig < 50 Then ShapeSignalA.FillColor = Color.Yellow
                If sig > 75 And sig < 81 Then ShapeSignalA.FillColor = Color.Yellow
                If sig > 80 Or sig < 40 Then ShapeSignalA.FillColor = Color.Red
                ' The bar starts at 40, so sig 56 gives (56 - 40) * 2.5 = 40 pixels.
                ShapeSignalA.Width = (sig - 40) * 2.5
                ' These three lines overwrite each other in order. For cn = 6.5 the shape is first
                ' set to yellow and then to red, so the last matching line wins.
                If cn >= 8 Then ShapeCNA.FillColor = Color.Green
                If cn < 8 Then ShapeCNA.FillColor = Color.Yellow
                If cn < 7 Then ShapeCNA.FillColor = Color.Red
                ' For cn 9.75, (9.75 - 7) * 7 = 19.25, stored as width 19. Any C/N at or below 7
                ' is clamped to 0.
                ShapeCNA.Width = Math.Max((cn - 7) * 7, 0)
            Else
                ' For 8-PSK, 63 to 75 is green, 60 to 62 and 76 to 80 are yellow, and below 60 or
                ' above 80 is red, so every value gets a colour.
                If sig >= 63 And sig < 76 Then ShapeSignalA.FillColor = Color.Green
                If sig > 59 And sig < 63 Then ShapeSignalA.FillColor = Color.Yellow
                If sig > 75 And sig < 81 Then ShapeSignalA.FillColor = Color.Yellow
                If sig > 80 Or sig < 60 Then ShapeSignalA.FillColor = Color.Red
                ShapeSignalA.Width = (sig - 45) * 2
                ' With 8-PSK, C/N above 13 is green, 12 to 13 is yellow and below 12 is red, the
                ' last matching line deciding.
                If cn > 13 Then ShapeCNA.FillColor = Color.Green
                If cn <= 13 Then ShapeCNA.FillColor = Color.Yellow
                If cn < 12 Then ShapeCNA.FillColor = Color.Red
                ' For cn 12.3, (12.3 - 10) * 10 = 23. Any C/N at or below 10 is clamped to 0.
                ShapeCNA.Width = Math.Max((cn - 10) * 10, 0)
            End If
        Else
            ' When there is no C/N reading, both bars get a fixed 5-pixel stub in red, so the
            ' failure stays visible instead of showing an empty bar.
            ShapeSignalA.Width = 5 : ShapeCNA.Width = 5
            ShapeCNA.FillColor = Color.Red
            ShapeSignalA.FillColor = Color.Red
        End If

        ' Front end B reuses the same variables, and each one is reassigned before use, so nothing
        ' carries over from A.
        DataStr = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.FrontEndData
        sig = 101 + Val(Strings.Left(hauptform.GetValueLine(DataStr, " - Power       : ", True, "-error-"), 4))
        cn = Val(Strings.Left(hauptform.GetValueLine(DataStr, " - C/N         : ", True, "-error-"), 4))
        ' This reset is needed because Constellation may still be 8 from front end A. Without it,
        ' B would use 8-PSK thresholds whenever A did.
        Constellation = 4
        If cn = 0 Then sig = 0
        If InStr(DataStr, "8-PSK ") Then
            Constellation = 8
        End If
        SignalBLabel.Text = "Signal:" & sig & "dB"
        CNBLabel.Text = "CN:" & cn & "dB"
        If cn > 0 Then
            If Constellation = 4 Then
                If sig >= 50 And sig < 76 Then ShapeSignalB.FillColor = Color.Green
                If sig > 45 And sig < 50 Then ShapeSignalB.FillColor = Color.Yellow
                If sig > 75 And sig < 81 Then ShapeSignalB.FillColor = Color.Yellow
                If sig > 80 Or sig < 40 Then ShapeSignalB.FillColor = Color.Red
                ShapeSignalB.Width = (sig - 40) * 2.5
                If cn >= 8 Then ShapeCNB.FillColor = Color.Green
                If cn < 8 Then ShapeCNB.FillColor = Color.Yellow
                If cn < 7 Then ShapeCNB.FillColor = Color.Red
                ShapeCNB.Width = Math.Max((cn - 7) * 7, 0)
            Else
                If sig >= 63 And sig < 76 Then ShapeSignalB.FillColor = Color.Green
                If sig > 59 And sig < 63 Then ShapeSignalB.FillColor = Color.Yellow
                If sig > 75 And sig < 81 Then ShapeSignalB.FillColor = Color.Yellow
                If sig > 80 Or sig < 60 Then ShapeSignalB.FillColor = Color.Red
                ShapeSignalB.Width = (sig - 45) * 2
                If cn > 13 Then ShapeCNB.FillColor = Color.Green
                If cn <= 13 Then ShapeCNB.FillColor = Color.Yellow
                If cn < 12 Then ShapeCNB.FillColor = Color.Red
                ShapeCNB.Width = Math.Max((cn - 10) * 10, 0)
            End If
        Else
            ShapeSignalB.Width = 5 : ShapeCNB.Width = 5
            ShapeCNB.FillColor = Color.Red
            ShapeSignalB.FillColor = Color.Red
        End If

        ' Front end C works the same way. Zeroing sig before the constellation check here gives
        ' the same result, since the two steps are independent.
        DataStr = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.FrontEndData
        sig = 101 + Val(Strings.Left(hauptform.GetValueLine(DataStr, " - Power       : ", True, "-error-"), 4))
        cn = Val(Strings.Left(hauptform.GetValueLine(DataStr, " - C/N         : ", True, "-error-"), 4))
        If cn = 0 Then sig = 0
        Constellation = 4
        If InStr(DataStr, "8-PSK ") Then
            Constellation = 8
        End If
        SignalCLabel.Text = "Signal:" & sig & "dB"
        CNCLabel.Text = "CN:" & cn & "dB"
        If cn > 0 Then
            If Constellation = 4 Then
                If sig >= 50 And sig < 76 Then ShapeSignalC.FillColor = Color.Green
                If sig > 45 And sig < 50 Then ShapeSignalC.FillColor = Color.Yellow
                If sig > 75 And sig < 81 Then ShapeSignalC.FillColor = Color.Yellow
                If sig > 80 Or sig < 40 Then ShapeSignalC.FillColor = Color.Red
                ShapeSignalC.Width = (sig - 40) * 2.5
                If cn >= 8 Then ShapeCNC.FillColor = Color.Green
                If cn < 8 Then ShapeCNC.FillColor = Color.Yellow
                If cn < 7 Then ShapeCNC.FillColor = Color.Red
                ShapeCNC.Width = Math.Max((cn - 7) * 7, 0)
            Else
                If sig >= 63 And sig < 76 Then ShapeSignalC.FillColor = Color.Green
                If sig > 59 And sig < 63 Then ShapeSignalC.FillColor = Color.Yellow
                If sig > 75 And sig < 81 Then ShapeSignalC.FillColor = Color.Yellow
                If sig > 80 Or sig < 60 Then ShapeSignalC.FillColor = Color.Red
                ShapeSignalC.Width = (sig - 45) * 2
                If cn > 13 Then ShapeCNC.FillColor = Color.Green
                If cn <= 13 Then ShapeCNC.FillColor = Color.Yellow
                If cn < 12 Then ShapeCNC.FillColor = Color.Red
                ShapeCNC.Width = Math.Max((cn - 10) * 10, 0)
            End If
        Else
            ShapeSignalC.Width = 5 : ShapeCNC.Width = 5
            ShapeCNC.FillColor = Color.Red
            ShapeSignalC.FillColor = Color.Red
        End If

        ' Front end D follows the same steps as C.
        DataStr = hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.FrontEndData
        sig = 101 + Val(Strings.Left(hauptform.GetValueLine(DataStr, " - Power       : ", True, "-error-"), 4))
        cn = Val(Strings.Left(hauptform.GetValueLine(DataStr, " - C/N         : ", True, "-error-"), 4))
        If cn = 0 Then sig = 0
        Constellation = 4
        If InStr(DataStr, "8-PSK ") Then
            Constellation = 8
        End If
        SignalDLabel.Text = "Signal:" & sig & "dB"
        CNDLabel.Text = "CN:" & cn & "dB"
        If cn > 0 Then
            If Constellation = 4 Then
                If sig >= 50 And sig < 76 Then ShapeSignalD.FillColor = Color.Green
                If sig > 45 And sig < 50 Then ShapeSignalD.FillColor = Color.Yellow
                If sig > 75 And sig < 81 Then ShapeSignalD.FillColor = Color.Yellow
                If sig > 80 Or sig < 40 Then ShapeSignalD.FillColor = Color.Red
                ShapeSignalD.Width = (sig - 40) * 2.5
                If cn >= 8 Then ShapeCND.FillColor = Color.Green
                If cn < 8 Then ShapeCND.FillColor = Color.Yellow
                If cn < 7 Then ShapeCND.FillColor = Color.Red
                ShapeCND.Width = Math.Max((cn - 7) * 7, 0)
            Else
                If sig >= 63 And sig < 76 Then ShapeSignalD.FillColor = Color.Green
                If sig > 59 And sig < 63 Then ShapeSignalD.FillColor = Color.Yellow
                If sig > 75 And sig < 81 Then ShapeSignalD.FillColor = Color.Yellow
                If sig > 80 Or sig < 60 Then ShapeSignalD.FillColor = Color.Red
                ShapeSignalD.Width = (sig - 45) * 2
                If cn > 13 Then ShapeCND.FillColor = Color.Green
                If cn <= 13 Then ShapeCND.FillColor = Color.Yellow
                If cn < 12 Then ShapeCND.FillColor = Color.Red
                ShapeCND.Width = Math.Max((cn - 10) * 10, 0)
            End If
        Else
            ShapeSignalD.Width = 5 : ShapeCND.Width = 5
            ShapeCND.FillColor = Color.Red
            ShapeSignalD.FillColor = Color.Red
        End If

    End Sub

    Private Sub SignalTestForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Fills in the readings as soon as the form opens. Passing Nothing is fine because the
        ' handler never reads sender or e.
        Call TestBut_Click(Nothing, Nothing)
    End Sub
End Class
