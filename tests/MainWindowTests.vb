''' <summary>The main window opens with its controls and a way to each dialog.</summary>
Public Class MainWindowTests
    ''' <summary>
    ''' Each named control is looked up in the whole control tree of the main window.
    ''' </summary>
    <Fact>
    Public Sub MainWindowOpensWithEveryDialogEntry()
        Harness.Run(Sub()
                        Assert.True(Main.Visible)
                        For Each n In {"ComPortBut", "ProtocolBut", "AboutBut", "WifiBut", "DiagBut", "PegelBut", "UberwachungBut", "SignalTestBut",
                                       "CIFilterBut", "PIDBut", "PIDRemapBut", "NITBut", "LCNBut", "OffsetBut", "ProgBut", "TransponderBut",
                                       "HeadendCombo", "SlotCombo", "HeadendTypeCombo", "sendalltunerdata1", "sendalltunerdata2", "GOTOCDBut"}
                            ' Find also searches nested containers. Exactly one match means the
                            ' control exists once.
                            Assert.True(Main.Controls.Find(n, True).Length = 1, n)
                        Next
                        ' The combos offer four headends and eight slots.
                        Assert.Equal(4, Main.HeadendCombo.Items.Count)
                        Assert.Equal(8, Main.SlotCombo.Items.Count)
                    End Sub, False)
    End Sub
End Class
