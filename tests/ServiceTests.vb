''' <summary>Offsets and service tests, protocol window, Wifi adapter, About.</summary>
Public Class ServiceTests

    ''' <summary>
    ''' Puts the Explorer stand-in (stubs/explorer.exe) on PATH behind a small script that keeps
    ''' what it prints in Temp\explorer.log; returns a function that waits for and reads that log.
    ''' </summary>
    Private Shared Function WithExplorer() As Func(Of String, String)
        ' The stubs folder sits two levels above the test assembly's directory.
        Dim stubs = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(ServiceTests).Assembly.Location), "..", "..", "stubs"))
        Dim dir = Path.Combine(Environment.GetEnvironmentVariable("Temp"), "explorerpath")
        Dim log = Path.Combine(Environment.GetEnvironmentVariable("Temp"), "explorer.log")
        Directory.CreateDirectory(dir)
        ' A shell script named explorer.exe runs the stub with all arguments and appends its
        ' output to the log. Being first on PATH, it is what starting a program by that name
        ' finds.
        File.WriteAllText(Path.Combine(dir, "explorer.exe"), "#!/bin/sh" & vbLf & """" & stubs & "/explorer.exe"" ""$@"" >> """ & log & """" & vbLf)
        ' Made executable and waited for, so the script can run before any test starts it.
        Process.Start("chmod", "+x """ & Path.Combine(dir, "explorer.exe") & """").WaitForExit()
        ' Prepended only once, with the Unix ':' separator, so repeated calls don't keep growing
        ' PATH.
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(dir & ":") Then Environment.SetEnvironmentVariable("PATH", dir & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' The function polls every 50 ms until the log holds the expected text or more than 5
        ' NowTimer units pass. It then returns the whole log, or an empty string if none was
        ' written, leaving a timeout to the caller's asserts.
        Return Function(expected)
                   Dim t = Main.NowTimer
                   Do Until (File.Exists(log) AndAlso File.ReadAllText(log).Contains(expected)) Or Main.NowTimer - t > 5
                       Main.sleepWait(50)
                   Loop
                   Return If(File.Exists(log), File.ReadAllText(log), "")
               End Function
    End Function

    ''' <summary>Picks FileName in a Mono file dialog and presses its Open button.</summary>
    Private Shared Sub PickFile(ByVal Dialog As FileDialog, ByVal FileName As String)
        ' Reads a private field of the FileDialog base by name; the names are those of the Mono
        ' dialog.
        Dim fld = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dialog)
        ' Typing the name and pressing Open goes through the dialog's own accept path, as a user
        ' would.
        CType(fld("fileNameComboBox"), ComboBox).Text = FileName
        CType(fld("openSaveButton"), Button).PerformClick()
    End Sub

    Private Shared Function Mouse(ByVal b As MouseButtons) As MouseEventArgs
        ' One click of button b at (5, 5) with no wheel movement, for calling mouse handlers
        ' directly.
        Return New MouseEventArgs(b, 1, 5, 5, 0)
    End Function

    ' ------------------------------------------------------------------ OffSetForm
    <Fact>
    Public Sub OffsetsHdmiBatchAndResetTestReachTheCards()
        Harness.Run(Sub()
                        Dim batch = Path.Combine(Environment.GetEnvironmentVariable("Temp"), "service.txt")
                        ' The first line is a title the form skips; the other two are commands.
                        File.WriteAllText(batch, "Service batch" & vbCrLf & "0?" & vbCrLf & "SINFO")
                        Dim m = 0
                        Drive(Of Form)(Main.OffsetBut,
                                       Sub(f)
                                           Dim o = CType(f, OffSetForm)
                                           o.Slot2.PerformClick()
                                           Assert.Contains("S25", o.KanalLabel.Text)
                                           Assert.Contains("ZF0:-20 - ZF1:0", o.KanalLabel.Text)
                                           ' Offsets 4 and 2 with no sign become 40 and 20 after
                                           ' the times-ten step, as checked after the form closes.
                                           o.OffA4.Checked = True
                                           o.OffB2.Checked = True
                                           o.SaveBut.PerformClick()
                                           o.Slot6.PerformClick()
                                           ' Queued answer to the input SetHDMIBut asks for; slot
                                           ' 6 then stores 2 and counts one save.
                                           Answers.Enqueue("2")
                                           o.SetHDMIBut.PerformClick()
                                           ' A right click opens the file dialog, which the second
                                           ' lambda answers with the batch file, and stores its
                                           ' path as Batch1.
                                           CallPrivate(o, "Load1But_MouseDown", o.Load1But, Mouse(MouseButtons.Right))
                                           Assert.Equal(batch, Main.GVArr.Batch1)
                                           o.Slot1.PerformClick()
                                           ' Position in the traffic; only batch commands sent
                                           ' after it are compared later.
                                           m = Mark()
                                           o.ListBox1.SelectedIndex = 0
                                           o.VorBut.PerformClick()
                                           o.StartBut.PerformClick()
                                           ' Started before the click, so the second press can
                                           ' arrive while the first press of Reset Test is still
                                           ' running; the caption check then expects the idle text
                                           ' back.
                                           Dim stopper As New Timer With {.Interval = 1500}
                                           AddHandler stopper.Tick, Sub()
                                                                        stopper.Stop()
                                                                        o.ResetTestBut.PerformClick()
                                                                    End Sub
                                           stopper.Start()
                                           o.ResetTestBut.PerformClick()
                                           Assert.Equal("Reset Test", o.ResetTestBut.Text)
                                       End Sub,
                                       Sub(d)
                                           ' Runs when the right click's dialog appears.
                                           PickFile(DH8TwinProgrammer.My.MyProject.Forms.OffSetForm.OpenFileDialog, batch)
                                       End Sub)
                        Assert.Equal(40, Head.Slots(2).ZfTrim0)
                        Assert.Equal(20, Head.Slots(2).ZfTrim2)
                        Assert.Equal(1, Head.Slots(2).SaveCount)
                        Assert.Equal("2", Head.Slots(6).Hd4v)
                        Assert.Equal(1, Head.Slots(6).SaveCount)
                        ' Filtered to batch commands, since slot selections surround them.
                        Assert.Equal({"0?", "0?", "SINFO"}, SentSince(m).Where(Function(c) c = "0?" Or c = "SINFO"))
                        ' Every slot from 1 to 7 was reset exactly once during the run.
                        For s = 1 To 7
                            Assert.Equal(1, Head.Slots(s).ResetCount)
                        Next
                    End Sub)
    End Sub

    <Fact>
    Public Sub OffsetIsDigitPlusTenForAThenSignThenTimesTen()
        Harness.Run(Sub()
                        Drive(Of Form)(Main.OffsetBut,
                                       Sub(f)
                                           Dim o = CType(f, OffSetForm)
                                           o.Slot1.PerformClick()
                                           ' 3 plus 10 for AA is 13, AMin makes it -13, and times
                                           ' ten gives -130, sent as 0SETZT-130; B is 7 and
                                           ' negative, so -70.
                                           o.OffA3.Checked = True
                                           o.OffAA.Checked = True
                                           o.AMin.Checked = True
                                           o.OffB7.Checked = True
                                           o.BMin.Checked = True
                                           o.SaveBut.PerformClick()
                                       End Sub)
                        Assert.Contains("0SETZT-130", Head.Received)
                        Assert.Equal(-130, Head.Slots(1).ZfTrim0)
                        Assert.Equal(-70, Head.Slots(1).ZfTrim2)
                    End Sub)
    End Sub

    <Fact>
    Public Sub BatchFileListsAllButItsFirstLine()
        Harness.Run(Sub()
                        ' A stored path, so a left click loads it without a dialog.
                        Main.GVArr.Batch2 = Path.Combine(Environment.GetEnvironmentVariable("Temp"), "b2.txt")
                        File.WriteAllText(Main.GVArr.Batch2, "1?" & vbCrLf & "SSTAT" & vbCrLf & "0J")
                        Dim listed As String() = Nothing
                        Drive(Of Form)(Main.OffsetBut,
                                       Sub(f)
                                           Dim o = CType(f, OffSetForm)
                                           ' A left click loads Batch2 into the list, dropping its
                                           ' first line.
                                           CallPrivate(o, "Load2But_MouseDown", o.Load2But, Mouse(MouseButtons.Left))
                                           listed = o.ListBox1.Items.Cast(Of String).ToArray
                                       End Sub)
                        Assert.Equal({"SSTAT", "0J"}, listed)
                    End Sub)
    End Sub

    ' ------------------------------------------------------------------ DeBugform
    <Fact>
    Public Sub ProtocolWindowShowsTrafficTerminalAndDebugFile()
        Harness.Run(Sub()
                        Dim explorer = WithExplorer()
                        ' Opening the protocol window hides its button until the window closes.
                        Main.ProtocolBut.PerformClick()
                        Dim d = DH8TwinProgrammer.My.MyProject.Forms.DeBugform
                        Assert.True(d.Visible)
                        Assert.False(Main.ProtocolBut.Visible)
                        Main.SlotCombo.SelectedIndex = 1
                        Main.displayInfo("Hello protocol")
                        Assert.Contains("Hello protocol", d.display.Text)
                        ' Queued input for the terminal prompt; the command is compared apart from
                        ' the HSLOT selections around it.
                        Dim m = Mark()
                        Answers.Enqueue("1?")
                        d.TerminalBut.PerformClick()
                        Assert.Equal({"1?"}, SentSince(m).Where(Function(c) Not c.StartsWith("HSLOT")))
                        Assert.Contains("T: 12266000", d.display.Text)
                        ' This answer makes the display list earlier exchanges tagged by slot,
                        ' including the 1? reply just received.
                        Answers.Enqueue("dump")
                        d.TerminalBut.PerformClick()
                        Assert.Contains("slot:6 SINFO" & vbCrLf & "TYPE: HDMI->Qam", d.display.Text)
                        Assert.Contains("slot:2b 1?" & vbCrLf & "T: 12266000", d.display.Text)
                        d.CLSBut.PerformClick()
                        Assert.Equal("", d.display.Text)
                        ' Opening the text file starts explorer.exe; the log is read once it
                        ' contains Open Text.
                        d.OpenTxtBut.PerformClick()
                        Dim shown = explorer("Open Text")
                        Assert.Contains("Error debug", shown)
                        Assert.Contains("TYPE: HDMI->Qam", shown)
                        Assert.Contains("Open Text", shown)
                        ' Closing has to undo the opening: button shown again, active flag
                        ' cleared, and False stored under Protocol in the registry.
                        d.Close()
                        Assert.True(Main.ProtocolBut.Visible)
                        Assert.False(Main.GVArr.DebugFormActive)
                        Assert.Equal("False", My.Computer.Registry.GetValue(hauptform.RegKey, "Protocol", ""))
                    End Sub)
    End Sub

    ' ------------------------------------------------------------------ WifiForm
    <Fact>
    Public Sub WifiAdapterIsFoundScannedAndChanged()
        Harness.Run(Sub()
                        Dim explorer = WithExplorer()
                        ' a second stand-in whose headend 2 answers the right-click search on port 11224
                        Dim other = Headend.HeadendServer.Start(Path.GetDirectoryName(GetType(Headend.HeadendServer).Assembly.Location), 11222)
                        ' Try/Finally stops the second server even when an assertion fails, so its
                        ' port is free afterwards.
                        Try
                            Dim found As New List(Of String)
                            Drive(Of Form)(Main.WifiBut,
                                           Sub(f)
                                               Dim w = CType(f, WifiForm)
                                               ' A right click searches on port 11224 and finds the
                                               ' second adapter; a left click finds the first on
                                               ' 11221, each setting RemotePort, as the found
                                               ' entries show.
                                               CallPrivate(w, "searchadapterBut_MouseUp", w.searchadapterBut, Mouse(MouseButtons.Right))
                                               found.Add(w.IpComboList.Text & "|" & Main.GV.RemotePort)
                                               CallPrivate(w, "searchadapterBut_MouseUp", w.searchadapterBut, Mouse(MouseButtons.Left))
                                               found.Add(w.IpComboList.Text & "|" & Main.GV.RemotePort)
                                               Assert.Equal("DH8-Adapter-1", Main.ComPortBut.Text)
                                               Assert.Equal("127.0.0.1", Main.GV.ComPort)
                                               Assert.Equal("Hotel-Technik", w.SSIDTextBox.Text)
                                               ' The scan lists each network with its signal
                                               ' strength in dBm.
                                               w.ScanBut.PerformClick()
                                               Assert.Equal({"Hotel-Technik (-48 dBm)", "Hotel-Gast (-63 dBm)", "FRITZ!Box 7590 XQ (-81 dBm)"}, w.SSIDScannListBox.Items.Cast(Of String))
                                               w.SSIDTextBox.Text = "Hotel-Gast"
                                               w.PasswortTextBox.Text = "gast2024"
                                               w.ConnectBut.PerformClick()
                                               w.APNameTextBox.Text = "Lobby-AP"
                                               w.APPasswordTextBox.Text = "lobby123"
                                               w.ChangeBut.PerformClick()
                                               ' LED on is checked on the adapter at once; LED off
                                               ' is checked after the form closes.
                                               w.LedOnBut.PerformClick()
                                               Assert.Equal(1, Head.Adapter.Led)
                                               w.LEDOFFBUT.PerformClick()
                                               CallPrivate(w, "GroupBox4_MouseDoubleClick", w.GroupBox4, Mouse(MouseButtons.Left))
                                               CallPrivate(w, "GroupBox3_MouseDoubleClick", w.GroupBox3, Mouse(MouseButtons.Left))
                                               w.PortCombo.Text = "11225"
                                               w.ChangePortBut.PerformClick()
                                               ' The address handlers run on losing focus, which
                                               ' setting Text doesn't cause, so they are called
                                               ' directly.
                                               w.UseTCPCheckBox.Checked = True
                                               w.UseInternetCheckBox.Checked = True
                                               w.ServerAdressTextBox.Text = "server.example"
                                               CallPrivate(w, "ServerAdressTextBox_LostFocus", w.ServerAdressTextBox, EventArgs.Empty)
                                               w.ClientAdressTextBox.Text = "client.example"
                                               CallPrivate(w, "ClientAdressTextBox_LostFocus", w.ClientAdressTextBox, EventArgs.Empty)
                                               w.CloseBut.PerformClick()
                                           End Sub)
                            ' Each entry joins the listed adapter with the RemotePort in use after
                            ' that search.
                            Assert.Equal({"127.0.0.1:11224 - DH8-Adapter-2|11224", "127.0.0.1:11221 - DH8-Adapter-1|11221"}, found)
                            Assert.Equal({"Wifi adpter found:1", "Wifi adpter found:1"}, Messages)
                            Dim a = Head.Adapter
                            Assert.Equal({"Hotel-Gast", "gast2024", "Lobby-AP", "lobby123"}, {a.Ssid, a.Password, a.ApName, a.ApPassword})
                            Assert.Equal(0, a.Led)
                            Assert.Equal(1, a.UpdateCount)
                            Assert.Equal(11225, a.Port)
                            Assert.Contains("O", SentSince(0))
                            ' The log shows explorer.exe was started with an http address for the
                            ' adapter.
                            Assert.Contains("explorer: http://127.0.0.1", explorer("http://"))
                            Assert.True(Main.GVArr.UseTCP And Main.GVArr.UseInternet)
                            Assert.Equal({"server.example", "client.example"}, {Main.GVArr.ServerIPName, Main.GVArr.ClientIPName})
                        Finally
                            other.Stop()
                        End Try
                    End Sub)
    End Sub

    <Fact>
    Public Sub WifiWrongAnswerShowsNetworkError()
        Harness.Run(Sub()
                        ' a stored adapter after blank entries, listed first
                        Main.GVArr.IPS(6) = New hauptform.IPStruc With {.IP = "127.0.0.1", .Port = 11221, .SSID = "Hotel-Technik", .APSSIDP = "DH8-Adapter-1"}
                        Dim ssid = ""
                        Drive(Of Form)(Main.WifiBut,
                                       Sub(f)
                                           Dim w = CType(f, WifiForm)
                                           ' Read before anything changes: the stored adapter's
                                           ' SSID fills the box.
                                           ssid = w.SSIDTextBox.Text
                                           ' Three of the requests below end with Network error,
                                           ' and the adapter keeps its SSID and AP name.
                                           w.SSIDTextBox.Text = "Nachbar"
                                           w.ConnectBut.PerformClick()
                                           w.APNameTextBox.Text = ""
                                           w.ChangeBut.PerformClick()
                                           w.DeleteallBut.PerformClick()
                                           w.ChangePortBut.PerformClick()       ' the remote IP entry names no port
                                       End Sub)
                        Assert.Equal("Hotel-Technik", ssid)
                        Assert.Equal({"Network error", "Network error", "Network error"}, Messages)
                        Assert.Equal("Hotel-Technik", Head.Adapter.Ssid)
                        Assert.Equal("DH8-Adapter-1", Head.Adapter.ApName)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ScanWithoutReplyListsNothingFound()
        Harness.Run(Sub()
                        Dim listed As String() = Nothing
                        Drive(Of Form)(Main.WifiBut,
                                       Sub(f)
                                           Dim w = CType(f, WifiForm)
                                           ' Nothing answers on port 11229, so the scan gets no
                                           ' reply and lists one placeholder entry.
                                           w.PortCombo.Text = "11229"
                                           w.ScanBut.PerformClick()
                                           listed = w.SSIDScannListBox.Items.Cast(Of String).ToArray
                                       End Sub)
                        Assert.Equal({"nothing found"}, listed)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ScannedNetworkGivesTheTextBeforeTheParenthesisAsSsid()
        Harness.Run(Sub()
                        Dim ssid = ""
                        Drive(Of Form)(Main.WifiBut,
                                       Sub(f)
                                           Dim w = CType(f, WifiForm)
                                           w.ScanBut.PerformClick()
                                           ' Selecting the third entry fills the SSID with its
                                           ' text before the space and parenthesis, dropping the
                                           ' signal strength.
                                           w.SSIDScannListBox.SelectedIndex = 2
                                           ssid = w.SSIDTextBox.Text
                                       End Sub)
                        Assert.Equal("FRITZ!Box 7590 XQ", ssid)
                    End Sub)
    End Sub

    ' ------------------------------------------------------------------ About
    <Fact>
    Public Sub AboutOpensTheBoxOfTheBrandWithItsLogo()
        Harness.Run(Sub()
                        ' Kept, with a default if missing, and written back in Finally so later
                        ' tests see the brand they had.
                        Dim before = My.Computer.Registry.GetValue(hauptform.RegKey, "Brand", "Velrevia")
                        Dim boxes As New List(Of String)
                        Try
                            For Each brand In {"Delta", "Synorex", "Velrazo", "Velrevia"}
                                My.Computer.Registry.SetValue(hauptform.RegKey, "Brand", brand)
                                Drive(Of Form)(Main.AboutBut,
                                               Sub(f)
                                                   ' Controls are looked up by name among the form's
                                                   ' top-level controls.
                                                   Dim logo = CType(f.Controls("Logo"), PictureBox)
                                                   ' A missing image adds a suffix, so the comparison
                                                   ' below fails for that box.
                                                   boxes.Add(f.GetType.Name & If(logo.Image Is Nothing, " without logo", ""))
                                                   CType(f.Controls("OKButton"), Button).PerformClick()
                                               End Sub)
                            Next
                        Finally
                            My.Computer.Registry.SetValue(hauptform.RegKey, "Brand", before)
                        End Try
                        Assert.Equal({"AboutBoxDelta", "AboutBoxSynorex", "AboutBoxVelrazo", "AboutBoxVelrevia"}, boxes)
                    End Sub)
    End Sub
End Class
