Partial Public Class PegelForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents NorCorr As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Checked turns level correction off (value zero); unchecked restores the standard value
    ''' three.
    ''' </summary>
    Private Sub NorCorr_CheckedChanged(sender As Object, e As EventArgs) Handles NorCorr.CheckedChanged
        If NorCorr.Checked Then
            hauptform.NoPegelCorr = True
            hauptform.DUCCorr = 0
        Else
            hauptform.NoPegelCorr = False
            hauptform.DUCCorr = 3
        End If
    End Sub

    ''' <summary>
    ''' A level chosen in a1..d8 (channel letter, slot number) goes to the card; with dBuse the
    ''' list holds absolute dB, turned back into a level as InitLevels turned it into dB.
    ''' </summary>
    Private Sub Level_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _
        a1.SelectedIndexChanged, b1.SelectedIndexChanged, c1.SelectedIndexChanged, d1.SelectedIndexChanged, a2.SelectedIndexChanged, b2.SelectedIndexChanged, c2.SelectedIndexChanged, d2.SelectedIndexChanged, a3.SelectedIndexChanged, b3.SelectedIndexChanged, c3.SelectedIndexChanged, d3.SelectedIndexChanged, a4.SelectedIndexChanged, b4.SelectedIndexChanged, c4.SelectedIndexChanged, _
        d4.SelectedIndexChanged, a5.SelectedIndexChanged, b5.SelectedIndexChanged, c5.SelectedIndexChanged, d5.SelectedIndexChanged, a6.SelectedIndexChanged, b6.SelectedIndexChanged, c6.SelectedIndexChanged, d6.SelectedIndexChanged, a7.SelectedIndexChanged, b7.SelectedIndexChanged, c7.SelectedIndexChanged, d7.SelectedIndexChanged, a8.SelectedIndexChanged, b8.SelectedIndexChanged, c8.SelectedIndexChanged, d8.SelectedIndexChanged
        Dim level As Integer = Val(sender.Text)
        If dBuse Then level = level - 102 + hauptform.GV.AttenuatorValue
        SendPegel(Val(Mid(sender.Name, 2)), Asc(sender.Name) - Asc("a") + 1, level)
    End Sub
End Class
