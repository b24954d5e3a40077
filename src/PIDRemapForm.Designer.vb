<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PIDRemapForm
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
        Me.GroupBoxA = New System.Windows.Forms.GroupBox()
        Me.ResetCardBut = New System.Windows.Forms.Button()
        Me.FilterBoxA = New System.Windows.Forms.ListBox()
        Me.StatusLocked = New System.Windows.Forms.Label()
        Me.PIDBOX = New System.Windows.Forms.ListBox()
        Me.OKBut = New System.Windows.Forms.Button()
        Me.PIDSortOrderBox = New System.Windows.Forms.ListBox()
        Me.SortBut = New System.Windows.Forms.Button()
        Me.SetSortBut = New System.Windows.Forms.Button()
        Me.ResetStreamBut = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PIDDeleteBox = New System.Windows.Forms.ListBox()
        Me.DELBut = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonD = New System.Windows.Forms.RadioButton()
        Me.RadioButtonC = New System.Windows.Forms.RadioButton()
        Me.RadioButtonB = New System.Windows.Forms.RadioButton()
        Me.RadioButtonA = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HelpBut = New System.Windows.Forms.Button()
        Me.TSIDBOX = New System.Windows.Forms.GroupBox()
        Me.ResetTSIDBut = New System.Windows.Forms.Button()
        Me.ChangeTSIDBut = New System.Windows.Forms.Button()
        Me.TSIDTextbox = New System.Windows.Forms.TextBox()
        Me.ReloadDelCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBoxA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TSIDBOX.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxA
        '
        Me.GroupBoxA.Controls.Add(Me.ResetCardBut)
        Me.GroupBoxA.Controls.Add(Me.FilterBoxA)
        Me.GroupBoxA.Controls.Add(Me.StatusLocked)
        Me.GroupBoxA.Location = New System.Drawing.Point(12, 104)
        Me.GroupBoxA.Name = "GroupBoxA"
        Me.GroupBoxA.Size = New System.Drawing.Size(207, 212)
        Me.GroupBoxA.TabIndex = 34
        Me.GroupBoxA.TabStop = False
        Me.GroupBoxA.Text = "Tuner A"
        '
        'ResetCardBut
        '
        Me.ResetCardBut.Location = New System.Drawing.Point(13, 159)
        Me.ResetCardBut.Name = "ResetCardBut"
        Me.ResetCardBut.Size = New System.Drawing.Size(88, 21)
        Me.ResetCardBut.TabIndex = 42
        Me.ResetCardBut.Text = "Reset card"
        Me.ResetCardBut.UseVisualStyleBackColor = True
        '
        'FilterBoxA
        '
        Me.FilterBoxA.FormattingEnabled = True
        Me.FilterBoxA.Items.AddRange(New Object() {"TEST1", "TEST2"})
        Me.FilterBoxA.Location = New System.Drawing.Point(13, 19)
        Me.FilterBoxA.Name = "FilterBoxA"
        Me.FilterBoxA.Size = New System.Drawing.Size(183, 134)
        Me.FilterBoxA.TabIndex = 35
        '
        'StatusLocked
        '
        Me.StatusLocked.Location = New System.Drawing.Point(10, 191)
        Me.StatusLocked.Name = "StatusLocked"
        Me.StatusLocked.Size = New System.Drawing.Size(167, 13)
        Me.StatusLocked.TabIndex = 60
        Me.StatusLocked.Text = "Locked/not locked"
        '
        'PIDBOX
        '
        Me.PIDBOX.FormattingEnabled = True
        Me.PIDBOX.Items.AddRange(New Object() {"TEST1", "TEST2"})
        Me.PIDBOX.Location = New System.Drawing.Point(6, 19)
        Me.PIDBOX.Name = "PIDBOX"
        Me.PIDBOX.Size = New System.Drawing.Size(126, 134)
        Me.PIDBOX.TabIndex = 36
        '
        'OKBut
        '
        Me.OKBut.Location = New System.Drawing.Point(542, 326)
        Me.OKBut.Name = "OKBut"
        Me.OKBut.Size = New System.Drawing.Size(85, 21)
        Me.OKBut.TabIndex = 37
        Me.OKBut.Text = "OK"
        Me.OKBut.UseVisualStyleBackColor = True
        '
        'PIDSortOrderBox
        '
        Me.PIDSortOrderBox.FormattingEnabled = True
        Me.PIDSortOrderBox.Items.AddRange(New Object() {"TEST1", "TEST2"})
        Me.PIDSortOrderBox.Location = New System.Drawing.Point(6, 19)
        Me.PIDSortOrderBox.Name = "PIDSortOrderBox"
        Me.PIDSortOrderBox.Size = New System.Drawing.Size(74, 108)
        Me.PIDSortOrderBox.TabIndex = 38
        '
        'SortBut
        '
        Me.SortBut.Location = New System.Drawing.Point(376, 165)
        Me.SortBut.Name = "SortBut"
        Me.SortBut.Size = New System.Drawing.Size(41, 21)
        Me.SortBut.TabIndex = 39
        Me.SortBut.Text = ">>"
        Me.SortBut.UseVisualStyleBackColor = True
        '
        'SetSortBut
        '
        Me.SetSortBut.Location = New System.Drawing.Point(118, 177)
        Me.SetSortBut.Name = "SetSortBut"
        Me.SetSortBut.Size = New System.Drawing.Size(61, 21)
        Me.SetSortBut.TabIndex = 40
        Me.SetSortBut.Text = "Set Pid's"
        Me.SetSortBut.UseVisualStyleBackColor = True
        '
        'ResetStreamBut
        '
        Me.ResetStreamBut.Location = New System.Drawing.Point(6, 159)
        Me.ResetStreamBut.Name = "ResetStreamBut"
        Me.ResetStreamBut.Size = New System.Drawing.Size(88, 21)
        Me.ResetStreamBut.TabIndex = 41
        Me.ResetStreamBut.Text = "Reset Stream"
        Me.ResetStreamBut.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PIDSortOrderBox)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(89, 133)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sort order"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PIDBOX)
        Me.GroupBox2.Controls.Add(Me.ResetStreamBut)
        Me.GroupBox2.Location = New System.Drawing.Point(225, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(145, 212)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PIDs"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PIDDeleteBox)
        Me.GroupBox3.Location = New System.Drawing.Point(101, 20)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(91, 133)
        Me.GroupBox3.TabIndex = 43
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Deleted PIDs"
        '
        'PIDDeleteBox
        '
        Me.PIDDeleteBox.FormattingEnabled = True
        Me.PIDDeleteBox.Items.AddRange(New Object() {"TEST1", "TEST2"})
        Me.PIDDeleteBox.Location = New System.Drawing.Point(10, 19)
        Me.PIDDeleteBox.Name = "PIDDeleteBox"
        Me.PIDDeleteBox.Size = New System.Drawing.Size(68, 108)
        Me.PIDDeleteBox.TabIndex = 38
        '
        'DELBut
        '
        Me.DELBut.Location = New System.Drawing.Point(376, 198)
        Me.DELBut.Name = "DELBut"
        Me.DELBut.Size = New System.Drawing.Size(41, 53)
        Me.DELBut.TabIndex = 44
        Me.DELBut.Text = "Del Pid"
        Me.DELBut.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ReloadDelCheckBox)
        Me.GroupBox4.Controls.Add(Me.GroupBox3)
        Me.GroupBox4.Controls.Add(Me.GroupBox1)
        Me.GroupBox4.Controls.Add(Me.SetSortBut)
        Me.GroupBox4.Location = New System.Drawing.Point(423, 104)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(204, 212)
        Me.GroupBox4.TabIndex = 43
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "PID Remap"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RadioButtonD)
        Me.GroupBox5.Controls.Add(Me.RadioButtonC)
        Me.GroupBox5.Controls.Add(Me.RadioButtonB)
        Me.GroupBox5.Controls.Add(Me.RadioButtonA)
        Me.GroupBox5.Location = New System.Drawing.Point(400, 2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(227, 44)
        Me.GroupBox5.TabIndex = 45
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Card"
        '
        'RadioButtonD
        '
        Me.RadioButtonD.AutoSize = True
        Me.RadioButtonD.Location = New System.Drawing.Point(177, 19)
        Me.RadioButtonD.Name = "RadioButtonD"
        Me.RadioButtonD.Size = New System.Drawing.Size(33, 17)
        Me.RadioButtonD.TabIndex = 3
        Me.RadioButtonD.TabStop = True
        Me.RadioButtonD.Text = "D"
        Me.RadioButtonD.UseVisualStyleBackColor = True
        '
        'RadioButtonC
        '
        Me.RadioButtonC.AutoSize = True
        Me.RadioButtonC.Location = New System.Drawing.Point(125, 19)
        Me.RadioButtonC.Name = "RadioButtonC"
        Me.RadioButtonC.Size = New System.Drawing.Size(32, 17)
        Me.RadioButtonC.TabIndex = 2
        Me.RadioButtonC.TabStop = True
        Me.RadioButtonC.Text = "C"
        Me.RadioButtonC.UseVisualStyleBackColor = True
        '
        'RadioButtonB
        '
        Me.RadioButtonB.AutoSize = True
        Me.RadioButtonB.Location = New System.Drawing.Point(73, 19)
        Me.RadioButtonB.Name = "RadioButtonB"
        Me.RadioButtonB.Size = New System.Drawing.Size(32, 17)
        Me.RadioButtonB.TabIndex = 1
        Me.RadioButtonB.TabStop = True
        Me.RadioButtonB.Text = "B"
        Me.RadioButtonB.UseVisualStyleBackColor = True
        '
        'RadioButtonA
        '
        Me.RadioButtonA.AutoSize = True
        Me.RadioButtonA.Location = New System.Drawing.Point(21, 19)
        Me.RadioButtonA.Name = "RadioButtonA"
        Me.RadioButtonA.Size = New System.Drawing.Size(32, 17)
        Me.RadioButtonA.TabIndex = 0
        Me.RadioButtonA.TabStop = True
        Me.RadioButtonA.Text = "A"
        Me.RadioButtonA.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(25, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 24)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Remapper"
        '
        'HelpBut
        '
        Me.HelpBut.Location = New System.Drawing.Point(25, 326)
        Me.HelpBut.Name = "HelpBut"
        Me.HelpBut.Size = New System.Drawing.Size(33, 21)
        Me.HelpBut.TabIndex = 47
        Me.HelpBut.Text = "?"
        Me.HelpBut.UseVisualStyleBackColor = True
        '
        'TSIDBOX
        '
        Me.TSIDBOX.Controls.Add(Me.ResetTSIDBut)
        Me.TSIDBOX.Controls.Add(Me.ChangeTSIDBut)
        Me.TSIDBOX.Controls.Add(Me.TSIDTextbox)
        Me.TSIDBOX.Location = New System.Drawing.Point(12, 57)
        Me.TSIDBOX.Name = "TSIDBOX"
        Me.TSIDBOX.Size = New System.Drawing.Size(240, 41)
        Me.TSIDBOX.TabIndex = 48
        Me.TSIDBOX.TabStop = False
        Me.TSIDBOX.Text = "TS ID (hex)"
        '
        'ResetTSIDBut
        '
        Me.ResetTSIDBut.Location = New System.Drawing.Point(164, 16)
        Me.ResetTSIDBut.Name = "ResetTSIDBut"
        Me.ResetTSIDBut.Size = New System.Drawing.Size(62, 21)
        Me.ResetTSIDBut.TabIndex = 41
        Me.ResetTSIDBut.Text = "Reset"
        Me.ResetTSIDBut.UseVisualStyleBackColor = True
        '
        'ChangeTSIDBut
        '
        Me.ChangeTSIDBut.Location = New System.Drawing.Point(90, 15)
        Me.ChangeTSIDBut.Name = "ChangeTSIDBut"
        Me.ChangeTSIDBut.Size = New System.Drawing.Size(64, 21)
        Me.ChangeTSIDBut.TabIndex = 40
        Me.ChangeTSIDBut.Text = "change"
        Me.ChangeTSIDBut.UseVisualStyleBackColor = True
        '
        'TSIDTextbox
        '
        Me.TSIDTextbox.Location = New System.Drawing.Point(15, 16)
        Me.TSIDTextbox.Name = "TSIDTextbox"
        Me.TSIDTextbox.Size = New System.Drawing.Size(65, 20)
        Me.TSIDTextbox.TabIndex = 0
        '
        'ReloadDelCheckBox
        '
        Me.ReloadDelCheckBox.AutoSize = True
        Me.ReloadDelCheckBox.Checked = True
        Me.ReloadDelCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ReloadDelCheckBox.Location = New System.Drawing.Point(119, 154)
        Me.ReloadDelCheckBox.Name = "ReloadDelCheckBox"
        Me.ReloadDelCheckBox.Size = New System.Drawing.Size(58, 17)
        Me.ReloadDelCheckBox.TabIndex = 44
        Me.ReloadDelCheckBox.Text = "reload "
        Me.ReloadDelCheckBox.UseVisualStyleBackColor = True
        '
        'PIDRemapForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 386)
        Me.Controls.Add(Me.TSIDBOX)
        Me.Controls.Add(Me.HelpBut)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.DELBut)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.SortBut)
        Me.Controls.Add(Me.OKBut)
        Me.Controls.Add(Me.GroupBoxA)
        Me.Name = "PIDRemapForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PID Remaping"
        Me.GroupBoxA.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TSIDBOX.ResumeLayout(False)
        Me.TSIDBOX.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBoxA As System.Windows.Forms.GroupBox
    Friend WithEvents StatusLocked As System.Windows.Forms.Label
    Friend WithEvents FilterBoxA As System.Windows.Forms.ListBox
    Friend WithEvents PIDBOX As System.Windows.Forms.ListBox
    Friend WithEvents OKBut As System.Windows.Forms.Button
    Friend WithEvents PIDSortOrderBox As System.Windows.Forms.ListBox
    Friend WithEvents SortBut As System.Windows.Forms.Button
    Friend WithEvents SetSortBut As System.Windows.Forms.Button
    Friend WithEvents ResetStreamBut As System.Windows.Forms.Button
    Friend WithEvents ResetCardBut As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PIDDeleteBox As System.Windows.Forms.ListBox
    Friend WithEvents DELBut As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonD As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonC As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonB As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonA As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HelpBut As System.Windows.Forms.Button
    Friend WithEvents TSIDBOX As System.Windows.Forms.GroupBox
    Friend WithEvents ResetTSIDBut As System.Windows.Forms.Button
    Friend WithEvents ChangeTSIDBut As System.Windows.Forms.Button
    Friend WithEvents TSIDTextbox As System.Windows.Forms.TextBox
    Friend WithEvents ReloadDelCheckBox As System.Windows.Forms.CheckBox
End Class
