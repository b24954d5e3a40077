<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiagForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DiagKarten = New System.Windows.Forms.TextBox()
        Me.DiagKartenBox = New System.Windows.Forms.TextBox()
        Me.StartBut = New System.Windows.Forms.Button()
        Me.ExitBut = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ErrorBox = New System.Windows.Forms.TextBox()
        Me.CLSBut = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'DiagKarten
        '
        Me.DiagKarten.Location = New System.Drawing.Point(21, 31)
        Me.DiagKarten.Name = "DiagKarten"
        Me.DiagKarten.Size = New System.Drawing.Size(169, 20)
        Me.DiagKarten.TabIndex = 0
        Me.DiagKarten.Text = "2a2b7a7b7c7d"
        '
        'DiagKartenBox
        '
        Me.DiagKartenBox.Location = New System.Drawing.Point(21, 69)
        Me.DiagKartenBox.Multiline = True
        Me.DiagKartenBox.Name = "DiagKartenBox"
        Me.DiagKartenBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.DiagKartenBox.Size = New System.Drawing.Size(790, 262)
        Me.DiagKartenBox.TabIndex = 1
        Me.DiagKartenBox.WordWrap = False
        '
        'StartBut
        '
        Me.StartBut.Location = New System.Drawing.Point(209, 27)
        Me.StartBut.Name = "StartBut"
        Me.StartBut.Size = New System.Drawing.Size(72, 26)
        Me.StartBut.TabIndex = 2
        Me.StartBut.TabStop = False
        Me.StartBut.Text = "Start Diag"
        Me.StartBut.UseVisualStyleBackColor = True
        '
        'ExitBut
        '
        Me.ExitBut.Location = New System.Drawing.Point(735, 461)
        Me.ExitBut.Name = "ExitBut"
        Me.ExitBut.Size = New System.Drawing.Size(72, 26)
        Me.ExitBut.TabIndex = 3
        Me.ExitBut.TabStop = False
        Me.ExitBut.Text = "Exit"
        Me.ExitBut.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Karten (z.B.1a3c)"
        '
        'ErrorBox
        '
        Me.ErrorBox.Location = New System.Drawing.Point(17, 337)
        Me.ErrorBox.Multiline = True
        Me.ErrorBox.Name = "ErrorBox"
        Me.ErrorBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.ErrorBox.Size = New System.Drawing.Size(790, 118)
        Me.ErrorBox.TabIndex = 5
        Me.ErrorBox.WordWrap = False
        '
        'CLSBut
        '
        Me.CLSBut.Location = New System.Drawing.Point(12, 461)
        Me.CLSBut.Name = "CLSBut"
        Me.CLSBut.Size = New System.Drawing.Size(72, 26)
        Me.CLSBut.TabIndex = 6
        Me.CLSBut.TabStop = False
        Me.CLSBut.Text = "CLS"
        Me.CLSBut.UseVisualStyleBackColor = True
        '
        'DiagForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 489)
        Me.Controls.Add(Me.CLSBut)
        Me.Controls.Add(Me.ErrorBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ExitBut)
        Me.Controls.Add(Me.StartBut)
        Me.Controls.Add(Me.DiagKartenBox)
        Me.Controls.Add(Me.DiagKarten)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DiagForm"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Eingangs Diagnose"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DiagKarten As System.Windows.Forms.TextBox
    Friend WithEvents DiagKartenBox As System.Windows.Forms.TextBox
    Friend WithEvents StartBut As System.Windows.Forms.Button
    Friend WithEvents ExitBut As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ErrorBox As System.Windows.Forms.TextBox
    Friend WithEvents CLSBut As System.Windows.Forms.Button
End Class
