''' <summary>
''' Configures network Wi-Fi adapters through methods on hauptform. It lists the adapters held in
''' hauptform.GVArr.IPS, plus hauptform.RemoteIP, in IpComboList, and sends one-letter commands
''' through GetDataUDPTCP to the host written before the first colon of the selected entry. Choosing
''' an entry copies that entry's stored SSID, passwords and port into the text boxes, and the
''' connect, access-point and port commands then send those values. The check boxes and address
''' boxes write straight back into hauptform.GVArr, so the main form shares these settings. Most
''' handlers call hauptform.GetLocalIp before sending.
''' </summary>
Public Class WifiForm
    Private Sub ScanBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScanBut.Click
        hauptform.GetLocalIp()

        Dim rstr As String, Anz As Integer
        SSIDScannListBox.Items.Clear()

        If UseInternetCheckBox.Checked = True Then
            ' With Internet use checked, the request goes to host "dummy" on the ServerPortDrop
            ' port, and the selected entry is not used.
            rstr = hauptform.GetDataUDPTCP("dummy", "s", CInt(ServerPortDrop.Text), 10)
        Else
            ' CInt throws if PortCombo does not hold a number.
            rstr = hauptform.GetDataUDPTCP(Split(IpComboList.Text, ":")(0), "s", CInt(PortCombo.Text), 10)
        End If

        Dim strArr() As String

        ' Anz is the upper bound of the split reply, so 0 means the reply held no carriage return
        ' at all, as with an empty reply.
        strArr = Split(rstr, vbCr)
        Anz = strArr.GetUpperBound(0)
        If Anz = 0 Then
            SSIDScannListBox.Items.Add("nothing found")
        Else
            ' The first line and the last two elements are dropped. For example,
            ' "hdr\rA\rB\rend\r" splits into 5 elements, so Anz is 4 and x runs 1 to 2, which
            ' lists A and B. When Anz is 1 or 2 the list stays empty and does not show "nothing
            ' found".
            For x = 1 To Anz - 2
                SSIDScannListBox.Items.Add(strArr(x))
            Next
        End If

    End Sub

    Private Sub CloseBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBut.Click
        ' The buttons are enabled again before closing, so a reopened form does not start with
        ' them disabled.
        EnableButs(True)
        Me.Close()
    End Sub

    Private Sub EnableButs(ByVal EN As Boolean)
        searchadapterBut.Enabled = EN
        ScanBut.Enabled = EN
    End Sub

    Private Sub WifiForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SSIDScannListBox.Items.Clear()
        hauptform.GetLocalIp()

        IpComboList.Items.Clear()
        ' From here on, any failing statement is skipped and the rest of Load still runs.
        On Error Resume Next
        For x = 0 To 9
            If hauptform.GVArr.IPS(x).IP = Nothing Then Continue For
            ' Only IP strings longer than 6 characters are listed. The format "IP:Port - APSSIDP"
            ' must match the text that IpComboList_SelectedIndexChanged rebuilds.
            If hauptform.GVArr.IPS(x).IP.Trim.Length > 6 Then
                IpComboList.Items.Add(hauptform.GVArr.IPS(x).IP & ":" & hauptform.GVArr.IPS(x).Port & " - " & hauptform.GVArr.IPS(x).APSSIDP)
            End If
        Next
        IpComboList.Items.Add(hauptform.RemoteIP)
        ' Moving the selection to index 0 raises SelectedIndexChanged, which fills the text boxes
        ' from the first entry.
        IpComboList.SelectedIndex = 0
        ' The text is compared as a number, so a port of 0 falls back to 11221.
        If PortCombo.Text = 0 Then PortCombo.Text = 11221
        UseTCPCheckBox.Checked = hauptform.GVArr.UseTCP
        ServerAdressTextBox.Text = hauptform.GVArr.ServerIPName
        ClientAdressTextBox.Text = hauptform.GVArr.ClientIPName
        UseInternetCheckBox.Checked = hauptform.GVArr.UseInternet
    End Sub

    Private Sub SSIDScannListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSIDScannListBox.SelectedIndexChanged
        If InStr(SSIDScannListBox.Text, "(") > 0 Then
            ' Keeps the trimmed text before the first "(", so "MyNet (-55)" gives "MyNet". Items
            ' without "(" leave SSIDTextBox as it is.
            SSIDTextBox.Text = Mid(SSIDScannListBox.Text, 1, InStr(SSIDScannListBox.Text, "(") - 1).Trim
        End If
    End Sub

    Private Sub ConnectBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectBut.Click
        hauptform.GetLocalIp()

        Dim rstr As Object
        ' Sends "i" with the SSID and password joined by ";". InStr returns a position, and any
        ' nonzero position counts as True, so success means the reply contains "*OK", matched
        ' case-sensitively.
        rstr = hauptform.GetDataUDPTCP(Split(IpComboList.Text, ":")(0), "i" & SSIDTextBox.Text & ";" & PasswortTextBox.Text, CInt(PortCombo.Text), 2)
        If InStr(rstr, "*OK", CompareMethod.Binary) Then
        Else
            MsgBox("Network error")
        End If
    End Sub

    Private Sub ChangeBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeBut.Click
        Dim rstr As Object
        hauptform.GetLocalIp()

        rstr = hauptform.GetDataUDPTCP(Split(IpComboList.Text, ":")(0), "a" & APNameTextBox.Text & ";" & APPasswordTextBox.Text, CInt(PortCombo.Text), 2)
        ' Success here needs a lowercase "ok" in the reply, because the binary compare is
        ' case-sensitive.
        If InStr(rstr, "ok", CompareMethod.Binary) Then
        Else
            MsgBox("Network error")
        End If
    End Sub

    Private Sub searchadapterBut_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles searchadapterBut.MouseUp
        Dim AdapterCount As Object
        Dim port As Integer
        EnableButs(False)
        port = 11221
        If e.Button = MouseButtons.Right Then
            ' A right click searches on port 11224 instead of 11221.
            port = 11224
        End If
        ' Centres InfoForm over this form while the search runs.
        InfoForm.Left = Me.Left + (Me.Width / 2) - (InfoForm.Width / 2)
        InfoForm.Top = Me.Top + (Me.Height / 2) - (InfoForm.Height / 2)
        InfoForm.Info.Text = "Scanning"
        InfoForm.Show()
        Try
            AdapterCount = hauptform.GetAdapterIP(port)
            IpComboList.Items.Clear()
            For x = 0 To 8
                ' Only indexes 0 to 8 are checked here. A Nothing IP becomes "" so that Length can
                ' be read, and the length threshold is 5 rather than the 6 used in Load.
                If hauptform.GVArr.IPS(x).IP = Nothing Then hauptform.GVArr.IPS(x).IP = ""
                If hauptform.GVArr.IPS(x).IP.Length > 5 Then
                    IpComboList.Items.Add(hauptform.GVArr.IPS(x).IP & ":" & hauptform.GVArr.IPS(x).Port & " - " & hauptform.GVArr.IPS(x).APSSIDP)
                End If
            Next

            IpComboList.Items.Add(hauptform.RemoteIP)
            IpComboList.SelectedIndex = 0
            InfoForm.Dispose()
            MsgBox("Wifi adpter found:" & AdapterCount)
            ' When exactly one adapter is reported, its AP SSID, port and IP are copied into the
            ' main form's ComPortBut and GV.
            If AdapterCount = 1 Then
                hauptform.ComPortBut.Text = hauptform.GVArr.IPS(0).APSSIDP
                hauptform.GV.RemotePort = hauptform.GVArr.IPS(0).Port
                hauptform.GV.ComPort = hauptform.GVArr.IPS(0).IP

            End If
        Catch
            ' Any exception closes the info box and shows the error, and the buttons are enabled
            ' again below in both cases.
            InfoForm.Dispose()
            MsgBox(Err.Description)
        End Try


        EnableButs(True)
    End Sub

    Private Sub IpComboList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IpComboList.SelectedIndexChanged
        ' The GVArr.IPS entry listed with this text; an entry that lists none (the remote IP) keeps
        ' SelectedIndex as the index.
        Dim n As Integer = IpComboList.SelectedIndex
        For x = 0 To 9
            If hauptform.GVArr.IPS(x).IP & ":" & hauptform.GVArr.IPS(x).Port & " - " & hauptform.GVArr.IPS(x).APSSIDP = CStr(IpComboList.SelectedItem) Then n = x : Exit For
        Next
        SSIDTextBox.Text = hauptform.GVArr.IPS(n).SSID
        APNameTextBox.Text = hauptform.GVArr.IPS(n).APSSIDP
        APPasswordTextBox.Text = hauptform.GVArr.IPS(n).APPasword
        PasswortTextBox.Text = hauptform.GVArr.IPS(n).Password
        PortCombo.Text = hauptform.GVArr.IPS(n).Port
    End Sub

    Private Sub UseTCPCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseTCPCheckBox.CheckedChanged
        ' Load sets Checked, which also fires this handler and writes the same value back.
        hauptform.GVArr.UseTCP = UseTCPCheckBox.Checked
    End Sub

    Private Sub ServerAdressTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServerAdressTextBox.LostFocus
        ' The address is saved only when the box loses focus, not on every keystroke.
        hauptform.GVArr.ServerIPName = ServerAdressTextBox.Text
    End Sub

    Private Sub UseInternetCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseInternetCheckBox.CheckedChanged
        hauptform.GVArr.UseInternet = UseInternetCheckBox.Checked
    End Sub

    Private Sub ClientAdressTextBox_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientAdressTextBox.LostFocus
        hauptform.GVArr.ClientIPName = ClientAdressTextBox.Text
    End Sub

    Private Sub DeleteallBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteallBut.Click
        IpComboList.Items.Clear()
        IpComboList.Text = ""
        ' All IPS entries are cleared.
        For x = 0 To 9
            hauptform.GVArr.IPS(x).IP = ""
        Next
        ' The remote IP is added back so the list never ends up empty.
        IpComboList.Items.Add(hauptform.RemoteIP)
        IpComboList.SelectedIndex = 0
        If PortCombo.Text = 0 Then PortCombo.Text = 11221
    End Sub

    Private Sub ChangePortBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePortBut.Click
        Dim rstr As Object
        hauptform.GetLocalIp()

        ' The request goes to the port stored in the selected entry, while PortCombo holds the new
        ' port, for example "p11222". An entry without a colon (the remote IP) gives port 0, which
        ' ends in "Network error".
        rstr = hauptform.GetDataUDPTCP(Split(IpComboList.Text, ":")(0), "p" & PortCombo.Text, Val(Split(IpComboList.Text & ":", ":")(1)), 2)
        If InStr(rstr, "ok", CompareMethod.Binary) Then
        Else
            MsgBox("Network error")
        End If
    End Sub

    Private Sub GroupBox4_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBox4.MouseDoubleClick
        Dim rstr As Object


        rstr = hauptform.GetDataUDPTCP(Split(IpComboList.Text, ":")(0), "O", Val(Split(IpComboList.Text & ":", ":")(1)), 2)
        ' The browser opens only if the host part parses as a host name or an IP address, and it
        ' opens whatever the reply was.
        If Uri.CheckHostName(Split(IpComboList.Text, ":")(0)) <> UriHostNameType.Unknown Then
            ' Starts explorer.exe with an http address for the host.
            Shell("explorer.exe" & " http://" & Split(IpComboList.Text, ":")(0))
        End If
    End Sub

    Private Sub searchadapterBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles searchadapterBut.Click

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub GroupBox3_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBox3.MouseDoubleClick
        Dim rstr As Object
        ' Sends "u1" to the entry's stored port and ignores the reply.
        rstr = hauptform.GetDataUDPTCP(Split(IpComboList.Text, ":")(0), "u1", Val(Split(IpComboList.Text & ":", ":")(1)), 2)
    End Sub

    Private Sub LedOnBut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LedOnBut.Click
        Dim rstr As Object
        ' Sends "l1" to the PortCombo port and ignores the reply. LEDOFFBUT sends "l0" the same
        ' way.
        rstr = hauptform.GetDataUDPTCP(Split(IpComboList.Text, ":")(0), "l1", CInt(PortCombo.Text), 2)
    End Sub

    Private Sub LEDOFFBUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LEDOFFBUT.Click
        Dim rstr As Object
        rstr = hauptform.GetDataUDPTCP(Split(IpComboList.Text, ":")(0), "l0", CInt(PortCombo.Text), 2)
    End Sub

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click

    End Sub
End Class
