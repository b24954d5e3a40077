<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeBugform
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
        Me.display = New System.Windows.Forms.TextBox()
        Me.CLSBut = New System.Windows.Forms.Button()
        Me.OpenTxtBut = New System.Windows.Forms.Button()
        Me.TerminalBut = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'display
        '
        Me.display.Location = New System.Drawing.Point(0, 0)
        Me.display.Multiline = True
        Me.display.Name = "display"
        Me.display.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.display.Size = New System.Drawing.Size(180, 169)
        Me.display.TabIndex = 0
        '
        'CLSBut
        '
        Me.CLSBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CLSBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLSBut.Location = New System.Drawing.Point(124, 268)
        Me.CLSBut.Name = "CLSBut"
        Me.CLSBut.Size = New System.Drawing.Size(48, 22)
        Me.CLSBut.TabIndex = 1
        Me.CLSBut.Text = "CLS"
        Me.CLSBut.UseVisualStyleBackColor = True
        '
        'OpenTxtBut
        '
        Me.OpenTxtBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OpenTxtBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenTxtBut.Location = New System.Drawing.Point(68, 268)
        Me.OpenTxtBut.Name = "OpenTxtBut"
        Me.OpenTxtBut.Size = New System.Drawing.Size(50, 22)
        Me.OpenTxtBut.TabIndex = 2
        Me.OpenTxtBut.Text = "Open"
        Me.OpenTxtBut.UseVisualStyleBackColor = True
        '
        'TerminalBut
        '
        Me.TerminalBut.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TerminalBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TerminalBut.Location = New System.Drawing.Point(3, 268)
        Me.TerminalBut.Name = "TerminalBut"
        Me.TerminalBut.Size = New System.Drawing.Size(59, 22)
        Me.TerminalBut.TabIndex = 3
        Me.TerminalBut.Text = "Terminal"
        Me.TerminalBut.UseVisualStyleBackColor = True
        '
        'DeBugform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(184, 291)
        Me.Controls.Add(Me.TerminalBut)
        Me.Controls.Add(Me.OpenTxtBut)
        Me.Controls.Add(Me.CLSBut)
        Me.Controls.Add(Me.display)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeBugform"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Protocol"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents display As System.Windows.Forms.TextBox
    Friend WithEvents CLSBut As System.Windows.Forms.Button
    Friend WithEvents OpenTxtBut As System.Windows.Forms.Button
    Friend WithEvents TerminalBut As System.Windows.Forms.Button
End Class
