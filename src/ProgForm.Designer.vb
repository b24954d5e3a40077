<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgForm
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.datagrid = New System.Windows.Forms.DataGridView()
        Me.Fav = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.program = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tpnr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.transponder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Frequency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Symboilrate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Symb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Scan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Programlabel = New System.Windows.Forms.Label()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Satellite = New System.Windows.Forms.ComboBox()
        CType(Me.datagrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'datagrid
        '
        Me.datagrid.AllowUserToAddRows = False
        Me.datagrid.AllowUserToDeleteRows = False
        Me.datagrid.AllowUserToResizeColumns = False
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
        Me.datagrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Fav, Me.program, Me.Tpnr, Me.transponder, Me.Frequency, Me.hv, Me.Symboilrate, Me.Symb, Me.Scan})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Tomato
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.datagrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.datagrid.GridColor = System.Drawing.SystemColors.Control
        Me.datagrid.Location = New System.Drawing.Point(16, 32)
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
        Me.datagrid.Size = New System.Drawing.Size(610, 245)
        Me.datagrid.TabIndex = 2
        '
        'Fav
        '
        Me.Fav.HeaderText = "Fav"
        Me.Fav.Name = "Fav"
        Me.Fav.ReadOnly = True
        Me.Fav.Width = 60
        '
        'program
        '
        Me.program.HeaderText = "Program"
        Me.program.Name = "program"
        Me.program.ReadOnly = True
        Me.program.Width = 120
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
        Me.transponder.Width = 145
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
        Me.Symboilrate.FillWeight = 85.0!
        Me.Symboilrate.HeaderText = "Sat"
        Me.Symboilrate.Name = "Symboilrate"
        Me.Symboilrate.ReadOnly = True
        Me.Symboilrate.Width = 75
        '
        'Symb
        '
        Me.Symb.HeaderText = "Symb"
        Me.Symb.Name = "Symb"
        Me.Symb.ReadOnly = True
        Me.Symb.Visible = False
        '
        'Scan
        '
        Me.Scan.HeaderText = "Scan"
        Me.Scan.Name = "Scan"
        Me.Scan.ReadOnly = True
        '
        'Programlabel
        '
        Me.Programlabel.AutoSize = True
        Me.Programlabel.BackColor = System.Drawing.Color.Transparent
        Me.Programlabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Programlabel.Location = New System.Drawing.Point(12, 9)
        Me.Programlabel.Name = "Programlabel"
        Me.Programlabel.Size = New System.Drawing.Size(77, 20)
        Me.Programlabel.TabIndex = 3
        Me.Programlabel.Text = "Programs"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(481, 289)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(554, 289)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(13, 289)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Select Satellite"
        '
        'Satellite
        '
        Me.Satellite.FormattingEnabled = True
        Me.Satellite.Location = New System.Drawing.Point(96, 286)
        Me.Satellite.Name = "Satellite"
        Me.Satellite.Size = New System.Drawing.Size(152, 21)
        Me.Satellite.TabIndex = 6
        '
        'ProgForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 324)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Satellite)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Programlabel)
        Me.Controls.Add(Me.datagrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProgForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.datagrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents datagrid As System.Windows.Forms.DataGridView
    Friend WithEvents Programlabel As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Satellite As System.Windows.Forms.ComboBox
    Friend WithEvents Fav As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents program As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tpnr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents transponder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Frequency As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Symboilrate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Symb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Scan As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
