Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Main window. Holds the data of up to four headends (GVArr.GV5(1..4); GV is the active one),
''' talks to the active headend over the serial port SP1 or the Wifi adapter, and opens every
''' dialog.
''' </summary>
Public Class hauptform

    Public Const QamType As String = "QAM"
    Public Const CofdmType As String = "COFDM"
    Public Const S2Type As String = "S2"
    Public Const HDMIType As String = "HDMI"
    Public Const AVType As String = "AV"
    ''' <summary>Lowest level offered in PegelForm, in dB below the maximum.</summary>
    Public Const MaxPegel As Integer = 30
    Public Const S2OutputPegelOffset As Integer = 0
    Public Const RegKey As String = "HKEY_CURRENT_USER\SOFTWARE\DH8TwinQAM"

    ''' <summary>One tuner of a card and the output it feeds (SlotData(n).A to .D).</summary>
    Public Structure CardDataStruc
        Public Attenuator, ZFAttenuator, ModSymbolRate, QAMConstellation, NitNr As Integer
        Public ModFreq As Double
        Public ModKanal, FEC, GuardInterval, Bandwidth, TSID, ONID, RemapTSID, ServiceID, ProgramName As String
        Public Stat, FrontEndData, LockInfo, Errortxt, Filter, PalPrg, CIFilter, CIPrg, CIModule, Satellite, Ebene As String
    End Structure

    ''' <summary>One card slot of a headend.</summary>
    Public Structure SlotDataStruc
        Public A, B, C, D As CardDataStruc
        Public CardType, InputType, OutputType, Software, SINFO, SSTAT As String
        Public Channels, HardwareVersion As Integer
        Public DucCard, MainTech, Q34 As Boolean
    End Structure

    ''' <summary>The data of one headend.</summary>
    Public Class GVClass
        Public ActiveSlot As Integer = 1
        Public SlotData(8) As SlotDataStruc
        Public AttenuatorValue As Integer = -1
        Public DHxHeadend As Integer = 8
        Public ComPort As String = ""
        Public RemotePort As Integer = 11221
        Public DH8TWINSoft As Integer
        Public ActiveCardsType As String = ""
    End Class

    Public Structure NITStruc
        Public TSID, ONID, Qam, Symb As String
        Public Freq As Double
    End Structure

    Public Structure LCNStruc
        Public PrgName, SId, Channel, TSID, ServiceTyp As String
    End Structure

    Public Structure IPStruc
        Public IP, SSID, Password, APSSIDP, APPasword As String
        Public Port As Integer
    End Structure

    ''' <summary>What lasts across headends.</summary>
    Public Class GVArrClass
        Public GV5(4) As GVClass
        Public ActiveHeadendNr As Integer = 1
        Public NIT(99) As NITStruc
        Public LCN(0) As LCNStruc
        Public LCNCount As Integer
        Public IPS(9) As IPStruc
        Public NetWorkID As Integer
        Public NetWorkName, PDS, ServerIPName, ClientIPName As String
        Public FirstChannels As Integer
        Public NITLCNSelect, NITonlySelect, LCNModus, Canceld, DebugFormActive, UseTCP, UseInternet, InHouse As Boolean
        Public Batch1, Batch2, Batch3, Batch4 As String
    End Class

    Public GVArr As New GVArrClass
    Public GV As GVClass
    Public DUCCorr As Integer = 3
    Public NoPegelCorr, NoMSG, SendError, ScanModus As Boolean
    Public WorkDir As String = IO.Path.GetDirectoryName(GetType(hauptform).Assembly.Location) & "\"

    ''' <summary>Output channels as "name;MHz": VHF K05-K12, special channels S11-S41, UHF K21-K69.</summary>
    Public arrD() As String = MakeChannelTable()

    Private SlotLabels(8) As Label

    Public Sub New()
        InitializeComponent()
        For n = 1 To 4
            GVArr.GV5(n) = New GVClass
        Next
        GV = GVArr.GV5(1)
        GVArr.ServerIPName = My.Computer.Registry.GetValue(RegKey, "ServerIPName", "")
        GVArr.ClientIPName = My.Computer.Registry.GetValue(RegKey, "ClientIPName", "")
        GVArr.UseTCP = My.Computer.Registry.GetValue(RegKey, "UseTCP", "False") = "True"
        GVArr.UseInternet = My.Computer.Registry.GetValue(RegKey, "UseInternet", "False") = "True"
        GVArr.InHouse = My.Computer.Registry.GetValue(RegKey, "InHouse", "False") = "True"
        For n = 1 To 8
            SlotLabels(n) = New Label With {.AutoSize = False, .Width = 560, .Height = 18, .Left = 8, .Top = 18 + (n - 1) * 20, .Text = "Slot " & n}
            AddHandler SlotLabels(n).Click, Sub(s, e) SlotCombo.SelectedIndex = Array.IndexOf(SlotLabels, s) - 1
            SlotGroup.Controls.Add(SlotLabels(n))
        Next
        HeadendCombo.SelectedIndex = 0
        SlotCombo.SelectedIndex = 0
        HeadendTypeCombo.SelectedIndex = 0
    End Sub

    ''' <summary>The protocol window opens again when it was open at the last close.</summary>
    Private Sub hauptform_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If My.Computer.Registry.GetValue(RegKey, "Protocol", "False") = "True" Then ProtocolBut.PerformClick()
    End Sub

    Private Shared Function MakeChannelTable() As String()
        Dim l As New List(Of String)
        For k = 5 To 12 : l.Add("K" & Format(k, "00") & ";" & (177.5 + (k - 5) * 7).ToString(Globalization.CultureInfo.InvariantCulture)) : Next
        For s = 11 To 20 : l.Add("S" & s & ";" & (231 + (s - 11) * 7)) : Next
        For s = 21 To 41 : l.Add("S" & s & ";" & (306 + (s - 21) * 8)) : Next
        For k = 21 To 69 : l.Add("K" & k & ";" & (474 + (k - 21) * 8)) : Next
        Return l.ToArray
    End Function

    Private Sub hauptform_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.Computer.Registry.SetValue(RegKey, "ServerIPName", GVArr.ServerIPName)
        My.Computer.Registry.SetValue(RegKey, "ClientIPName", GVArr.ClientIPName)
        My.Computer.Registry.SetValue(RegKey, "UseTCP", CStr(GVArr.UseTCP))
        My.Computer.Registry.SetValue(RegKey, "UseInternet", CStr(GVArr.UseInternet))
        ClosePort()
    End Sub

#Region "Helpers"
    ''' <summary>The rest of the line after Key, or Def when Key is absent.</summary>
    Public Function GetValueLine(ByVal Text As String, ByVal Key As String, Optional ByVal DoTrim As Boolean = True, Optional ByVal Def As Object = "") As String
        If Text Is Nothing Then Return Def
        Dim p = InStr(Text, Key)
        If p = 0 Then Return Def
        Dim rest = Mid(Text, p + Len(Key))
        Dim e = rest.IndexOfAny(New Char() {vbCr, vbLf})
        If e >= 0 Then rest = rest.Substring(0, e)
        Return If(DoTrim, rest.Trim, rest)
    End Function

    Public Function LeftStr(ByVal Text As String, ByVal n As Integer) As String
        Return Strings.Left(Text, n)
    End Function

    Public Function TRight(ByVal Text As String, ByVal n As Integer) As String
        Return Strings.Right(Text, n)
    End Function

    ''' <summary>Number from text with a decimal comma or point, e.g. "346,5" gives 346.5.</summary>
    Public Function ValStr(ByVal Text As Object) As Double
        If Text Is Nothing OrElse IsDBNull(Text) Then Return 0
        Return Val(CStr(Text).Replace(",", "."))
    End Function

    ''' <summary>The text with each control character replaced by Replacement.</summary>
    Public Function TextOnly(ByVal Text As String, ByVal Replacement As String) As String
        If Text Is Nothing Then Return ""
        Dim sb As New System.Text.StringBuilder
        For Each c In Text
            If Char.IsControl(c) Then sb.Append(Replacement) Else sb.Append(c)
        Next
        Return sb.ToString
    End Function

    Public Sub sleep(ByVal ms As Integer)
        Threading.Thread.Sleep(ms)
    End Sub

    ''' <summary>Waits ms milliseconds while the windows stay responsive.</summary>
    Public Sub sleepWait(ByVal ms As Integer)
        Dim t = NowTimer()
        Do While NowTimer() - t < ms / 1000
            Doevents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Sub Doevents()
        Application.DoEvents()
    End Sub

    ''' <summary>Seconds since midnight.</summary>
    Public Function NowTimer() As Double
        Return DateAndTime.Timer
    End Function

    ''' <summary>Appends Text to the protocol window while it is open; with WriteIt also to the debug file.</summary>
    Public Sub display(ByVal Text As String, ByVal WriteIt As Boolean)
        If GVArr.DebugFormActive Then
            DeBugform.display.AppendText(Text & vbCrLf)
        End If
        If WriteIt Then
            Try
                My.Computer.FileSystem.WriteAllText(Environment.GetEnvironmentVariable("Temp") & "\Error debug" & Replace(Now.Date, "/", ".") & ".txt", Now & " " & Text & vbCrLf, True)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>Shows a progress text in the main window and the protocol window.</summary>
    Public Sub displayInfo(ByVal Text As String)
        InfoLabel.Text = Text
        display(Text, False)
        Doevents()
    End Sub

    ''' <summary>
    ''' Channel name of an output frequency in MHz, "" when no channel lies within 4 MHz. WithFreq
    ''' gives the form "S21   -   306 MHz"; Index returns the channel's place in arrD.
    ''' </summary>
    Public Function GetKanalName(ByVal Freq As Object, ByVal WithFreq As Boolean, ByRef Index As Integer) As String
        Dim f = ValStr(Freq)
        For i = 0 To UBound(arrD)
            Dim p = Split(arrD(i), ";")
            If Math.Abs(ValStr(p(1)) - f) < 4 Then
                Index = i
                Return If(WithFreq, p(0) & "   -   " & p(1) & " MHz", p(0))
            End If
        Next
        Return ""
    End Function

    ''' <summary>MHz of a channel entry such as "S21   -   306 MHz".</summary>
    Public Function GetFreq(ByVal Channel As String) As Double
        Dim p = Split(Channel, "-")
        If UBound(p) < 1 Then Return 0
        Return ValStr(p(1).Replace("MHz", "").Trim)
    End Function

    ''' <summary>
    ''' Level correction in dB for an output frequency: grows from 0 at 0 MHz to DUCCorr at 862 MHz;
    ''' 0 while NoPegelCorr is set.
    ''' </summary>
    Public Function FreqCorr(ByVal Freq As Object, ByVal Slot As Integer) As Integer
        If NoPegelCorr Then Return 0
        Return CInt(Math.Round(DUCCorr * ValStr(Freq) / 862))
    End Function
#End Region

#Region "Headends and slots"
    ''' <summary>Makes headend n active: GV becomes its data and the window shows it.</summary>
    Public Sub LoadHeadend(ByVal n As Integer, ByVal ReadCards As Boolean)
        If n < 1 Or n > 4 Then Exit Sub
        GVArr.ActiveHeadendNr = n
        GV = GVArr.GV5(n)
        If HeadendCombo.SelectedIndex <> n - 1 Then HeadendCombo.SelectedIndex = n - 1
        ComPortBut.Text = If(GV.ComPort = "", "Port", GV.ComPort & If(IsNetworkPort(), ":" & GV.RemotePort, ""))
        If ReadCards Then ReadHeadend() Else ShowSlots()
    End Sub

    Private Sub HeadendCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles HeadendCombo.SelectedIndexChanged
        If HeadendCombo.SelectedIndex + 1 <> GVArr.ActiveHeadendNr Or GV Is Nothing Then LoadHeadend(HeadendCombo.SelectedIndex + 1, False)
    End Sub

    ''' <summary>Reads the connected headend: its own data, then every slot.</summary>
    Public Sub ReadHeadend()
        Dim r As String = ""
        If HeadendTypeCombo.SelectedIndex = 0 Then HeadendTypeCombo.SelectedIndex = 1
        ClosePort()
        OpenPort(False)
        If SendComdataS2Qam("HINFO", r, False, 1.6D, False, True, False, False) Then
            GV.DH8TWINSoft = Val(GetValueLine(r, "SOFT:"))
            GV.DHxHeadend = Val(GetValueLine(r, "SLOTS:", True, "8"))
            GV.AttenuatorValue = Val(GetValueLine(r, "ATT:", True, "-1"))
            Dim act = GV.ActiveSlot
            For n = 1 To 8
                displayInfo("Reading slot " & n)
                LoadSlotData(n)
            Next
            SetActiveSlot(0, False, False, False)
            GV.ActiveSlot = act
            displayInfo("Headend " & GetValueLine(r, "HEADEND:") & " read")
        Else
            displayInfo("Headend not found")
        End If
        ShowSlots()
    End Sub

    ''' <summary>The number the connected headend gives itself (HINFO), 0 when it does not answer.</summary>
    Public Function GetHeadendnr() As Integer
        Dim r As String = ""
        If Not SendComdataS2Qam("HINFO", r, False, 1.6D, False, True, False, False) Then Return 0
        Return Val(GetValueLine(r, "HEADEND:"))
    End Function

    ''' <summary>Selects slot 1..8 on the headend for the commands that follow; 0 releases it.</summary>
    Public Function SetActiveSlot(ByVal Slot As Integer, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean) As Boolean
        If Slot > 0 Then GV.ActiveSlot = Slot
        If HeadendTypeCombo.SelectedIndex = 0 Then Return True
        Return SendComdataS2Qam("HSLOT" & Slot, "", False, 1.6D, False, True, False, False)
    End Function

    ''' <summary>Fills GV.SlotData(Slot) from the card (SINFO and the settings of each tuner).</summary>
    Public Sub LoadSlotData(ByVal Slot As Integer)
        Dim r As String = ""
        GV.SlotData(Slot) = New SlotDataStruc
        If Not SetActiveSlot(Slot, False, False, False) Then Exit Sub
        If Not SendComdataS2Qam("SINFO", r, False, 1.6D, False, True, False, False) Then Exit Sub
        With GV.SlotData(Slot)
            .SINFO = r
            .CardType = GetValueLine(r, "TYPE:")
            .Software = GetValueLine(r, "SOFTWARE:")
            .HardwareVersion = Val(GetValueLine(r, "HARDWARE:"))
            .Channels = Val(GetValueLine(r, "CHANNELS:"))
            .InputType = GetValueLine(r, "INPUT:")
            .OutputType = GetValueLine(r, "OUTPUT:")
            .DucCard = GetValueLine(r, "DUC:") = "1"
            .MainTech = GetValueLine(r, "MAINTECH:") = "1"
        End With
        For t = 0 To GV.SlotData(Slot).Channels - 1
            ReadTuner(Slot, t)
        Next
    End Sub

    ''' <summary>Reads the settings of tuner t of a slot (command "t?") into its CardDataStruc.</summary>
    Private Sub ReadTuner(ByVal Slot As Integer, ByVal t As Integer)
        Dim r As String = ""
        Dim cd As CardDataStruc = Tuner(Slot, t)
        If SendComdataS2Qam(t & "?", r, False, 1.6D, False, True, False, False) Then
            cd.Stat = r
            cd.ModFreq = ValStr(GetValueLine(r, "F:", True, "0")) / 1000
            cd.ModKanal = GetKanalName(cd.ModFreq, True, 0)
            cd.ModSymbolRate = Val(GetValueLine(r, "R:", True, "0"))
            Dim c = Val(GetValueLine(r, "C:", True, "0"))
            cd.QAMConstellation = If(c >= 6 And c <= 8, 2 ^ c, c)
            cd.Attenuator = Val(GetValueLine(r, "a:", True, "0"))
            cd.ZFAttenuator = Val(GetValueLine(r, "A:", True, "0"))
            cd.TSID = HexToDec(GetValueLine(r, "TSID:"))
            cd.ONID = HexToDec(GetValueLine(r, "ONID:"))
            Dim z = HexToDec(GetValueLine(r, "z:"))
            cd.RemapTSID = If(z = "0", "", z)
            cd.Filter = SidList(GetValueLine(r, "P:"))
            cd.CIFilter = SidList(GetValueLine(r, "K:"))
            cd.CIModule = GetValueLine(r, "CI:")
            cd.Satellite = GetValueLine(r, "SAT:")
            cd.Ebene = GetValueLine(r, "EBENE:")
            cd.ServiceID = GetValueLine(r, vbLf & "SID:").Replace("0x", "")
            cd.ProgramName = GetValueLine(r, "NAME:")
            cd.Errortxt = ""
        End If
        SetTuner(Slot, t, cd)
    End Sub

    Private Shared Function HexToDec(ByVal h As String) As String
        If h = "" Then Return ""
        Return CStr(CLng("&H" & h.Replace("0x", "")))
    End Function

    ''' <summary>"0x0001 0x0002" becomes "0x0001 0x0002 ", the form the filter dialogs keep.</summary>
    Private Shared Function SidList(ByVal s As String) As String
        Dim r = ""
        For Each p In Split(s, " ")
            If p <> "" Then r &= p & " "
        Next
        Return r
    End Function

    Public Function Tuner(ByVal Slot As Integer, ByVal t As Integer) As CardDataStruc
        Select Case t
            Case 0 : Return GV.SlotData(Slot).A
            Case 1 : Return GV.SlotData(Slot).B
            Case 2 : Return GV.SlotData(Slot).C
            Case Else : Return GV.SlotData(Slot).D
        End Select
    End Function

    Private Sub SetTuner(ByVal Slot As Integer, ByVal t As Integer, ByVal cd As CardDataStruc)
        Select Case t
            Case 0 : GV.SlotData(Slot).A = cd
            Case 1 : GV.SlotData(Slot).B = cd
            Case 2 : GV.SlotData(Slot).C = cd
            Case Else : GV.SlotData(Slot).D = cd
        End Select
    End Sub

    ''' <summary>Re-reads the settings of tuner t of the active slot.</summary>
    Public Sub ReadOutS2(ByVal t As Integer)
        SetActiveSlot(GV.ActiveSlot, False, True, False)
        ReadTuner(GV.ActiveSlot, t)
    End Sub

    ''' <summary>Reads the service (ServiceID, ProgramName) of encoder t of an HDMI card.</summary>
    Public Sub ReadoutHDMI(ByVal t As Integer)
        ReadTuner(GV.ActiveSlot, t)
    End Sub

    ''' <summary>Reads the program list (PAT) of tuner t; in ScanModus it goes into the transponder list.</summary>
    Public Sub GetTPS(ByVal t As Integer, ByVal b As Boolean, ByRef List As String, ByVal Data As String)
        Dim r As String = ""
        If HeadendTypeCombo.SelectedIndex = 0 Then HeadendTypeCombo.SelectedIndex = 1
        SendComdataS2Qam(t & "L", r, False, 5D, False, True, False, False)
        List = r
        If ScanModus And InStr(r, "NO PAT") = 0 And r <> "" Then
            Dim Progs As New List(Of String)
            Dim lines = Split(r, vbCrLf)
            For i = 2 To UBound(lines) - 2
                If Len(lines(i)) > 12 Then Progs.Add(Mid(lines(i), 13))
            Next
            Dim cd = Tuner(GV.ActiveSlot, t)
            Dim f = If(t = 0 Or t = 2, satfreqA.Text, satfreqB.Text)
            Dim s = If(t = 0 Or t = 2, symbolrateA.Text, symbolrateB.Text)
            UpdateChannels(f, s, Join(Progs.ToArray, "%%"), cd.Ebene, cd.Satellite, True, cd.TSID, cd.ONID, Data, "", "", True)
        End If
    End Sub

    ''' <summary>
    ''' Sends "tuner letter value". With Always False nothing is sent when the tuner already has
    ''' that value. True when it was sent and accepted.
    ''' </summary>
    Public Function ProgramParameter(ByVal Letter As String, ByVal Value As Object, ByVal t As Integer, ByVal Always As Boolean) As Boolean
        If Not Always AndAlso GetValueLine(Tuner(GV.ActiveSlot, t).Stat, Letter & ":", True, Nothing) = CStr(Value) Then Return False
        If Not SendComdataS2Qam(t & Letter & Value, "", False, 1.6D, False, True, False, False) Then Return False
        ReadTuner(GV.ActiveSlot, t)
        Return True
    End Function

    Public Sub ResetCard(ByVal Slot As Integer)
        SetActiveSlot(Slot, False, True, False)
        SendComdataS2Qam("SRESET", "", False, 5D, True, True, False, False)
    End Sub

    ''' <summary>Sends GV.AttenuatorValue to the headend's common output attenuator.</summary>
    Public Sub SetOutputAntenuator()
        SendComdataS2Qam("HATT" & GV.AttenuatorValue, "", False, 1.6D, False, True, False, False)
    End Sub

    ''' <summary>Marks the slot being programmed in the slot list.</summary>
    Public Sub SetEditColor(ByVal Slot As Integer)
        For n = 1 To 8
            SlotLabels(n).BackColor = If(n = Slot, Color.Yellow, SystemColors.Control)
        Next
        Doevents()
    End Sub

    ''' <summary>
    ''' Reads SSTAT and the front end ("tJ") of every tuner of the active slot into SSTAT,
    ''' FrontEndData, LockInfo and Errortxt, and shows tuners A/B (C/D with Q34) in StatusQamA/B.
    ''' </summary>
    Public Sub CheckLockS2(ByVal b1 As Boolean, ByVal n As Integer, ByVal b2 As Boolean)
        Dim r As String = ""
        Dim s = GV.ActiveSlot
        If s < 1 Then Exit Sub
        SetActiveSlot(s, False, True, False)
        SendComdataS2Qam("SSTAT", r, False, 1.6D, False, True, False, False)
        GV.SlotData(s).SSTAT = r
        For t = 0 To 3
            Dim cd = Tuner(s, t)
            r = ""
            SendComdataS2Qam(t & "J", r, False, 1.6D, False, True, False, False)
            cd.FrontEndData = r
            If GetValueLine(r, " - Status      : ") = "lock" Then
                cd.LockInfo = "Lock / " & GetValueLine(r, " - Datarate    : ") & " Mbit/s"
                cd.Errortxt = If(GetValueLine(r, " - Overflow    : ") = "1", "overflow", "")
            ElseIf t < GV.SlotData(s).Channels Then     ' a tuner the card lacks is no lock fault
                cd.LockInfo = "nolock"
                cd.Errortxt = "nolock"
            End If
            SetTuner(s, t, cd)
        Next
        Dim q = If(GV.SlotData(s).Q34, 2, 0)
        ShowLock(StatusQamA, Tuner(s, q))
        ShowLock(StatusQamB, Tuner(s, q + 1))
    End Sub

    Private Sub ShowLock(ByVal l As Label, ByVal cd As CardDataStruc)
        l.Text = cd.LockInfo
        l.ForeColor = If(cd.Errortxt = "", Color.Green, Color.Red)
    End Sub

    Private Sub ShowSlots()
        For n = 1 To 8
            With GV.SlotData(n)
                Dim t = "Slot " & n & ": "
                If .CardType = "" Then
                    t &= "-"
                Else
                    t &= .CardType & "  " & .Software & "  "
                    For c = 0 To .Channels - 1
                        t &= Chr(65 + c) & ": " & LeftStr(Tuner(n, c).ModKanal, 3) & "  "
                    Next
                End If
                SlotLabels(n).Text = t
            End With
        Next
        ShowTuners()
    End Sub

    ''' <summary>Shows the active slot's tuners A/B (C/D with Q34) in the tuner fields.</summary>
    Private Sub ShowTuners()
        Dim s = GV.ActiveSlot
        If s < 1 Then Exit Sub
        Dim q = If(GV.SlotData(s).Q34, 2, 0)
        TunerGroupA.Text = "Tuner " & Chr(65 + q)
        TunerGroupB.Text = "Tuner " & Chr(66 + q)
        ShowTuner(Tuner(s, q), satfreqA, symbolrateA, outputqamA, StatusQamA)
        ShowTuner(Tuner(s, q + 1), satfreqB, symbolrateB, outputqamB, StatusQamB)
        If SlotCombo.SelectedIndex <> s - 1 Then SlotCombo.SelectedIndex = s - 1
    End Sub

    Private Sub ShowTuner(ByVal cd As CardDataStruc, ByVal f As TextBox, ByVal sr As TextBox, ByVal q As ComboBox, ByVal st As Label)
        f.Text = ValStr(GetValueLine(cd.Stat, "T:", True, "0")) / 1000
        sr.Text = GetValueLine(cd.Stat, "S:", True, "0")
        q.Text = cd.QAMConstellation
        ShowLock(st, cd)
    End Sub

    Private Sub SlotCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SlotCombo.SelectedIndexChanged
        If GV Is Nothing OrElse GV.ActiveSlot = SlotCombo.SelectedIndex + 1 Then Exit Sub
        GV.ActiveSlot = SlotCombo.SelectedIndex + 1
        GV.ActiveCardsType = GV.SlotData(GV.ActiveSlot).CardType
        ShowTuners()
    End Sub

    ''' <summary>Sends the tuner fields A (tuner A, or C with Q34) to the card.</summary>
    Public Sub sendalltunerdata1_Click(sender As Object, e As EventArgs) Handles sendalltunerdata1.Click
        SendTunerData(If(GV.SlotData(GV.ActiveSlot).Q34, 2, 0), satfreqA, symbolrateA, outputqamA)
    End Sub

    ''' <summary>Sends the tuner fields B (tuner B, or D with Q34) to the card.</summary>
    Public Sub sendalltunerdata2_Click(sender As Object, e As EventArgs) Handles sendalltunerdata2.Click
        SendTunerData(If(GV.SlotData(GV.ActiveSlot).Q34, 3, 1), satfreqB, symbolrateB, outputqamB)
    End Sub

    Private Sub SendTunerData(ByVal t As Integer, ByVal f As TextBox, ByVal sr As TextBox, ByVal q As ComboBox)
        If HeadendTypeCombo.SelectedIndex = 0 Then HeadendTypeCombo.SelectedIndex = 1
        If Not SetActiveSlot(GV.ActiveSlot, False, True, False) Then
            displayInfo("No card in slot " & GV.ActiveSlot)
            Exit Sub
        End If
        SendComdataS2Qam(t & "T" & CLng(ValStr(f.Text) * 1000), "", False, 1.6D, False, True, False, False)
        SendComdataS2Qam(t & "S" & CLng(ValStr(sr.Text)), "", False, 1.6D, False, True, False, False)
        Dim c = Math.Log(Math.Max(Val(q.Text), 64), 2)
        SendComdataS2Qam(t & "C" & c, "", False, 1.6D, False, True, False, False)
        If Not ScanModus Then SendComdataS2Qam("SSAVE", "", False, 1.6D, False, True, False, False)
        ReadTuner(GV.ActiveSlot, t)
        CheckLockS2(False, 0, False)
    End Sub

    ''' <summary>Switches the tuner fields between A/B and C/D of a four-channel card.</summary>
    Public Sub GOTOCDBut_Click(sender As Object, e As EventArgs) Handles GOTOCDBut.Click
        Dim s = GV.ActiveSlot
        GV.SlotData(s).Q34 = Not GV.SlotData(s).Q34 And GV.SlotData(s).Channels = 4
        GOTOCDBut.Text = If(GV.SlotData(s).Q34, "A/B", "C/D")
        ShowTuners()
    End Sub
#End Region

#Region "Transponder list"
    ''' <summary>
    ''' Changes the transponder list (Temp\SatfreqUpdated.txt, started from Satfreq.txt): the
    ''' transponder of SatName within 2 MHz of Freq with polarisation Ebene(0) gets Programs (and
    ''' the scan date, TSID, ONID, FEC when given), or is removed when Programs is "delete"; an
    ''' unknown one is appended.
    ''' </summary>
    Public Sub UpdateChannels(ByVal Freq As Object, ByVal Symb As Object, ByVal Programs As String, ByVal Ebene As String, ByVal SatName As String,
                              Optional ByVal SetDate As Boolean = False, Optional ByVal TSID As String = "", Optional ByVal ONID As String = "",
                              Optional ByVal FEC As String = "", Optional ByVal Provider As String = "", Optional ByVal TpNr As String = "", Optional ByVal Quiet As Boolean = False)
        Dim upd = Environment.GetEnvironmentVariable("Temp") & "\SatfreqUpdated.txt"
        Dim src = If(IO.File.Exists(upd), upd, WorkDir & "Satfreq.txt")
        Dim lines As New List(Of String)(Split(IO.File.ReadAllText(src, System.Text.Encoding.Default), vbCrLf))
        Dim pol = LeftStr(Ebene & " ", 1).Trim
        Dim found = False
        For i = lines.Count - 1 To 0 Step -1
            Dim p = Split(lines(i), vbTab)
            If UBound(p) < 13 Then Continue For
            If UCase(p(0)) <> UCase(SatName) Or Math.Abs(ValStr(p(3)) - ValStr(Freq)) >= 2 Or (pol <> "" And p(4) <> pol) Then Continue For
            found = True
            If Programs = "delete" Then
                lines.RemoveAt(i)
            Else
                p(8) = Programs
                If SetDate Then p(6) = Format(Now(), "d")
                If TSID <> "" Then p(9) = TSID
                If ONID <> "" Then p(10) = ONID
                If FEC <> "" Then p(12) = FEC
                lines(i) = Join(p, vbTab)
            End If
        Next
        If Not found And Programs <> "delete" Then
            lines.Insert(Math.Max(lines.Count - 1, 0), Join(New String() {SatName, TpNr, Provider, ValStr(Freq), pol, ValStr(Symb), If(SetDate, Format(Now(), "d"), ""), "-", Programs, TSID, ONID, "-", FEC, "-"}, vbTab))
        End If
        IO.File.WriteAllText(upd, Join(lines.ToArray, vbCrLf), System.Text.Encoding.Default)
        If Not Quiet Then displayInfo("Transponder list updated")
    End Sub
#End Region

#Region "Link to the headend"
    Private Function IsNetworkPort() As Boolean
        Return GV.ComPort <> "" AndAlso Not GV.ComPort.ToUpper.StartsWith("COM") AndAlso Not GV.ComPort.StartsWith("/dev/")
    End Function

    ''' <summary>Opens SP1 on GV.ComPort (115200 8N1, DTR on); a network port needs no opening.</summary>
    Public Function OpenPort(ByVal Quiet As Boolean) As Boolean
        If IsNetworkPort() Or GV.ComPort = "" Then Return GV.ComPort <> ""
        Try
            If Not SP1.IsOpen Then
                SP1.PortName = GV.ComPort
                SP1.BaudRate = 115200
                SP1.Parity = IO.Ports.Parity.None
                SP1.DataBits = 8
                SP1.StopBits = IO.Ports.StopBits.One
                SP1.DtrEnable = True
                SP1.Open()
            End If
            Return True
        Catch ex As Exception
            display("Port " & GV.ComPort & ": " & ex.Message, True)
            If Not Quiet And Not NoMSG Then MsgBox("Port " & GV.ComPort & ": " & ex.Message)
            Return False
        End Try
    End Function

    Public Sub ClosePort()
        Try
            If SP1.IsOpen Then SP1.Close()
        Catch
        End Try
    End Sub

    Private Shared Function ReplyDone(ByVal r As String) As Boolean
        Return r.EndsWith("*OK" & vbCrLf) Or r.EndsWith("*ERR" & vbCrLf) Or r = "okok"
    End Function

    ''' <summary>
    ''' Sends one command to the active slot of the active headend and hands back the whole reply.
    ''' True only when the reply ends with *OK within TimeOut seconds.
    ''' </summary>
    Public Function SendComdataS2Qam(ByVal Befehl As String, ByRef Antwort As String, ByVal NoDisplay As Boolean, ByVal TimeOut As Decimal,
                                     ByVal WriteIt As Boolean, ByVal WaitOK As Boolean, ByVal b3 As Boolean, Optional ByVal b4 As Boolean = False) As Boolean
        Dim r As String = ""
        If IsNetworkPort() Then
            r = GetDataUDPTCP(GV.ComPort, Befehl, GV.RemotePort, TimeOut)
        ElseIf OpenPort(True) Then
            Try
                SP1.DiscardInBuffer()
                SP1.Write(Befehl & vbCrLf)
                Dim t = NowTimer()
                Do While Not ReplyDone(r) And NowTimer() - t < TimeOut
                    If SP1.BytesToRead > 0 Then r &= SP1.ReadExisting Else Threading.Thread.Sleep(5)
                Loop
            Catch ex As Exception
                r &= ex.Message
            End Try
        End If
        Antwort = r
        Dim ok = r.EndsWith("*OK" & vbCrLf)
        If Not NoDisplay Then display(">" & Befehl & vbCrLf & r, WriteIt Or Not ok)
        Return ok
    End Function

    ''' <summary>
    ''' One request to a Wifi adapter: UDP, or TCP with GVArr.UseTCP; with GVArr.UseInternet it goes
    ''' to GVArr.ServerIPName instead of Host. The reply, "" when none came within TimeOut seconds.
    ''' </summary>
    Public Function GetDataUDPTCP(ByVal Host As String, ByVal Command As String, ByVal Port As Integer, ByVal TimeOut As Double) As String
        Dim r As String = ""
        If GVArr.UseInternet Then Host = GVArr.ServerIPName
        Dim t = NowTimer()
        Try
            Dim data = System.Text.Encoding.Default.GetBytes(Command & vbCrLf)
            If GVArr.UseTCP Then
                Using c As New TcpClient()
                    If Not c.ConnectAsync(Host, Port).Wait(CInt(TimeOut * 1000)) Then Return ""
                    Dim s = c.GetStream
                    s.Write(data, 0, data.Length)
                    Dim buf(8191) As Byte
                    Do While Not ReplyDone(r) And NowTimer() - t < TimeOut
                        If s.DataAvailable Then r &= System.Text.Encoding.Default.GetString(buf, 0, s.Read(buf, 0, buf.Length)) Else Threading.Thread.Sleep(5)
                    Loop
                End Using
            Else
                Using u As New UdpClient()
                    u.Connect(Host, Port)
                    u.Send(data, data.Length)
                    Dim ep As New IPEndPoint(IPAddress.Any, 0)
                    Do While Not ReplyDone(r) And NowTimer() - t < TimeOut
                        If u.Available > 0 Then r &= System.Text.Encoding.Default.GetString(u.Receive(ep)) Else Threading.Thread.Sleep(5)
                    Loop
                End Using
            End If
        Catch ex As Exception
            display(Host & ":" & Port & " " & ex.Message, False)
        End Try
        Return r
    End Function

    ''' <summary>The adapter's default address, a setting (registry value RemoteIP).</summary>
    Public ReadOnly Property RemoteIP As String
        Get
            Return My.Computer.Registry.GetValue(RegKey, "RemoteIP", "")
        End Get
    End Property

    Public Function GetLocalIp() As String
        For Each a In Dns.GetHostAddresses(Dns.GetHostName)
            If a.AddressFamily = AddressFamily.InterNetwork Then Return a.ToString
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Asks for Wifi adapters with "w" over UDP at the search address (registry value SearchIP)
    ''' and Port; each answer fills the next GVArr.IPS entry. Returns how many answered.
    ''' </summary>
    Public Function GetAdapterIP(ByVal Port As Integer) As Integer
        Dim n = 0
        Using u As New UdpClient()
            u.EnableBroadcast = True
            Dim data = System.Text.Encoding.Default.GetBytes("w" & vbCrLf)
            u.Send(data, data.Length, My.Computer.Registry.GetValue(RegKey, "SearchIP", "255.255.255.255"), Port)
            Dim t = NowTimer()
            Do While NowTimer() - t < 1.5 And n < 10
                If u.Available > 0 Then
                    Dim ep As New IPEndPoint(IPAddress.Any, 0)
                    Dim p = Split(GetValueLine(System.Text.Encoding.Default.GetString(u.Receive(ep)), "ADAPTER:"), ";")
                    If UBound(p) >= 4 Then
                        GVArr.IPS(n) = New IPStruc With {.IP = ep.Address.ToString, .Port = Val(p(0)), .SSID = p(1), .Password = p(2), .APSSIDP = p(3), .APPasword = p(4)}
                        n += 1
                    End If
                Else
                    Threading.Thread.Sleep(10)
                    Doevents()
                End If
            Loop
        End Using
        Return n
    End Function
#End Region

#Region "Dialogs"
    ''' <summary>Port choice: a COM port, "host:port" of a headend or "Wifi-IP" (the adapter search).</summary>
    Private Sub ComPortBut_Click(sender As Object, e As EventArgs) Handles ComPortBut.Click
        ShowModal(ComPortForm)
        Dim sel = ComPortForm.ComList.Text
        If sel = "" Then Exit Sub
        If sel = "Wifi-IP" Then
            ShowModal(WifiForm)
        ElseIf sel.Contains(":") Then
            Dim hp = Split(sel, " - ")(UBound(Split(sel, " - ")))
            GV.ComPort = Split(hp, ":")(0)
            GV.RemotePort = Val(Split(hp, ":")(1))
            ComPortBut.Text = hp
        Else
            ' ComPortForm lists port names in capitals; a Linux device name is found again in any case.
            GV.ComPort = If(IO.Ports.SerialPort.GetPortNames.FirstOrDefault(Function(p) p.ToUpper = sel.ToUpper), sel)
            ComPortBut.Text = GV.ComPort
        End If
        ReadHeadend()
    End Sub

    Private Sub ProtocolBut_Click(sender As Object, e As EventArgs) Handles ProtocolBut.Click
        My.Computer.Registry.SetValue(RegKey, "Protocol", True)
        ProtocolBut.Visible = False
        GVArr.DebugFormActive = True
        DeBugform.Show()
    End Sub

    Private Sub transponderA_DoubleClick(sender As Object, e As EventArgs) Handles transponderA.DoubleClick, TransponderB.DoubleClick, TransponderBut.Click
        If ShowModal(transponderform) <> DialogResult.OK Or transponderform.datagrid.RowCount = 0 Then Exit Sub
        Dim row = transponderform.datagrid.Rows(transponderform.RowNr)
        Dim isB = sender Is TransponderB
        Dim f = If(isB, satfreqB, satfreqA), sr = If(isB, symbolrateB, symbolrateA), tp = If(isB, TransponderB, transponderA)
        f.Text = row.Cells(2).Value
        sr.Text = row.Cells(4).Value
        tp.Text = row.Cells(1).Value & " - " & row.Cells(5).Value
    End Sub

    Private Sub AboutBut_Click(sender As Object, e As EventArgs) Handles AboutBut.Click
        Select Case My.Computer.Registry.GetValue(RegKey, "Brand", "Velrevia")
            Case "Delta" : ShowModal(AboutBoxDelta)
            Case "Synorex" : ShowModal(AboutBoxSynorex)
            Case "Velrazo" : ShowModal(AboutBoxVelrazo)
            Case Else : ShowModal(AboutBoxVelrevia)
        End Select
    End Sub

    Private Sub DialogBut_Click(sender As Object, e As EventArgs) Handles WifiBut.Click, DiagBut.Click, PegelBut.Click, UberwachungBut.Click, SignalTestBut.Click,
            CIFilterBut.Click, PIDBut.Click, PIDRemapBut.Click, NITBut.Click, LCNBut.Click, OffsetBut.Click, ProgBut.Click
        Dim f As Form = Nothing
        If sender Is WifiBut Then f = WifiForm
        If sender Is DiagBut Then f = DiagForm
        If sender Is PegelBut Then f = PegelForm
        If sender Is UberwachungBut Then f = UberwachungsForm
        If sender Is SignalTestBut Then f = SignalTestForm
        If sender Is CIFilterBut Then f = CIFilterform
        If sender Is PIDBut Then f = PIDFORM
        If sender Is PIDRemapBut Then f = PIDRemapForm
        If sender Is NITBut Then f = NITForm
        If sender Is LCNBut Then f = LCNForm
        If sender Is OffsetBut Then f = OffSetForm
        If sender Is ProgBut Then f = ProgForm
        ShowModal(f)
        ' A dialog may leave another headend active (the surveillance loop walks them all).
        LoadHeadend(GVArr.ActiveHeadendNr, False)
    End Sub

    ''' <summary>
    ''' Shows a dialog; under Mono a dialog that ends itself with Hide leaves the other windows
    ''' disabled, so they are enabled again.
    ''' </summary>
    Private Function ShowModal(ByVal f As Form) As DialogResult
        ShowModal = f.ShowDialog()
        For Each o As Form In Application.OpenForms
            o.Enabled = True
        Next
    End Function
#End Region

End Class
