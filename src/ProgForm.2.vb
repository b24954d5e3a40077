Partial Public Class ProgForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mono's grid raises CellDoubleClick, never CellContentDoubleClick, for a double-click on a
    ''' text cell; there the double-click goes to the CellContentDoubleClick handler. Windows raises
    ''' both, so this does nothing there.
    ''' </summary>
    Private Sub datagrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles datagrid.CellDoubleClick
        If Type.GetType("Mono.Runtime") IsNot Nothing Then datagrid_CellContentDoubleClick(sender, e)
    End Sub
End Class
