' Fills the about dialog's label on load, using the program file's last-write time as its version
' text.
Imports System.IO

Public NotInheritable Class AboutBoxVelrevia

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The relative file name resolves against the current working directory, so the timestamp
        ' depends on where the program starts.
        Dim fiProgramFile As FileInfo = My.Computer.FileSystem.GetFileInfo("DH8TwinProgrammer.exe")
        Label.Text = "DH8Twin programmer" & vbCr & "Müller Satelliten und Antennen GmbH" & vbCr & String.Format("Version {0}", fiProgramFile.LastWriteTime) & vbCr & "(c) Pieter Janssen"
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

End Class
