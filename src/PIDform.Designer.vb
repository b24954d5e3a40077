<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PIDFORM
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
        Me.OKBut = New System.Windows.Forms.Button()
        Me.FilterBoxA = New System.Windows.Forms.CheckedListBox()
        Me.SetFilterbutA = New System.Windows.Forms.Button()
        Me.FilterBoxB = New System.Windows.Forms.CheckedListBox()
        Me.GroupBoxA = New System.Windows.Forms.GroupBox()
        Me.DelAllA = New System.Windows.Forms.Button()
        Me.SetAllA = New System.Windows.Forms.Button()
        Me.StatusCofdmA = New System.Windows.Forms.Label()
        Me.BATCheckboxA = New System.Windows.Forms.CheckBox()
        Me.GroupBoxB = New System.Windows.Forms.GroupBox()
        Me.DelAllB = New System.Windows.Forms.Button()
        Me.SetAllB = New System.Windows.Forms.Button()
        Me.StatusCofdmB = New System.Windows.Forms.Label()
        Me.SetFilterbutB = New System.Windows.Forms.Button()
        Me.BATCheckBoxB = New System.Windows.Forms.CheckBox()
        Me.PassFilterBut = New System.Windows.Forms.RadioButton()
        Me.BlockFilterBut = New System.Windows.Forms.RadioButton()
        Me.DatenRateBut = New System.Windows.Forms.Button()
        Me.DataRateText = New System.Windows.Forms.TextBox()
        Me.Overflowlabel = New System.Windows.Forms.Label()
        Me.GroupBoxA.SuspendLayout()
        Me.GroupBoxB.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKBut
        '
        Me.OKBut.Location = New System.Drawing.Point(578, 280)
        Me.OKBut.Name = "OKBut"
        Me.OKBut.Size = New System.Drawing.Size(85, 26)
        Me.OKBut.TabIndex = 26
        Me.OKBut.Text = "OK"
        Me.OKBut.UseVisualStyleBackColor = True
        '
        'FilterBoxA
        '
        Me.FilterBoxA.FormattingEnabled = True
        Me.FilterBoxA.Items.AddRange(New Object() {"test", "test2"})
        Me.FilterBoxA.Location = New System.Drawing.Point(13, 16)
        Me.FilterBoxA.Name = "FilterBoxA"
        Me.FilterBoxA.Size = New System.Drawing.Size(250, 199)
        Me.FilterBoxA.TabIndex = 30
        Me.FilterBoxA.TabStop = False
        '
        'SetFilterbutA
        '
        Me.SetFilterbutA.Location = New System.Drawing.Point(17, 232)
        Me.SetFilterbutA.Name = "SetFilterbutA"
        Me.SetFilterbutA.Size = New System.Drawing.Size(53, 21)
        Me.SetFilterbutA.TabIndex = 31
        Me.SetFilterbutA.Text = "save"
        Me.SetFilterbutA.UseVisualStyleBackColor = True
        '
        'FilterBoxB
        '
        Me.FilterBoxB.FormattingEnabled = True
        Me.FilterBoxB.Items.AddRange(New Object() {"test", "test2"})
        Me.FilterBoxB.Location = New System.Drawing.Point(7, 16)
        Me.FilterBoxB.Name = "FilterBoxB"
        Me.FilterBoxB.Size = New System.Drawing.Size(250, 199)
        Me.FilterBoxB.TabIndex = 32
        Me.FilterBoxB.TabStop = False
        '
        'GroupBoxA
        '
        Me.GroupBoxA.Controls.Add(Me.DelAllA)
        Me.GroupBoxA.Controls.Add(Me.SetAllA)
        Me.GroupBoxA.Controls.Add(Me.StatusCofdmA)
        Me.GroupBoxA.Controls.Add(Me.FilterBoxA)
        Me.GroupBoxA.Controls.Add(Me.SetFilterbutA)
        Me.GroupBoxA.Location = New System.Drawing.Point(18, 9)
        Me.GroupBoxA.Name = "GroupBoxA"
        Me.GroupBoxA.Size = New System.Drawing.Size(273, 274)
        Me.GroupBoxA.TabIndex = 33
        Me.GroupBoxA.TabStop = False
        Me.GroupBoxA.Text = "Tuner A"
        '
        'DelAllA
        '
        Me.DelAllA.Location = New System.Drawing.Point(218, 232)
        Me.DelAllA.Name = "DelAllA"
        Me.DelAllA.Size = New System.Drawing.Size(45, 21)
        Me.DelAllA.TabIndex = 62
        Me.DelAllA.Text = "None"
        Me.DelAllA.UseVisualStyleBackColor = True
        '
        'SetAllA
        '
        Me.SetAllA.Location = New System.Drawing.Point(171, 232)
        Me.SetAllA.Name = "SetAllA"
        Me.SetAllA.Size = New System.Drawing.Size(41, 21)
        Me.SetAllA.TabIndex = 61
        Me.SetAllA.Text = "All"
        Me.SetAllA.UseVisualStyleBackColor = True
        '
        'StatusCofdmA
        '
        Me.StatusCofdmA.Location = New System.Drawing.Point(14, 256)
        Me.StatusCofdmA.Name = "StatusCofdmA"
        Me.StatusCofdmA.Size = New System.Drawing.Size(167, 13)
        Me.StatusCofdmA.TabIndex = 60
        Me.StatusCofdmA.Text = "Locked/not locked"
        '
        'BATCheckboxA
        '
        Me.BATCheckboxA.AutoSize = True
        Me.BATCheckboxA.Location = New System.Drawing.Point(31, 326)
        Me.BATCheckboxA.Name = "BATCheckboxA"
        Me.BATCheckboxA.Size = New System.Drawing.Size(47, 17)
        Me.BATCheckboxA.TabIndex = 63
        Me.BATCheckboxA.Text = "BAT"
        Me.BATCheckboxA.UseVisualStyleBackColor = True
        Me.BATCheckboxA.Visible = False
        '
        'GroupBoxB
        '
        Me.GroupBoxB.Controls.Add(Me.DelAllB)
        Me.GroupBoxB.Controls.Add(Me.SetAllB)
        Me.GroupBoxB.Controls.Add(Me.StatusCofdmB)
        Me.GroupBoxB.Controls.Add(Me.SetFilterbutB)
        Me.GroupBoxB.Controls.Add(Me.FilterBoxB)
        Me.GroupBoxB.Location = New System.Drawing.Point(302, 9)
        Me.GroupBoxB.Name = "GroupBoxB"
        Me.GroupBoxB.Size = New System.Drawing.Size(262, 274)
        Me.GroupBoxB.TabIndex = 34
        Me.GroupBoxB.TabStop = False
        Me.GroupBoxB.Text = "Tuner B"
        '
        'DelAllB
        '
        Me.DelAllB.Location = New System.Drawing.Point(209, 232)
        Me.DelAllB.Name = "DelAllB"
        Me.DelAllB.Size = New System.Drawing.Size(45, 21)
        Me.DelAllB.TabIndex = 64
        Me.DelAllB.Text = "None"
        Me.DelAllB.UseVisualStyleBackColor = True
        '
        'SetAllB
        '
        Me.SetAllB.Location = New System.Drawing.Point(162, 232)
        Me.SetAllB.Name = "SetAllB"
        Me.SetAllB.Size = New System.Drawing.Size(41, 21)
        Me.SetAllB.TabIndex = 63
        Me.SetAllB.Text = "All"
        Me.SetAllB.UseVisualStyleBackColor = True
        '
        'StatusCofdmB
        '
        Me.StatusCofdmB.Location = New System.Drawing.Point(6, 256)
        Me.StatusCofdmB.Name = "StatusCofdmB"
        Me.StatusCofdmB.Size = New System.Drawing.Size(173, 13)
        Me.StatusCofdmB.TabIndex = 61
        Me.StatusCofdmB.Text = "Locked/not locked"
        '
        'SetFilterbutB
        '
        Me.SetFilterbutB.Location = New System.Drawing.Point(6, 232)
        Me.SetFilterbutB.Name = "SetFilterbutB"
        Me.SetFilterbutB.Size = New System.Drawing.Size(53, 21)
        Me.SetFilterbutB.TabIndex = 33
        Me.SetFilterbutB.Text = "save"
        Me.SetFilterbutB.UseVisualStyleBackColor = True
        '
        'BATCheckBoxB
        '
        Me.BATCheckBoxB.AutoSize = True
        Me.BATCheckBoxB.Location = New System.Drawing.Point(136, 326)
        Me.BATCheckBoxB.Name = "BATCheckBoxB"
        Me.BATCheckBoxB.Size = New System.Drawing.Size(47, 17)
        Me.BATCheckBoxB.TabIndex = 64
        Me.BATCheckBoxB.Text = "BAT"
        Me.BATCheckBoxB.UseVisualStyleBackColor = True
        Me.BATCheckBoxB.Visible = False
        '
        'PassFilterBut
        '
        Me.PassFilterBut.AutoSize = True
        Me.PassFilterBut.Checked = True
        Me.PassFilterBut.Location = New System.Drawing.Point(18, 289)
        Me.PassFilterBut.Name = "PassFilterBut"
        Me.PassFilterBut.Size = New System.Drawing.Size(214, 17)
        Me.PassFilterBut.TabIndex = 35
        Me.PassFilterBut.TabStop = True
        Me.PassFilterBut.Text = "Pass filter (Checked = Program enabled)"
        Me.PassFilterBut.UseVisualStyleBackColor = True
        '
        'BlockFilterBut
        '
        Me.BlockFilterBut.AutoSize = True
        Me.BlockFilterBut.Location = New System.Drawing.Point(31, 344)
        Me.BlockFilterBut.Name = "BlockFilterBut"
        Me.BlockFilterBut.Size = New System.Drawing.Size(74, 17)
        Me.BlockFilterBut.TabIndex = 36
        Me.BlockFilterBut.Text = "Block filter"
        Me.BlockFilterBut.UseVisualStyleBackColor = True
        Me.BlockFilterBut.Visible = False
        '
        'DatenRateBut
        '
        Me.DatenRateBut.Enabled = False
        Me.DatenRateBut.Location = New System.Drawing.Point(578, 12)
        Me.DatenRateBut.Name = "DatenRateBut"
        Me.DatenRateBut.Size = New System.Drawing.Size(85, 53)
        Me.DatenRateBut.TabIndex = 65
        Me.DatenRateBut.Text = "data rate measure"
        Me.DatenRateBut.UseVisualStyleBackColor = True
        '
        'DataRateText
        '
        Me.DataRateText.Location = New System.Drawing.Point(578, 71)
        Me.DataRateText.Multiline = True
        Me.DataRateText.Name = "DataRateText"
        Me.DataRateText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataRateText.Size = New System.Drawing.Size(85, 116)
        Me.DataRateText.TabIndex = 66
        '
        'Overflowlabel
        '
        Me.Overflowlabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Overflowlabel.ForeColor = System.Drawing.Color.Red
        Me.Overflowlabel.Location = New System.Drawing.Point(575, 190)
        Me.Overflowlabel.Name = "Overflowlabel"
        Me.Overflowlabel.Size = New System.Drawing.Size(88, 21)
        Me.Overflowlabel.TabIndex = 67
        Me.Overflowlabel.Text = "Overflow"
        Me.Overflowlabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Overflowlabel.Visible = False
        '
        'PIDFORM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(686, 313)
        Me.ControlBox = False
        Me.Controls.Add(Me.Overflowlabel)
        Me.Controls.Add(Me.DataRateText)
        Me.Controls.Add(Me.DatenRateBut)
        Me.Controls.Add(Me.BATCheckBoxB)
        Me.Controls.Add(Me.BATCheckboxA)
        Me.Controls.Add(Me.BlockFilterBut)
        Me.Controls.Add(Me.PassFilterBut)
        Me.Controls.Add(Me.GroupBoxB)
        Me.Controls.Add(Me.GroupBoxA)
        Me.Controls.Add(Me.OKBut)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PIDFORM"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Program Filter"
        Me.GroupBoxA.ResumeLayout(False)
        Me.GroupBoxB.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OKBut As System.Windows.Forms.Button
    Friend WithEvents FilterBoxA As System.Windows.Forms.CheckedListBox
    Friend WithEvents SetFilterbutA As System.Windows.Forms.Button
    Friend WithEvents FilterBoxB As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBoxA As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxB As System.Windows.Forms.GroupBox
    Friend WithEvents SetFilterbutB As System.Windows.Forms.Button
    Friend WithEvents PassFilterBut As System.Windows.Forms.RadioButton
    Friend WithEvents BlockFilterBut As System.Windows.Forms.RadioButton
    Friend WithEvents StatusCofdmA As System.Windows.Forms.Label
    Friend WithEvents StatusCofdmB As System.Windows.Forms.Label
    Friend WithEvents DelAllA As System.Windows.Forms.Button
    Friend WithEvents SetAllA As System.Windows.Forms.Button
    Friend WithEvents DelAllB As System.Windows.Forms.Button
    Friend WithEvents SetAllB As System.Windows.Forms.Button
    Friend WithEvents BATCheckboxA As System.Windows.Forms.CheckBox
    Friend WithEvents BATCheckBoxB As System.Windows.Forms.CheckBox
    Friend WithEvents DatenRateBut As System.Windows.Forms.Button
    Friend WithEvents DataRateText As System.Windows.Forms.TextBox
    Friend WithEvents Overflowlabel As System.Windows.Forms.Label
End Class
