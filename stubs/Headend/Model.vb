' Stand-in for the headend device (stubs/Headend), not part of the program.
' The state the stand-in keeps, and the loading of its two data files.

''' <summary>One elementary stream of a service.</summary>
Public Class EsPid
    Public Pid As Integer
    Public StreamType As Integer
End Class

''' <summary>A service of a transponder, or the service an HDMI/AV encoder makes.</summary>
Public Class Service
    Public Sid As Integer
    Public ServiceType As Integer
    Public Name As String = ""
    Public Scrambled As Boolean
    Public Rate As Double
    Public Pids As New List(Of EsPid)
End Class

''' <summary>A satellite transponder from transponders.txt.</summary>
Public Class Transponder
    Public Satellite As String = ""
    Public FreqMHz As Integer
    Public Pol As String = "H"
    Public SymbolRate As Integer
    Public Fec As String = ""
    Public Modulation As String = "QPSK"
    Public Tsid As Integer
    Public Onid As Integer
    Public Rate As Double
    Public CN As Double
    Public InNit As Boolean = True
    Public NitOnly As Boolean
    Public Services As New List(Of Service)
End Class

''' <summary>What one tuner of a card receives now (computed, never stored).</summary>
Public Class Reception
    Public Locked As Boolean
    Public Transponder As Transponder
    Public Services As New List(Of Service)
    Public Tsid As Integer
    Public Onid As Integer
    Public Rate As Double
    Public Power As Double = -70.0
    Public CN As Double
    Public Modulation As String = ""
End Class

''' <summary>Settings and counters of one tuner/output (0-3 = A-D), as the commands left them.</summary>
Public Class TunerState
    Public Index As Integer
    Public T As Long                ' tune frequency kHz (<t>T)
    Public S As Long                ' symbol rate (<t>S)
    Public F As Long                ' output frequency kHz (<t>F)
    Public C As Integer             ' constellation: 6/7/8 are stored as 64/128/256, others as given
    Public Mode As Long             ' <t>m
    Public LcnEnable As Long        ' <t>e
    Public LcnValue As Integer      ' <t>f0xNNNN
    Public Attenuator As Double     ' <t>a
    Public Pad As Double            ' <t>A
    Public FilterAll As Boolean = True          ' O1 (all pass) / O0 (only the P list)
    Public Filter As New List(Of Integer)       ' <t>P
    Public CiFilter As New List(Of Integer)     ' <t>V
    Public CI As String = "none"
    Public Satellite As String = ""
    Public RemapTsid As Integer                 ' <t>z0x..., 0 = off
    Public NetworkName As String = ""
    Public NetworkId As Long
    Public NitMode As Long                      ' <t>N
    Public Nit As New SortedDictionary(Of Integer, String)   ' entry -> text after "CNIT"
    Public NitLcn As New List(Of String)        ' "<entry>:<sid>,<lcn>[,<type>]"
    Public Lcn As New List(Of String)           ' "<sid>,<lcn>"
    Public Remap As New List(Of String)         ' "<sid>,<lcn>"
    Public PidTableSet As Boolean               ' False until SPMTRESET/SORT/DEL: SPMT shows 0x0000
    Public PidSort As New List(Of KeyValuePair(Of Integer, List(Of Integer)))
    Public PidDelete As New List(Of Integer)
    Public ErrorCount As Long
    Public Inacc As Long
    Public Err1 As Long
    Public Err2 As Long
    Public Err3 As Long
End Class

''' <summary>One card in a slot.</summary>
Public Class CardState
    Public Slot As Integer
    Public CardType As String = ""
    Public Software As String = "V1.00"
    Public Hardware As String = "1"
    Public Channels As Integer = 2
    Public InputType As String = "S2"
    Public OutputType As String = "QAM"
    Public Duc As Integer
    Public MainTech As Integer
    Public ZfTrim0 As Long
    Public ZfTrim2 As Long
    Public OutSymbolRate As Integer = 6900
    Public Tsid As Integer
    Public Onid As Integer
    Public Encoders(3) As Service           ' HDMI/AV: the service of each channel
    Public Tuners(3) As TunerState
    Public Hd4v As String = ""
    Public Ar As String = ""
    Public Rt As String = ""
    Public SaveCount As Integer
    Public PidSaveCount As Integer
    Public NitSaveCount As Integer
    Public ResetCount As Integer

    Public Sub New()
        For t = 0 To 3
            Tuners(t) = New TunerState With {.Index = t}
        Next
    End Sub

    Public ReadOnly Property HasTsInput As Boolean
        Get
            Return InputType <> "HDMI" AndAlso InputType <> "AV"
        End Get
    End Property
End Class

''' <summary>The Wifi adapter in front of a headend.</summary>
Public Class WifiAdapter
    Public Port As Integer
    Public Ssid As String = ""
    Public Password As String = ""
    Public ApName As String = ""
    Public ApPassword As String = ""
    Public Led As Integer
    Public UpdateCount As Integer
    Public Networks As New List(Of KeyValuePair(Of String, String))   ' name, signal text
End Class

''' <summary>Number parsing and formatting shared by the loader and the command code.</summary>
Public Module Num
    Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ''' <summary>Decimal or 0x hex integer; throws on anything else.</summary>
    Public Function ToLong(text As String) As Long
        Dim s = text.Trim()
        If s.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then Return Convert.ToInt64(s.Substring(2), 16)
        Return Long.Parse(s, NumberStyles.AllowLeadingSign, Inv)
    End Function

    Public Function ToDbl(text As String) As Double
        Return Double.Parse(text.Trim().Replace(","c, "."c), NumberStyles.Float, Inv)
    End Function

    Public Function Hex4(n As Long) As String
        Return "0x" & n.ToString("X4")
    End Function

    Public Function D1(d As Double) As String
        Return d.ToString("0.0", Inv)
    End Function

    Public Function Plain(d As Double) As String
        Return d.ToString("0.##", Inv)
    End Function
End Module

''' <summary>Reads headends.txt and transponders.txt (formats at the top of each file).</summary>
Public Module DataFiles
    Private Function Fields(rest As String) As String()
        Return rest.Split(";"c).Select(Function(f) f.Trim()).ToArray()
    End Function

    Private Function Lines(path As String) As IEnumerable(Of KeyValuePair(Of Integer, String))
        Return File.ReadAllLines(path, Encoding.UTF8).
            Select(Function(l, i) New KeyValuePair(Of Integer, String)(i + 1, l.Trim())).
            Where(Function(p) p.Value <> "" AndAlso Not p.Value.StartsWith("#"))
    End Function

    Private Function SplitWord(line As String, ByRef rest As String) As String
        Dim sp = line.IndexOf(" "c)
        If sp < 0 Then rest = "" : Return line
        rest = line.Substring(sp + 1).Trim()
        Return line.Substring(0, sp)
    End Function

    Public Function LoadTransponders(path As String) As List(Of Transponder)
        Dim list As New List(Of Transponder)
        Dim current As Transponder = Nothing
        For Each p In Lines(path)
            Try
                Dim rest As String = ""
                Dim word = SplitWord(p.Value, rest)
                Dim f = Fields(rest)
                Select Case word
                    Case "TP", "NIT"
                        current = New Transponder With {
                            .Satellite = f(0), .FreqMHz = CInt(ToLong(f(1))), .Pol = f(2).ToUpperInvariant(),
                            .SymbolRate = CInt(ToLong(f(3))), .Fec = f(4), .Modulation = f(5).ToUpperInvariant(),
                            .Tsid = CInt(ToLong(f(6))), .Onid = CInt(ToLong(f(7))), .NitOnly = (word = "NIT")}
                        If word = "TP" Then
                            current.Rate = ToDbl(f(8))
                            current.CN = ToDbl(f(9))
                            current.InNit = f.Length < 11 OrElse Not f(10).Equals("nonit", StringComparison.OrdinalIgnoreCase)
                        End If
                        list.Add(current)
                    Case "SVC"
                        If current Is Nothing OrElse current.NitOnly Then Throw New FormatException("SVC without TP line")
                        Dim s As New Service With {
                            .Sid = CInt(ToLong(f(0))), .ServiceType = CInt(ToLong(f(1))), .Name = f(2),
                            .Scrambled = ToLong(f(3)) <> 0, .Rate = ToDbl(f(4))}
                        For Each es In f(5).Split(" "c).Where(Function(x) x <> "")
                            Dim pt = es.Split("/"c)
                            s.Pids.Add(New EsPid With {.Pid = CInt(ToLong(pt(0))), .StreamType = CInt(ToLong(pt(1)))})
                        Next
                        current.Services.Add(s)
                    Case Else
                        Throw New FormatException("unknown line type " & word)
                End Select
            Catch ex As Exception
                Throw New FormatException(path & " line " & p.Key & ": " & ex.Message)
            End Try
        Next
        Return list
    End Function

    ''' <summary>Returns Headends(1..4), Nothing where the file defines none.</summary>
    Public Function LoadHeadends(path As String, transponders As List(Of Transponder), basePort As Integer) As HeadendState()
        Dim result(4) As HeadendState
        Dim he As HeadendState = Nothing
        For Each p In Lines(path)
            Try
                Dim rest As String = ""
                Dim word = SplitWord(p.Value, rest)
                Dim f = Fields(rest)
                Dim kv = KeyValues(f)
                Select Case word
                    Case "HEADEND"
                        Dim n = CInt(ToLong(f(0)))
                        If n < 1 OrElse n > 4 Then Throw New FormatException("headend number must be 1-4")
                        he = New HeadendState(n, transponders) With {
                            .Attenuator = CInt(ToLong(Value(kv, "att", "-1"))), .SlotCount = CInt(ToLong(Value(kv, "slots", "8")))}
                        he.Adapter.Port = basePort + n
                        result(n) = he
                    Case "ADAPTER"
                        he.Adapter.Ssid = Value(kv, "ssid", "")
                        he.Adapter.Password = Value(kv, "pw", "")
                        he.Adapter.ApName = Value(kv, "ap", "")
                        he.Adapter.ApPassword = Value(kv, "appw", "")
                    Case "WIFI"
                        he.Adapter.Networks.Add(New KeyValuePair(Of String, String)(f(0), If(f.Length > 1, f(1), "")))
                    Case "SLOT"
                        Dim card = LoadCard(CInt(ToLong(f(0))), kv)
                        If card.Slot < 1 OrElse card.Slot > he.SlotCount Then Throw New FormatException("slot out of range")
                        he.Slots(card.Slot) = card
                    Case Else
                        Throw New FormatException("unknown line type " & word)
                End Select
            Catch ex As Exception
                Throw New FormatException(path & " line " & p.Key & ": " & ex.Message)
            End Try
        Next
        Return result
    End Function

    Private Function KeyValues(f As String()) As Dictionary(Of String, String)
        Dim kv As New Dictionary(Of String, String)(StringComparer.Ordinal)
        For Each field In f
            Dim eq = field.IndexOf("="c)
            If eq > 0 Then kv(field.Substring(0, eq).Trim()) = field.Substring(eq + 1).Trim()
        Next
        Return kv
    End Function

    Private Function Value(kv As Dictionary(Of String, String), key As String, dflt As String) As String
        Dim v As String = Nothing
        Return If(kv.TryGetValue(key, v), v, dflt)
    End Function

    ''' <summary>Item i of a comma list, or the default when the list is shorter.</summary>
    Private Function Item(kv As Dictionary(Of String, String), key As String, i As Integer, dflt As String) As String
        Dim parts = Value(kv, key, "").Split(","c)
        Return If(i < parts.Length AndAlso parts(i).Trim() <> "", parts(i).Trim(), dflt)
    End Function

    Private Function LoadCard(slot As Integer, kv As Dictionary(Of String, String)) As CardState
        Dim c As New CardState With {
            .Slot = slot, .CardType = Value(kv, "type", ""), .Software = Value(kv, "sw", "V1.00"),
            .Hardware = Value(kv, "hw", "1"), .Channels = CInt(ToLong(Value(kv, "ch", "2"))),
            .InputType = Value(kv, "in", "S2").ToUpperInvariant(), .OutputType = Value(kv, "out", "QAM").ToUpperInvariant(),
            .Duc = CInt(ToLong(Value(kv, "duc", "0"))), .MainTech = CInt(ToLong(Value(kv, "maintech", "0"))),
            .ZfTrim0 = ToLong(Value(kv, "zf0", "0")), .ZfTrim2 = ToLong(Value(kv, "zf2", "0")),
            .OutSymbolRate = CInt(ToLong(Value(kv, "outsr", "6900"))),
            .Tsid = CInt(ToLong(Value(kv, "tsid", "0"))), .Onid = CInt(ToLong(Value(kv, "onid", "0")))}
        If c.CardType = "" Then Throw New FormatException("slot without type")
        If c.Channels < 1 OrElse c.Channels > 4 Then Throw New FormatException("ch must be 1-4")
        For t = 0 To 3
            Dim tu = c.Tuners(t)
            tu.CI = Item(kv, "ci", t, "none")
            tu.Satellite = Item(kv, "sat", t, "")
            tu.T = ToLong(Item(kv, "T", t, "0"))
            tu.S = ToLong(Item(kv, "S", t, "0"))
            tu.F = ToLong(Item(kv, "F", t, "0"))
            tu.C = CInt(ToLong(Item(kv, "C", t, If(c.OutputType = "QAM", "256", "0"))))
            tu.Attenuator = ToDbl(Item(kv, "a", t, "0"))
            tu.Pad = ToDbl(Item(kv, "A", t, "0"))
            Dim enc = Item(kv, "svc", t, "")
            If enc <> "" Then
                Dim e = enc.Split("/"c)
                Dim s As New Service With {.Sid = CInt(ToLong(e(0))), .ServiceType = CInt(ToLong(e(1))), .Rate = ToDbl(e(2)), .Name = e(3)}
                s.Pids.Add(New EsPid With {.Pid = &H100 + &H10 * t, .StreamType = &H1B})
                s.Pids.Add(New EsPid With {.Pid = &H101 + &H10 * t, .StreamType = &H3})
                c.Encoders(t) = s
            End If
        Next
        Return c
    End Function
End Module
