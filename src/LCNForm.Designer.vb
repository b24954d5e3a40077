<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LCNForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LCNForm))
        Me.LCNGrid = New System.Windows.Forms.DataGridView()
        Me.ExitBut = New System.Windows.Forms.Button()
        Me.DownBut = New System.Windows.Forms.Button()
        Me.UpBut = New System.Windows.Forms.Button()
        Me.ReadAllProg = New System.Windows.Forms.Button()
        Me.ProgLCNBut = New System.Windows.Forms.Button()
        Me.ImportBut = New System.Windows.Forms.Button()
        Me.ExportBut = New System.Windows.Forms.Button()
        Me.DeleteLCNBut = New System.Windows.Forms.Button()
        Me.HelpText = New System.Windows.Forms.TextBox()
        Me.HelpBut = New System.Windows.Forms.Button()
        Me.NitLCNCheckBox = New System.Windows.Forms.CheckBox()
        Me.LCNChecked = New System.Windows.Forms.CheckBox()
        Me.NetworkName = New System.Windows.Forms.TextBox()
        Me.NetworkID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.NitOnlyCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Channelbox = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FirstChannelsDrop = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PDS = New System.Windows.Forms.TextBox()
        Me.DelBut = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.unusedBut = New System.Windows.Forms.Button()
        Me.NewBut = New System.Windows.Forms.Button()
        Me.HeadendRadioLabel = New System.Windows.Forms.Label()
        Me.Headend1 = New System.Windows.Forms.RadioButton()
        Me.Headend4 = New System.Windows.Forms.RadioButton()
        Me.Headend2 = New System.Windows.Forms.RadioButton()
        Me.Headend3 = New System.Windows.Forms.RadioButton()
        Me.TVonlyCheck = New System.Windows.Forms.CheckBox()
        Me.RadioScanOnly = New System.Windows.Forms.CheckBox()
        Me.NitLCNServiceCheckBox = New System.Windows.Forms.CheckBox()
        Me.PrgListBut = New System.Windows.Forms.Button()
        Me.RemapBut = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ProgNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Program = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kanal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TSID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ServiceId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SIDDEZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.LCNGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'LCNGrid
        '
        Me.LCNGrid.AllowUserToAddRows = False
        Me.LCNGrid.AllowUserToDeleteRows = False
        Me.LCNGrid.AllowUserToResizeRows = False
        Me.LCNGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LCNGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ProgNr, Me.Program, Me.sid, Me.Kanal, Me.TSID, Me.ServiceId, Me.SIDDEZ})
        Me.LCNGrid.Location = New System.Drawing.Point(12, 33)
        Me.LCNGrid.MultiSelect = False
        Me.LCNGrid.Name = "LCNGrid"
        Me.LCNGrid.ReadOnly = True
        Me.LCNGrid.RowHeadersVisible = False
        Me.LCNGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LCNGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.LCNGrid.Size = New System.Drawing.Size(385, 341)
        Me.LCNGrid.TabIndex = 0
        '
        'ExitBut
        '
        Me.ExitBut.Location = New System.Drawing.Point(570, 385)
        Me.ExitBut.Name = "ExitBut"
        Me.ExitBut.Size = New System.Drawing.Size(70, 27)
        Me.ExitBut.TabIndex = 77
        Me.ExitBut.Text = "Exit"
        Me.ExitBut.UseVisualStyleBackColor = True
        '
        'DownBut
        '
        Me.DownBut.Location = New System.Drawing.Point(6, 48)
        Me.DownBut.Name = "DownBut"
        Me.DownBut.Size = New System.Drawing.Size(46, 25)
        Me.DownBut.TabIndex = 88
        Me.DownBut.TabStop = False
        Me.DownBut.Text = "Down"
        Me.DownBut.UseVisualStyleBackColor = True
        '
        'UpBut
        '
        Me.UpBut.Location = New System.Drawing.Point(6, 17)
        Me.UpBut.Name = "UpBut"
        Me.UpBut.Size = New System.Drawing.Size(46, 25)
        Me.UpBut.TabIndex = 87
        Me.UpBut.TabStop = False
        Me.UpBut.Text = "UP"
        Me.UpBut.UseVisualStyleBackColor = True
        '
        'ReadAllProg
        '
        Me.ReadAllProg.Location = New System.Drawing.Point(12, 386)
        Me.ReadAllProg.Name = "ReadAllProg"
        Me.ReadAllProg.Size = New System.Drawing.Size(86, 25)
        Me.ReadAllProg.TabIndex = 86
        Me.ReadAllProg.Text = "Scan programs"
        Me.ReadAllProg.UseVisualStyleBackColor = True
        '
        'ProgLCNBut
        '
        Me.ProgLCNBut.Location = New System.Drawing.Point(314, 386)
        Me.ProgLCNBut.Name = "ProgLCNBut"
        Me.ProgLCNBut.Size = New System.Drawing.Size(83, 25)
        Me.ProgLCNBut.TabIndex = 89
        Me.ProgLCNBut.Text = "Program LCN"
        Me.ProgLCNBut.UseVisualStyleBackColor = True
        '
        'ImportBut
        '
        Me.ImportBut.Location = New System.Drawing.Point(570, 50)
        Me.ImportBut.Name = "ImportBut"
        Me.ImportBut.Size = New System.Drawing.Size(70, 25)
        Me.ImportBut.TabIndex = 91
        Me.ImportBut.TabStop = False
        Me.ImportBut.Text = "Import"
        Me.ImportBut.UseVisualStyleBackColor = True
        '
        'ExportBut
        '
        Me.ExportBut.Location = New System.Drawing.Point(570, 81)
        Me.ExportBut.Name = "ExportBut"
        Me.ExportBut.Size = New System.Drawing.Size(70, 25)
        Me.ExportBut.TabIndex = 90
        Me.ExportBut.Text = "Export"
        Me.ExportBut.UseVisualStyleBackColor = True
        '
        'DeleteLCNBut
        '
        Me.DeleteLCNBut.Location = New System.Drawing.Point(212, 377)
        Me.DeleteLCNBut.Name = "DeleteLCNBut"
        Me.DeleteLCNBut.Size = New System.Drawing.Size(72, 42)
        Me.DeleteLCNBut.TabIndex = 92
        Me.DeleteLCNBut.Text = "Delete LCN from cards"
        Me.DeleteLCNBut.UseVisualStyleBackColor = True
        '
        'HelpText
        '
        Me.HelpText.Location = New System.Drawing.Point(712, 23)
        Me.HelpText.Multiline = True
        Me.HelpText.Name = "HelpText"
        Me.HelpText.ReadOnly = True
        Me.HelpText.Size = New System.Drawing.Size(299, 277)
        Me.HelpText.TabIndex = 95
        Me.HelpText.Text = resources.GetString("HelpText.Text")
        '
        'HelpBut
        '
        Me.HelpBut.Location = New System.Drawing.Point(12, 2)
        Me.HelpBut.Name = "HelpBut"
        Me.HelpBut.Size = New System.Drawing.Size(27, 25)
        Me.HelpBut.TabIndex = 96
        Me.HelpBut.TabStop = False
        Me.HelpBut.Text = "?"
        Me.HelpBut.UseVisualStyleBackColor = True
        '
        'NitLCNCheckBox
        '
        Me.NitLCNCheckBox.AutoSize = True
        Me.NitLCNCheckBox.Location = New System.Drawing.Point(8, 72)
        Me.NitLCNCheckBox.Name = "NitLCNCheckBox"
        Me.NitLCNCheckBox.Size = New System.Drawing.Size(88, 17)
        Me.NitLCNCheckBox.TabIndex = 97
        Me.NitLCNCheckBox.Text = "Nit with LCN "
        Me.NitLCNCheckBox.UseVisualStyleBackColor = True
        '
        'LCNChecked
        '
        Me.LCNChecked.AutoSize = True
        Me.LCNChecked.Location = New System.Drawing.Point(8, 49)
        Me.LCNChecked.Name = "LCNChecked"
        Me.LCNChecked.Size = New System.Drawing.Size(113, 17)
        Me.LCNChecked.TabIndex = 98
        Me.LCNChecked.Text = "LCN on each card"
        Me.LCNChecked.UseVisualStyleBackColor = True
        '
        'NetworkName
        '
        Me.NetworkName.Location = New System.Drawing.Point(15, 252)
        Me.NetworkName.Name = "NetworkName"
        Me.NetworkName.Size = New System.Drawing.Size(95, 20)
        Me.NetworkName.TabIndex = 100
        Me.NetworkName.Text = "Cable"
        '
        'NetworkID
        '
        Me.NetworkID.Location = New System.Drawing.Point(15, 210)
        Me.NetworkID.Name = "NetworkID"
        Me.NetworkID.Size = New System.Drawing.Size(38, 20)
        Me.NetworkID.TabIndex = 99
        Me.NetworkID.Text = "1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 236)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 102
        Me.Label2.Text = "Network Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 194)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Network ID"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.NitOnlyCheckBox)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Channelbox)
        Me.GroupBox1.Controls.Add(Me.LCNChecked)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.FirstChannelsDrop)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.NitLCNCheckBox)
        Me.GroupBox1.Controls.Add(Me.NetworkName)
        Me.GroupBox1.Controls.Add(Me.NetworkID)
        Me.GroupBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupBox1.Location = New System.Drawing.Point(415, 124)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(130, 287)
        Me.GroupBox1.TabIndex = 103
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nit settings"
        '
        'NitOnlyCheckBox
        '
        Me.NitOnlyCheckBox.AutoSize = True
        Me.NitOnlyCheckBox.Location = New System.Drawing.Point(8, 19)
        Me.NitOnlyCheckBox.Name = "NitOnlyCheckBox"
        Me.NitOnlyCheckBox.Size = New System.Drawing.Size(63, 17)
        Me.NitOnlyCheckBox.TabIndex = 107
        Me.NitOnlyCheckBox.Text = "Nit Only"
        Me.NitOnlyCheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 106
        Me.Label1.Text = "Prog. first x channels"
        '
        'Channelbox
        '
        Me.Channelbox.FormattingEnabled = True
        Me.Channelbox.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.Channelbox.Location = New System.Drawing.Point(14, 120)
        Me.Channelbox.Name = "Channelbox"
        Me.Channelbox.Size = New System.Drawing.Size(82, 21)
        Me.Channelbox.TabIndex = 105
        Me.Channelbox.Text = "S21"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 104
        Me.Label4.Text = "Start at channel"
        '
        'FirstChannelsDrop
        '
        Me.FirstChannelsDrop.FormattingEnabled = True
        Me.FirstChannelsDrop.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.FirstChannelsDrop.Location = New System.Drawing.Point(19, 160)
        Me.FirstChannelsDrop.Name = "FirstChannelsDrop"
        Me.FirstChannelsDrop.Size = New System.Drawing.Size(45, 21)
        Me.FirstChannelsDrop.TabIndex = 103
        Me.FirstChannelsDrop.Text = "3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(551, 254)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 108
        Me.Label5.Text = "Private Data Specifier "
        Me.Label5.Visible = False
        '
        'PDS
        '
        Me.PDS.Location = New System.Drawing.Point(553, 270)
        Me.PDS.Name = "PDS"
        Me.PDS.Size = New System.Drawing.Size(95, 20)
        Me.PDS.TabIndex = 107
        Me.PDS.Text = "Cable"
        Me.PDS.Visible = False
        '
        'DelBut
        '
        Me.DelBut.Location = New System.Drawing.Point(78, 17)
        Me.DelBut.Name = "DelBut"
        Me.DelBut.Size = New System.Drawing.Size(46, 25)
        Me.DelBut.TabIndex = 105
        Me.DelBut.TabStop = False
        Me.DelBut.Text = "Del"
        Me.DelBut.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.unusedBut)
        Me.GroupBox3.Controls.Add(Me.DelBut)
        Me.GroupBox3.Controls.Add(Me.DownBut)
        Me.GroupBox3.Controls.Add(Me.UpBut)
        Me.GroupBox3.Location = New System.Drawing.Point(415, 33)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(130, 85)
        Me.GroupBox3.TabIndex = 106
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sort"
        '
        'unusedBut
        '
        Me.unusedBut.Location = New System.Drawing.Point(78, 48)
        Me.unusedBut.Name = "unusedBut"
        Me.unusedBut.Size = New System.Drawing.Size(46, 25)
        Me.unusedBut.TabIndex = 106
        Me.unusedBut.TabStop = False
        Me.unusedBut.Text = "Empty"
        Me.unusedBut.UseVisualStyleBackColor = True
        '
        'NewBut
        '
        Me.NewBut.Location = New System.Drawing.Point(570, 112)
        Me.NewBut.Name = "NewBut"
        Me.NewBut.Size = New System.Drawing.Size(70, 25)
        Me.NewBut.TabIndex = 107
        Me.NewBut.Text = "New"
        Me.NewBut.UseVisualStyleBackColor = True
        '
        'HeadendRadioLabel
        '
        Me.HeadendRadioLabel.AutoSize = True
        Me.HeadendRadioLabel.Location = New System.Drawing.Point(427, 8)
        Me.HeadendRadioLabel.Name = "HeadendRadioLabel"
        Me.HeadendRadioLabel.Size = New System.Drawing.Size(68, 13)
        Me.HeadendRadioLabel.TabIndex = 112
        Me.HeadendRadioLabel.Text = "Headend Nr."
        '
        'Headend1
        '
        Me.Headend1.AutoSize = True
        Me.Headend1.Location = New System.Drawing.Point(501, 6)
        Me.Headend1.Name = "Headend1"
        Me.Headend1.Size = New System.Drawing.Size(31, 17)
        Me.Headend1.TabIndex = 108
        Me.Headend1.TabStop = True
        Me.Headend1.Text = "1"
        Me.Headend1.UseVisualStyleBackColor = True
        '
        'Headend4
        '
        Me.Headend4.AutoSize = True
        Me.Headend4.Location = New System.Drawing.Point(606, 6)
        Me.Headend4.Name = "Headend4"
        Me.Headend4.Size = New System.Drawing.Size(31, 17)
        Me.Headend4.TabIndex = 111
        Me.Headend4.TabStop = True
        Me.Headend4.Text = "4"
        Me.Headend4.UseVisualStyleBackColor = True
        '
        'Headend2
        '
        Me.Headend2.AutoSize = True
        Me.Headend2.Location = New System.Drawing.Point(536, 6)
        Me.Headend2.Name = "Headend2"
        Me.Headend2.Size = New System.Drawing.Size(31, 17)
        Me.Headend2.TabIndex = 109
        Me.Headend2.TabStop = True
        Me.Headend2.Text = "2"
        Me.Headend2.UseVisualStyleBackColor = True
        '
        'Headend3
        '
        Me.Headend3.AutoSize = True
        Me.Headend3.Location = New System.Drawing.Point(571, 6)
        Me.Headend3.Name = "Headend3"
        Me.Headend3.Size = New System.Drawing.Size(31, 17)
        Me.Headend3.TabIndex = 110
        Me.Headend3.TabStop = True
        Me.Headend3.Text = "3"
        Me.Headend3.UseVisualStyleBackColor = True
        '
        'TVonlyCheck
        '
        Me.TVonlyCheck.AutoSize = True
        Me.TVonlyCheck.Location = New System.Drawing.Point(104, 381)
        Me.TVonlyCheck.Name = "TVonlyCheck"
        Me.TVonlyCheck.Size = New System.Drawing.Size(88, 17)
        Me.TVonlyCheck.TabIndex = 107
        Me.TVonlyCheck.Text = "TV only scan"
        Me.TVonlyCheck.UseVisualStyleBackColor = True
        '
        'RadioScanOnly
        '
        Me.RadioScanOnly.AutoSize = True
        Me.RadioScanOnly.Location = New System.Drawing.Point(104, 402)
        Me.RadioScanOnly.Name = "RadioScanOnly"
        Me.RadioScanOnly.Size = New System.Drawing.Size(102, 17)
        Me.RadioScanOnly.TabIndex = 113
        Me.RadioScanOnly.Text = "Radio only scan"
        Me.RadioScanOnly.UseVisualStyleBackColor = True
        '
        'NitLCNServiceCheckBox
        '
        Me.NitLCNServiceCheckBox.AutoSize = True
        Me.NitLCNServiceCheckBox.Location = New System.Drawing.Point(553, 183)
        Me.NitLCNServiceCheckBox.Name = "NitLCNServiceCheckBox"
        Me.NitLCNServiceCheckBox.Size = New System.Drawing.Size(90, 17)
        Me.NitLCNServiceCheckBox.TabIndex = 108
        Me.NitLCNServiceCheckBox.Text = "Use serviceid"
        Me.NitLCNServiceCheckBox.UseVisualStyleBackColor = True
        '
        'PrgListBut
        '
        Me.PrgListBut.Location = New System.Drawing.Point(567, 318)
        Me.PrgListBut.Name = "PrgListBut"
        Me.PrgListBut.Size = New System.Drawing.Size(70, 36)
        Me.PrgListBut.TabIndex = 114
        Me.PrgListBut.Text = "Export Prg List"
        Me.PrgListBut.UseVisualStyleBackColor = True
        '
        'RemapBut
        '
        Me.RemapBut.Location = New System.Drawing.Point(314, 417)
        Me.RemapBut.Name = "RemapBut"
        Me.RemapBut.Size = New System.Drawing.Size(83, 25)
        Me.RemapBut.TabIndex = 115
        Me.RemapBut.Text = "Remap"
        Me.RemapBut.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(430, 417)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 25)
        Me.Button1.TabIndex = 116
        Me.Button1.Text = "Reset Remap"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ProgNr
        '
        Me.ProgNr.HeaderText = "nr"
        Me.ProgNr.Name = "ProgNr"
        Me.ProgNr.ReadOnly = True
        Me.ProgNr.Width = 30
        '
        'Program
        '
        Me.Program.HeaderText = "Program"
        Me.Program.Name = "Program"
        Me.Program.ReadOnly = True
        Me.Program.Width = 130
        '
        'sid
        '
        Me.sid.HeaderText = "sid"
        Me.sid.Name = "sid"
        Me.sid.ReadOnly = True
        Me.sid.Width = 70
        '
        'Kanal
        '
        Me.Kanal.HeaderText = "channel"
        Me.Kanal.Name = "Kanal"
        Me.Kanal.ReadOnly = True
        '
        'TSID
        '
        Me.TSID.HeaderText = "TSID"
        Me.TSID.Name = "TSID"
        Me.TSID.ReadOnly = True
        '
        'ServiceId
        '
        Me.ServiceId.HeaderText = "ServiceType"
        Me.ServiceId.Name = "ServiceId"
        Me.ServiceId.ReadOnly = True
        '
        'SIDDEZ
        '
        Me.SIDDEZ.HeaderText = "SID Dez"
        Me.SIDDEZ.Name = "SIDDEZ"
        Me.SIDDEZ.ReadOnly = True
        '
        'LCNForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(652, 469)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.RemapBut)
        Me.Controls.Add(Me.PrgListBut)
        Me.Controls.Add(Me.NitLCNServiceCheckBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PDS)
        Me.Controls.Add(Me.RadioScanOnly)
        Me.Controls.Add(Me.TVonlyCheck)
        Me.Controls.Add(Me.HeadendRadioLabel)
        Me.Controls.Add(Me.Headend1)
        Me.Controls.Add(Me.Headend4)
        Me.Controls.Add(Me.Headend2)
        Me.Controls.Add(Me.Headend3)
        Me.Controls.Add(Me.NewBut)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.HelpBut)
        Me.Controls.Add(Me.HelpText)
        Me.Controls.Add(Me.DeleteLCNBut)
        Me.Controls.Add(Me.ImportBut)
        Me.Controls.Add(Me.ExportBut)
        Me.Controls.Add(Me.ProgLCNBut)
        Me.Controls.Add(Me.ReadAllProg)
        Me.Controls.Add(Me.ExitBut)
        Me.Controls.Add(Me.LCNGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LCNForm"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Logical channel number"
        CType(Me.LCNGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LCNGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ExitBut As System.Windows.Forms.Button
    Friend WithEvents DownBut As System.Windows.Forms.Button
    Friend WithEvents UpBut As System.Windows.Forms.Button
    Friend WithEvents ReadAllProg As System.Windows.Forms.Button
    Friend WithEvents ProgLCNBut As System.Windows.Forms.Button
    Friend WithEvents ImportBut As System.Windows.Forms.Button
    Friend WithEvents ExportBut As System.Windows.Forms.Button
    Friend WithEvents DeleteLCNBut As System.Windows.Forms.Button
    Friend WithEvents HelpText As System.Windows.Forms.TextBox
    Friend WithEvents HelpBut As System.Windows.Forms.Button
    Friend WithEvents NitLCNCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LCNChecked As System.Windows.Forms.CheckBox
    Friend WithEvents NetworkName As System.Windows.Forms.TextBox
    Friend WithEvents NetworkID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FirstChannelsDrop As System.Windows.Forms.ComboBox
    Friend WithEvents DelBut As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents NewBut As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Channelbox As System.Windows.Forms.ComboBox
    Friend WithEvents HeadendRadioLabel As System.Windows.Forms.Label
    Friend WithEvents Headend1 As System.Windows.Forms.RadioButton
    Friend WithEvents Headend4 As System.Windows.Forms.RadioButton
    Friend WithEvents Headend2 As System.Windows.Forms.RadioButton
    Friend WithEvents Headend3 As System.Windows.Forms.RadioButton
    Friend WithEvents unusedBut As System.Windows.Forms.Button
    Friend WithEvents TVonlyCheck As System.Windows.Forms.CheckBox
    Friend WithEvents RadioScanOnly As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PDS As System.Windows.Forms.TextBox
    Friend WithEvents NitOnlyCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NitLCNServiceCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PrgListBut As System.Windows.Forms.Button
    Friend WithEvents RemapBut As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ProgNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Program As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kanal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TSID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ServiceId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SIDDEZ As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
