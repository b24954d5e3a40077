Partial Class UberwachungsForm
    Inherits System.Windows.Forms.Form

    'WICHTIG: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OkBut = New System.Windows.Forms.Button()
        Me.surveillanceLabel = New System.Windows.Forms.Label()
        Me.StartStopBut = New System.Windows.Forms.Button()
        Me.Oval1A = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval2A = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval3A = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval4A = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval5A = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval6A = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval7A = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval8A = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval1B = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval2B = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval3B = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval4B = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval5B = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval6B = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval7B = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval8B = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval1C = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval2C = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval3C = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval4C = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval5C = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval6C = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval7C = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval8C = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval1D = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval2D = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval3D = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval4D = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval5D = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval6D = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval7D = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Oval8D = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.OutputCheck = New System.Windows.Forms.CheckBox()
        Me.KassetteCombo = New System.Windows.Forms.ComboBox()
        Me.InputCheck = New System.Windows.Forms.CheckBox()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.StatusBox = New System.Windows.Forms.TextBox()
        Me.LogAllCheck = New System.Windows.Forms.CheckBox()
        Me.StatusBoxLabel = New System.Windows.Forms.Label()
        Me.ShowErrorBut = New System.Windows.Forms.Button()
        Me.CheckCNBox = New System.Windows.Forms.CheckBox()
        Me.CNWertTextBox = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ShowACCErrBut = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CNMinTextBox = New System.Windows.Forms.TextBox()
        Me.ResetBut = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OkBut
        '
        Me.OkBut.Location = New System.Drawing.Point(676, 421)
        Me.OkBut.Name = "OkBut"
        Me.OkBut.Size = New System.Drawing.Size(64, 21)
        Me.OkBut.TabIndex = 0
        Me.OkBut.Text = "Exit"
        Me.OkBut.UseVisualStyleBackColor = True
        '
        'surveillanceLabel
        '
        Me.surveillanceLabel.AutoSize = True
        Me.surveillanceLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.surveillanceLabel.Location = New System.Drawing.Point(7, 8)
        Me.surveillanceLabel.Name = "surveillanceLabel"
        Me.surveillanceLabel.Size = New System.Drawing.Size(127, 25)
        Me.surveillanceLabel.TabIndex = 1
        Me.surveillanceLabel.Text = "surveillance"
        '
        'StartStopBut
        '
        Me.StartStopBut.Location = New System.Drawing.Point(572, 422)
        Me.StartStopBut.Name = "StartStopBut"
        Me.StartStopBut.Size = New System.Drawing.Size(64, 21)
        Me.StartStopBut.TabIndex = 2
        Me.StartStopBut.Text = "Start"
        Me.StartStopBut.UseVisualStyleBackColor = True
        '
        'Oval1A
        '
        Me.Oval1A.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval1A.FillColor = System.Drawing.Color.Red
        Me.Oval1A.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval1A.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval1A.Location = New System.Drawing.Point(23, 17)
        Me.Oval1A.Name = "Oval1A"
        Me.Oval1A.Size = New System.Drawing.Size(14, 14)
        '
        'Oval2A
        '
        Me.Oval2A.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval2A.FillColor = System.Drawing.Color.Red
        Me.Oval2A.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval2A.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval2A.Location = New System.Drawing.Point(23, 40)
        Me.Oval2A.Name = "Oval2A"
        Me.Oval2A.Size = New System.Drawing.Size(14, 14)
        '
        'Oval3A
        '
        Me.Oval3A.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval3A.FillColor = System.Drawing.Color.Red
        Me.Oval3A.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval3A.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval3A.Location = New System.Drawing.Point(23, 63)
        Me.Oval3A.Name = "Oval3A"
        Me.Oval3A.Size = New System.Drawing.Size(14, 14)
        '
        'Oval4A
        '
        Me.Oval4A.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval4A.FillColor = System.Drawing.Color.Red
        Me.Oval4A.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval4A.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval4A.Location = New System.Drawing.Point(23, 86)
        Me.Oval4A.Name = "Oval4A"
        Me.Oval4A.Size = New System.Drawing.Size(14, 14)
        '
        'Oval5A
        '
        Me.Oval5A.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval5A.FillColor = System.Drawing.Color.Red
        Me.Oval5A.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval5A.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval5A.Location = New System.Drawing.Point(23, 109)
        Me.Oval5A.Name = "Oval5A"
        Me.Oval5A.Size = New System.Drawing.Size(14, 14)
        '
        'Oval6A
        '
        Me.Oval6A.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval6A.FillColor = System.Drawing.Color.Red
        Me.Oval6A.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval6A.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval6A.Location = New System.Drawing.Point(23, 132)
        Me.Oval6A.Name = "Oval6A"
        Me.Oval6A.Size = New System.Drawing.Size(14, 14)
        '
        'Oval7A
        '
        Me.Oval7A.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval7A.FillColor = System.Drawing.Color.Red
        Me.Oval7A.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval7A.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval7A.Location = New System.Drawing.Point(23, 155)
        Me.Oval7A.Name = "Oval7A"
        Me.Oval7A.Size = New System.Drawing.Size(14, 14)
        '
        'Oval8A
        '
        Me.Oval8A.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval8A.FillColor = System.Drawing.Color.Red
        Me.Oval8A.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval8A.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval8A.Location = New System.Drawing.Point(23, 178)
        Me.Oval8A.Name = "Oval8A"
        Me.Oval8A.Size = New System.Drawing.Size(14, 14)
        '
        'Oval1B
        '
        Me.Oval1B.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval1B.FillColor = System.Drawing.Color.Red
        Me.Oval1B.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval1B.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval1B.Location = New System.Drawing.Point(199, 17)
        Me.Oval1B.Name = "Oval1B"
        Me.Oval1B.Size = New System.Drawing.Size(14, 14)
        '
        'Oval2B
        '
        Me.Oval2B.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval2B.FillColor = System.Drawing.Color.Red
        Me.Oval2B.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval2B.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval2B.Location = New System.Drawing.Point(199, 40)
        Me.Oval2B.Name = "Oval2B"
        Me.Oval2B.Size = New System.Drawing.Size(14, 14)
        '
        'Oval3B
        '
        Me.Oval3B.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval3B.FillColor = System.Drawing.Color.Red
        Me.Oval3B.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval3B.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval3B.Location = New System.Drawing.Point(199, 63)
        Me.Oval3B.Name = "Oval3B"
        Me.Oval3B.Size = New System.Drawing.Size(14, 14)
        '
        'Oval4B
        '
        Me.Oval4B.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval4B.FillColor = System.Drawing.Color.Red
        Me.Oval4B.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval4B.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval4B.Location = New System.Drawing.Point(199, 86)
        Me.Oval4B.Name = "Oval4B"
        Me.Oval4B.Size = New System.Drawing.Size(14, 14)
        '
        'Oval5B
        '
        Me.Oval5B.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval5B.FillColor = System.Drawing.Color.Red
        Me.Oval5B.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval5B.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval5B.Location = New System.Drawing.Point(199, 109)
        Me.Oval5B.Name = "Oval5B"
        Me.Oval5B.Size = New System.Drawing.Size(14, 14)
        '
        'Oval6B
        '
        Me.Oval6B.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval6B.FillColor = System.Drawing.Color.Red
        Me.Oval6B.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval6B.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval6B.Location = New System.Drawing.Point(199, 132)
        Me.Oval6B.Name = "Oval6B"
        Me.Oval6B.Size = New System.Drawing.Size(14, 14)
        '
        'Oval7B
        '
        Me.Oval7B.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval7B.FillColor = System.Drawing.Color.Red
        Me.Oval7B.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval7B.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval7B.Location = New System.Drawing.Point(199, 155)
        Me.Oval7B.Name = "Oval7B"
        Me.Oval7B.Size = New System.Drawing.Size(14, 14)
        '
        'Oval8B
        '
        Me.Oval8B.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval8B.FillColor = System.Drawing.Color.Red
        Me.Oval8B.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval8B.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval8B.Location = New System.Drawing.Point(199, 178)
        Me.Oval8B.Name = "Oval8B"
        Me.Oval8B.Size = New System.Drawing.Size(14, 14)
        '
        'Oval1C
        '
        Me.Oval1C.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval1C.FillColor = System.Drawing.Color.Red
        Me.Oval1C.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval1C.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval1C.Location = New System.Drawing.Point(375, 17)
        Me.Oval1C.Name = "Oval1C"
        Me.Oval1C.Size = New System.Drawing.Size(14, 14)
        '
        'Oval2C
        '
        Me.Oval2C.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval2C.FillColor = System.Drawing.Color.Red
        Me.Oval2C.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval2C.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval2C.Location = New System.Drawing.Point(375, 40)
        Me.Oval2C.Name = "Oval2C"
        Me.Oval2C.Size = New System.Drawing.Size(14, 14)
        '
        'Oval3C
        '
        Me.Oval3C.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval3C.FillColor = System.Drawing.Color.Red
        Me.Oval3C.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval3C.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval3C.Location = New System.Drawing.Point(375, 63)
        Me.Oval3C.Name = "Oval3C"
        Me.Oval3C.Size = New System.Drawing.Size(14, 14)
        '
        'Oval4C
        '
        Me.Oval4C.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval4C.FillColor = System.Drawing.Color.Red
        Me.Oval4C.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval4C.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval4C.Location = New System.Drawing.Point(375, 86)
        Me.Oval4C.Name = "Oval4C"
        Me.Oval4C.Size = New System.Drawing.Size(14, 14)
        '
        'Oval5C
        '
        Me.Oval5C.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval5C.FillColor = System.Drawing.Color.Red
        Me.Oval5C.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval5C.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval5C.Location = New System.Drawing.Point(375, 109)
        Me.Oval5C.Name = "Oval5C"
        Me.Oval5C.Size = New System.Drawing.Size(14, 14)
        '
        'Oval6C
        '
        Me.Oval6C.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval6C.FillColor = System.Drawing.Color.Red
        Me.Oval6C.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval6C.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval6C.Location = New System.Drawing.Point(375, 132)
        Me.Oval6C.Name = "Oval6C"
        Me.Oval6C.Size = New System.Drawing.Size(14, 14)
        '
        'Oval7C
        '
        Me.Oval7C.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval7C.FillColor = System.Drawing.Color.Red
        Me.Oval7C.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval7C.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval7C.Location = New System.Drawing.Point(375, 155)
        Me.Oval7C.Name = "Oval7C"
        Me.Oval7C.Size = New System.Drawing.Size(14, 14)
        '
        'Oval8C
        '
        Me.Oval8C.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval8C.FillColor = System.Drawing.Color.Red
        Me.Oval8C.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval8C.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval8C.Location = New System.Drawing.Point(375, 178)
        Me.Oval8C.Name = "Oval8C"
        Me.Oval8C.Size = New System.Drawing.Size(14, 14)
        '
        'Oval1D
        '
        Me.Oval1D.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval1D.FillColor = System.Drawing.Color.Red
        Me.Oval1D.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval1D.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval1D.Location = New System.Drawing.Point(551, 16)
        Me.Oval1D.Name = "Oval1D"
        Me.Oval1D.Size = New System.Drawing.Size(14, 14)
        '
        'Oval2D
        '
        Me.Oval2D.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval2D.FillColor = System.Drawing.Color.Red
        Me.Oval2D.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval2D.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval2D.Location = New System.Drawing.Point(551, 39)
        Me.Oval2D.Name = "Oval2D"
        Me.Oval2D.Size = New System.Drawing.Size(14, 14)
        '
        'Oval3D
        '
        Me.Oval3D.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval3D.FillColor = System.Drawing.Color.Red
        Me.Oval3D.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval3D.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval3D.Location = New System.Drawing.Point(551, 62)
        Me.Oval3D.Name = "Oval3D"
        Me.Oval3D.Size = New System.Drawing.Size(14, 14)
        '
        'Oval4D
        '
        Me.Oval4D.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval4D.FillColor = System.Drawing.Color.Red
        Me.Oval4D.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval4D.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval4D.Location = New System.Drawing.Point(551, 85)
        Me.Oval4D.Name = "Oval4D"
        Me.Oval4D.Size = New System.Drawing.Size(14, 14)
        '
        'Oval5D
        '
        Me.Oval5D.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval5D.FillColor = System.Drawing.Color.Red
        Me.Oval5D.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval5D.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval5D.Location = New System.Drawing.Point(551, 108)
        Me.Oval5D.Name = "Oval5D"
        Me.Oval5D.Size = New System.Drawing.Size(14, 14)
        '
        'Oval6D
        '
        Me.Oval6D.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval6D.FillColor = System.Drawing.Color.Red
        Me.Oval6D.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval6D.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval6D.Location = New System.Drawing.Point(551, 131)
        Me.Oval6D.Name = "Oval6D"
        Me.Oval6D.Size = New System.Drawing.Size(14, 14)
        '
        'Oval7D
        '
        Me.Oval7D.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval7D.FillColor = System.Drawing.Color.Red
        Me.Oval7D.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval7D.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval7D.Location = New System.Drawing.Point(551, 154)
        Me.Oval7D.Name = "Oval7D"
        Me.Oval7D.Size = New System.Drawing.Size(14, 14)
        '
        'Oval8D
        '
        Me.Oval8D.BackColor = System.Drawing.Color.RosyBrown
        Me.Oval8D.FillColor = System.Drawing.Color.Red
        Me.Oval8D.FillGradientColor = System.Drawing.Color.Transparent
        Me.Oval8D.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.Oval8D.Location = New System.Drawing.Point(551, 177)
        Me.Oval8D.Name = "Oval8D"
        Me.Oval8D.Size = New System.Drawing.Size(14, 14)
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label11.Location = New System.Drawing.Point(44, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(149, 15)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Label2"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label21.Location = New System.Drawing.Point(44, 56)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(149, 15)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "Label2"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label31.Location = New System.Drawing.Point(44, 79)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(149, 15)
        Me.Label31.TabIndex = 6
        Me.Label31.Text = "Label2"
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label41.Location = New System.Drawing.Point(44, 102)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(149, 15)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "Label2"
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label51.Location = New System.Drawing.Point(44, 125)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(149, 15)
        Me.Label51.TabIndex = 8
        Me.Label51.Text = "Label2"
        '
        'Label61
        '
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label61.Location = New System.Drawing.Point(44, 148)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(149, 15)
        Me.Label61.TabIndex = 9
        Me.Label61.Text = "Label2"
        '
        'Label71
        '
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label71.Location = New System.Drawing.Point(44, 171)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(149, 15)
        Me.Label71.TabIndex = 10
        Me.Label71.Text = "Label2"
        '
        'Label81
        '
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label81.Location = New System.Drawing.Point(44, 194)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(149, 15)
        Me.Label81.TabIndex = 11
        Me.Label81.Text = "Label2"
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(219, 194)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(149, 15)
        Me.Label82.TabIndex = 19
        Me.Label82.Text = "Label2"
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(219, 171)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(149, 15)
        Me.Label72.TabIndex = 18
        Me.Label72.Text = "Label2"
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(219, 148)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(149, 15)
        Me.Label62.TabIndex = 17
        Me.Label62.Text = "Label2"
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(219, 125)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(149, 15)
        Me.Label52.TabIndex = 16
        Me.Label52.Text = "Label2"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(219, 102)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(149, 15)
        Me.Label42.TabIndex = 15
        Me.Label42.Text = "Label2"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(219, 79)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(149, 15)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "Label2"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(219, 56)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(149, 15)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Label2"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(219, 33)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(149, 15)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Label2"
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(401, 194)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(149, 15)
        Me.Label83.TabIndex = 27
        Me.Label83.Text = "Label2"
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(401, 171)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(149, 15)
        Me.Label73.TabIndex = 26
        Me.Label73.Text = "Label2"
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(401, 148)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(149, 15)
        Me.Label63.TabIndex = 25
        Me.Label63.Text = "Label2"
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(401, 125)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(149, 15)
        Me.Label53.TabIndex = 24
        Me.Label53.Text = "Label2"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(401, 102)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(149, 15)
        Me.Label43.TabIndex = 23
        Me.Label43.Text = "Label2"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(401, 79)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(149, 15)
        Me.Label33.TabIndex = 22
        Me.Label33.Text = "Label2"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(401, 56)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(149, 15)
        Me.Label23.TabIndex = 21
        Me.Label23.Text = "Label2"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(401, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(149, 15)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Label2"
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(572, 194)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(149, 15)
        Me.Label84.TabIndex = 35
        Me.Label84.Text = "Label2"
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(572, 171)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(149, 15)
        Me.Label74.TabIndex = 34
        Me.Label74.Text = "Label2"
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(572, 148)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(149, 15)
        Me.Label64.TabIndex = 33
        Me.Label64.Text = "Label2"
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(572, 125)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(149, 15)
        Me.Label54.TabIndex = 32
        Me.Label54.Text = "Label2"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(572, 102)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(149, 15)
        Me.Label44.TabIndex = 31
        Me.Label44.Text = "Label2"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(572, 79)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(149, 15)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "Label2"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(572, 56)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(149, 15)
        Me.Label24.TabIndex = 29
        Me.Label24.Text = "Label2"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(572, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(149, 15)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Label2"
        '
        'OutputCheck
        '
        Me.OutputCheck.AutoSize = True
        Me.OutputCheck.Location = New System.Drawing.Point(16, 425)
        Me.OutputCheck.Name = "OutputCheck"
        Me.OutputCheck.Size = New System.Drawing.Size(92, 17)
        Me.OutputCheck.TabIndex = 36
        Me.OutputCheck.Text = "Check Output"
        Me.OutputCheck.UseVisualStyleBackColor = True
        '
        'KassetteCombo
        '
        Me.KassetteCombo.FormattingEnabled = True
        Me.KassetteCombo.Location = New System.Drawing.Point(114, 423)
        Me.KassetteCombo.Name = "KassetteCombo"
        Me.KassetteCombo.Size = New System.Drawing.Size(131, 21)
        Me.KassetteCombo.TabIndex = 37
        '
        'InputCheck
        '
        Me.InputCheck.AutoSize = True
        Me.InputCheck.Checked = True
        Me.InputCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.InputCheck.Location = New System.Drawing.Point(16, 402)
        Me.InputCheck.Name = "InputCheck"
        Me.InputCheck.Size = New System.Drawing.Size(84, 17)
        Me.InputCheck.TabIndex = 38
        Me.InputCheck.Text = "Check Input"
        Me.InputCheck.UseVisualStyleBackColor = True
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(14, 307)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(48, 17)
        Me.StatusLabel.TabIndex = 39
        Me.StatusLabel.Text = "Status"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(23, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 15)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Basis 1"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(199, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 15)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Basis 2"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(375, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 15)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Basis 3"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(551, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 15)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Basis 4"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label5.Location = New System.Drawing.Point(2, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 15)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "1"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.Location = New System.Drawing.Point(2, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 15)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "2"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label7.Location = New System.Drawing.Point(2, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 15)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "3"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label8.Location = New System.Drawing.Point(2, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 15)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "4"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label9.Location = New System.Drawing.Point(2, 125)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 15)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "5"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label10.Location = New System.Drawing.Point(2, 147)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 15)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "6"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label15.Location = New System.Drawing.Point(2, 170)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 15)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "7"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label16.Location = New System.Drawing.Point(2, 194)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 15)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "8"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label81)
        Me.GroupBox1.Controls.Add(Me.Label71)
        Me.GroupBox1.Controls.Add(Me.Label61)
        Me.GroupBox1.Controls.Add(Me.Label51)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label84)
        Me.GroupBox1.Controls.Add(Me.Label74)
        Me.GroupBox1.Controls.Add(Me.Label64)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label83)
        Me.GroupBox1.Controls.Add(Me.Label73)
        Me.GroupBox1.Controls.Add(Me.Label63)
        Me.GroupBox1.Controls.Add(Me.Label53)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label82)
        Me.GroupBox1.Controls.Add(Me.Label72)
        Me.GroupBox1.Controls.Add(Me.Label62)
        Me.GroupBox1.Controls.Add(Me.Label52)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.ShapeContainer2)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(734, 228)
        Me.GroupBox1.TabIndex = 52
        Me.GroupBox1.TabStop = False
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Oval1C, Me.Oval2C, Me.Oval3C, Me.Oval4C, Me.Oval5C, Me.Oval6C, Me.Oval7C, Me.Oval8C, Me.Oval1D, Me.Oval2D, Me.Oval3D, Me.Oval4D, Me.Oval5D, Me.Oval6D, Me.Oval7D, Me.Oval8D, Me.Oval8B, Me.Oval7B, Me.Oval6B, Me.Oval5B, Me.Oval4B, Me.Oval3B, Me.Oval2B, Me.Oval1B, Me.Oval8A, Me.Oval7A, Me.Oval6A, Me.Oval5A, Me.Oval4A, Me.Oval3A, Me.Oval2A, Me.Oval1A})
        Me.ShapeContainer2.Size = New System.Drawing.Size(728, 209)
        Me.ShapeContainer2.TabIndex = 52
        Me.ShapeContainer2.TabStop = False
        '
        'StatusBox
        '
        Me.StatusBox.Location = New System.Drawing.Point(349, 287)
        Me.StatusBox.Multiline = True
        Me.StatusBox.Name = "StatusBox"
        Me.StatusBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.StatusBox.Size = New System.Drawing.Size(392, 128)
        Me.StatusBox.TabIndex = 53
        '
        'LogAllCheck
        '
        Me.LogAllCheck.AutoSize = True
        Me.LogAllCheck.Location = New System.Drawing.Point(348, 421)
        Me.LogAllCheck.Name = "LogAllCheck"
        Me.LogAllCheck.Size = New System.Drawing.Size(57, 17)
        Me.LogAllCheck.TabIndex = 54
        Me.LogAllCheck.Text = "Log all"
        Me.LogAllCheck.UseVisualStyleBackColor = True
        '
        'StatusBoxLabel
        '
        Me.StatusBoxLabel.AutoSize = True
        Me.StatusBoxLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBoxLabel.Location = New System.Drawing.Point(346, 270)
        Me.StatusBoxLabel.Name = "StatusBoxLabel"
        Me.StatusBoxLabel.Size = New System.Drawing.Size(48, 17)
        Me.StatusBoxLabel.TabIndex = 55
        Me.StatusBoxLabel.Text = "Status"
        '
        'ShowErrorBut
        '
        Me.ShowErrorBut.Location = New System.Drawing.Point(11, 270)
        Me.ShowErrorBut.Name = "ShowErrorBut"
        Me.ShowErrorBut.Size = New System.Drawing.Size(89, 21)
        Me.ShowErrorBut.TabIndex = 56
        Me.ShowErrorBut.Text = "Show Errors"
        Me.ShowErrorBut.UseVisualStyleBackColor = True
        '
        'CheckCNBox
        '
        Me.CheckCNBox.AutoSize = True
        Me.CheckCNBox.Checked = True
        Me.CheckCNBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckCNBox.Location = New System.Drawing.Point(15, 379)
        Me.CheckCNBox.Name = "CheckCNBox"
        Me.CheckCNBox.Size = New System.Drawing.Size(75, 17)
        Me.CheckCNBox.TabIndex = 57
        Me.CheckCNBox.Text = "Check CN"
        Me.CheckCNBox.UseVisualStyleBackColor = True
        '
        'CNWertTextBox
        '
        Me.CNWertTextBox.Location = New System.Drawing.Point(137, 377)
        Me.CNWertTextBox.Name = "CNWertTextBox"
        Me.CNWertTextBox.Size = New System.Drawing.Size(55, 20)
        Me.CNWertTextBox.TabIndex = 58
        Me.CNWertTextBox.Text = "3"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(108, 380)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 13)
        Me.Label17.TabIndex = 59
        Me.Label17.Text = "Diff"
        '
        'ShowACCErrBut
        '
        Me.ShowACCErrBut.Location = New System.Drawing.Point(202, 268)
        Me.ShowACCErrBut.Name = "ShowACCErrBut"
        Me.ShowACCErrBut.Size = New System.Drawing.Size(89, 21)
        Me.ShowACCErrBut.TabIndex = 60
        Me.ShowACCErrBut.Text = "Show AccErr"
        Me.ShowACCErrBut.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(207, 380)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 13)
        Me.Label18.TabIndex = 62
        Me.Label18.Text = "Min"
        '
        'CNMinTextBox
        '
        Me.CNMinTextBox.Location = New System.Drawing.Point(236, 377)
        Me.CNMinTextBox.Name = "CNMinTextBox"
        Me.CNMinTextBox.Size = New System.Drawing.Size(55, 20)
        Me.CNMinTextBox.TabIndex = 61
        Me.CNMinTextBox.Text = "16,5"
        '
        'ResetBut
        '
        Me.ResetBut.Location = New System.Drawing.Point(444, 423)
        Me.ResetBut.Name = "ResetBut"
        Me.ResetBut.Size = New System.Drawing.Size(82, 21)
        Me.ResetBut.TabIndex = 63
        Me.ResetBut.Text = "Reset cards"
        Me.ResetBut.UseVisualStyleBackColor = True
        Me.ResetBut.Visible = False
        '
        'UberwachungsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(753, 456)
        Me.ControlBox = False
        Me.Controls.Add(Me.ResetBut)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.CNMinTextBox)
        Me.Controls.Add(Me.ShowACCErrBut)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.CNWertTextBox)
        Me.Controls.Add(Me.CheckCNBox)
        Me.Controls.Add(Me.ShowErrorBut)
        Me.Controls.Add(Me.StatusBoxLabel)
        Me.Controls.Add(Me.LogAllCheck)
        Me.Controls.Add(Me.StatusBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.InputCheck)
        Me.Controls.Add(Me.KassetteCombo)
        Me.Controls.Add(Me.OutputCheck)
        Me.Controls.Add(Me.StartStopBut)
        Me.Controls.Add(Me.surveillanceLabel)
        Me.Controls.Add(Me.OkBut)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "UberwachungsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
