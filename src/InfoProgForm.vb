''' <summary>
''' Progress window of long runs (LCN, NIT): Label1 names the run, StatusTxt logs its steps and bar
''' shows how far it is. Callers must set Location (StartPosition is Manual) and close it themselves.
''' </summary>
Public Class InfoProgForm

End Class
