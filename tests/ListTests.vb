''' <summary>The transponder list (transponderform) and the program list with favourites (ProgForm).</summary>
Public Class ListTests
    ''' <summary>
    ''' The share the transponder list is copied to by Label2's right-click. The test creates the
    ''' Release folder under it and deletes the copies afterwards.
    ''' </summary>
    Private Const Share As String = "\\fileserver.example\DH8TWINQAM\"
    ''' <summary>The program's folder (hauptform.WorkDir), where Satfreq.txt ships and palFavorite.txt is kept.</summary>
    Private Shared ReadOnly WorkDir As String = Path.GetDirectoryName(GetType(hauptform).Assembly.Location) & "\"

    ''' <summary>
    ''' Path in the folder named by the Temp variable, where the form keeps SatfreqUpdated.txt and
    ''' writes SatList.txt.
    ''' </summary>
    Private Shared Function TempFile(ByVal Name As String) As String
        Return Environment.GetEnvironmentVariable("Temp") & "\" & Name
    End Function

    ''' <summary>
    ''' Calls a form's private mouse handler directly with a right-button event. These handlers act
    ''' on the pressed button, which PerformClick cannot supply.
    ''' </summary>
    Private Shared Sub RightClick(ByVal Target As Form, ByVal Handler As String, ByVal Sender As Control)
        CallPrivate(Target, Handler, Sender, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
    End Sub

    ''' <summary>
    ''' One tab-separated line ending in CR LF, the layout of the list files these tests write and
    ''' compare.
    ''' </summary>
    Private Shared Function Line(ParamArray Fields() As String) As String
        Return String.Join(vbTab, Fields) & vbCrLf
    End Function

    ''' <summary>
    ''' Cell values of one column as strings. The grid's new-row entry is left out, so the arrays
    ''' hold only real rows.
    ''' </summary>
    Private Shared Function Column(ByVal Grid As DataGridView, ByVal Cell As Integer) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(Cell).Value)).ToArray
    End Function

    ''' <summary>
    ''' A transponder picked in the list must reach tuner A of slot 3 and lock there.
    ''' </summary>
    <Fact>
    Public Sub TransponderListGivesTheTunerItsTransponder()
        Harness.Run(Sub()
                        ' SlotCombo index 2 is slot 3, whose tuner A is checked below.
                        Main.SlotCombo.SelectedIndex = 2
                        ' Euronews is queued as the answer the search asks for. Of the three
                        ' Hotbird transponders, only 11034 stays in the grid.
                        Answers.Enqueue("Euronews")
                        Drive(Of transponderform)(Main.TransponderBut,
                                                  Sub(t)
                                                      t.Satellite.SelectedItem = "Hotbird 13.0E"
                                                      Assert.Equal({"10992", "11034", "11727"}, Column(t.datagrid, 2))
                                                      t.SearchBut.PerformClick()
                                                      Assert.Equal({"11034"}, Column(t.datagrid, 2))
                                                      ' Selecting row 0 and pressing OK hands that row's
                                                      ' frequency to the main window's satfreqA field.
                                                      t.datagrid.CurrentCell = t.datagrid.Rows(0).Cells(1)
                                                      t.OK_Button.PerformClick()
                                                  End Sub)
                        Assert.Equal("11034", Main.satfreqA.Text)
                        Main.sendalltunerdata1.PerformClick()
                        ' The card gets 11034 MHz as 11034000 and the list's symbol rate, 27500.
                        Assert.Equal(11034000L, Head.Slots(3).Tuners(0).T)
                        Assert.Equal(27500L, Head.Slots(3).Tuners(0).S)
                        Assert.StartsWith("Lock / ", Main.StatusQamA.Text)
                        ' a found line of fewer fields is padded, as in the fill
                        File.WriteAllText(TempFile("SatfreqUpdated.txt"), File.ReadAllText(WorkDir & "Satfreq.txt") & Line("Hotbird 13.0E", "9", "Test", "12603", "V", "22000", "", "-", "Euronews 2", "1"))
                        Answers.Enqueue("Euronews")
                        Drive(Of transponderform)(Main.TransponderBut, Sub(t)
                                                                           t.SearchBut.PerformClick()
                                                                           Assert.Equal({"11034", "12603"}, Column(t.datagrid, 2))
                                                                       End Sub)
                    End Sub)
    End Sub

    <Fact>
    Public Sub TransponderListPrintsDeletesRevertsAndCopiesToTheServer()
        ' The stubs folder, two levels above the test assembly, goes at the front of PATH, so
        ' programs the form starts are looked up there first.
        Dim stubs = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(ListTests).Assembly.Location), "..", "..", "stubs"))
        Environment.SetEnvironmentVariable("PATH", stubs & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        ' The share's Release folder must exist, because the copy writes Satfreq.txt into it as
        ' well.
        Directory.CreateDirectory(Share & "DH8TWINQAM\bin\Release")
        ' The shipped Satfreq.txt is kept as bytes, so the Finally block can restore it after the
        ' copy overwrites it.
        Dim shipped = File.ReadAllBytes(WorkDir & "Satfreq.txt")
        Try
            Harness.Run(Sub()
                            Drive(Of transponderform)(Main.TransponderBut,
                                                      Sub(t)
                                                          ' Printing writes SatList.txt in Temp. The expected
                                                          ' line shows numbers padded with zeros to four
                                                          ' digits, the provider padded with spaces, and the
                                                          ' program names joined by two spaces.
                                                          t.PrintBut.PerformClick()
                                                          Assert.Contains(Line("0004", "12188", "27500", "3/4", "H/H", "1061", "0001", "", "RTL         ", "RTL Television  RTL Zwei  VOX  Super RTL  n-tv"), File.ReadAllText(TempFile("SatList.txt")))
                                                          ' Row 3 of the grid holds 12188. The right-click on
                                                          ' the grid deletes it, and the deletion is written
                                                          ' to SatfreqUpdated.txt.
                                                          t.datagrid.CurrentCell = t.datagrid.Rows(3).Cells(1)
                                                          RightClick(t, "datagrid_MouseUp", t.datagrid)
                                                          Assert.Equal({"11362", "11494", "11914", "12266"}, Column(t.datagrid, 2))
                                                          Assert.DoesNotContain(vbTab & "12188" & vbTab, File.ReadAllText(TempFile("SatfreqUpdated.txt")))
                                                          ' Button1 reverts: it deletes the updated list, and
                                                          ' the grid shows all five shipped transponders
                                                          ' again.
                                                          t.Button1.PerformClick()
                                                          Assert.False(File.Exists(TempFile("SatfreqUpdated.txt")))
                                                          Assert.Equal({"11362", "11494", "11914", "12188", "12266"}, Column(t.datagrid, 2))
                                                          ' The same row is deleted again, which recreates
                                                          ' SatfreqUpdated.txt. Its text is what the three
                                                          ' copies must match.
                                                          RightClick(t, "datagrid_MouseUp", t.datagrid)
                                                          Dim updated = File.ReadAllText(TempFile("SatfreqUpdated.txt"))
                                                          ' Right-clicking Label2 copies the updated list to
                                                          ' the share, to the share's Release folder and to
                                                          ' the program folder, then removes it from Temp.
                                                          RightClick(t, "Label2_MouseClick", t.Label2)
                                                          Assert.Equal(updated, File.ReadAllText(Share & "Satfreq.txt"))
                                                          Assert.Equal(updated, File.ReadAllText(Share & "DH8TWINQAM\bin\Release\Satfreq.txt"))
                                                          Assert.Equal(updated, File.ReadAllText(WorkDir & "Satfreq.txt"))
                                                          Assert.False(File.Exists(TempFile("SatfreqUpdated.txt")))
                                                          RightClick(t, "Label2_MouseClick", t.Label2)     ' no updated list now: the originals stay
                                                          Assert.Equal(updated, File.ReadAllText(Share & "Satfreq.txt"))
                                                          Assert.Equal(updated, File.ReadAllText(WorkDir & "Satfreq.txt"))
                                                      End Sub)
                            ' Messages holds every message box text in the order shown: one each
                            ' for the print, the two deletes, the revert and the two copies.
                            Assert.Equal({"Show all programs " & vbCrLf & "Zeige alle Programme", "Delete Transponder", "Revert to original transponderlisting",
                                          "Delete Transponder", "Copy to original transponderlisting", "Copy to original transponderlisting"}, Messages.Take(6))
                            Assert.Equal(7, Messages.Count)                 ' the missing list is reported
                        End Sub)
        Finally
            ' Puts the shipped list back and removes the share copies whatever the outcome, so
            ' later tests start from the shipped list.
            File.WriteAllBytes(WorkDir & "Satfreq.txt", shipped)
            File.Delete(Share & "Satfreq.txt")
            File.Delete(Share & "DH8TWINQAM\bin\Release\Satfreq.txt")
        End Try
    End Sub

    ''' <summary>
    ''' A scan reads the NIT from Head and adds a transponder found there to SatfreqUpdated.txt.
    ''' </summary>
    <Fact>
    Public Sub ScanAddsATransponderFromTheNitToTheUpdatedList()
        Harness.Run(Sub()
                        ' InHouse is set before the form opens. A left press on ScanBut then makes
                        ' the form ask Head for NIT info and tune through the transponders.
                        Main.GVArr.InHouse = True
                        Replies.Enqueue(DialogResult.No)    ' "delete empty transponders ?": keep the new one
                        Drive(Of transponderform)(Main.TransponderBut,
                                                  Sub(t) CallPrivate(t, "ScanBut_MouseDown", t.ScanBut, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                        Assert.Equal({"delete empty transponders ?"}, Messages)
                        Dim updated = File.ReadAllText(TempFile("SatfreqUpdated.txt"))
                        ' 12603 V 22000 comes only from the NIT. It is added with an empty name,
                        ' no programs and no date; only its FEC, 5/6, is filled in.
                        Assert.Contains(Line("Astra 19.2E", "1111", "", "12603", "V", "22000", "", "", "", "", "", "", "5/6", ""), updated)
                        ' A transponder the scan tuned gets today's date in short format, and its
                        ' programs are joined with %%.
                        Assert.Contains(Line("Astra 19.2E", "1", "ZDF", "11362", "H", "22000", Format(Now, "d"), "-", "ZDF HD%%3sat HD%%KiKA HD%%ZDFinfo HD", "12020", "1", "-", "2/3", "-"), updated)
                        Assert.Contains("0GETNITINFO ", Head.Received)
                        Assert.Contains("2T12266000", Head.Received)
                    End Sub)
    End Sub

    ''' <summary>
    ''' The written list has one line, under the three the form needs.
    ''' </summary>
    <Fact>
    Public Sub AnUpdatedListOfFewerThanThreeLinesFallsBackToTheShippedList()
        Harness.Run(Sub()
                        ' The form ignores this list and deletes the file, so the grid shows the
                        ' five shipped transponders.
                        File.WriteAllText(TempFile("SatfreqUpdated.txt"), Line("Astra 19.2E", "9", "Test", "12603", "V", "22000", "", "-", "X", "1", "1", "-", "5/6", "-"))
                        Drive(Of transponderform)(Main.TransponderBut,
                                                  Sub(t) Assert.Equal({"11362", "11494", "11914", "12188", "12266"}, Column(t.datagrid, 2)))
                        Assert.False(File.Exists(TempFile("SatfreqUpdated.txt")))
                    End Sub, False)
    End Sub

    ''' <summary>
    ''' DeleteEmptyTransponder is called directly on the form's default instance, without opening
    ''' it.
    ''' </summary>
    <Fact>
    Public Sub DeleteEmptyTransponderKeepsOtherSatellitesAndFilledRows()
        Harness.Run(Sub()
                        ' The file holds a filled Astra line, an empty Astra line with only its
                        ' FEC, and two Hotbird lines, one of them empty.
                        Dim filled = Line("Astra 19.2E", "1", "ZDF", "11362", "H", "22000", "01.02.2024", "-", "ZDF HD", "12020", "1", "-", "2/3", "-")
                        Dim empty = Line("Astra 19.2E", "1111", "", "12603", "V", "22000", "", "", "", "", "", "", "5/6", "")
                        Dim others = Line("Hotbird 13.0E", "1", "RAI", "10992", "V", "27500", "", "-", "Rai 1", "15000", "318", "-", "2/3", "-") &
                                     Line("Hotbird 13.0E", "15200", "", "12207", "V", "27500", "", "", "", "", "", "", "3/4", "")
                        File.WriteAllText(TempFile("SatfreqUpdated.txt"), empty & others & filled)
                        ' Only empty lines of Astra 19.2E may go. The empty Hotbird line stays,
                        ' because its satellite differs.
                        DH8TwinProgrammer.My.MyProject.Forms.transponderform.DeleteEmptyTransponder("Astra 19.2E")
                        Dim kept = File.ReadAllText(TempFile("SatfreqUpdated.txt"))
                        ' Equal length, together with each kept line being contained, proves that
                        ' nothing else remains and no line changed. The order of the lines is not
                        ' checked.
                        Assert.Equal((filled & others).Length, kept.Length)
                        Assert.Contains(filled, kept)
                        ' Splitting on CR LF leaves an empty last piece, so only the first two
                        ' pieces are lines.
                        For Each l In Split(others, vbCrLf).Take(2)
                            Assert.Contains(l & vbCrLf, kept)
                        Next
                    End Sub, False)
    End Sub

    ''' <summary>
    ''' A double-click on a program adds it to palFavorite.txt, which is then shown under Fav Liste.
    ''' </summary>
    <Fact>
    Public Sub ProgramListAddsAFavourite()
        Dim fav = WorkDir & "palFavorite.txt"
        ' palFavorite.txt sits in the program folder. It is deleted first, so the favourites start
        ' empty.
        File.Delete(fav)
        Try
            Harness.Run(Sub()
                            Drive(Of ProgForm)(Main.ProgBut,
                                               Sub(p)
                                                   ' Fav Liste comes first, ahead of the satellites
                                                   ' read from Satfreq.txt.
                                                   Assert.Equal({"Fav Liste", "Astra 19.2E", "Hotbird 13.0E"}, p.Satellite.Items.Cast(Of String))
                                                   p.Satellite.SelectedItem = "Hotbird 13.0E"
                                                   Dim names = Column(p.datagrid, 1)
                                                   Assert.Equal(10, names.Length)
                                                   ' a double-click as Mono's grid raises it: CellDoubleClick alone
                                                   CallPrivate(p.datagrid, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, Array.IndexOf(names, "Euronews")))
                                                   p.Satellite.SelectedItem = "Fav Liste"
                                                   Assert.Equal({"Euronews"}, Column(p.datagrid, 1))
                                                   p.OK_Button.PerformClick()
                                               End Sub)
                            ' The saved favourite is one tab-separated line: the program's fields,
                            ' its satellite and an empty last field.
                            Assert.Equal(Line("Euronews", "002", "Various", "11034", "V", "27500", "Hotbird 13.0E", ""), File.ReadAllText(fav))
                            Assert.Equal({"Euronews copied to favorites"}, Messages)
                        End Sub, False)
        Finally
            File.Delete(fav)
        End Try
    End Sub

    ''' <summary>
    ''' A stale favourite is rebuilt from the first transponder line that carries the same program
    ''' on the same satellite.
    ''' </summary>
    <Fact>
    Public Sub AFavouriteIsRebuiltFromTheFirstMatchingTransponderLine()
        Dim fav = WorkDir & "palFavorite.txt"
        ' The stored favourite has old values, 009 and Old, which the rebuild must replace.
        File.WriteAllText(fav, Line("Euronews", "009", "Old", "11034", "V", "27500", "Hotbird 13.0E", ""))
        Try
            Harness.Run(Sub()
                            Replies.Enqueue(DialogResult.Cancel)    ' "Delete?" Cancel rebuilds the favourites
                            ' The Astra line at 11034 is on another satellite. Of the two Hotbird
                            ' lines carrying Euronews, the rebuild must take the first, giving 2,
                            ' First and 01.02.2024.
                            File.WriteAllText(TempFile("SatfreqUpdated.txt"),
                                              Line("Astra 19.2E", "2", "ARD", "11034", "V", "22000", "03.03.2024", "-", "x", "1", "1", "-", "2/3", "-") &
                                              Line("Hotbird 13.0E", "2", "First", "11034", "V", "27500", "01.02.2024", "-", "Euronews", "3100", "318", "-", "3/4", "-") &
                                              Line("Hotbird 13.0E", "7", "Second", "11034", "V", "27500", "05.06.2024", "-", "Euronews", "3100", "318", "-", "3/4", "-"))
                            ' Row 0 is the single favourite. Double-clicking it asks Delete?, and
                            ' the queued Cancel answers.
                            Drive(Of ProgForm)(Main.ProgBut,
                                               Sub(p) CallPrivate(p, "datagrid_CellContentDoubleClick", p.datagrid, New DataGridViewCellEventArgs(1, 0)))
                            Assert.Equal(Line("Euronews", "2", "First", "11034", "V", "27500", "Hotbird 13.0E", "01.02.2024"), File.ReadAllText(fav))
                        End Sub, False)
        Finally
            File.Delete(fav)
        End Try
    End Sub

    <Fact>
    Public Sub DeletingAFavouriteDropsEveryLineWithThatName()
        Dim fav = WorkDir & "palFavorite.txt"
        ' Both Rai 1 lines must go, even though they differ in number and date; only arte HD
        ' stays.
        Dim kept = Line("arte HD", "002", "ARD", "11494", "H", "22000", "Astra 19.2E", "")
        File.WriteAllText(fav, Line("Rai 1", "001", "RAI", "10992", "V", "27500", "Hotbird 13.0E", "") & kept &
                               Line("Rai 1", "009", "RAI", "10992", "V", "27500", "Hotbird 13.0E", "01.02.2024"))
        Try
            Harness.Run(Sub()
                            Replies.Enqueue(DialogResult.OK)    ' "Delete?" OK
                            Drive(Of ProgForm)(Main.ProgBut,
                                               Sub(p) CallPrivate(p, "datagrid_CellContentDoubleClick", p.datagrid, New DataGridViewCellEventArgs(1, 0)))
                            Assert.Equal(kept, File.ReadAllText(fav))
                            ' One message asks and one confirms, each with the program name in
                            ' front.
                            Assert.Equal({"Rai 1 Delete?", "Rai 1 Deleted"}, Messages)
                        End Sub, False)
        Finally
            File.Delete(fav)
        End Try
    End Sub
End Class
