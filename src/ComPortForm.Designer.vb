<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComPortForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComPortForm))
        Me.ComList = New System.Windows.Forms.ListBox
        Me.OKBut = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TestBut = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.WifiAnleingBox = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'ComList
        '
        Me.ComList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComList.FormattingEnabled = True
        Me.ComList.ItemHeight = 16
        Me.ComList.Location = New System.Drawing.Point(12, 28)
        Me.ComList.Name = "ComList"
        Me.ComList.Size = New System.Drawing.Size(260, 100)
        Me.ComList.TabIndex = 0
        Me.ComList.TabStop = False
        '
        'OKBut
        '
        Me.OKBut.Location = New System.Drawing.Point(228, 151)
        Me.OKBut.Name = "OKBut"
        Me.OKBut.Size = New System.Drawing.Size(44, 19)
        Me.OKBut.TabIndex = 1
        Me.OKBut.Text = "OK"
        Me.OKBut.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Com Port"
        '
        'TestBut
        '
        Me.TestBut.Location = New System.Drawing.Point(171, 151)
        Me.TestBut.Name = "TestBut"
        Me.TestBut.Size = New System.Drawing.Size(44, 19)
        Me.TestBut.TabIndex = 3
        Me.TestBut.TabStop = False
        Me.TestBut.Text = "Test"
        Me.TestBut.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 39)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "DH-Wifi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SSID: dh8basis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "pass:  dh8basis"
        '
        'WifiAnleingBox
        '
        Me.WifiAnleingBox.Location = New System.Drawing.Point(12, 192)
        Me.WifiAnleingBox.Multiline = True
        Me.WifiAnleingBox.Name = "WifiAnleingBox"
        Me.WifiAnleingBox.Size = New System.Drawing.Size(260, 117)
        Me.WifiAnleingBox.TabIndex = 26
        Me.WifiAnleingBox.Text = resources.GetString("WifiAnleingBox.Text")
        '
        'ComPortForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 316)
        Me.ControlBox = False
        Me.Controls.Add(Me.WifiAnleingBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TestBut)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OKBut)
        Me.Controls.Add(Me.ComList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ComPortForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComList As System.Windows.Forms.ListBox
    Friend WithEvents OKBut As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TestBut As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents WifiAnleingBox As System.Windows.Forms.TextBox
End Class
