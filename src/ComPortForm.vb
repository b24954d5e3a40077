' Fills a list with the serial port names, a "Wifi-IP" item, four server ports and the saved IP
' entries from hauptform.GVArr, sorted for display. OK only hides the form. Test rebuilds the
' list, then tries each entry that starts with "com" in turn through hauptform.SP1. It sends
' "mres" and waits for a reply, stopping at the first port that answers, which stays set as the
' port name in hauptform.
Imports System.IO.Ports

Public Class ComPortForm

    Private Sub ComPortForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComList.Items.Clear()
        Dim gefunden As Object = False
        For Each s As String In SerialPort.GetPortNames()
            ComList.Items.Add(s.ToUpper)
            gefunden = True
        Next
        ComList.Items.Add("Wifi-IP")
        ' A String equal to Nothing also covers "", so this only turns a null name into "" and
        ' keeps the next Length call from failing.
        If hauptform.GVArr.ServerIPName = Nothing Then hauptform.GVArr.ServerIPName = ""
        If hauptform.GVArr.ServerIPName.Length > 2 Then
            ComList.Items.Add(hauptform.GVArr.ServerIPName + ":" + CStr(11221))
            ComList.Items.Add(hauptform.GVArr.ServerIPName + ":" + CStr(11222))
            ComList.Items.Add(hauptform.GVArr.ServerIPName + ":" + CStr(11223))
            ComList.Items.Add(hauptform.GVArr.ServerIPName + ":" + CStr(11224))
        End If

        ' From here an error in any statement, such as a missing IPS element, is skipped and the
        ' loop goes on with the next statement.
        On Error Resume Next
        For i As Integer = 0 To 8

            If hauptform.GVArr.IPS(i).IP = Nothing Then
            Else
                If hauptform.GVArr.IPS(i).IP.Length > 5 Then
                    ' Each entry reads "SSID - IP:Port".
                    ComList.Items.Add(hauptform.GVArr.IPS(i).APSSIDP + " - " + hauptform.GVArr.IPS(i).IP + ":" + CStr(hauptform.GVArr.IPS(i).Port))
                End If
            End If

        Next
        ComList.Sorted = True
    End Sub

    Private Sub OKBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBut.Click
        Me.Hide()
    End Sub

    Private Sub TestBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestBut.Click
        TestBut.Enabled = False
        OKBut.Enabled = False
        ' The open port is closed first so each COM port can be opened fresh for its probe.
        hauptform.ClosePort()
        ComList.Items.Clear()
        Dim cp, antwort As Object
        Dim gefunden As Boolean = False
        For Each s As String In SerialPort.GetPortNames
            ComList.Items.Add(s)
        Next
        ComList.Items.Add("Wifi-IP")
        If hauptform.GVArr.ServerIPName.Length > 2 Then
            ComList.Items.Add(hauptform.GVArr.ServerIPName + ":" + CStr(11221))
            ComList.Items.Add(hauptform.GVArr.ServerIPName + ":" + CStr(11222))
            ComList.Items.Add(hauptform.GVArr.ServerIPName + ":" + CStr(11223))
            ComList.Items.Add(hauptform.GVArr.ServerIPName + ":" + CStr(11224))
        End If
        ' The saved IP entries are listed again, as in Load.
        For i = 0 To 8
            If hauptform.GVArr.IPS(i).IP <> Nothing AndAlso hauptform.GVArr.IPS(i).IP.Length > 5 Then ComList.Items.Add(hauptform.GVArr.IPS(i).APSSIDP + " - " + hauptform.GVArr.IPS(i).IP + ":" + CStr(hauptform.GVArr.IPS(i).Port))
        Next
        ComList.Sorted = True
        For i = 0 To ComList.Items.Count - 1
            ' Selecting an index makes ComList.Text that item's text. For example, "COM3" gives
            ' "COM", InStr returns 1 and the entry is probed, while "Wifi-IP" gives "Wif", InStr
            ' returns 0 and it is skipped.
            ComList.SelectedIndex = i
            If InStr(Mid(ComList.Text, 1, 3), "com", CompareMethod.Text) Then
                hauptform.SP1.PortName = ComList.Text
                hauptform.GV.ComPort = ComList.Text
                hauptform.ComPortBut.Text = ComList.Text
                Try
                    hauptform.ClosePort()
                    hauptform.OpenPort(False)
                    ' The line settings are applied after OpenPort: 115200 baud, no parity, one
                    ' stop bit, DTR on.
                    hauptform.SP1.BaudRate = 115200
                    hauptform.SP1.DtrEnable = True
                    hauptform.SP1.Parity = Parity.None
                    hauptform.SP1.StopBits = StopBits.One
                    cp = "mres"
                    Dim starttime As Double
                    ' The four characters are written one by one with a 10 pause between each.
                    For ii As Integer = 1 To 4
                        hauptform.SP1.Write(Mid(cp, ii, 1))
                        hauptform.sleep(10)
                    Next
                    hauptform.SP1.Write(vbCrLf)
                    starttime = hauptform.NowTimer
                    ' The wait ends when 2 bytes have arrived or NowTimer has moved 3 past the
                    ' start, and events are pumped meanwhile.
                    Do While hauptform.SP1.BytesToRead < 2 And hauptform.NowTimer - starttime < 3
                        hauptform.sleep(10)
                        hauptform.Doevents()
                    Loop
                    antwort = ""
                    hauptform.sleep(10)
                    ' More than 2 bytes are needed, so a reply of exactly 2 bytes goes to the Else
                    ' branch.
                    If hauptform.SP1.BytesToRead > 2 Then
                        antwort = hauptform.SP1.ReadExisting
                        hauptform.display(antwort, False)
                        If antwort = "okok" Then
                            MsgBox("Headend found")
                        Else
                            MsgBox("Com found")
                        End If
                        gefunden = True
                        ' The search stops at the first port that replies, leaving its name in
                        ' SP1, GV.ComPort and the button text.
                        Exit For
                    Else
                        hauptform.ClosePort()
                    End If
                Catch
                    ' Any exception while probing just skips this port.
                    gefunden = False
                End Try
            End If
        Next
        ' The port is closed even after a hit. Its name stays set for a later open.
        hauptform.ClosePort()
        If gefunden = False Then
            MsgBox("Headend not found")
        End If
        TestBut.Enabled = True
        OKBut.Enabled = True

    End Sub
End Class
