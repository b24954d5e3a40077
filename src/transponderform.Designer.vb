<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class transponderform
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(transponderform))
        Me.OK_Button = New System.Windows.Forms.Button
        Me.datagrid = New System.Windows.Forms.DataGridView
        Me.Tpnr = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.transponder = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Frequency = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.hv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Symboilrate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.program = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ScanDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SatelliteCol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TSID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ONID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Qam = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FECField = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Transponderlabel = New System.Windows.Forms.Label
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Satellite = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.SearchBut = New System.Windows.Forms.Button
        Me.ScanBut = New System.Windows.Forms.Button
        Me.PrintBut = New System.Windows.Forms.Button
        CType(Me.datagrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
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
        Me.datagrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tpnr, Me.transponder, Me.Frequency, Me.hv, Me.Symboilrate, Me.program, Me.ScanDate, Me.SatelliteCol, Me.TSID, Me.ONID, Me.Qam, Me.FECField})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Tomato
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.datagrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.datagrid.GridColor = System.Drawing.SystemColors.Control
        Me.datagrid.Location = New System.Drawing.Point(12, 43)
        Me.datagrid.MultiSelect = False
        Me.datagrid.Name = "datagrid"
        Me.datagrid.ReadOnly = True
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
        Me.datagrid.Size = New System.Drawing.Size(598, 245)
        Me.datagrid.TabIndex = 1
        '
        'Tpnr
        '
        Me.Tpnr.HeaderText = "Tp "
        Me.Tpnr.Name = "Tpnr"
        Me.Tpnr.ReadOnly = True
        Me.Tpnr.Width = 35
        '
        'transponder
        '
        Me.transponder.HeaderText = "Transponder"
        Me.transponder.Name = "transponder"
        Me.transponder.ReadOnly = True
        Me.transponder.Width = 130
        '
        'Frequency
        '
        Me.Frequency.HeaderText = "Freq."
        Me.Frequency.Name = "Frequency"
        Me.Frequency.ReadOnly = True
        Me.Frequency.Width = 50
        '
        'hv
        '
        Me.hv.HeaderText = "HV"
        Me.hv.Name = "hv"
        Me.hv.ReadOnly = True
        Me.hv.Width = 30
        '
        'Symboilrate
        '
        Me.Symboilrate.HeaderText = "Symb."
        Me.Symboilrate.Name = "Symboilrate"
        Me.Symboilrate.ReadOnly = True
        Me.Symboilrate.Width = 50
        '
        'program
        '
        Me.program.HeaderText = "Program"
        Me.program.Name = "program"
        Me.program.ReadOnly = True
        Me.program.Width = 200
        '
        'ScanDate
        '
        Me.ScanDate.HeaderText = "Scan date"
        Me.ScanDate.Name = "ScanDate"
        Me.ScanDate.ReadOnly = True
        '
        'SatelliteCol
        '
        Me.SatelliteCol.HeaderText = "Satellite"
        Me.SatelliteCol.Name = "SatelliteCol"
        Me.SatelliteCol.ReadOnly = True
        '
        'TSID
        '
        Me.TSID.HeaderText = "TSID"
        Me.TSID.Name = "TSID"
        Me.TSID.ReadOnly = True
        '
        'ONID
        '
        Me.ONID.HeaderText = "ONID"
        Me.ONID.Name = "ONID"
        Me.ONID.ReadOnly = True
        '
        'Qam
        '
        Me.Qam.HeaderText = "Qam"
        Me.Qam.Name = "Qam"
        Me.Qam.ReadOnly = True
        '
        'FECField
        '
        Me.FECField.HeaderText = "FEC"
        Me.FECField.Name = "FECField"
        Me.FECField.ReadOnly = True
        '
        'Transponderlabel
        '
        Me.Transponderlabel.AutoSize = True
        Me.Transponderlabel.BackColor = System.Drawing.Color.Transparent
        Me.Transponderlabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Transponderlabel.Location = New System.Drawing.Point(12, 9)
        Me.Transponderlabel.Name = "Transponderlabel"
        Me.Transponderlabel.Size = New System.Drawing.Size(107, 20)
        Me.Transponderlabel.TabIndex = 2
        Me.Transponderlabel.Text = "Transponders"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(467, 294)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Satellite
        '
        Me.Satellite.FormattingEnabled = True
        Me.Satellite.Location = New System.Drawing.Point(102, 294)
        Me.Satellite.Name = "Satellite"
        Me.Satellite.Size = New System.Drawing.Size(117, 21)
        Me.Satellite.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(19, 297)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Select Satellite"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 321)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(138, 25)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Reset  transponders"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SearchBut
        '
        Me.SearchBut.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SearchBut.Location = New System.Drawing.Point(262, 297)
        Me.SearchBut.Name = "SearchBut"
        Me.SearchBut.Size = New System.Drawing.Size(67, 23)
        Me.SearchBut.TabIndex = 5
        Me.SearchBut.Text = "Search"
        '
        'ScanBut
        '
        Me.ScanBut.Location = New System.Drawing.Point(327, 12)
        Me.ScanBut.Name = "ScanBut"
        Me.ScanBut.Size = New System.Drawing.Size(75, 25)
        Me.ScanBut.TabIndex = 6
        Me.ScanBut.Text = "Scan"
        Me.ScanBut.UseVisualStyleBackColor = True
        '
        'PrintBut
        '
        Me.PrintBut.Location = New System.Drawing.Point(557, 12)
        Me.PrintBut.Name = "PrintBut"
        Me.PrintBut.Size = New System.Drawing.Size(53, 25)
        Me.PrintBut.TabIndex = 7
        Me.PrintBut.Text = "Print"
        Me.PrintBut.UseVisualStyleBackColor = True
        '
        'transponderform
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(631, 350)
        Me.ControlBox = False
        Me.Controls.Add(Me.PrintBut)
        Me.Controls.Add(Me.ScanBut)
        Me.Controls.Add(Me.SearchBut)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Satellite)
        Me.Controls.Add(Me.Transponderlabel)
        Me.Controls.Add(Me.datagrid)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "transponderform"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.datagrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents datagrid As System.Windows.Forms.DataGridView
    Friend WithEvents Transponderlabel As System.Windows.Forms.Label
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Satellite As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SearchBut As System.Windows.Forms.Button
    Friend WithEvents ScanBut As System.Windows.Forms.Button
    Friend WithEvents PrintBut As System.Windows.Forms.Button
    Friend WithEvents Tpnr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents transponder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Frequency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Symboilrate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents program As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScanDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SatelliteCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TSID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ONID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Qam As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FECField As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
