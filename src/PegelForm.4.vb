Partial Public Class PegelForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents NorCorr As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Checked turns level correction off (value zero); unchecked restores the standard value
    ''' three.
    ''' </summary>
    Private Sub NorCorr_CheckedChanged(sender As Object, e As EventArgs)
        If NorCorr.Checked Then
            hauptform.NoPegelCorr = True
            hauptform.DUCCorr = 0
        Else
            hauptform.NoPegelCorr = False
            hauptform.DUCCorr = 3
        End If
    End Sub
End Class
