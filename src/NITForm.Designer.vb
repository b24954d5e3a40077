<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NITForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NITForm))
        Me.datagrid = New System.Windows.Forms.DataGridView()
        Me.TP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tsid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.onid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Frequency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CAM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Symboilrate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExitBut = New System.Windows.Forms.Button()
        Me.GenerateBut = New System.Windows.Forms.Button()
        Me.ProgBut = New System.Windows.Forms.Button()
        Me.ausgangskanalbox = New System.Windows.Forms.ComboBox()
        Me.ReadNitBut = New System.Windows.Forms.Button()
        Me.ExportBut = New System.Windows.Forms.Button()
        Me.ImportBut = New System.Windows.Forms.Button()
        Me.HelpText = New System.Windows.Forms.TextBox()
        Me.UpBut = New System.Windows.Forms.Button()
        Me.DownBut = New System.Windows.Forms.Button()
        Me.NetworkID = New System.Windows.Forms.TextBox()
        Me.NetworkName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DelNIT = New System.Windows.Forms.Button()
        CType(Me.datagrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'datagrid
        '
        Me.datagrid.AllowUserToAddRows = False
        Me.datagrid.AllowUserToDeleteRows = False
        Me.datagrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.ControlLightLight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Tomato
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.datagrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.datagrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.datagrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TP, Me.tsid, Me.onid, Me.Frequency, Me.CAM, Me.Symboilrate, Me.Chan})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Tomato
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.datagrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.datagrid.GridColor = System.Drawing.SystemColors.Control
        Me.datagrid.Location = New System.Drawing.Point(25, 12)
        Me.datagrid.MultiSelect = False
        Me.datagrid.Name = "datagrid"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.ControlLight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.datagrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.datagrid.RowHeadersVisible = False
        Me.datagrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.datagrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.datagrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.datagrid.Size = New System.Drawing.Size(518, 264)
        Me.datagrid.TabIndex = 2
        '
        'TP
        '
        Me.TP.HeaderText = "TP"
        Me.TP.Name = "TP"
        Me.TP.Width = 50
        '
        'tsid
        '
        Me.tsid.HeaderText = "tsid"
        Me.tsid.Name = "tsid"
        Me.tsid.Width = 60
        '
        'onid
        '
        Me.onid.HeaderText = "onid"
        Me.onid.Name = "onid"
        Me.onid.Width = 60
        '
        'Frequency
        '
        Me.Frequency.HeaderText = "Freq."
        Me.Frequency.Name = "Frequency"
        Me.Frequency.Width = 80
        '
        'CAM
        '
        Me.CAM.HeaderText = "Const"
        Me.CAM.Name = "CAM"
        Me.CAM.Width = 80
        '
        'Symboilrate
        '
        Me.Symboilrate.HeaderText = "Symb."
        Me.Symboilrate.Name = "Symboilrate"
        Me.Symboilrate.Width = 80
        '
        'Chan
        '
        Me.Chan.HeaderText = "Chan"
        Me.Chan.Name = "Chan"
        Me.Chan.Width = 80
        '
        'ExitBut
        '
        Me.ExitBut.Location = New System.Drawing.Point(678, 344)
        Me.ExitBut.Name = "ExitBut"
        Me.ExitBut.Size = New System.Drawing.Size(70, 27)
        Me.ExitBut.TabIndex = 76
        Me.ExitBut.Text = "Exit"
        Me.ExitBut.UseVisualStyleBackColor = True
        '
        'GenerateBut
        '
        Me.GenerateBut.Location = New System.Drawing.Point(237, 282)
        Me.GenerateBut.Name = "GenerateBut"
        Me.GenerateBut.Size = New System.Drawing.Size(99, 25)
        Me.GenerateBut.TabIndex = 77
        Me.GenerateBut.Text = "Generate NIT"
        Me.GenerateBut.UseVisualStyleBackColor = True
        '
        'ProgBut
        '
        Me.ProgBut.Location = New System.Drawing.Point(29, 344)
        Me.ProgBut.Name = "ProgBut"
        Me.ProgBut.Size = New System.Drawing.Size(118, 25)
        Me.ProgBut.TabIndex = 78
        Me.ProgBut.Text = "Program NIT"
        Me.ProgBut.UseVisualStyleBackColor = True
        '
        'ausgangskanalbox
        '
        Me.ausgangskanalbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ausgangskanalbox.FormattingEnabled = True
        Me.ausgangskanalbox.Location = New System.Drawing.Point(171, 344)
        Me.ausgangskanalbox.Name = "ausgangskanalbox"
        Me.ausgangskanalbox.Size = New System.Drawing.Size(98, 24)
        Me.ausgangskanalbox.TabIndex = 79
        Me.ausgangskanalbox.TabStop = False
        Me.ausgangskanalbox.Text = "S20"
        '
        'ReadNitBut
        '
        Me.ReadNitBut.Location = New System.Drawing.Point(354, 344)
        Me.ReadNitBut.Name = "ReadNitBut"
        Me.ReadNitBut.Size = New System.Drawing.Size(86, 25)
        Me.ReadNitBut.TabIndex = 80
        Me.ReadNitBut.Text = "Read card NIT"
        Me.ReadNitBut.UseVisualStyleBackColor = True
        '
        'ExportBut
        '
        Me.ExportBut.Location = New System.Drawing.Point(575, 343)
        Me.ExportBut.Name = "ExportBut"
        Me.ExportBut.Size = New System.Drawing.Size(70, 25)
        Me.ExportBut.TabIndex = 81
        Me.ExportBut.Text = "Export"
        Me.ExportBut.UseVisualStyleBackColor = True
        '
        'ImportBut
        '
        Me.ImportBut.Location = New System.Drawing.Point(499, 343)
        Me.ImportBut.Name = "ImportBut"
        Me.ImportBut.Size = New System.Drawing.Size(70, 25)
        Me.ImportBut.TabIndex = 82
        Me.ImportBut.TabStop = False
        Me.ImportBut.Text = "Import"
        Me.ImportBut.UseVisualStyleBackColor = True
        '
        'HelpText
        '
        Me.HelpText.Location = New System.Drawing.Point(563, 12)
        Me.HelpText.Multiline = True
        Me.HelpText.Name = "HelpText"
        Me.HelpText.ReadOnly = True
        Me.HelpText.Size = New System.Drawing.Size(185, 277)
        Me.HelpText.TabIndex = 83
        Me.HelpText.Text = resources.GetString("HelpText.Text")
        '
        'UpBut
        '
        Me.UpBut.Location = New System.Drawing.Point(446, 282)
        Me.UpBut.Name = "UpBut"
        Me.UpBut.Size = New System.Drawing.Size(46, 25)
        Me.UpBut.TabIndex = 84
        Me.UpBut.TabStop = False
        Me.UpBut.Text = "UP"
        Me.UpBut.UseVisualStyleBackColor = True
        '
        'DownBut
        '
        Me.DownBut.Location = New System.Drawing.Point(498, 282)
        Me.DownBut.Name = "DownBut"
        Me.DownBut.Size = New System.Drawing.Size(46, 25)
        Me.DownBut.TabIndex = 85
        Me.DownBut.TabStop = False
        Me.DownBut.Text = "Down"
        Me.DownBut.UseVisualStyleBackColor = True
        '
        'NetworkID
        '
        Me.NetworkID.Location = New System.Drawing.Point(4, 24)
        Me.NetworkID.Name = "NetworkID"
        Me.NetworkID.Size = New System.Drawing.Size(33, 20)
        Me.NetworkID.TabIndex = 86
        Me.NetworkID.Text = "1"
        '
        'NetworkName
        '
        Me.NetworkName.Location = New System.Drawing.Point(94, 24)
        Me.NetworkName.Name = "NetworkName"
        Me.NetworkName.Size = New System.Drawing.Size(94, 20)
        Me.NetworkName.TabIndex = 87
        Me.NetworkName.Text = "Cable"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "Network ID"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(91, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = "Network Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.NetworkName)
        Me.GroupBox1.Controls.Add(Me.NetworkID)
        Me.GroupBox1.Location = New System.Drawing.Point(25, 282)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(206, 56)
        Me.GroupBox1.TabIndex = 90
        Me.GroupBox1.TabStop = False
        '
        'DelNIT
        '
        Me.DelNIT.Location = New System.Drawing.Point(354, 282)
        Me.DelNIT.Name = "DelNIT"
        Me.DelNIT.Size = New System.Drawing.Size(86, 25)
        Me.DelNIT.TabIndex = 91
        Me.DelNIT.Text = "Delete NIT"
        Me.DelNIT.UseVisualStyleBackColor = True
        '
        'NITForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 390)
        Me.ControlBox = False
        Me.Controls.Add(Me.DelNIT)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DownBut)
        Me.Controls.Add(Me.UpBut)
        Me.Controls.Add(Me.HelpText)
        Me.Controls.Add(Me.ImportBut)
        Me.Controls.Add(Me.ExportBut)
        Me.Controls.Add(Me.ReadNitBut)
        Me.Controls.Add(Me.ausgangskanalbox)
        Me.Controls.Add(Me.ProgBut)
        Me.Controls.Add(Me.GenerateBut)
        Me.Controls.Add(Me.ExitBut)
        Me.Controls.Add(Me.datagrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NITForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "NIT Generator"
        CType(Me.datagrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents datagrid As System.Windows.Forms.DataGridView
    Friend WithEvents ExitBut As System.Windows.Forms.Button
    Friend WithEvents GenerateBut As System.Windows.Forms.Button
    Friend WithEvents TP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents onid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Frequency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CAM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Symboilrate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProgBut As System.Windows.Forms.Button
    Friend WithEvents ausgangskanalbox As System.Windows.Forms.ComboBox
    Friend WithEvents ReadNitBut As System.Windows.Forms.Button
    Friend WithEvents ExportBut As System.Windows.Forms.Button
    Friend WithEvents ImportBut As System.Windows.Forms.Button
    Friend WithEvents HelpText As System.Windows.Forms.TextBox
    Friend WithEvents UpBut As System.Windows.Forms.Button
    Friend WithEvents DownBut As System.Windows.Forms.Button
    Friend WithEvents NetworkID As System.Windows.Forms.TextBox
    Friend WithEvents NetworkName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DelNIT As System.Windows.Forms.Button
End Class
