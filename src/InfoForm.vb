''' <summary>
''' Form class that adds no behavior of its own.
''' </summary>
Public Class InfoForm


    ''' <summary>
    ''' Runs on the base Load event but does nothing.
    ''' </summary>
    Private Sub InfoForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
