<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SignalTestForm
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
		Me.CloseBut = New System.Windows.Forms.Button()
		Me.SignalDataTextA = New System.Windows.Forms.TextBox()
		Me.TestBut = New System.Windows.Forms.Button()
		Me.SignalLabel = New System.Windows.Forms.Label()
		Me.SignalDataTextC = New System.Windows.Forms.TextBox()
		Me.SignalDataTextD = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.SignalDataTextB = New System.Windows.Forms.TextBox()
		Me.SignalALabel = New System.Windows.Forms.Label()
		Me.CNALabel = New System.Windows.Forms.Label()
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
		Me.ShapeCND = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
		Me.ShapeSignalD = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
		Me.ShapeCNC = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
		Me.ShapeSignalC = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
		Me.ShapeCNB = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
		Me.ShapeSignalB = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
		Me.ShapeCNA = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
		Me.ShapeSignalA = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
		Me.CNBLabel = New System.Windows.Forms.Label()
		Me.SignalBLabel = New System.Windows.Forms.Label()
		Me.CNCLabel = New System.Windows.Forms.Label()
		Me.SignalCLabel = New System.Windows.Forms.Label()
		Me.CNDLabel = New System.Windows.Forms.Label()
		Me.SignalDLabel = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'CloseBut
		'
		Me.CloseBut.Location = New System.Drawing.Point(709, 380)
		Me.CloseBut.Name = "CloseBut"
		Me.CloseBut.Size = New System.Drawing.Size(63, 30)
		Me.CloseBut.TabIndex = 0
		Me.CloseBut.Text = "Close"
		Me.CloseBut.UseVisualStyleBackColor = True
		'
		'SignalDataTextA
		'
		Me.SignalDataTextA.Location = New System.Drawing.Point(17, 64)
		Me.SignalDataTextA.Multiline = True
		Me.SignalDataTextA.Name = "SignalDataTextA"
		Me.SignalDataTextA.Size = New System.Drawing.Size(171, 235)
		Me.SignalDataTextA.TabIndex = 1
		'
		'TestBut
		'
		Me.TestBut.Location = New System.Drawing.Point(623, 380)
		Me.TestBut.Name = "TestBut"
		Me.TestBut.Size = New System.Drawing.Size(63, 30)
		Me.TestBut.TabIndex = 2
		Me.TestBut.Text = "Test"
		Me.TestBut.UseVisualStyleBackColor = True
		'
		'SignalLabel
		'
		Me.SignalLabel.AutoSize = True
		Me.SignalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SignalLabel.Location = New System.Drawing.Point(21, 9)
		Me.SignalLabel.Name = "SignalLabel"
		Me.SignalLabel.Size = New System.Drawing.Size(146, 29)
		Me.SignalLabel.TabIndex = 3
		Me.SignalLabel.Text = "Signal Test"
		'
		'SignalDataTextC
		'
		Me.SignalDataTextC.Location = New System.Drawing.Point(409, 64)
		Me.SignalDataTextC.Multiline = True
		Me.SignalDataTextC.Name = "SignalDataTextC"
		Me.SignalDataTextC.Size = New System.Drawing.Size(171, 235)
		Me.SignalDataTextC.TabIndex = 5
		'
		'SignalDataTextD
		'
		Me.SignalDataTextD.Location = New System.Drawing.Point(601, 64)
		Me.SignalDataTextD.Multiline = True
		Me.SignalDataTextD.Name = "SignalDataTextD"
		Me.SignalDataTextD.Size = New System.Drawing.Size(171, 235)
		Me.SignalDataTextD.TabIndex = 6
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(22, 41)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(21, 20)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "A"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(203, 41)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(21, 20)
		Me.Label2.TabIndex = 8
		Me.Label2.Text = "B"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(405, 41)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(21, 20)
		Me.Label3.TabIndex = 9
		Me.Label3.Text = "C"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(597, 41)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(22, 20)
		Me.Label4.TabIndex = 10
		Me.Label4.Text = "D"
		'
		'SignalDataTextB
		'
		Me.SignalDataTextB.Location = New System.Drawing.Point(207, 64)
		Me.SignalDataTextB.Multiline = True
		Me.SignalDataTextB.Name = "SignalDataTextB"
		Me.SignalDataTextB.Size = New System.Drawing.Size(171, 235)
		Me.SignalDataTextB.TabIndex = 11
		'
		'SignalALabel
		'
		Me.SignalALabel.AutoSize = True
		Me.SignalALabel.Location = New System.Drawing.Point(23, 317)
		Me.SignalALabel.Name = "SignalALabel"
		Me.SignalALabel.Size = New System.Drawing.Size(67, 13)
		Me.SignalALabel.TabIndex = 12
		Me.SignalALabel.Text = "Signal:70 dB"
		'
		'CNALabel
		'
		Me.CNALabel.AutoSize = True
		Me.CNALabel.Location = New System.Drawing.Point(23, 347)
		Me.CNALabel.Name = "CNALabel"
		Me.CNALabel.Size = New System.Drawing.Size(62, 13)
		Me.CNALabel.TabIndex = 13
		Me.CNALabel.Text = "CN:12.2 dB"
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.ShapeCND, Me.ShapeSignalD, Me.ShapeCNC, Me.ShapeSignalC, Me.ShapeCNB, Me.ShapeSignalB, Me.ShapeCNA, Me.ShapeSignalA})
		Me.ShapeContainer1.Size = New System.Drawing.Size(783, 413)
		Me.ShapeContainer1.TabIndex = 14
		Me.ShapeContainer1.TabStop = False
		'
		'ShapeCND
		'
		Me.ShapeCND.FillColor = System.Drawing.Color.Red
		Me.ShapeCND.FillGradientColor = System.Drawing.Color.Transparent
		Me.ShapeCND.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.ShapeCND.Location = New System.Drawing.Point(670, 336)
		Me.ShapeCND.Name = "ShapeCND"
		Me.ShapeCND.Size = New System.Drawing.Size(10, 23)
		'
		'ShapeSignalD
		'
		Me.ShapeSignalD.FillColor = System.Drawing.Color.Red
		Me.ShapeSignalD.FillGradientColor = System.Drawing.Color.Transparent
		Me.ShapeSignalD.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.ShapeSignalD.Location = New System.Drawing.Point(671, 306)
		Me.ShapeSignalD.Name = "ShapeSignalD"
		Me.ShapeSignalD.Size = New System.Drawing.Size(10, 23)
		'
		'ShapeCNC
		'
		Me.ShapeCNC.FillColor = System.Drawing.Color.Red
		Me.ShapeCNC.FillGradientColor = System.Drawing.Color.Transparent
		Me.ShapeCNC.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.ShapeCNC.Location = New System.Drawing.Point(479, 337)
		Me.ShapeCNC.Name = "ShapeCNC"
		Me.ShapeCNC.Size = New System.Drawing.Size(10, 23)
		'
		'ShapeSignalC
		'
		Me.ShapeSignalC.FillColor = System.Drawing.Color.Red
		Me.ShapeSignalC.FillGradientColor = System.Drawing.Color.Transparent
		Me.ShapeSignalC.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.ShapeSignalC.Location = New System.Drawing.Point(480, 307)
		Me.ShapeSignalC.Name = "ShapeSignalC"
		Me.ShapeSignalC.Size = New System.Drawing.Size(10, 23)
		'
		'ShapeCNB
		'
		Me.ShapeCNB.FillColor = System.Drawing.Color.Red
		Me.ShapeCNB.FillGradientColor = System.Drawing.Color.Transparent
		Me.ShapeCNB.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.ShapeCNB.Location = New System.Drawing.Point(287, 336)
		Me.ShapeCNB.Name = "ShapeCNB"
		Me.ShapeCNB.Size = New System.Drawing.Size(10, 23)
		'
		'ShapeSignalB
		'
		Me.ShapeSignalB.FillColor = System.Drawing.Color.Red
		Me.ShapeSignalB.FillGradientColor = System.Drawing.Color.Transparent
		Me.ShapeSignalB.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.ShapeSignalB.Location = New System.Drawing.Point(288, 306)
		Me.ShapeSignalB.Name = "ShapeSignalB"
		Me.ShapeSignalB.Size = New System.Drawing.Size(10, 23)
		'
		'ShapeCNA
		'
		Me.ShapeCNA.FillColor = System.Drawing.Color.Red
		Me.ShapeCNA.FillGradientColor = System.Drawing.Color.Transparent
		Me.ShapeCNA.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.ShapeCNA.Location = New System.Drawing.Point(98, 336)
		Me.ShapeCNA.Name = "ShapeCNA"
		Me.ShapeCNA.Size = New System.Drawing.Size(10, 23)
		'
		'ShapeSignalA
		'
		Me.ShapeSignalA.FillColor = System.Drawing.Color.Red
		Me.ShapeSignalA.FillGradientColor = System.Drawing.Color.Transparent
		Me.ShapeSignalA.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
		Me.ShapeSignalA.Location = New System.Drawing.Point(99, 306)
		Me.ShapeSignalA.Name = "ShapeSignalA"
		Me.ShapeSignalA.Size = New System.Drawing.Size(10, 23)
		'
		'CNBLabel
		'
		Me.CNBLabel.AutoSize = True
		Me.CNBLabel.Location = New System.Drawing.Point(204, 347)
		Me.CNBLabel.Name = "CNBLabel"
		Me.CNBLabel.Size = New System.Drawing.Size(62, 13)
		Me.CNBLabel.TabIndex = 16
		Me.CNBLabel.Text = "CN:12.2 dB"
		'
		'SignalBLabel
		'
		Me.SignalBLabel.AutoSize = True
		Me.SignalBLabel.Location = New System.Drawing.Point(204, 317)
		Me.SignalBLabel.Name = "SignalBLabel"
		Me.SignalBLabel.Size = New System.Drawing.Size(67, 13)
		Me.SignalBLabel.TabIndex = 15
		Me.SignalBLabel.Text = "Signal:70 dB"
		'
		'CNCLabel
		'
		Me.CNCLabel.AutoSize = True
		Me.CNCLabel.Location = New System.Drawing.Point(406, 347)
		Me.CNCLabel.Name = "CNCLabel"
		Me.CNCLabel.Size = New System.Drawing.Size(62, 13)
		Me.CNCLabel.TabIndex = 18
		Me.CNCLabel.Text = "CN:12.2 dB"
		'
		'SignalCLabel
		'
		Me.SignalCLabel.AutoSize = True
		Me.SignalCLabel.Location = New System.Drawing.Point(406, 317)
		Me.SignalCLabel.Name = "SignalCLabel"
		Me.SignalCLabel.Size = New System.Drawing.Size(67, 13)
		Me.SignalCLabel.TabIndex = 17
		Me.SignalCLabel.Text = "Signal:70 dB"
		'
		'CNDLabel
		'
		Me.CNDLabel.AutoSize = True
		Me.CNDLabel.Location = New System.Drawing.Point(598, 347)
		Me.CNDLabel.Name = "CNDLabel"
		Me.CNDLabel.Size = New System.Drawing.Size(62, 13)
		Me.CNDLabel.TabIndex = 20
		Me.CNDLabel.Text = "CN:12.2 dB"
		'
		'SignalDLabel
		'
		Me.SignalDLabel.AutoSize = True
		Me.SignalDLabel.Location = New System.Drawing.Point(598, 317)
		Me.SignalDLabel.Name = "SignalDLabel"
		Me.SignalDLabel.Size = New System.Drawing.Size(67, 13)
		Me.SignalDLabel.TabIndex = 19
		Me.SignalDLabel.Text = "Signal:70 dB"
		'
		'SignalTestForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(783, 413)
		Me.ControlBox = False
		Me.Controls.Add(Me.CNDLabel)
		Me.Controls.Add(Me.SignalDLabel)
		Me.Controls.Add(Me.CNCLabel)
		Me.Controls.Add(Me.SignalCLabel)
		Me.Controls.Add(Me.CNBLabel)
		Me.Controls.Add(Me.SignalBLabel)
		Me.Controls.Add(Me.CNALabel)
		Me.Controls.Add(Me.SignalALabel)
		Me.Controls.Add(Me.SignalDataTextB)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.SignalDataTextD)
		Me.Controls.Add(Me.SignalDataTextC)
		Me.Controls.Add(Me.SignalLabel)
		Me.Controls.Add(Me.TestBut)
		Me.Controls.Add(Me.SignalDataTextA)
		Me.Controls.Add(Me.CloseBut)
		Me.Controls.Add(Me.ShapeContainer1)
		Me.MaximizeBox = False
		Me.Name = "SignalTestForm"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents CloseBut As System.Windows.Forms.Button
	Friend WithEvents SignalDataTextA As System.Windows.Forms.TextBox
	Friend WithEvents TestBut As System.Windows.Forms.Button
	Friend WithEvents SignalLabel As System.Windows.Forms.Label
	Friend WithEvents SignalDataTextC As System.Windows.Forms.TextBox
	Friend WithEvents SignalDataTextD As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents SignalDataTextB As System.Windows.Forms.TextBox
	Friend WithEvents SignalALabel As System.Windows.Forms.Label
	Friend WithEvents CNALabel As System.Windows.Forms.Label
	Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Friend WithEvents ShapeCNA As Microsoft.VisualBasic.PowerPacks.RectangleShape
	Friend WithEvents ShapeSignalA As Microsoft.VisualBasic.PowerPacks.RectangleShape
	Friend WithEvents ShapeCNB As Microsoft.VisualBasic.PowerPacks.RectangleShape
	Friend WithEvents ShapeSignalB As Microsoft.VisualBasic.PowerPacks.RectangleShape
	Friend WithEvents CNBLabel As System.Windows.Forms.Label
	Friend WithEvents SignalBLabel As System.Windows.Forms.Label
	Friend WithEvents ShapeCND As Microsoft.VisualBasic.PowerPacks.RectangleShape
	Friend WithEvents ShapeSignalD As Microsoft.VisualBasic.PowerPacks.RectangleShape
	Friend WithEvents ShapeCNC As Microsoft.VisualBasic.PowerPacks.RectangleShape
	Friend WithEvents ShapeSignalC As Microsoft.VisualBasic.PowerPacks.RectangleShape
	Friend WithEvents CNCLabel As System.Windows.Forms.Label
	Friend WithEvents SignalCLabel As System.Windows.Forms.Label
	Friend WithEvents CNDLabel As System.Windows.Forms.Label
	Friend WithEvents SignalDLabel As System.Windows.Forms.Label
End Class
