Imports Microsoft.VisualBasic.PowerPacks

''' <summary>The screens and what they rest on (shapes, InfoProgForm, PegelForm's designer, resources, data files).</summary>
Public Class ScreensTests
    <Fact>
    Public Sub EachScreenOpensFromTheMainWindow()
        Harness.Run(Sub()
                        Dim opened As New List(Of Form)
                        ' Each modal window is recorded and closed at once, so the clicks run in
                        ' order and the list indexes follow the button order below.
                        OnModal = Sub(f)
                                      opened.Add(f)
                                      f.Close()
                                  End Sub
                        ' The stored brand decides which About box opens; the last expected name
                        ' belongs to this brand.
                        My.Computer.Registry.SetValue(hauptform.RegKey, "Brand", "Velrazo")
                        For Each b In {Main.UberwachungBut, Main.SignalTestBut, Main.LCNBut, Main.NITBut, Main.PegelBut, Main.TransponderBut,
                                       Main.ProgBut, Main.ComPortBut, Main.WifiBut, Main.AboutBut}
                            b.PerformClick()
                        Next
                        Assert.Equal({"UberwachungsForm", "SignalTestForm", "LCNForm", "NITForm", "PegelForm", "transponderform", "ProgForm",
                                      "ComPortForm", "WifiForm", "AboutBoxVelrazo"}, opened.Select(Function(f) f.GetType.Name))
                        ' No screen may report a message while opening.
                        Assert.Equal({}, Messages)
                        Assert.NotEqual("", CType(opened(7), ComPortForm).WifiAnleingBox.Text)
                        Assert.NotEqual("", CType(opened(2), LCNForm).HelpText.Text)
                        Assert.NotNull(opened(9).BackgroundImage)
                        Assert.Contains("Astra 19.2E", CType(opened(5), transponderform).Satellite.Items.Cast(Of String))
                    End Sub)
    End Sub

    ''' <summary>The colour at the centre of a shape, as its container draws it.</summary>
    Private Shared Function Drawn(ByVal s As Shape) As Color
        ' Shapes are painted by their container, so the whole parent is rendered and the pixel at
        ' the shape's centre is read in the parent's coordinates; Using disposes the bitmap.
        Dim c = s.Parent
        Using b As New Bitmap(c.Width, c.Height)
            c.DrawToBitmap(b, New Rectangle(0, 0, c.Width, c.Height))
            Return b.GetPixel(s.Location.X + s.Width \ 2, s.Location.Y + s.Height \ 2)
        End Using
    End Function

    <Fact>
    Public Sub LampsAndBarsChangeColourAndWidth()
        Harness.Run(Sub()
                        Dim u = DH8TwinProgrammer.My.MyProject.Forms.UberwachungsForm
                        u.Show()
                        ' The oval is a non-public instance property of the form, so it is read by
                        ' reflection.
                        Dim lamp = CType(u.GetType.GetProperty("Oval3B", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(u), OvalShape)
                        Assert.Equal(Color.LightGray.ToArgb, Drawn(lamp).ToArgb)
                        u.SetOval("3B", Color.Lime)
                        Assert.Equal(Color.Lime.ToArgb, Drawn(lamp).ToArgb)
                        ' A slot is chosen before the signal window opens.
                        Main.SlotCombo.SelectedIndex = 0
                        Dim s = DH8TwinProgrammer.My.MyProject.Forms.SignalTestForm
                        s.Show()
                        Assert.True(s.ShapeSignalA.Width > 5)
                        ' Compares what is painted with the bar's own fill colour, so a colour
                        ' that never reaches the screen fails.
                        Assert.Equal(s.ShapeCNA.FillColor.ToArgb, Drawn(s.ShapeCNA).ToArgb)
                    End Sub)
    End Sub
End Class
