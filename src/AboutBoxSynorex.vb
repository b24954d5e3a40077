' Fills the about dialog's label on load, using the program file's last-write time as its version
' text.
Imports System.IO

Public Class AboutBoxSynorex

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The relative file name resolves against the current working directory.
        Dim fiProgramFile As FileInfo = My.Computer.FileSystem.GetFileInfo("DeltaProgrammer.exe")
        Label.Text = "Synorex Programmer" & vbCr & "Synorex Electronics" & vbCr & String.Format("Version {0}", fiProgramFile.LastWriteTime) & vbCr & "(c) Pieter Janssen"
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Closing the form dismisses the about dialog.
        Me.Close()
    End Sub

End Class
