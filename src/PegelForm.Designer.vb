<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PegelForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.L1a = New System.Windows.Forms.Label()
        Me.a1 = New System.Windows.Forms.ComboBox()
        Me.L1b = New System.Windows.Forms.Label()
        Me.b1 = New System.Windows.Forms.ComboBox()
        Me.L1c = New System.Windows.Forms.Label()
        Me.c1 = New System.Windows.Forms.ComboBox()
        Me.L1d = New System.Windows.Forms.Label()
        Me.d1 = New System.Windows.Forms.ComboBox()
        Me.L2a = New System.Windows.Forms.Label()
        Me.a2 = New System.Windows.Forms.ComboBox()
        Me.L2b = New System.Windows.Forms.Label()
        Me.b2 = New System.Windows.Forms.ComboBox()
        Me.L2c = New System.Windows.Forms.Label()
        Me.c2 = New System.Windows.Forms.ComboBox()
        Me.L2d = New System.Windows.Forms.Label()
        Me.d2 = New System.Windows.Forms.ComboBox()
        Me.L3a = New System.Windows.Forms.Label()
        Me.a3 = New System.Windows.Forms.ComboBox()
        Me.L3b = New System.Windows.Forms.Label()
        Me.b3 = New System.Windows.Forms.ComboBox()
        Me.L3c = New System.Windows.Forms.Label()
        Me.c3 = New System.Windows.Forms.ComboBox()
        Me.L3d = New System.Windows.Forms.Label()
        Me.d3 = New System.Windows.Forms.ComboBox()
        Me.L4a = New System.Windows.Forms.Label()
        Me.a4 = New System.Windows.Forms.ComboBox()
        Me.L4b = New System.Windows.Forms.Label()
        Me.b4 = New System.Windows.Forms.ComboBox()
        Me.L4c = New System.Windows.Forms.Label()
        Me.c4 = New System.Windows.Forms.ComboBox()
        Me.L4d = New System.Windows.Forms.Label()
        Me.d4 = New System.Windows.Forms.ComboBox()
        Me.L5a = New System.Windows.Forms.Label()
        Me.a5 = New System.Windows.Forms.ComboBox()
        Me.L5b = New System.Windows.Forms.Label()
        Me.b5 = New System.Windows.Forms.ComboBox()
        Me.L5c = New System.Windows.Forms.Label()
        Me.c5 = New System.Windows.Forms.ComboBox()
        Me.L5d = New System.Windows.Forms.Label()
        Me.d5 = New System.Windows.Forms.ComboBox()
        Me.L6a = New System.Windows.Forms.Label()
        Me.a6 = New System.Windows.Forms.ComboBox()
        Me.L6b = New System.Windows.Forms.Label()
        Me.b6 = New System.Windows.Forms.ComboBox()
        Me.L6c = New System.Windows.Forms.Label()
        Me.c6 = New System.Windows.Forms.ComboBox()
        Me.L6d = New System.Windows.Forms.Label()
        Me.d6 = New System.Windows.Forms.ComboBox()
        Me.L7a = New System.Windows.Forms.Label()
        Me.a7 = New System.Windows.Forms.ComboBox()
        Me.L7b = New System.Windows.Forms.Label()
        Me.b7 = New System.Windows.Forms.ComboBox()
        Me.L7c = New System.Windows.Forms.Label()
        Me.c7 = New System.Windows.Forms.ComboBox()
        Me.L7d = New System.Windows.Forms.Label()
        Me.d7 = New System.Windows.Forms.ComboBox()
        Me.L8a = New System.Windows.Forms.Label()
        Me.a8 = New System.Windows.Forms.ComboBox()
        Me.L8b = New System.Windows.Forms.Label()
        Me.b8 = New System.Windows.Forms.ComboBox()
        Me.L8c = New System.Windows.Forms.Label()
        Me.c8 = New System.Windows.Forms.ComboBox()
        Me.L8d = New System.Windows.Forms.Label()
        Me.d8 = New System.Windows.Forms.ComboBox()
        Me.LabelSumme = New System.Windows.Forms.Label()
        Me.Summe = New System.Windows.Forms.ComboBox()
        Me.LabelBasis = New System.Windows.Forms.Label()
        Me.BasisLevelComboBox = New System.Windows.Forms.ComboBox()
        Me.LabelQamDiff = New System.Windows.Forms.Label()
        Me.QamDiff = New System.Windows.Forms.ComboBox()
        Me.AutoLevelBut = New System.Windows.Forms.Button()
        Me.NorCorr = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'L1a
        '
        Me.L1a.Location = New System.Drawing.Point(12, 15)
        Me.L1a.Size = New System.Drawing.Size(80, 16)
        Me.L1a.Name = "L1a"
        Me.L1a.Visible = False
        '
        'a1
        '
        Me.a1.Location = New System.Drawing.Point(94, 12)
        Me.a1.Size = New System.Drawing.Size(60, 21)
        Me.a1.Name = "a1"
        Me.a1.Visible = False
        '
        'L1b
        '
        Me.L1b.Location = New System.Drawing.Point(162, 15)
        Me.L1b.Size = New System.Drawing.Size(80, 16)
        Me.L1b.Name = "L1b"
        Me.L1b.Visible = False
        '
        'b1
        '
        Me.b1.Location = New System.Drawing.Point(244, 12)
        Me.b1.Size = New System.Drawing.Size(60, 21)
        Me.b1.Name = "b1"
        Me.b1.Visible = False
        '
        'L1c
        '
        Me.L1c.Location = New System.Drawing.Point(312, 15)
        Me.L1c.Size = New System.Drawing.Size(80, 16)
        Me.L1c.Name = "L1c"
        Me.L1c.Visible = False
        '
        'c1
        '
        Me.c1.Location = New System.Drawing.Point(394, 12)
        Me.c1.Size = New System.Drawing.Size(60, 21)
        Me.c1.Name = "c1"
        Me.c1.Visible = False
        '
        'L1d
        '
        Me.L1d.Location = New System.Drawing.Point(462, 15)
        Me.L1d.Size = New System.Drawing.Size(80, 16)
        Me.L1d.Name = "L1d"
        Me.L1d.Visible = False
        '
        'd1
        '
        Me.d1.Location = New System.Drawing.Point(544, 12)
        Me.d1.Size = New System.Drawing.Size(60, 21)
        Me.d1.Name = "d1"
        Me.d1.Visible = False
        '
        'L2a
        '
        Me.L2a.Location = New System.Drawing.Point(12, 43)
        Me.L2a.Size = New System.Drawing.Size(80, 16)
        Me.L2a.Name = "L2a"
        Me.L2a.Visible = False
        '
        'a2
        '
        Me.a2.Location = New System.Drawing.Point(94, 40)
        Me.a2.Size = New System.Drawing.Size(60, 21)
        Me.a2.Name = "a2"
        Me.a2.Visible = False
        '
        'L2b
        '
        Me.L2b.Location = New System.Drawing.Point(162, 43)
        Me.L2b.Size = New System.Drawing.Size(80, 16)
        Me.L2b.Name = "L2b"
        Me.L2b.Visible = False
        '
        'b2
        '
        Me.b2.Location = New System.Drawing.Point(244, 40)
        Me.b2.Size = New System.Drawing.Size(60, 21)
        Me.b2.Name = "b2"
        Me.b2.Visible = False
        '
        'L2c
        '
        Me.L2c.Location = New System.Drawing.Point(312, 43)
        Me.L2c.Size = New System.Drawing.Size(80, 16)
        Me.L2c.Name = "L2c"
        Me.L2c.Visible = False
        '
        'c2
        '
        Me.c2.Location = New System.Drawing.Point(394, 40)
        Me.c2.Size = New System.Drawing.Size(60, 21)
        Me.c2.Name = "c2"
        Me.c2.Visible = False
        '
        'L2d
        '
        Me.L2d.Location = New System.Drawing.Point(462, 43)
        Me.L2d.Size = New System.Drawing.Size(80, 16)
        Me.L2d.Name = "L2d"
        Me.L2d.Visible = False
        '
        'd2
        '
        Me.d2.Location = New System.Drawing.Point(544, 40)
        Me.d2.Size = New System.Drawing.Size(60, 21)
        Me.d2.Name = "d2"
        Me.d2.Visible = False
        '
        'L3a
        '
        Me.L3a.Location = New System.Drawing.Point(12, 71)
        Me.L3a.Size = New System.Drawing.Size(80, 16)
        Me.L3a.Name = "L3a"
        Me.L3a.Visible = False
        '
        'a3
        '
        Me.a3.Location = New System.Drawing.Point(94, 68)
        Me.a3.Size = New System.Drawing.Size(60, 21)
        Me.a3.Name = "a3"
        Me.a3.Visible = False
        '
        'L3b
        '
        Me.L3b.Location = New System.Drawing.Point(162, 71)
        Me.L3b.Size = New System.Drawing.Size(80, 16)
        Me.L3b.Name = "L3b"
        Me.L3b.Visible = False
        '
        'b3
        '
        Me.b3.Location = New System.Drawing.Point(244, 68)
        Me.b3.Size = New System.Drawing.Size(60, 21)
        Me.b3.Name = "b3"
        Me.b3.Visible = False
        '
        'L3c
        '
        Me.L3c.Location = New System.Drawing.Point(312, 71)
        Me.L3c.Size = New System.Drawing.Size(80, 16)
        Me.L3c.Name = "L3c"
        Me.L3c.Visible = False
        '
        'c3
        '
        Me.c3.Location = New System.Drawing.Point(394, 68)
        Me.c3.Size = New System.Drawing.Size(60, 21)
        Me.c3.Name = "c3"
        Me.c3.Visible = False
        '
        'L3d
        '
        Me.L3d.Location = New System.Drawing.Point(462, 71)
        Me.L3d.Size = New System.Drawing.Size(80, 16)
        Me.L3d.Name = "L3d"
        Me.L3d.Visible = False
        '
        'd3
        '
        Me.d3.Location = New System.Drawing.Point(544, 68)
        Me.d3.Size = New System.Drawing.Size(60, 21)
        Me.d3.Name = "d3"
        Me.d3.Visible = False
        '
        'L4a
        '
        Me.L4a.Location = New System.Drawing.Point(12, 99)
        Me.L4a.Size = New System.Drawing.Size(80, 16)
        Me.L4a.Name = "L4a"
        Me.L4a.Visible = False
        '
        'a4
        '
        Me.a4.Location = New System.Drawing.Point(94, 96)
        Me.a4.Size = New System.Drawing.Size(60, 21)
        Me.a4.Name = "a4"
        Me.a4.Visible = False
        '
        'L4b
        '
        Me.L4b.Location = New System.Drawing.Point(162, 99)
        Me.L4b.Size = New System.Drawing.Size(80, 16)
        Me.L4b.Name = "L4b"
        Me.L4b.Visible = False
        '
        'b4
        '
        Me.b4.Location = New System.Drawing.Point(244, 96)
        Me.b4.Size = New System.Drawing.Size(60, 21)
        Me.b4.Name = "b4"
        Me.b4.Visible = False
        '
        'L4c
        '
        Me.L4c.Location = New System.Drawing.Point(312, 99)
        Me.L4c.Size = New System.Drawing.Size(80, 16)
        Me.L4c.Name = "L4c"
        Me.L4c.Visible = False
        '
        'c4
        '
        Me.c4.Location = New System.Drawing.Point(394, 96)
        Me.c4.Size = New System.Drawing.Size(60, 21)
        Me.c4.Name = "c4"
        Me.c4.Visible = False
        '
        'L4d
        '
        Me.L4d.Location = New System.Drawing.Point(462, 99)
        Me.L4d.Size = New System.Drawing.Size(80, 16)
        Me.L4d.Name = "L4d"
        Me.L4d.Visible = False
        '
        'd4
        '
        Me.d4.Location = New System.Drawing.Point(544, 96)
        Me.d4.Size = New System.Drawing.Size(60, 21)
        Me.d4.Name = "d4"
        Me.d4.Visible = False
        '
        'L5a
        '
        Me.L5a.Location = New System.Drawing.Point(12, 127)
        Me.L5a.Size = New System.Drawing.Size(80, 16)
        Me.L5a.Name = "L5a"
        Me.L5a.Visible = False
        '
        'a5
        '
        Me.a5.Location = New System.Drawing.Point(94, 124)
        Me.a5.Size = New System.Drawing.Size(60, 21)
        Me.a5.Name = "a5"
        Me.a5.Visible = False
        '
        'L5b
        '
        Me.L5b.Location = New System.Drawing.Point(162, 127)
        Me.L5b.Size = New System.Drawing.Size(80, 16)
        Me.L5b.Name = "L5b"
        Me.L5b.Visible = False
        '
        'b5
        '
        Me.b5.Location = New System.Drawing.Point(244, 124)
        Me.b5.Size = New System.Drawing.Size(60, 21)
        Me.b5.Name = "b5"
        Me.b5.Visible = False
        '
        'L5c
        '
        Me.L5c.Location = New System.Drawing.Point(312, 127)
        Me.L5c.Size = New System.Drawing.Size(80, 16)
        Me.L5c.Name = "L5c"
        Me.L5c.Visible = False
        '
        'c5
        '
        Me.c5.Location = New System.Drawing.Point(394, 124)
        Me.c5.Size = New System.Drawing.Size(60, 21)
        Me.c5.Name = "c5"
        Me.c5.Visible = False
        '
        'L5d
        '
        Me.L5d.Location = New System.Drawing.Point(462, 127)
        Me.L5d.Size = New System.Drawing.Size(80, 16)
        Me.L5d.Name = "L5d"
        Me.L5d.Visible = False
        '
        'd5
        '
        Me.d5.Location = New System.Drawing.Point(544, 124)
        Me.d5.Size = New System.Drawing.Size(60, 21)
        Me.d5.Name = "d5"
        Me.d5.Visible = False
        '
        'L6a
        '
        Me.L6a.Location = New System.Drawing.Point(12, 155)
        Me.L6a.Size = New System.Drawing.Size(80, 16)
        Me.L6a.Name = "L6a"
        Me.L6a.Visible = False
        '
        'a6
        '
        Me.a6.Location = New System.Drawing.Point(94, 152)
        Me.a6.Size = New System.Drawing.Size(60, 21)
        Me.a6.Name = "a6"
        Me.a6.Visible = False
        '
        'L6b
        '
        Me.L6b.Location = New System.Drawing.Point(162, 155)
        Me.L6b.Size = New System.Drawing.Size(80, 16)
        Me.L6b.Name = "L6b"
        Me.L6b.Visible = False
        '
        'b6
        '
        Me.b6.Location = New System.Drawing.Point(244, 152)
        Me.b6.Size = New System.Drawing.Size(60, 21)
        Me.b6.Name = "b6"
        Me.b6.Visible = False
        '
        'L6c
        '
        Me.L6c.Location = New System.Drawing.Point(312, 155)
        Me.L6c.Size = New System.Drawing.Size(80, 16)
        Me.L6c.Name = "L6c"
        Me.L6c.Visible = False
        '
        'c6
        '
        Me.c6.Location = New System.Drawing.Point(394, 152)
        Me.c6.Size = New System.Drawing.Size(60, 21)
        Me.c6.Name = "c6"
        Me.c6.Visible = False
        '
        'L6d
        '
        Me.L6d.Location = New System.Drawing.Point(462, 155)
        Me.L6d.Size = New System.Drawing.Size(80, 16)
        Me.L6d.Name = "L6d"
        Me.L6d.Visible = False
        '
        'd6
        '
        Me.d6.Location = New System.Drawing.Point(544, 152)
        Me.d6.Size = New System.Drawing.Size(60, 21)
        Me.d6.Name = "d6"
        Me.d6.Visible = False
        '
        'L7a
        '
        Me.L7a.Location = New System.Drawing.Point(12, 183)
        Me.L7a.Size = New System.Drawing.Size(80, 16)
        Me.L7a.Name = "L7a"
        Me.L7a.Visible = False
        '
        'a7
        '
        Me.a7.Location = New System.Drawing.Point(94, 180)
        Me.a7.Size = New System.Drawing.Size(60, 21)
        Me.a7.Name = "a7"
        Me.a7.Visible = False
        '
        'L7b
        '
        Me.L7b.Location = New System.Drawing.Point(162, 183)
        Me.L7b.Size = New System.Drawing.Size(80, 16)
        Me.L7b.Name = "L7b"
        Me.L7b.Visible = False
        '
        'b7
        '
        Me.b7.Location = New System.Drawing.Point(244, 180)
        Me.b7.Size = New System.Drawing.Size(60, 21)
        Me.b7.Name = "b7"
        Me.b7.Visible = False
        '
        'L7c
        '
        Me.L7c.Location = New System.Drawing.Point(312, 183)
        Me.L7c.Size = New System.Drawing.Size(80, 16)
        Me.L7c.Name = "L7c"
        Me.L7c.Visible = False
        '
        'c7
        '
        Me.c7.Location = New System.Drawing.Point(394, 180)
        Me.c7.Size = New System.Drawing.Size(60, 21)
        Me.c7.Name = "c7"
        Me.c7.Visible = False
        '
        'L7d
        '
        Me.L7d.Location = New System.Drawing.Point(462, 183)
        Me.L7d.Size = New System.Drawing.Size(80, 16)
        Me.L7d.Name = "L7d"
        Me.L7d.Visible = False
        '
        'd7
        '
        Me.d7.Location = New System.Drawing.Point(544, 180)
        Me.d7.Size = New System.Drawing.Size(60, 21)
        Me.d7.Name = "d7"
        Me.d7.Visible = False
        '
        'L8a
        '
        Me.L8a.Location = New System.Drawing.Point(12, 211)
        Me.L8a.Size = New System.Drawing.Size(80, 16)
        Me.L8a.Name = "L8a"
        Me.L8a.Visible = False
        '
        'a8
        '
        Me.a8.Location = New System.Drawing.Point(94, 208)
        Me.a8.Size = New System.Drawing.Size(60, 21)
        Me.a8.Name = "a8"
        Me.a8.Visible = False
        '
        'L8b
        '
        Me.L8b.Location = New System.Drawing.Point(162, 211)
        Me.L8b.Size = New System.Drawing.Size(80, 16)
        Me.L8b.Name = "L8b"
        Me.L8b.Visible = False
        '
        'b8
        '
        Me.b8.Location = New System.Drawing.Point(244, 208)
        Me.b8.Size = New System.Drawing.Size(60, 21)
        Me.b8.Name = "b8"
        Me.b8.Visible = False
        '
        'L8c
        '
        Me.L8c.Location = New System.Drawing.Point(312, 211)
        Me.L8c.Size = New System.Drawing.Size(80, 16)
        Me.L8c.Name = "L8c"
        Me.L8c.Visible = False
        '
        'c8
        '
        Me.c8.Location = New System.Drawing.Point(394, 208)
        Me.c8.Size = New System.Drawing.Size(60, 21)
        Me.c8.Name = "c8"
        Me.c8.Visible = False
        '
        'L8d
        '
        Me.L8d.Location = New System.Drawing.Point(462, 211)
        Me.L8d.Size = New System.Drawing.Size(80, 16)
        Me.L8d.Name = "L8d"
        Me.L8d.Visible = False
        '
        'd8
        '
        Me.d8.Location = New System.Drawing.Point(544, 208)
        Me.d8.Size = New System.Drawing.Size(60, 21)
        Me.d8.Name = "d8"
        Me.d8.Visible = False
        '
        'LabelSumme
        '
        Me.LabelSumme.Location = New System.Drawing.Point(12, 247)
        Me.LabelSumme.Size = New System.Drawing.Size(80, 16)
        Me.LabelSumme.Name = "LabelSumme"
        Me.LabelSumme.Text = "Common level"
        '
        'Summe
        '
        Me.Summe.Location = New System.Drawing.Point(94, 244)
        Me.Summe.Size = New System.Drawing.Size(60, 21)
        Me.Summe.Name = "Summe"
        '
        'LabelBasis
        '
        Me.LabelBasis.Location = New System.Drawing.Point(170, 247)
        Me.LabelBasis.Size = New System.Drawing.Size(70, 16)
        Me.LabelBasis.Name = "LabelBasis"
        Me.LabelBasis.Text = "Base level"
        '
        'BasisLevelComboBox
        '
        Me.BasisLevelComboBox.Location = New System.Drawing.Point(242, 244)
        Me.BasisLevelComboBox.Size = New System.Drawing.Size(50, 21)
        Me.BasisLevelComboBox.Name = "BasisLevelComboBox"
        Me.BasisLevelComboBox.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"})
        Me.BasisLevelComboBox.Text = "4"
        '
        'LabelQamDiff
        '
        Me.LabelQamDiff.Location = New System.Drawing.Point(300, 247)
        Me.LabelQamDiff.Size = New System.Drawing.Size(60, 16)
        Me.LabelQamDiff.Name = "LabelQamDiff"
        Me.LabelQamDiff.Text = "QAM diff"
        '
        'QamDiff
        '
        Me.QamDiff.Location = New System.Drawing.Point(362, 244)
        Me.QamDiff.Size = New System.Drawing.Size(50, 21)
        Me.QamDiff.Name = "QamDiff"
        Me.QamDiff.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.QamDiff.Text = "2"
        '
        'AutoLevelBut
        '
        Me.AutoLevelBut.Location = New System.Drawing.Point(420, 243)
        Me.AutoLevelBut.Size = New System.Drawing.Size(80, 23)
        Me.AutoLevelBut.Name = "AutoLevelBut"
        Me.AutoLevelBut.Text = "Auto level"
        Me.AutoLevelBut.UseVisualStyleBackColor = True
        '
        'NorCorr
        '
        Me.NorCorr.Location = New System.Drawing.Point(510, 245)
        Me.NorCorr.Size = New System.Drawing.Size(100, 20)
        Me.NorCorr.Name = "NorCorr"
        Me.NorCorr.Text = "No correction"
        '
        'PegelForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 280)
        Me.Controls.Add(Me.L1a)
        Me.Controls.Add(Me.a1)
        Me.Controls.Add(Me.L1b)
        Me.Controls.Add(Me.b1)
        Me.Controls.Add(Me.L1c)
        Me.Controls.Add(Me.c1)
        Me.Controls.Add(Me.L1d)
        Me.Controls.Add(Me.d1)
        Me.Controls.Add(Me.L2a)
        Me.Controls.Add(Me.a2)
        Me.Controls.Add(Me.L2b)
        Me.Controls.Add(Me.b2)
        Me.Controls.Add(Me.L2c)
        Me.Controls.Add(Me.c2)
        Me.Controls.Add(Me.L2d)
        Me.Controls.Add(Me.d2)
        Me.Controls.Add(Me.L3a)
        Me.Controls.Add(Me.a3)
        Me.Controls.Add(Me.L3b)
        Me.Controls.Add(Me.b3)
        Me.Controls.Add(Me.L3c)
        Me.Controls.Add(Me.c3)
        Me.Controls.Add(Me.L3d)
        Me.Controls.Add(Me.d3)
        Me.Controls.Add(Me.L4a)
        Me.Controls.Add(Me.a4)
        Me.Controls.Add(Me.L4b)
        Me.Controls.Add(Me.b4)
        Me.Controls.Add(Me.L4c)
        Me.Controls.Add(Me.c4)
        Me.Controls.Add(Me.L4d)
        Me.Controls.Add(Me.d4)
        Me.Controls.Add(Me.L5a)
        Me.Controls.Add(Me.a5)
        Me.Controls.Add(Me.L5b)
        Me.Controls.Add(Me.b5)
        Me.Controls.Add(Me.L5c)
        Me.Controls.Add(Me.c5)
        Me.Controls.Add(Me.L5d)
        Me.Controls.Add(Me.d5)
        Me.Controls.Add(Me.L6a)
        Me.Controls.Add(Me.a6)
        Me.Controls.Add(Me.L6b)
        Me.Controls.Add(Me.b6)
        Me.Controls.Add(Me.L6c)
        Me.Controls.Add(Me.c6)
        Me.Controls.Add(Me.L6d)
        Me.Controls.Add(Me.d6)
        Me.Controls.Add(Me.L7a)
        Me.Controls.Add(Me.a7)
        Me.Controls.Add(Me.L7b)
        Me.Controls.Add(Me.b7)
        Me.Controls.Add(Me.L7c)
        Me.Controls.Add(Me.c7)
        Me.Controls.Add(Me.L7d)
        Me.Controls.Add(Me.d7)
        Me.Controls.Add(Me.L8a)
        Me.Controls.Add(Me.a8)
        Me.Controls.Add(Me.L8b)
        Me.Controls.Add(Me.b8)
        Me.Controls.Add(Me.L8c)
        Me.Controls.Add(Me.c8)
        Me.Controls.Add(Me.L8d)
        Me.Controls.Add(Me.d8)
        Me.Controls.Add(Me.LabelSumme)
        Me.Controls.Add(Me.Summe)
        Me.Controls.Add(Me.LabelBasis)
        Me.Controls.Add(Me.BasisLevelComboBox)
        Me.Controls.Add(Me.LabelQamDiff)
        Me.Controls.Add(Me.QamDiff)
        Me.Controls.Add(Me.AutoLevelBut)
        Me.Controls.Add(Me.NorCorr)
        Me.Name = "PegelForm"
        Me.Text = "Output levels"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents L1a As System.Windows.Forms.Label
    Friend WithEvents a1 As System.Windows.Forms.ComboBox
    Friend WithEvents L1b As System.Windows.Forms.Label
    Friend WithEvents b1 As System.Windows.Forms.ComboBox
    Friend WithEvents L1c As System.Windows.Forms.Label
    Friend WithEvents c1 As System.Windows.Forms.ComboBox
    Friend WithEvents L1d As System.Windows.Forms.Label
    Friend WithEvents d1 As System.Windows.Forms.ComboBox
    Friend WithEvents L2a As System.Windows.Forms.Label
    Friend WithEvents a2 As System.Windows.Forms.ComboBox
    Friend WithEvents L2b As System.Windows.Forms.Label
    Friend WithEvents b2 As System.Windows.Forms.ComboBox
    Friend WithEvents L2c As System.Windows.Forms.Label
    Friend WithEvents c2 As System.Windows.Forms.ComboBox
    Friend WithEvents L2d As System.Windows.Forms.Label
    Friend WithEvents d2 As System.Windows.Forms.ComboBox
    Friend WithEvents L3a As System.Windows.Forms.Label
    Friend WithEvents a3 As System.Windows.Forms.ComboBox
    Friend WithEvents L3b As System.Windows.Forms.Label
    Friend WithEvents b3 As System.Windows.Forms.ComboBox
    Friend WithEvents L3c As System.Windows.Forms.Label
    Friend WithEvents c3 As System.Windows.Forms.ComboBox
    Friend WithEvents L3d As System.Windows.Forms.Label
    Friend WithEvents d3 As System.Windows.Forms.ComboBox
    Friend WithEvents L4a As System.Windows.Forms.Label
    Friend WithEvents a4 As System.Windows.Forms.ComboBox
    Friend WithEvents L4b As System.Windows.Forms.Label
    Friend WithEvents b4 As System.Windows.Forms.ComboBox
    Friend WithEvents L4c As System.Windows.Forms.Label
    Friend WithEvents c4 As System.Windows.Forms.ComboBox
    Friend WithEvents L4d As System.Windows.Forms.Label
    Friend WithEvents d4 As System.Windows.Forms.ComboBox
    Friend WithEvents L5a As System.Windows.Forms.Label
    Friend WithEvents a5 As System.Windows.Forms.ComboBox
    Friend WithEvents L5b As System.Windows.Forms.Label
    Friend WithEvents b5 As System.Windows.Forms.ComboBox
    Friend WithEvents L5c As System.Windows.Forms.Label
    Friend WithEvents c5 As System.Windows.Forms.ComboBox
    Friend WithEvents L5d As System.Windows.Forms.Label
    Friend WithEvents d5 As System.Windows.Forms.ComboBox
    Friend WithEvents L6a As System.Windows.Forms.Label
    Friend WithEvents a6 As System.Windows.Forms.ComboBox
    Friend WithEvents L6b As System.Windows.Forms.Label
    Friend WithEvents b6 As System.Windows.Forms.ComboBox
    Friend WithEvents L6c As System.Windows.Forms.Label
    Friend WithEvents c6 As System.Windows.Forms.ComboBox
    Friend WithEvents L6d As System.Windows.Forms.Label
    Friend WithEvents d6 As System.Windows.Forms.ComboBox
    Friend WithEvents L7a As System.Windows.Forms.Label
    Friend WithEvents a7 As System.Windows.Forms.ComboBox
    Friend WithEvents L7b As System.Windows.Forms.Label
    Friend WithEvents b7 As System.Windows.Forms.ComboBox
    Friend WithEvents L7c As System.Windows.Forms.Label
    Friend WithEvents c7 As System.Windows.Forms.ComboBox
    Friend WithEvents L7d As System.Windows.Forms.Label
    Friend WithEvents d7 As System.Windows.Forms.ComboBox
    Friend WithEvents L8a As System.Windows.Forms.Label
    Friend WithEvents a8 As System.Windows.Forms.ComboBox
    Friend WithEvents L8b As System.Windows.Forms.Label
    Friend WithEvents b8 As System.Windows.Forms.ComboBox
    Friend WithEvents L8c As System.Windows.Forms.Label
    Friend WithEvents c8 As System.Windows.Forms.ComboBox
    Friend WithEvents L8d As System.Windows.Forms.Label
    Friend WithEvents d8 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelSumme As System.Windows.Forms.Label
    Friend WithEvents LabelBasis As System.Windows.Forms.Label
    Friend WithEvents LabelQamDiff As System.Windows.Forms.Label
    Friend WithEvents AutoLevelBut As System.Windows.Forms.Button
End Class
