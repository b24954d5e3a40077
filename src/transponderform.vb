''' <summary>
''' A satellite transponder list dialog, filled from tab-separated files, that can also drive a scan
''' on the main form's tuner cards. Rows are read from the updated list in the Temp folder when that
''' file exists, otherwise from Satfreq.txt in hauptform.WorkDir, and only rows of the satellite
''' chosen in the combo box are shown. A scan takes each band of that satellite in turn and finds a
''' slot card set to it. It pushes each matching row's tuning into the main form's fields and sends
''' it, and ScanNit appends records the card reports that the list lacks to the updated file.
''' Cancel_Button, hauptform.GVArr.Canceld and hauptform.Doevents let the user stop a running scan,
''' and the main form's fields are restored afterwards.
''' </summary>
Public Class transponderform

    ''' <summary>
    ''' Index of the grid row last entered. Double-click, scan and delete read this row, not the row
    ''' under the mouse.
    ''' </summary>
    Public RowNr As Integer
    ''' <summary>
    ''' Set only once the form has been shown, so the Load fill and the satellite list read happen
    ''' once. It also makes the SelectedIndex change made during the first fill not start a second
    ''' fill.
    ''' </summary>
    Public Loaded As Boolean
    ''' <summary>
    ''' Card 0 to 3 (A to D) of the active slot, set by SucheSatellite and read by Scanning.
    ''' </summary>
    Public Cardselected As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
        ' Set after Close so the main form leaves scan mode however the dialog ends through OK.
        hauptform.ScanModus = False
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    End Sub

    Private Sub datagrid_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles datagrid.MouseDoubleClick
        ' Cell 5 holds the programs joined with "; ", so replacing ";" puts one program on each
        ' line of the message.
        MsgBox(Replace(datagrid.Rows(RowNr).Cells(5).Value, ";", vbCr))
    End Sub

    Private Sub datagrid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles datagrid.RowEnter
        RowNr = e.RowIndex
    End Sub

    Private Sub transponderform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Loaded Then
            FillTransponder()
        End If
    End Sub

    Private Sub FillTransponder()
        Static LastError As Boolean

        ' The scan button is shown only when GVArr.InHouse is set.
        ScanBut.Visible = hauptform.GVArr.InHouse
        ' SearchBut narrows this column to 30, so each fill sets it back.
        datagrid.Columns(1).Width = 130

        Dim datafile
        Dim lines() As String
        Dim splitFile() As String

        Try

            ' The satellite combo is filled only on the first call. Later fills keep the user's
            ' choice in Satellite.Text.
            If Not Loaded Then
                lines = Split(System.IO.File.ReadAllText(hauptform.WorkDir + "satellite.txt", System.Text.Encoding.Default), vbCrLf)
                For n As Integer = 0 To UBound(lines)
                    Satellite.Items.Add(lines(n))
                Next
                ' This raises SelectedIndexChanged, which does nothing yet because Loaded is still
                ' False.
                Satellite.SelectedIndex = 0
            End If

            ' The updated list in Temp, written by scans, takes priority over the master list.
            If System.IO.File.Exists(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt") Then datafile = Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt" Else datafile = hauptform.WorkDir + "Satfreq.txt"
            lines = Split(System.IO.File.ReadAllText(datafile, System.Text.Encoding.Default), vbCrLf)

            datagrid.Rows.Clear()

            ' An updated file of at most two lines is treated as unusable: it is deleted and the
            ' master list is read instead.
            If UBound(lines) < 2 And datafile <> hauptform.WorkDir + "Satfreq.txt" Then
                System.IO.File.Delete(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt")
                lines = Split(System.IO.File.ReadAllText(hauptform.WorkDir + "Satfreq.txt", System.Text.Encoding.Default), vbCrLf)
            End If
            For n As Integer = 0 To UBound(lines)
                splitFile = Split(lines(n), Chr(9))
                ' Pads short lines to 14 fields and cuts longer ones, so the indexes below never
                ' go past the end. Missing fields read as empty strings.
                ReDim Preserve splitFile(13)
                If UBound(splitFile) = 13 Then
                    If UCase(splitFile(0)) = UCase(Satellite.Text) Then
                        ' Grid columns: 0 TP number padded to three digits ("7" becomes "007"), 1
                        ' field 2, 2 frequency, 3 polarisation, 4 symbol rate, 5 programs with
                        ' "%%" shown as "; ", 6 scan date, 7 satellite, then fields 9 to 12.
                        datagrid.Rows.Add(Microsoft.VisualBasic.Right("00" + splitFile(1), 3), splitFile(2), splitFile(3), splitFile(4), splitFile(5), splitFile(8).Replace("%%", "; "), splitFile(6), splitFile(0), splitFile(9), splitFile(10), splitFile(11), splitFile(12))
                    End If
                End If
            Next

        Catch

            ' Any read or parse error deletes the updated file, so the next fill falls back to the
            ' master list.
            System.IO.File.Delete(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt")
            If Not LastError Then LastError = True

        End Try

        LastError = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MsgBox("Revert to original transponderlisting", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Deleting the updated file is enough to revert, because every reader falls back to
            ' Satfreq.txt when it is missing.
            System.IO.File.Delete(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt")
            FillTransponder()
        End If
    End Sub

    Private Sub Satellite_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Satellite.SelectedIndexChanged
        ' Changing the satellite refills the grid only after the first showing; the Load fill
        ' handles the first one.
        If Loaded Then FillTransponder()
    End Sub

    ''' <summary>
    ''' Ebene is a two-letter polarisation and band code followed by one more character, for example
    ''' "VH0". With IgnorDate False, rows already scanned today are skipped.
    ''' </summary>
    Private Sub Scanning(Optional ByVal Ebene As String = "", Optional ByVal IgnorDate As Boolean = False)
        Dim Dt As Object
        Dim freqA As Object
        Dim freqB As Object
        Dim SymbolB As Object
        Dim TPSA As Object
        Dim TPSB As Object
        Dim SymbolA As Object
        Dim Qm1 As Object
        Dim Qm2 As Object

        '=================================================================================
        'twin mode should only be selected in ext. mode.
        If hauptform.HeadendTypeCombo.SelectedIndex = 0 Then hauptform.HeadendTypeCombo.SelectedIndex = 1
        ' With no argument the code is asked for. "HH" becomes "HH0", so the two substrings below
        ' always have their three characters.
        If Ebene = "" Then Ebene = InputBox("Ebene", , "HH").ToUpper & "0"
        Dt = Ebene.Substring(2, 1)
        Ebene = Ebene.Substring(0, 2)
        hauptform.GVArr.Canceld = False

        ' Calls GOTOCDBut_Click when the active slot's Q34 flag doesn't match the card pair: it
        ' should be clear for cards 0 and 1 and set for cards 2 and 3.
        If Cardselected < 2 Then
            If hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 Then hauptform.GOTOCDBut_Click(Nothing, Nothing)
        Else
            If Not hauptform.GV.SlotData(hauptform.GV.ActiveSlot).Q34 Then hauptform.GOTOCDBut_Click(Nothing, Nothing)
        End If

        ' The main form's tuning fields are saved here, overwritten for every row below, and put
        ' back after the loop.
        freqA = hauptform.satfreqA.Text    ' speichern Frequenz A
        SymbolA = hauptform.symbolrateA.Text    ' speichern Symbolrate A
        TPSA = hauptform.transponderA.Text      ' speichern Transponder A
        freqB = hauptform.satfreqB.Text    ' speichern Frequenz B
        SymbolB = hauptform.symbolrateB.Text    ' speichern Symbolrate B
        TPSB = hauptform.TransponderB.Text    ' speichern Transponder B
        Qm1 = hauptform.outputqamA.Text
        Qm2 = hauptform.outputqamB.Text

        ' The two-letter code must appear within "HHHLVHVL", or no row is scanned.
        If (InStr("HHHLVHVL", Ebene) And Ebene <> "") <> 0 Then
            For n As Integer = 0 To datagrid.RowCount - 1
                RowNr = n
                ' Selecting and scrolling to each row shows the user which transponder is being
                ' tried.
                datagrid.Rows(n).Selected = True
                datagrid.FirstDisplayedScrollingRowIndex = n
                datagrid.Refresh()
                ' Lets the UI handle input during the loop, so a mouse-down on Cancel_Button can
                ' set Canceld and end the scan.
                hauptform.Doevents()

                ' Both the A and B fields get the same row, whichever card is scanned.
                hauptform.satfreqA.Text = datagrid.Rows(RowNr).Cells(2).Value
                hauptform.symbolrateA.Text = datagrid.Rows(RowNr).Cells(4).Value
                hauptform.transponderA.Text = datagrid.Rows(RowNr).Cells(1).Value & " - " & datagrid.Rows(RowNr).Cells(5).Value

                hauptform.satfreqB.Text = datagrid.Rows(RowNr).Cells(2).Value
                hauptform.symbolrateB.Text = datagrid.Rows(RowNr).Cells(4).Value
                hauptform.TransponderB.Text = datagrid.Rows(RowNr).Cells(1).Value & " - " & datagrid.Rows(RowNr).Cells(5).Value

                ' The output QAM is forced to 64 for the scan; the saved value comes back at the
                ' end.
                hauptform.outputqamA.Text = 64
                hauptform.outputqamB.Text = 64
                hauptform.Doevents()

                ' A row is scanned when its polarisation plus band letter equals Ebene. The band
                ' is "H" above 11700, so pol "V" at 11954 gives "VH". It must also have no scan
                ' date of today, unless IgnorDate is set.
                If datagrid.Rows(RowNr).Cells(3).Value & IIf(hauptform.satfreqA.Text > 11700, "H", "L") = Ebene And (IgnorDate Or datagrid.Rows(RowNr).Cells(6).Value <> Format(Now(), "d")) Then
                    If hauptform.HeadendTypeCombo.SelectedIndex = 1 Then hauptform.SetActiveSlot(hauptform.GV.ActiveSlot, False, True, False)
                    ' Cards 0 and 2 are sent through sendalltunerdata1 and cards 1 and 3 through
                    ' sendalltunerdata2. Each then checks its own card's LockInfo, and only a
                    ' result without "nolock" goes on to ScanNit.
                    If Cardselected = 0 Then
                        hauptform.sendalltunerdata1_Click(Nothing, Nothing)
                        If InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).A.LockInfo, "nolock") = 0 Then ScanNit(Cardselected)
                    End If
                    If Cardselected = 1 Then
                        hauptform.sendalltunerdata2_Click(Nothing, Nothing)
                        If InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).B.LockInfo, "nolock") = 0 Then ScanNit(Cardselected)
                    End If
                    If Cardselected = 2 Then
                        hauptform.sendalltunerdata1_Click(Nothing, Nothing)
                        If InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).C.LockInfo, "nolock") = 0 Then ScanNit(Cardselected)
                    End If
                    If Cardselected = 3 Then
                        hauptform.sendalltunerdata2_Click(Nothing, Nothing)
                        If InStr(hauptform.GV.SlotData(hauptform.GV.ActiveSlot).D.LockInfo, "nolock") = 0 Then ScanNit(Cardselected)
                    End If
                    If hauptform.GVArr.Canceld Then
                        Exit For
                    End If
                End If
                hauptform.Doevents()
                If hauptform.GVArr.Canceld Then Exit For
                ' Cancel_Button_MouseDown sets this DialogResult as well as Canceld, so either
                ' ends the loop.
                If Me.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit For
            Next
        Else
            MsgBox("Input Error", MsgBoxStyle.Critical)
        End If

        ' The saved fields are restored whether the loop finished, was cancelled or was never run.
        hauptform.satfreqA.Text = freqA         ' zurück Frequenz A
        hauptform.symbolrateA.Text = SymbolA    ' zurück Symbolrate A
        hauptform.transponderA.Text = TPSA      ' zurück Transponder A
        hauptform.satfreqB.Text = freqB         ' zurück Frequenz B
        hauptform.symbolrateB.Text = SymbolB    ' zurück Symbolrate B
        hauptform.TransponderB.Text = TPSB      ' zurück Transponder B
        hauptform.outputqamA.Text = Qm1
        hauptform.outputqamB.Text = Qm2
        hauptform.Doevents()

        ' The restored tuning is sent back to the card unless the user cancelled.
        If Not hauptform.GVArr.Canceld Then
            If Cardselected = 0 Or Cardselected = 2 Then
                hauptform.sendalltunerdata1_Click(Nothing, Nothing)
            Else
                hauptform.sendalltunerdata2_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub Label2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If MsgBox("Copy to original transponderlisting", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Try
                    ' Each copy overwrites its original, so a missing list or a failed copy leaves
                    ' the originals as they were.
                    System.IO.File.Copy(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt", "\\fileserver.example\DH8TWINQAM\Satfreq.txt", True)
                    ' Each copy overwrites its target, and a failure skips the copies after it and
                    ' keeps the updated file.
                    System.IO.File.Copy(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt", "\\fileserver.example\DH8TWINQAM\DH8TWINQAM\bin\Release\Satfreq.txt", True)
                    System.IO.File.Copy(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt", hauptform.WorkDir + "Satfreq.txt", True)
                    System.IO.File.Delete(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt")
                Catch
                    MsgBox(Err.Description, MsgBoxStyle.Critical)
                End Try
                ' Refills from whatever file is left, so after a full copy the grid shows the new
                ' master list.
                FillTransponder()
            End If
        End If
    End Sub

    Private Sub transponderform_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Setting Loaded here, after Load, allows later satellite changes to refill the grid.
        Loaded = True
        datagrid.Focus()
    End Sub

    Private Sub SearchBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchBut.Click
        Dim txt As Object = InputBox("Search:")
        ' An empty entry or a cancelled InputBox leaves the grid as it is.
        If txt <> "" Then
            Dim lines() As String
            Dim datafile
            If System.IO.File.Exists(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt") Then datafile = Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt" Else datafile = hauptform.WorkDir + "Satfreq.txt"
            lines = Split(System.IO.File.ReadAllText(datafile, System.Text.Encoding.Default), vbCrLf)

            ' Searches every line of the list, for all satellites, with a case-insensitive
            ' substring match. The grid's satellite filter doesn't apply here.
            datagrid.Rows.Clear()
            datagrid.Columns(1).Width = 30

            Dim splitFile() As String
            For n As Integer = 0 To UBound(lines)
                splitFile = Split(lines(n), Chr(9))
                ' Padding to 14 fields keeps the indexes valid for short lines; only the first ten
                ' grid columns are filled.
                ReDim Preserve splitFile(13)
                ' InStr returns the match position, so any nonzero position counts as a hit.
                If InStr(lines(n), txt, CompareMethod.Text) Then
                    datagrid.Rows.Add(Microsoft.VisualBasic.Right("00" + splitFile(1), 3), splitFile(2), splitFile(3), splitFile(4), splitFile(5), Replace(splitFile(8), "%%", "; "), splitFile(6), splitFile(0), splitFile(9), splitFile(10))
                End If
            Next

        End If
    End Sub

    Private Sub ScanNit(ByVal Card As Integer)
        Dim output As String = ""
        Dim loadedSattxt
        Dim Row() As String
        Dim FEC As Object
        Dim f As Integer
        Dim TsidNr As Object
        Dim Pol As Object
        Dim SatPrefix As Object
        Dim SymbolRate As Object
        Dim Found As Boolean
        Dim NewRecord As Object

        ' Asks the given card for its NIT information. The reply lines come back in output,
        ' separated by CrLf.
        hauptform.SendComdataS2Qam(Card & "GETNITINFO ", output, False, 5, False, True, False, False)
        If System.IO.File.Exists(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt") Then loadedSattxt = Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt" Else loadedSattxt = hauptform.WorkDir + "Satfreq.txt"
        Dim nitarray() As String = Split(output, vbCrLf)
        Dim datalines() As String = Split(System.IO.File.ReadAllText(loadedSattxt, System.Text.Encoding.Default), vbCrLf)
        ' Same fallback as FillTransponder: an updated file of at most two lines is deleted and
        ' the master list is read.
        If UBound(datalines) < 2 And loadedSattxt <> hauptform.WorkDir + "Satfreq.txt" Then
            System.IO.File.Delete(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt")
            datalines = Split(System.IO.File.ReadAllText(hauptform.WorkDir + "Satfreq.txt", System.Text.Encoding.Default), vbCrLf)
        End If

        ' The first two and last two reply lines are skipped. Each line left is parsed on its own,
        ' and one that doesn't parse throws and is skipped by the empty Catch.
        For n As Integer = 2 To UBound(nitarray) - 2
            Try
                ' Characters 3 to 6 are read as hex, so "0401" gives a TSID of 1025.
                TsidNr = Val("&h" & nitarray(n).Substring(3, 4))           'Data(4)
                f = Val(Split(nitarray(n), ",")(1))
                Pol = Split(nitarray(n), ",")(3)                          'Data(5)
                ' The first six characters divided by 10, so "275000" becomes 27500.
                SymbolRate = Split(nitarray(n), ",")(4).Substring(0, 6)   'Data(6)
                SymbolRate = SymbolRate / 10
                FEC = Split(nitarray(n), ",")(5).Substring(0, 3)          'Data(7)
                ' Only reply lines containing the first four characters of the satellite name are
                ' added to the list.
                SatPrefix = Satellite.Text.Substring(0, 4)
                Found = False

                ' When a reply frequency is within 2 of the card's current frequency, GetTPS is
                ' called with that FEC. Cards 0 and 2 compare against field A, cards 1 and 3
                ' against field B.
                If (Card = 0 Or Card = 2) And Math.Abs(hauptform.satfreqA.Text - f) < 3 Then hauptform.GetTPS(Card, False, "", FEC)
                If (Card = 1 Or Card = 3) And Math.Abs(hauptform.satfreqB.Text - f) < 3 Then hauptform.GetTPS(Card, False, "", FEC)

                If f > 0 And InStr(nitarray(n), SatPrefix) Then
                    ' The last list line is not checked; it is the empty piece after the final
                    ' CrLf.
                    For m As Integer = 0 To UBound(datalines) - 1
                        Row = Split(datalines(m), Chr(9))
                        ' Row is padded to 12 fields so index 11 exists for short lines.
                        ReDim Preserve Row(11)
                        If UBound(Row) = 11 Then
                            If UCase(Row(0)) = UCase(Satellite.Text) Then
                                ' An existing record matches when its frequency is within 1 and
                                ' field 5 equals SymbolRate; a match suppresses the append.
                                If Math.Abs(f - Val(Row(3))) < 2 And SymbolRate = Val(Row(5)) Then
                                    Found = True
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    '------------------------
                    If Not Found Then
                        ' Written as field 0 satellite, 1 TSID, 3 frequency, 4 Pol, 5 SymbolRate, 12 FEC;
                        ' field 6, the scan date, stays empty.
                        NewRecord = Satellite.Text & Chr(9) & TsidNr & Chr(9) & Chr(9) & f & Chr(9) & Pol & Chr(9) & SymbolRate & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & FEC & Chr(9) & vbCrLf
                        ' Appending creates the updated file if it doesn't exist yet. From then on
                        ' it is the list every reader in this form prefers.
                        My.Computer.FileSystem.WriteAllText(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt", NewRecord, True)
                    End If
                End If
            Catch
            End Try
        Next
    End Sub

    Private Sub ScanButclickt(Optional ByVal IgnorDate As Boolean = False)
        ' Static flags keep the form's original Top across calls. It is recorded only on the first
        ' scan and restored at ScanEnd.
        Static ScanReenter As Boolean
        Static Originrec As Integer

        If Not ScanReenter Then
            ScanReenter = True
            Originrec = Me.Top
            ' Moves the dialog down 300 pixels during the scan.
            Me.Top += 300
        End If

        hauptform.ScanModus = True

        ' Bands run in the order HL, VL, VH, HH. Each runs only if some slot card is set to this
        ' satellite and band. SucheSatellite also sets ActiveSlot and Cardselected, which Scanning
        ' relies on.
        If SucheSatellite(Satellite.Text, "HL") Then Scanning("HL0", IgnorDate)
        If hauptform.GVArr.Canceld Then GoTo ScanEnd
        If SucheSatellite(Satellite.Text, "VL") Then Scanning("VL0", IgnorDate)
        If hauptform.GVArr.Canceld Then GoTo ScanEnd
        If SucheSatellite(Satellite.Text, "VH") Then Scanning("VH0", IgnorDate)
        If hauptform.GVArr.Canceld Then GoTo ScanEnd

        If SucheSatellite(Satellite.Text, "HH") Then Scanning("HH0", IgnorDate)
        If hauptform.GVArr.Canceld Then GoTo ScanEnd
        ' Deleting empty transponders is offered only when all four bands ran without a cancel.
        If MsgBox("delete empty transponders ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then DeleteEmptyTransponder(Satellite.Text)
ScanEnd:
        Me.Top = Originrec
        hauptform.ScanModus = False
    End Sub

    Public Sub DeleteEmptyTransponder(ByVal sat As String)
        Dim listd As String = ""
        Dim data As String = ""
        Dim TPS() As String
        If System.IO.File.Exists(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt") Then
            data = System.IO.File.ReadAllText(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt", System.Text.Encoding.Default)
            TPS = Split(data, vbCrLf)
            ' Sorting brings the lines into alphabetical order, so the rewritten file comes out
            ' sorted.
            Array.Sort(TPS)    ' alphabetisch sortieren
            For n As Integer = 0 To UBound(TPS)
                Dim Fields As Object = Split(TPS(n), Chr(9))      ' löscht alle Datensätze in der die Variable Trennzeichen missing
                ' Lines of six fields or fewer are dropped. The rest are kept if field 6 (the scan
                ' date) holds more than two characters or the line belongs to another satellite.
                ' Records appended by ScanNit, with an empty field 6, are removed for this
                ' satellite.
                If UBound(Fields) > 5 Then
                    If Trim(Fields(6)).Length > 2 Or sat <> Fields(0) Then _
                    listd += TPS(n) + vbCrLf
                End If
            Next
            System.IO.File.Delete(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt")
            ' The kept lines replace the whole file, each ending in CrLf.
            My.Computer.FileSystem.WriteAllText(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt", listd, False)
        End If
    End Sub

    Private Function SucheSatellite(ByVal satellitename As String, ByVal Ebene As String) As Boolean

        ' Slots 1 to 8 are searched, but only those whose InputType is S2Type. Within a slot,
        ' cards A to D are tried in order and the first match wins. With no match the function
        ' returns its default, False.
        For n As Integer = 1 To 8
            If hauptform.GV.SlotData(n).InputType = hauptform.S2Type Then
                If hauptform.GV.SlotData(n).A.Ebene = Ebene And hauptform.GV.SlotData(n).A.Satellite = satellitename Then
                    hauptform.GV.ActiveSlot = n
                    Cardselected = 0
                    Return True
                ElseIf hauptform.GV.SlotData(n).B.Ebene = Ebene And hauptform.GV.SlotData(n).B.Satellite = satellitename Then
                    hauptform.GV.ActiveSlot = n
                    Cardselected = 1
                    Return True
                ElseIf hauptform.GV.SlotData(n).C.Ebene = Ebene And hauptform.GV.SlotData(n).C.Satellite = satellitename Then
                    hauptform.GV.ActiveSlot = n
                    Cardselected = 2
                    Return True
                ElseIf hauptform.GV.SlotData(n).D.Ebene = Ebene And hauptform.GV.SlotData(n).D.Satellite = satellitename Then
                    hauptform.GV.ActiveSlot = n
                    Cardselected = 3
                    Return True
                End If
            End If
        Next
    End Function

    Private Sub PrintBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBut.Click
        Dim output As String = ""
        Dim Shortlist As Boolean = True
        Dim datafile
        Dim lines() As String
        Dim splitFile() As String

        ' Yes prints all fields, including full program names; No prints a short list with
        ' programs cut to 40 characters.
        If MsgBox("Show all programs " & vbCrLf & "Zeige alle Programme", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Shortlist = False

        If System.IO.File.Exists(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt") Then datafile = Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt" Else datafile = hauptform.WorkDir + "Satfreq.txt"
        lines = Split(System.IO.File.ReadAllText(datafile, System.Text.Encoding.Default), vbCrLf)
        ' Same fallback to the master list as the other readers when the updated file has at most
        ' two lines.
        If UBound(lines) < 2 And datafile <> hauptform.WorkDir + "Satfreq.txt" Then
            System.IO.File.Delete(Environment.GetEnvironmentVariable("Temp") + "\SatfreqUpdated.txt")
            lines = Split(System.IO.File.ReadAllText(hauptform.WorkDir + "Satfreq.txt", System.Text.Encoding.Default), vbCrLf)
        End If

        If Shortlist Then
            output = "TP" & vbTab & "Freq" & vbTab & "Pol" & vbTab & "Scan Date" & vbTab & "Provider      " & vbTab & "Programs" & vbCrLf
        Else
            output = "TP" & vbTab & "Freq" & vbTab & "SR   " & vbTab & "FEC" & vbTab & "Pol" & vbTab & "TSID" & vbTab & "ONID" & vbTab & "Scan Date" & vbTab & "Provider    " & vbTab & "Programs" & vbCrLf
        End If
        For n As Integer = 0 To UBound(lines)
            splitFile = Split(lines(n), Chr(9))
            ReDim Preserve splitFile(13)
            If UBound(splitFile) = 13 Then
                If UCase(splitFile(0)) = UCase(Satellite.Text) Then
                    If Shortlist Then
                        ' The provider name is padded with spaces and cut to 12 characters so the
                        ' tab columns line up. The band letter is "H" above 11700 and "L"
                        ' otherwise.
                        output += Format(Val(splitFile(1)), "0###") + vbTab + splitFile(3) + vbTab + splitFile(4) + "/" & IIf(Val(splitFile(3)) > 11700, "H", "L") & vbTab & splitFile(6) & vbTab & Mid(splitFile(2) & "         ", 1, 12) & vbTab & Mid(splitFile(8), 1, 40) & vbCrLf
                    Else
                        ' Columns TP, frequency, symbol rate (field 5), FEC (field 12), pol/band,
                        ' TSID (field 9), ONID (field 10), scan date, provider and programs.
                        output += Format(Val(splitFile(1)), "0###") + vbTab + splitFile(3) + vbTab + splitFile(5) + vbTab + splitFile(12) + vbTab + splitFile(4) + "/" & IIf(Val(splitFile(3)) > 11700, "H", "L") & vbTab & Format(Val(splitFile(9)), "0###") & vbTab & Format(Val(splitFile(10)), "0###") & vbTab & splitFile(6) & vbTab & Mid(splitFile(2) & "         ", 1, 12) & vbTab & splitFile(8) & vbCrLf
                    End If
                End If
            End If
        Next
        ' "%%" joins program names in the file; it is shown as two spaces in the printout.
        output = output.Replace("%%", "  ")
        My.Computer.FileSystem.WriteAllText(Environment.GetEnvironmentVariable("Temp") + "\SatList.txt", output, False)
        ' The list is written to Temp\SatList.txt and handed to explorer.exe, which opens it in
        ' the program set for .txt files.
        Shell("explorer.exe """ + Environment.GetEnvironmentVariable("Temp") + "\SatList.txt""", AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub datagrid_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles datagrid.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If MsgBox("Delete Transponder", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Deletes the current row's transponder through UpdateChannels, passing frequency,
                ' symbol rate, pol plus band letter and satellite. The grid is then refilled from
                ' the file.
                hauptform.UpdateChannels(datagrid.Rows(RowNr).Cells(2).Value, datagrid.Rows(RowNr).Cells(4).Value, "delete", datagrid.Rows(RowNr).Cells(3).Value & IIf(datagrid.Rows(RowNr).Cells(2).Value > 11700, "H", "L"), datagrid.Rows(RowNr).Cells(7).Value, False, "", "", "", "", "", True)
                FillTransponder()
            End If
        End If

    End Sub

    Private Sub ScanBut_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ScanBut.MouseUp

    End Sub

    Private Sub Cancel_Button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cancel_Button.MouseDown
        ' Uses MouseDown rather than Click so the flag is set during the scan's Doevents call and
        ' stops the loop. DialogResult Cancel is also checked there.
        hauptform.GVArr.Canceld = True
        DialogResult = Windows.Forms.DialogResult.Cancel
        hauptform.GVArr.Canceld = True
        Close()
    End Sub

    Private Sub ScanBut_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ScanBut.MouseDown
        ' Canceld is cleared first so an earlier cancel doesn't end the new scan at once. Focusing
        ' Cancel_Button puts it under the keyboard during the scan.
        hauptform.GVArr.Canceld = False
        Cancel_Button.Select()
        ' Right-click rescans every row, including rows already scanned today; left-click skips
        ' those rows.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ScanButclickt(True)
        Else
            ScanButclickt(False)
        End If
    End Sub

End Class
