' Stand-in for the headend device (stubs/Headend), not part of the program.
' One headend: its cards and Wifi adapter, and every command it answers. Every reply is computed
' from the data files and from the commands received before; see ../README.md for the layouts.

Public Class HeadendState
    Public ReadOnly Number As Integer
    Public Attenuator As Integer = -1           ' common output attenuator dB, -1 = none
    Public SlotCount As Integer = 8
    Public Slots(8) As CardState                ' 1..8, Nothing = empty
    Public ActiveSlot As Integer                ' HSLOT; 0 = none
    Public Adapter As New WifiAdapter
    Public ReadOnly Received As New List(Of String)
    Public ReadOnly Transponders As List(Of Transponder)
    ''' <summary>Lock this to read the state while the server runs.</summary>
    Public ReadOnly SyncRoot As New Object

    Public Sub New(number As Integer, transponders As List(Of Transponder))
        Me.Number = number
        Me.Transponders = transponders
    End Sub

    ''' <summary>Runs one command (without CR LF) and returns the whole reply.</summary>
    Public Function Execute(command As String) As String
        SyncLock SyncRoot
            Received.Add(command)
            If command = "mres" Then Return "okok"
            Dim data As New List(Of String)
            Dim ok As Boolean
            Try
                ok = Dispatch(command, data)
            Catch ex As Exception
                ok = False              ' a malformed number or argument: refused
            End Try
            If Not ok Then data.Clear()
            ' The adapter ends the echo and the network lines of its scan "s" with CR alone.
            Dim eol = If(command = "s", vbCr, vbCrLf)
            Dim sb As New StringBuilder(command & eol)
            For Each line In data
                sb.Append(line & eol)
            Next
            sb.Append(If(ok, "*OK", "*ERR") & vbCrLf)
            Return sb.ToString()
        End SyncLock
    End Function

    Private Function Dispatch(cmd As String, out As List(Of String)) As Boolean
        If cmd = "" Then Return False
        If cmd = "HINFO" Then
            out.Add("HEADEND: " & Number)
            out.Add("SOFT: 14")
            out.Add("SLOTS: " & SlotCount)
            out.Add("ATT: " & Attenuator)
            Return True
        End If
        If cmd.StartsWith("HATT") Then
            Dim v = ToLong(cmd.Substring(4))
            If Attenuator < 0 OrElse v < 0 OrElse v > 99 Then Return False
            Attenuator = CInt(v)
            Return True
        End If
        If cmd.StartsWith("HSLOT") Then
            Dim n = CInt(ToLong(cmd.Substring(5)))
            If n < 0 OrElse n > 8 Then Return False
            ActiveSlot = n
            Return n = 0 OrElse (n <= SlotCount AndAlso Slots(n) IsNot Nothing)
        End If
        If Char.IsDigit(cmd(0)) Then
            Dim card = Selected()
            If card Is Nothing Then Return False
            Dim t = AscW(cmd(0)) - AscW("0"c)
            If t >= card.Channels Then Return False
            Return TunerCommand(card, t, cmd.Substring(1), out)
        End If
        If cmd(0) = "S"c Then
            Dim card = Selected()
            If card Is Nothing Then Return False
            Return CardCommand(card, cmd.Substring(1), out)
        End If
        Return AdapterCommand(cmd, out)
    End Function

    Private Function Selected() As CardState
        If ActiveSlot < 1 OrElse ActiveSlot > SlotCount Then Return Nothing
        Return Slots(ActiveSlot)
    End Function

    ' ---------------------------------------------------------------- Wifi adapter
    Private Function AdapterCommand(cmd As String, out As List(Of String)) As Boolean
        Dim a = Adapter
        Dim arg = cmd.Substring(1)
        Select Case cmd(0)
            Case "w"c
                If arg <> "" Then Return False
                out.Add("ADAPTER: " & a.Port & ";" & a.Ssid & ";" & a.Password & ";" & a.ApName & ";" & a.ApPassword)
            Case "s"c
                If arg <> "" Then Return False
                out.AddRange(a.Networks.Select(Function(n) n.Key & " (" & n.Value & ")"))
            Case "i"c
                Dim p = arg.Split(";"c)
                If p.Length <> 2 OrElse Not a.Networks.Any(Function(n) n.Key = p(0)) Then Return False
                a.Ssid = p(0)
                a.Password = p(1)
            Case "a"c
                Dim p = arg.Split(";"c)
                If p.Length <> 2 OrElse p(0) = "" Then Return False
                a.ApName = p(0)
                a.ApPassword = p(1)
                out.Add("ok")
            Case "p"c
                Dim port = ToLong(arg)
                If port < 1 OrElse port > 65535 Then Return False
                a.Port = CInt(port)
                out.Add("ok")
            Case "l"c
                If arg <> "0" AndAlso arg <> "1" Then Return False
                a.Led = CInt(arg)
            Case "O"c
                If arg <> "" Then Return False
                out.Add("PAGE: http://127.0.0.1:" & a.Port & "/")
            Case "u"c
                If arg <> "1" Then Return False
                a.UpdateCount += 1
                out.Add("UPDATE: started")
            Case Else
                Return False
        End Select
        Return True
    End Function

    ' ---------------------------------------------------------------- card commands (S...)
    Private Function CardCommand(card As CardState, rest As String, out As List(Of String)) As Boolean
        Select Case rest
            Case "INFO"
                out.Add("TYPE: " & card.CardType)
                out.Add("SOFTWARE: " & card.Software)
                out.Add("HARDWARE: " & card.Hardware)
                out.Add("CHANNELS: " & card.Channels)
                out.Add("INPUT: " & card.InputType)
                out.Add("OUTPUT: " & card.OutputType)
                out.Add("DUC: " & card.Duc)
                out.Add("MAINTECH: " & card.MainTech)
                out.Add("ZFTRIM0: " & card.ZfTrim0)
                out.Add("ZFTRIM2: " & card.ZfTrim2)
            Case "STAT"
                For t = 0 To card.Channels - 1
                    Dim tu = card.Tuners(t)
                    If Not Receive(card, t, 0).Locked Then
                        tu.Inacc += 1 : tu.Err1 += 1 : tu.Err2 += 1 : tu.Err3 += 1
                    End If
                    out.Add("INACC" & t & ": " & tu.Inacc & " err1:" & tu.Err1 & " err2:" & tu.Err2 & " err3:" & tu.Err3)
                Next
            Case "SAVE"
                card.SaveCount += 1
            Case "SPMTSAVE"
                card.PidSaveCount += 1
            Case "CNITSAVE"
                If card.OutputType = "S2" Then Return False
                card.NitSaveCount += 1
            Case "RESET"
                card.ResetCount += 1
                For Each tu In card.Tuners
                    tu.ErrorCount = 0 : tu.Inacc = 0 : tu.Err1 = 0 : tu.Err2 = 0 : tu.Err3 = 0
                Next
            Case Else
                If rest.StartsWith("SETAR") AndAlso rest.Length > 5 Then
                    card.Ar = rest.Substring(5)
                ElseIf rest.StartsWith("SETRT") AndAlso rest.Length > 5 Then
                    card.Rt = rest.Substring(5)
                ElseIf rest.StartsWith("SETHD4V") AndAlso rest.Length > 7 AndAlso Not card.HasTsInput Then
                    card.Hd4v = rest.Substring(7)
                Else
                    Return False
                End If
        End Select
        Return True
    End Function

    ' ---------------------------------------------------------------- tuner commands (<t>...)
    Private Function TunerCommand(card As CardState, t As Integer, rest As String, out As List(Of String)) As Boolean
        Dim tu = card.Tuners(t)
        If rest = "" OrElse Not Allowed(card, tu, rest) Then Return False
        Dim v = rest.Substring(1)
        Select Case True
            Case rest = "?" : StatusLines(card, t, out)
            Case rest = "J" : FrontEndLines(card, t, out)
            Case rest = "L" : PatLines(card, t, out)
            Case rest.TrimEnd() = "GETNITINFO" : Return NitInfoLines(card, t, out)
            Case rest.StartsWith("SPMT") : Return PidCommand(card, t, rest.Substring(4), out)
            Case rest.StartsWith("CNIT") : Return NitCommand(tu, rest.Substring(4), out)
            Case rest.StartsWith("SETZT")
                ' the first modulator is ZFTRIM0; the second (B on two-channel cards, C on four) ZFTRIM2
                If t = 0 Then
                    card.ZfTrim0 = ToLong(rest.Substring(5))
                ElseIf t = If(card.Channels > 2, 2, 1) Then
                    card.ZfTrim2 = ToLong(rest.Substring(5))
                Else
                    Return False
                End If
            Case rest = "LCNCLR" : tu.Lcn.Clear()
            Case rest.StartsWith("LCNADD") : tu.Lcn.Add(SidPair(rest.Substring(6)))
            Case rest = "RMAPCLR" : tu.Remap.Clear()
            Case rest.StartsWith("RMAPADD") : tu.Remap.Add(SidPair(rest.Substring(7)))
            Case rest = "R" : tu.Filter.Clear()
            Case rest = "K" : tu.CiFilter.Clear()
            Case rest(0) = "s"c : tu.NetworkName = v          ' "<t>s" alone clears it
            Case v = "" : Return False
            Case rest(0) = "T"c : tu.T = ToLong(v)
            Case rest(0) = "S"c : tu.S = ToLong(v)
            Case rest(0) = "F"c : tu.F = ToLong(v)
            Case rest(0) = "C"c
                Dim c = CInt(ToLong(v))
                tu.C = If(c >= 6 AndAlso c <= 8, 1 << c, c)
            Case rest(0) = "m"c : tu.Mode = ToLong(v)
            Case rest(0) = "e"c : tu.LcnEnable = ToLong(v)
            Case rest(0) = "f"c : tu.LcnValue = CInt(ToLong(v) And &HFFFF)
            Case rest(0) = "a"c : tu.Attenuator = ToDbl(v)
            Case rest(0) = "A"c : tu.Pad = ToDbl(v)
            Case rest(0) = "u"c : tu.NetworkId = ToLong(v)
            Case rest(0) = "N"c : tu.NitMode = ToLong(v)
            Case rest(0) = "P"c : AddSid(tu.Filter, v)
            Case rest(0) = "V"c : AddSid(tu.CiFilter, v)
            Case rest = "O0", rest = "O1" : tu.FilterAll = (v = "1")
            Case rest = "z0" : tu.RemapTsid = 0
            Case rest.StartsWith("z0x")
                Dim id = ToLong(v)
                If id > &HFFFF Then Return False
                tu.RemapTsid = CInt(id)
            Case Else : Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Which cards take a tuner command: NIT, LCN, remap and network data only QAM/COFDM outputs;
    ''' tuning and the program filter only transport stream inputs; the CI filter only a tuner
    ''' with a CI module.
    ''' </summary>
    Private Shared Function Allowed(card As CardState, tu As TunerState, rest As String) As Boolean
        If rest.StartsWith("SPMT") OrElse rest.StartsWith("SETZT") Then Return True
        If rest.StartsWith("CNIT") OrElse rest.StartsWith("LCN") OrElse rest.StartsWith("RMAP") OrElse
           "suN".Contains(rest(0)) Then Return card.OutputType <> "S2"
        If "TSROP".Contains(rest(0)) Then Return card.HasTsInput
        If "KV".Contains(rest(0)) Then Return tu.CI <> "none"
        Return True
    End Function

    Private Shared Sub AddSid(list As List(Of Integer), text As String)
        Dim sid = CInt(ToLong(text))
        If sid < 0 OrElse sid > &HFFFF Then Throw New FormatException("SID")
        If Not list.Contains(sid) Then list.Add(sid)
    End Sub

    ''' <summary>"<sid>,<lcn>[,<type>]" checked and normalised to hex SID, decimal numbers.</summary>
    Private Shared Function SidPair(text As String) As String
        Dim p = text.Trim().Split(","c)
        If p.Length < 2 OrElse p.Length > 3 Then Throw New FormatException("pair")
        Dim s = Hex4(ToLong(p(0))) & "," & ToLong(p(1))
        If p.Length = 3 Then s &= ",0x" & ToLong(p(2)).ToString("X2")
        Return s
    End Function

    Private Function NitCommand(tu As TunerState, rest As String, out As List(Of String)) As Boolean
        If rest = "" Then
            out.AddRange(tu.Nit.Values)
        ElseIf rest = "RESET" Then
            tu.Nit.Clear()
            tu.NitLcn.Clear()
        ElseIf rest.Contains("SET") Then
            Dim at = rest.IndexOf("SET")
            Dim entry = CInt(ToLong(rest.Substring(0, at)))
            Dim f = rest.Substring(at + 3).Split(","c)
            If f.Length < 6 OrElse Not f(0).StartsWith("0x") OrElse Not f(1).StartsWith("0x") Then Return False
            If f(2) <> "DVB-C" AndAlso f(2) <> "DVB-T" Then Return False
            ToLong(f(0)) : ToLong(f(1)) : ToLong(f(3))         ' throw (so *ERR) on bad numbers
            tu.Nit(entry) = rest
        ElseIf rest.Contains("LCN") Then
            Dim at = rest.IndexOf("LCN")
            Dim entry = CInt(ToLong(rest.Substring(0, at)))
            If Not tu.Nit.ContainsKey(entry) Then Return False
            tu.NitLcn.Add(entry & ":" & SidPair(rest.Substring(at + 3)))
        Else
            Return False
        End If
        Return True
    End Function

    Private Function PidCommand(card As CardState, t As Integer, rest As String, out As List(Of String)) As Boolean
        Dim tu = card.Tuners(t)
        If rest = "" Then
            If Not tu.PidTableSet Then
                out.Add("ESSORT: 0x0000")
                out.Add("ESDEL: 0x0000")
                Return True
            End If
            For Each s In tu.PidSort
                out.Add("ESSORT: " & Hex4(s.Key) & " " & String.Join(" ", s.Value.Select(Function(p) Hex4(p))))
            Next
            If tu.PidDelete.Count > 0 Then out.Add("ESDEL: " & String.Join(" ", tu.PidDelete.Select(Function(p) Hex4(p))))
            Return True
        End If
        If rest = "RESET" Then
            tu.PidSort.Clear()
            tu.PidDelete.Clear()
            tu.PidTableSet = True
            Return True
        End If
        If rest.StartsWith("DEL") Then
            Dim pid = CInt(ToLong(rest.Substring(3)))
            If pid < 0 OrElse pid > &H1FFF Then Return False
            If Not tu.PidDelete.Contains(pid) Then tu.PidDelete.Add(pid)
            tu.PidTableSet = True
            Return True
        End If
        Dim m = RegularExpressions.Regex.Match(rest, "^(0x[0-9A-Fa-f]+|[0-9]+)(LIST|SORT|RESET)(.*)$")
        If Not m.Success Then Return False
        Dim sid = CInt(ToLong(m.Groups(1).Value))
        Dim arg = m.Groups(3).Value
        Select Case m.Groups(2).Value
            Case "LIST"
                If arg <> "" Then Return False
                Dim svc = Receive(card, t, 0).Services.FirstOrDefault(Function(s) s.Sid = sid)
                If svc Is Nothing Then Return False
                out.Add("PMT " & Hex4(sid) & " " & svc.Name)
                For Each es In svc.Pids
                    out.Add("ES PID " & Hex4(es.Pid) & " Type:0x" & es.StreamType.ToString("X2"))
                Next
            Case "SORT"
                Dim pids = arg.Split(","c).Select(Function(p) CInt(ToLong(p))).ToList()
                If pids.Any(Function(p) p < 0 OrElse p > &H1FFF) Then Return False
                tu.PidSort.RemoveAll(Function(p) p.Key = sid)
                tu.PidSort.Add(New KeyValuePair(Of Integer, List(Of Integer))(sid, pids))
                tu.PidTableSet = True
            Case Else
                If arg <> "" Then Return False
                tu.PidSort.RemoveAll(Function(p) p.Key = sid)
        End Select
        Return True
    End Function

    ' ---------------------------------------------------------------- what a tuner receives
    ''' <summary>
    ''' S2 input: the transponder of its satellite matching T and S. QAM/T2C input: another card's
    ''' output of this headend on frequency T (carrying what that output passes). HDMI/AV: its encoder.
    ''' </summary>
    Public Function Receive(card As CardState, t As Integer, Optional depth As Integer = 0) As Reception
        Dim r As New Reception
        Dim tu = card.Tuners(t)
        Select Case card.InputType
            Case "HDMI", "AV"
                Dim enc = card.Encoders(t)
                If enc Is Nothing Then Return r
                r.Locked = True
                r.Services.Add(enc)
                r.Tsid = card.Tsid : r.Onid = card.Onid : r.Rate = enc.Rate
                r.Power = -30.0 : r.CN = 40.0 : r.Modulation = card.InputType & " "
            Case "S2"
                Dim tp = FindTransponder(tu.Satellite, tu.T, tu.S)
                If tp Is Nothing Then Return r
                r.Locked = True
                r.Transponder = tp
                r.Services.AddRange(tp.Services)
                r.Tsid = tp.Tsid : r.Onid = tp.Onid : r.Rate = tp.Rate : r.CN = tp.CN
                r.Power = -30.0 - (tp.FreqMHz Mod 97) / 10.0
                r.Modulation = If(tp.Modulation = "8PSK", "8-PSK ", "QPSK ")
            Case Else
                If depth > 4 OrElse tu.T <= 0 Then Return r
                For Each other In Slots.Where(Function(c) c IsNot Nothing AndAlso c IsNot card AndAlso c.OutputType <> "S2")
                    For j = 0 To other.Channels - 1
                        Dim o = other.Tuners(j)
                        If o.F <= 0 OrElse Math.Abs(o.F - tu.T) > 500 Then Continue For
                        If card.InputType = "QAM" AndAlso (other.OutputType <> "QAM" OrElse o.C <> tu.C) Then Continue For
                        If other.OutputType = "QAM" AndAlso Math.Abs(other.OutSymbolRate - tu.S) > other.OutSymbolRate * 0.01 Then Continue For
                        Dim src = Receive(other, j, depth + 1)
                        r.Locked = True
                        r.Services.AddRange(Passed(other, j, src))
                        r.Tsid = If(o.RemapTsid <> 0, o.RemapTsid, src.Tsid)
                        r.Onid = src.Onid
                        r.Rate = OutputRate(other, j, src)
                        r.Power = Math.Max(-69.9, Math.Min(-10.0, -15.0 - o.Attenuator * 0.5 - Math.Max(Attenuator, 0)))
                        r.CN = 38.0 - ((o.F \ 1000) Mod 40) / 10.0
                        r.Modulation = If(other.OutputType = "QAM", "QAM" & o.C & " ", "COFDM ")
                        Return r
                    Next
                Next
        End Select
        Return r
    End Function

    ''' <summary>T is satellite MHz*1000, or an L-band IF in kHz behind a universal LNB.</summary>
    Public Function FindTransponder(satellite As String, tKHz As Long, symbolRate As Long) As Transponder
        If tKHz <= 0 OrElse symbolRate <= 0 OrElse satellite = "" Then Return Nothing
        Dim mhz = tKHz / 1000.0
        Dim freqs As New List(Of Double)
        If mhz >= 3000 Then
            freqs.Add(mhz)
        Else
            If mhz + 9750 < 11700 Then freqs.Add(mhz + 9750)
            If mhz + 10600 >= 11700 Then freqs.Add(mhz + 10600)
        End If
        Return Transponders.FirstOrDefault(Function(tp) Not tp.NitOnly AndAlso
            tp.Satellite.Equals(satellite, StringComparison.OrdinalIgnoreCase) AndAlso
            freqs.Any(Function(f) Math.Abs(tp.FreqMHz - f) <= 3) AndAlso
            Math.Abs(tp.SymbolRate - symbolRate) <= tp.SymbolRate * 0.01)
    End Function

    ''' <summary>The services an output passes: all (O1) or those of its P list (O0).</summary>
    Public Function Passed(card As CardState, t As Integer, r As Reception) As List(Of Service)
        Dim tu = card.Tuners(t)
        If Not r.Locked Then Return New List(Of Service)
        If tu.FilterAll OrElse Not card.HasTsInput Then Return r.Services.ToList()
        Return r.Services.Where(Function(s) tu.Filter.Contains(s.Sid)).ToList()
    End Function

    Public Function OutputRate(card As CardState, t As Integer, r As Reception) As Double
        If Not r.Locked Then Return 0
        If card.Tuners(t).FilterAll OrElse Not card.HasTsInput Then Return r.Rate
        Return Passed(card, t, r).Sum(Function(s) s.Rate)
    End Function

    ''' <summary>QAM: symbol rate * bits per symbol * 188/204; COFDM 24.1 and S2 60.0 Mbit/s fixed.</summary>
    Public Shared Function Capacity(card As CardState, t As Integer) As Double
        Select Case card.OutputType
            Case "QAM"
                Dim bits = Array.IndexOf({16, 32, 64, 128, 256}, card.Tuners(t).C) + 4
                If bits < 4 Then bits = 8
                Return card.OutSymbolRate * bits * 188.0 / 204.0 / 1000.0
            Case "COFDM" : Return 24.1
            Case Else : Return 60.0
        End Select
    End Function

    ' ---------------------------------------------------------------- query replies
    Private Sub StatusLines(card As CardState, t As Integer, out As List(Of String))
        Dim tu = card.Tuners(t)
        Dim r = Receive(card, t)
        out.Add("T: " & tu.T)
        out.Add("S: " & tu.S)
        out.Add("F: " & tu.F)
        out.Add("C: " & tu.C)
        out.Add("m: " & tu.Mode)
        out.Add("a: " & Plain(tu.Attenuator))
        out.Add("A: " & Plain(tu.Pad))
        out.Add("O: " & If(tu.FilterAll, 1, 0))
        out.Add("P: " & String.Join(" ", tu.Filter.Select(Function(s) Hex4(s))))
        out.Add("K: " & String.Join(" ", tu.CiFilter.Select(Function(s) Hex4(s))))
        out.Add("CI: " & tu.CI)
        out.Add("TSID: " & Hex4(r.Tsid))
        out.Add("ONID: " & Hex4(r.Onid))
        out.Add("z: " & Hex4(tu.RemapTsid))
        out.Add("s: " & tu.NetworkName)
        out.Add("u: " & tu.NetworkId)
        out.Add("SAT: " & If(card.InputType = "S2" AndAlso tu.Satellite <> "", tu.Satellite, "-"))
        out.Add("POL: " & If(r.Transponder IsNot Nothing, r.Transponder.Pol, "-"))
        out.Add("EBENE: " & If(r.Transponder IsNot Nothing, r.Transponder.Pol & If(r.Transponder.FreqMHz > 11700, "H", "L"), "-"))
        out.Add("R: " & card.OutSymbolRate)
        Dim enc = card.Encoders(t)
        If enc IsNot Nothing Then out.Add("SID: " & Hex4(enc.Sid)) : out.Add("NAME: " & enc.Name)
    End Sub

    Private Sub FrontEndLines(card As CardState, t As Integer, out As List(Of String))
        Dim tu = card.Tuners(t)
        Dim r = Receive(card, t)
        Dim ber = 9.9
        If Not r.Locked Then
            tu.ErrorCount += 1
        ElseIf r.CN < 8.0 Then
            ber = Math.Round(8.0 - r.CN, 1)
            tu.ErrorCount += 1
        Else
            ber = 0.0
        End If
        Dim rate = OutputRate(card, t, r)
        out.Add(" - Status      : " & If(r.Locked, "lock", "nolock"))
        out.Add(" - Power       : " & D1(r.Power) & " dBm")
        out.Add(" - C/N         : " & D1(If(r.Locked, r.CN, 0.0)) & " dB")
        out.Add(" - BER         : " & D1(ber) & "E-7")
        out.Add(" - Error Count : " & tu.ErrorCount)
        If r.Modulation <> "" Then out.Add(r.Modulation)
        out.Add(" - Datarate    : " & D1(rate))
        out.Add(" - Overflow    : " & If(rate > Capacity(card, t), 1, 0))
    End Sub

    Private Sub PatLines(card As CardState, t As Integer, out As List(Of String))
        Dim r = Receive(card, t)
        If Not r.Locked OrElse r.Services.Count = 0 Then
            out.Add("NO PAT")
            Return
        End If
        ' header: the number of services, kept short because LCNForm.AddPat parses every line longer than 3 characters
        out.Add(CStr(r.Services.Count))
        For Each s In r.Services
            out.Add(Hex4(s.Sid) & ": 0x" & s.ServiceType.ToString("X2") & s.Name)
        Next
    End Sub

    Private Function NitInfoLines(card As CardState, t As Integer, out As List(Of String)) As Boolean
        If card.InputType <> "S2" Then Return False
        Dim r = Receive(card, t)
        If Not r.Locked Then
            out.Add("NO NIT")
            Return True
        End If
        Dim sat = r.Transponder.Satellite
        Dim nit = Transponders.Where(Function(tp) tp.InNit AndAlso tp.Satellite = sat).ToList()
        out.Add("NIT ONID " & Hex4(r.Onid) & " transponders " & nit.Count)
        For Each tp In nit
            out.Add("TS:" & tp.Tsid.ToString("X4") & "," & tp.FreqMHz & "," & If(tp.Modulation = "8PSK", "S2", "S") & "," &
                    tp.Pol & "," & (tp.SymbolRate * 10).ToString("D6") & "," & tp.Fec & "," & tp.Satellite)
        Next
        Return True
    End Function
End Class
