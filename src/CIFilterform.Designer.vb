<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CIFilterform
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StatusCofdmA = New System.Windows.Forms.Label()
        Me.GroupBoxA = New System.Windows.Forms.GroupBox()
        Me.FilterBoxA = New System.Windows.Forms.CheckedListBox()
        Me.SetFilterbutA = New System.Windows.Forms.Button()
        Me.OKBut = New System.Windows.Forms.Button()
        Me.CIModuleLabel = New System.Windows.Forms.Label()
        Me.GroupBoxB = New System.Windows.Forms.GroupBox()
        Me.StatusCofdmB = New System.Windows.Forms.Label()
        Me.FilterBoxB = New System.Windows.Forms.CheckedListBox()
        Me.SetFilterbutB = New System.Windows.Forms.Button()
        Me.SetPrgFilterCheck = New System.Windows.Forms.CheckBox()
        Me.GroupBoxA.SuspendLayout()
        Me.GroupBoxB.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusCofdmA
        '
        Me.StatusCofdmA.Location = New System.Drawing.Point(10, 215)
        Me.StatusCofdmA.Name = "StatusCofdmA"
        Me.StatusCofdmA.Size = New System.Drawing.Size(98, 13)
        Me.StatusCofdmA.TabIndex = 60
        Me.StatusCofdmA.Text = "Locked/not locked"
        '
        'GroupBoxA
        '
        Me.GroupBoxA.Controls.Add(Me.StatusCofdmA)
        Me.GroupBoxA.Controls.Add(Me.FilterBoxA)
        Me.GroupBoxA.Controls.Add(Me.SetFilterbutA)
        Me.GroupBoxA.Enabled = False
        Me.GroupBoxA.Location = New System.Drawing.Point(12, 35)
        Me.GroupBoxA.Name = "GroupBoxA"
        Me.GroupBoxA.Size = New System.Drawing.Size(273, 240)
        Me.GroupBoxA.TabIndex = 38
        Me.GroupBoxA.TabStop = False
        Me.GroupBoxA.Text = "Tuner A"
        '
        'FilterBoxA
        '
        Me.FilterBoxA.FormattingEnabled = True
        Me.FilterBoxA.Items.AddRange(New Object() {"not active"})
        Me.FilterBoxA.Location = New System.Drawing.Point(13, 16)
        Me.FilterBoxA.Name = "FilterBoxA"
        Me.FilterBoxA.Size = New System.Drawing.Size(254, 169)
        Me.FilterBoxA.TabIndex = 30
        Me.FilterBoxA.TabStop = False
        '
        'SetFilterbutA
        '
        Me.SetFilterbutA.Location = New System.Drawing.Point(13, 191)
        Me.SetFilterbutA.Name = "SetFilterbutA"
        Me.SetFilterbutA.Size = New System.Drawing.Size(53, 21)
        Me.SetFilterbutA.TabIndex = 31
        Me.SetFilterbutA.Text = "Save"
        Me.SetFilterbutA.UseVisualStyleBackColor = True
        '
        'OKBut
        '
        Me.OKBut.Location = New System.Drawing.Point(488, 281)
        Me.OKBut.Name = "OKBut"
        Me.OKBut.Size = New System.Drawing.Size(85, 21)
        Me.OKBut.TabIndex = 37
        Me.OKBut.Text = "OK"
        Me.OKBut.UseVisualStyleBackColor = True
        '
        'CIModuleLabel
        '
        Me.CIModuleLabel.AutoSize = True
        Me.CIModuleLabel.Location = New System.Drawing.Point(18, 16)
        Me.CIModuleLabel.Name = "CIModuleLabel"
        Me.CIModuleLabel.Size = New System.Drawing.Size(55, 13)
        Me.CIModuleLabel.TabIndex = 39
        Me.CIModuleLabel.Text = "CI Module"
        '
        'GroupBoxB
        '
        Me.GroupBoxB.Controls.Add(Me.StatusCofdmB)
        Me.GroupBoxB.Controls.Add(Me.FilterBoxB)
        Me.GroupBoxB.Controls.Add(Me.SetFilterbutB)
        Me.GroupBoxB.Enabled = False
        Me.GroupBoxB.Location = New System.Drawing.Point(300, 35)
        Me.GroupBoxB.Name = "GroupBoxB"
        Me.GroupBoxB.Size = New System.Drawing.Size(276, 240)
        Me.GroupBoxB.TabIndex = 61
        Me.GroupBoxB.TabStop = False
        Me.GroupBoxB.Text = "Tuner B"
        '
        'StatusCofdmB
        '
        Me.StatusCofdmB.Location = New System.Drawing.Point(10, 215)
        Me.StatusCofdmB.Name = "StatusCofdmB"
        Me.StatusCofdmB.Size = New System.Drawing.Size(98, 13)
        Me.StatusCofdmB.TabIndex = 60
        Me.StatusCofdmB.Text = "Locked/not locked"
        '
        'FilterBoxB
        '
        Me.FilterBoxB.FormattingEnabled = True
        Me.FilterBoxB.Items.AddRange(New Object() {"not active"})
        Me.FilterBoxB.Location = New System.Drawing.Point(13, 16)
        Me.FilterBoxB.Name = "FilterBoxB"
        Me.FilterBoxB.Size = New System.Drawing.Size(254, 169)
        Me.FilterBoxB.TabIndex = 30
        Me.FilterBoxB.TabStop = False
        '
        'SetFilterbutB
        '
        Me.SetFilterbutB.Location = New System.Drawing.Point(13, 191)
        Me.SetFilterbutB.Name = "SetFilterbutB"
        Me.SetFilterbutB.Size = New System.Drawing.Size(53, 21)
        Me.SetFilterbutB.TabIndex = 31
        Me.SetFilterbutB.Text = "Save"
        Me.SetFilterbutB.UseVisualStyleBackColor = True
        '
        'SetPrgFilterCheck
        '
        Me.SetPrgFilterCheck.AutoSize = True
        Me.SetPrgFilterCheck.Location = New System.Drawing.Point(25, 281)
        Me.SetPrgFilterCheck.Name = "SetPrgFilterCheck"
        Me.SetPrgFilterCheck.Size = New System.Drawing.Size(131, 17)
        Me.SetPrgFilterCheck.TabIndex = 62
        Me.SetPrgFilterCheck.Text = "Set Program Filter also"
        Me.SetPrgFilterCheck.UseVisualStyleBackColor = True
        '
        'CIFilterform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(585, 308)
        Me.ControlBox = False
        Me.Controls.Add(Me.SetPrgFilterCheck)
        Me.Controls.Add(Me.GroupBoxB)
        Me.Controls.Add(Me.CIModuleLabel)
        Me.Controls.Add(Me.GroupBoxA)
        Me.Controls.Add(Me.OKBut)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CIFilterform"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CI Filter"
        Me.GroupBoxA.ResumeLayout(False)
        Me.GroupBoxB.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusCofdmA As System.Windows.Forms.Label
    Friend WithEvents GroupBoxA As System.Windows.Forms.GroupBox
    Friend WithEvents FilterBoxA As System.Windows.Forms.CheckedListBox
    Friend WithEvents SetFilterbutA As System.Windows.Forms.Button
    Friend WithEvents OKBut As System.Windows.Forms.Button
    Friend WithEvents CIModuleLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBoxB As System.Windows.Forms.GroupBox
    Friend WithEvents StatusCofdmB As System.Windows.Forms.Label
    Friend WithEvents FilterBoxB As System.Windows.Forms.CheckedListBox
    Friend WithEvents SetFilterbutB As System.Windows.Forms.Button
    Friend WithEvents SetPrgFilterCheck As System.Windows.Forms.CheckBox

End Class
