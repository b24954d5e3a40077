<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class hauptform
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
        Me.components = New System.ComponentModel.Container()
        Me.ComPortBut = New System.Windows.Forms.Button()
        Me.HeadendCombo = New System.Windows.Forms.ComboBox()
        Me.HeadendTypeCombo = New System.Windows.Forms.ComboBox()
        Me.SlotCombo = New System.Windows.Forms.ComboBox()
        Me.ProtocolBut = New System.Windows.Forms.Button()
        Me.AboutBut = New System.Windows.Forms.Button()
        Me.SlotGroup = New System.Windows.Forms.GroupBox()
        Me.TunerGroupA = New System.Windows.Forms.GroupBox()
        Me.LabelA1 = New System.Windows.Forms.Label()
        Me.satfreqA = New System.Windows.Forms.TextBox()
        Me.LabelA2 = New System.Windows.Forms.Label()
        Me.symbolrateA = New System.Windows.Forms.TextBox()
        Me.LabelA3 = New System.Windows.Forms.Label()
        Me.transponderA = New System.Windows.Forms.TextBox()
        Me.LabelA4 = New System.Windows.Forms.Label()
        Me.outputqamA = New System.Windows.Forms.ComboBox()
        Me.sendalltunerdata1 = New System.Windows.Forms.Button()
        Me.StatusQamA = New System.Windows.Forms.Label()
        Me.TunerGroupB = New System.Windows.Forms.GroupBox()
        Me.LabelB1 = New System.Windows.Forms.Label()
        Me.satfreqB = New System.Windows.Forms.TextBox()
        Me.LabelB2 = New System.Windows.Forms.Label()
        Me.symbolrateB = New System.Windows.Forms.TextBox()
        Me.LabelB3 = New System.Windows.Forms.Label()
        Me.TransponderB = New System.Windows.Forms.TextBox()
        Me.LabelB4 = New System.Windows.Forms.Label()
        Me.outputqamB = New System.Windows.Forms.ComboBox()
        Me.sendalltunerdata2 = New System.Windows.Forms.Button()
        Me.StatusQamB = New System.Windows.Forms.Label()
        Me.GOTOCDBut = New System.Windows.Forms.Button()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.TransponderBut = New System.Windows.Forms.Button()
        Me.ProgBut = New System.Windows.Forms.Button()
        Me.PIDBut = New System.Windows.Forms.Button()
        Me.CIFilterBut = New System.Windows.Forms.Button()
        Me.PIDRemapBut = New System.Windows.Forms.Button()
        Me.PegelBut = New System.Windows.Forms.Button()
        Me.NITBut = New System.Windows.Forms.Button()
        Me.LCNBut = New System.Windows.Forms.Button()
        Me.OffsetBut = New System.Windows.Forms.Button()
        Me.DiagBut = New System.Windows.Forms.Button()
        Me.UberwachungBut = New System.Windows.Forms.Button()
        Me.SignalTestBut = New System.Windows.Forms.Button()
        Me.WifiBut = New System.Windows.Forms.Button()
        Me.SP1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'ComPortBut
        '
        Me.ComPortBut.Location = New System.Drawing.Point(12, 12)
        Me.ComPortBut.Size = New System.Drawing.Size(150, 23)
        Me.ComPortBut.Name = "ComPortBut"
        Me.ComPortBut.Text = "Port"
        Me.ComPortBut.UseVisualStyleBackColor = True
        '
        'HeadendCombo
        '
        Me.HeadendCombo.Location = New System.Drawing.Point(170, 13)
        Me.HeadendCombo.Size = New System.Drawing.Size(90, 21)
        Me.HeadendCombo.Name = "HeadendCombo"
        Me.HeadendCombo.FormattingEnabled = True
        Me.HeadendCombo.Items.AddRange(New Object() {"Basis 1", "Basis 2", "Basis 3", "Basis 4"})
        '
        'HeadendTypeCombo
        '
        Me.HeadendTypeCombo.Location = New System.Drawing.Point(268, 13)
        Me.HeadendTypeCombo.Size = New System.Drawing.Size(90, 21)
        Me.HeadendTypeCombo.Name = "HeadendTypeCombo"
        Me.HeadendTypeCombo.FormattingEnabled = True
        Me.HeadendTypeCombo.Items.AddRange(New Object() {"Standard", "Extended"})
        '
        'SlotCombo
        '
        Me.SlotCombo.Location = New System.Drawing.Point(366, 13)
        Me.SlotCombo.Size = New System.Drawing.Size(60, 21)
        Me.SlotCombo.Name = "SlotCombo"
        Me.SlotCombo.FormattingEnabled = True
        Me.SlotCombo.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        '
        'ProtocolBut
        '
        Me.ProtocolBut.Location = New System.Drawing.Point(434, 12)
        Me.ProtocolBut.Size = New System.Drawing.Size(80, 23)
        Me.ProtocolBut.Name = "ProtocolBut"
        Me.ProtocolBut.Text = "Protocol"
        Me.ProtocolBut.UseVisualStyleBackColor = True
        '
        'AboutBut
        '
        Me.AboutBut.Location = New System.Drawing.Point(522, 12)
        Me.AboutBut.Size = New System.Drawing.Size(60, 23)
        Me.AboutBut.Name = "AboutBut"
        Me.AboutBut.Text = "About"
        Me.AboutBut.UseVisualStyleBackColor = True
        '
        'SlotGroup
        '
        Me.SlotGroup.Location = New System.Drawing.Point(12, 42)
        Me.SlotGroup.Size = New System.Drawing.Size(580, 185)
        Me.SlotGroup.Name = "SlotGroup"
        Me.SlotGroup.Text = "Slots"
        '
        'TunerGroupA
        '
        Me.TunerGroupA.Location = New System.Drawing.Point(12, 232)
        Me.TunerGroupA.Size = New System.Drawing.Size(285, 150)
        Me.TunerGroupA.Name = "TunerGroupA"
        Me.TunerGroupA.Text = "Tuner A"
        '
        'LabelA1
        '
        Me.LabelA1.Location = New System.Drawing.Point(8, 22)
        Me.LabelA1.Size = New System.Drawing.Size(80, 16)
        Me.LabelA1.Name = "LabelA1"
        Me.LabelA1.Text = "Frequency"
        '
        'satfreqA
        '
        Me.satfreqA.Location = New System.Drawing.Point(95, 19)
        Me.satfreqA.Size = New System.Drawing.Size(80, 20)
        Me.satfreqA.Name = "satfreqA"
        '
        'LabelA2
        '
        Me.LabelA2.Location = New System.Drawing.Point(8, 46)
        Me.LabelA2.Size = New System.Drawing.Size(80, 16)
        Me.LabelA2.Name = "LabelA2"
        Me.LabelA2.Text = "Symbol rate"
        '
        'symbolrateA
        '
        Me.symbolrateA.Location = New System.Drawing.Point(95, 43)
        Me.symbolrateA.Size = New System.Drawing.Size(80, 20)
        Me.symbolrateA.Name = "symbolrateA"
        '
        'LabelA3
        '
        Me.LabelA3.Location = New System.Drawing.Point(8, 70)
        Me.LabelA3.Size = New System.Drawing.Size(80, 16)
        Me.LabelA3.Name = "LabelA3"
        Me.LabelA3.Text = "Transponder"
        '
        'transponderA
        '
        Me.transponderA.Location = New System.Drawing.Point(95, 67)
        Me.transponderA.Size = New System.Drawing.Size(180, 20)
        Me.transponderA.Name = "transponderA"
        Me.transponderA.ReadOnly = True
        '
        'LabelA4
        '
        Me.LabelA4.Location = New System.Drawing.Point(8, 94)
        Me.LabelA4.Size = New System.Drawing.Size(80, 16)
        Me.LabelA4.Name = "LabelA4"
        Me.LabelA4.Text = "Output QAM"
        '
        'outputqamA
        '
        Me.outputqamA.Location = New System.Drawing.Point(95, 91)
        Me.outputqamA.Size = New System.Drawing.Size(80, 21)
        Me.outputqamA.Name = "outputqamA"
        Me.outputqamA.FormattingEnabled = True
        Me.outputqamA.Items.AddRange(New Object() {"64", "128", "256"})
        '
        'sendalltunerdata1
        '
        Me.sendalltunerdata1.Location = New System.Drawing.Point(185, 90)
        Me.sendalltunerdata1.Size = New System.Drawing.Size(90, 23)
        Me.sendalltunerdata1.Name = "sendalltunerdata1"
        Me.sendalltunerdata1.Text = "Send"
        Me.sendalltunerdata1.UseVisualStyleBackColor = True
        '
        'StatusQamA
        '
        Me.StatusQamA.Location = New System.Drawing.Point(8, 122)
        Me.StatusQamA.Size = New System.Drawing.Size(267, 18)
        Me.StatusQamA.Name = "StatusQamA"
        Me.StatusQamA.Text = "-"
        '
        'TunerGroupB
        '
        Me.TunerGroupB.Location = New System.Drawing.Point(302, 232)
        Me.TunerGroupB.Size = New System.Drawing.Size(285, 150)
        Me.TunerGroupB.Name = "TunerGroupB"
        Me.TunerGroupB.Text = "Tuner B"
        '
        'LabelB1
        '
        Me.LabelB1.Location = New System.Drawing.Point(8, 22)
        Me.LabelB1.Size = New System.Drawing.Size(80, 16)
        Me.LabelB1.Name = "LabelB1"
        Me.LabelB1.Text = "Frequency"
        '
        'satfreqB
        '
        Me.satfreqB.Location = New System.Drawing.Point(95, 19)
        Me.satfreqB.Size = New System.Drawing.Size(80, 20)
        Me.satfreqB.Name = "satfreqB"
        '
        'LabelB2
        '
        Me.LabelB2.Location = New System.Drawing.Point(8, 46)
        Me.LabelB2.Size = New System.Drawing.Size(80, 16)
        Me.LabelB2.Name = "LabelB2"
        Me.LabelB2.Text = "Symbol rate"
        '
        'symbolrateB
        '
        Me.symbolrateB.Location = New System.Drawing.Point(95, 43)
        Me.symbolrateB.Size = New System.Drawing.Size(80, 20)
        Me.symbolrateB.Name = "symbolrateB"
        '
        'LabelB3
        '
        Me.LabelB3.Location = New System.Drawing.Point(8, 70)
        Me.LabelB3.Size = New System.Drawing.Size(80, 16)
        Me.LabelB3.Name = "LabelB3"
        Me.LabelB3.Text = "Transponder"
        '
        'TransponderB
        '
        Me.TransponderB.Location = New System.Drawing.Point(95, 67)
        Me.TransponderB.Size = New System.Drawing.Size(180, 20)
        Me.TransponderB.Name = "TransponderB"
        Me.TransponderB.ReadOnly = True
        '
        'LabelB4
        '
        Me.LabelB4.Location = New System.Drawing.Point(8, 94)
        Me.LabelB4.Size = New System.Drawing.Size(80, 16)
        Me.LabelB4.Name = "LabelB4"
        Me.LabelB4.Text = "Output QAM"
        '
        'outputqamB
        '
        Me.outputqamB.Location = New System.Drawing.Point(95, 91)
        Me.outputqamB.Size = New System.Drawing.Size(80, 21)
        Me.outputqamB.Name = "outputqamB"
        Me.outputqamB.FormattingEnabled = True
        Me.outputqamB.Items.AddRange(New Object() {"64", "128", "256"})
        '
        'sendalltunerdata2
        '
        Me.sendalltunerdata2.Location = New System.Drawing.Point(185, 90)
        Me.sendalltunerdata2.Size = New System.Drawing.Size(90, 23)
        Me.sendalltunerdata2.Name = "sendalltunerdata2"
        Me.sendalltunerdata2.Text = "Send"
        Me.sendalltunerdata2.UseVisualStyleBackColor = True
        '
        'StatusQamB
        '
        Me.StatusQamB.Location = New System.Drawing.Point(8, 122)
        Me.StatusQamB.Size = New System.Drawing.Size(267, 18)
        Me.StatusQamB.Name = "StatusQamB"
        Me.StatusQamB.Text = "-"
        '
        'GOTOCDBut
        '
        Me.GOTOCDBut.Location = New System.Drawing.Point(12, 388)
        Me.GOTOCDBut.Size = New System.Drawing.Size(60, 23)
        Me.GOTOCDBut.Name = "GOTOCDBut"
        Me.GOTOCDBut.Text = "C/D"
        Me.GOTOCDBut.UseVisualStyleBackColor = True
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(80, 392)
        Me.InfoLabel.Size = New System.Drawing.Size(510, 18)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Text = ""
        '
        'TransponderBut
        '
        Me.TransponderBut.Location = New System.Drawing.Point(12, 420)
        Me.TransponderBut.Size = New System.Drawing.Size(80, 23)
        Me.TransponderBut.Name = "TransponderBut"
        Me.TransponderBut.Text = "Transponders"
        Me.TransponderBut.UseVisualStyleBackColor = True
        '
        'ProgBut
        '
        Me.ProgBut.Location = New System.Drawing.Point(95, 420)
        Me.ProgBut.Size = New System.Drawing.Size(80, 23)
        Me.ProgBut.Name = "ProgBut"
        Me.ProgBut.Text = "Programs"
        Me.ProgBut.UseVisualStyleBackColor = True
        '
        'PIDBut
        '
        Me.PIDBut.Location = New System.Drawing.Point(178, 420)
        Me.PIDBut.Size = New System.Drawing.Size(80, 23)
        Me.PIDBut.Name = "PIDBut"
        Me.PIDBut.Text = "Program filter"
        Me.PIDBut.UseVisualStyleBackColor = True
        '
        'CIFilterBut
        '
        Me.CIFilterBut.Location = New System.Drawing.Point(261, 420)
        Me.CIFilterBut.Size = New System.Drawing.Size(80, 23)
        Me.CIFilterBut.Name = "CIFilterBut"
        Me.CIFilterBut.Text = "CI filter"
        Me.CIFilterBut.UseVisualStyleBackColor = True
        '
        'PIDRemapBut
        '
        Me.PIDRemapBut.Location = New System.Drawing.Point(344, 420)
        Me.PIDRemapBut.Size = New System.Drawing.Size(80, 23)
        Me.PIDRemapBut.Name = "PIDRemapBut"
        Me.PIDRemapBut.Text = "PID remap"
        Me.PIDRemapBut.UseVisualStyleBackColor = True
        '
        'PegelBut
        '
        Me.PegelBut.Location = New System.Drawing.Point(427, 420)
        Me.PegelBut.Size = New System.Drawing.Size(80, 23)
        Me.PegelBut.Name = "PegelBut"
        Me.PegelBut.Text = "Levels"
        Me.PegelBut.UseVisualStyleBackColor = True
        '
        'NITBut
        '
        Me.NITBut.Location = New System.Drawing.Point(510, 420)
        Me.NITBut.Size = New System.Drawing.Size(80, 23)
        Me.NITBut.Name = "NITBut"
        Me.NITBut.Text = "NIT"
        Me.NITBut.UseVisualStyleBackColor = True
        '
        'LCNBut
        '
        Me.LCNBut.Location = New System.Drawing.Point(12, 448)
        Me.LCNBut.Size = New System.Drawing.Size(80, 23)
        Me.LCNBut.Name = "LCNBut"
        Me.LCNBut.Text = "LCN"
        Me.LCNBut.UseVisualStyleBackColor = True
        '
        'OffsetBut
        '
        Me.OffsetBut.Location = New System.Drawing.Point(95, 448)
        Me.OffsetBut.Size = New System.Drawing.Size(80, 23)
        Me.OffsetBut.Name = "OffsetBut"
        Me.OffsetBut.Text = "Offsets"
        Me.OffsetBut.UseVisualStyleBackColor = True
        '
        'DiagBut
        '
        Me.DiagBut.Location = New System.Drawing.Point(178, 448)
        Me.DiagBut.Size = New System.Drawing.Size(80, 23)
        Me.DiagBut.Name = "DiagBut"
        Me.DiagBut.Text = "Diagnostics"
        Me.DiagBut.UseVisualStyleBackColor = True
        '
        'UberwachungBut
        '
        Me.UberwachungBut.Location = New System.Drawing.Point(261, 448)
        Me.UberwachungBut.Size = New System.Drawing.Size(80, 23)
        Me.UberwachungBut.Name = "UberwachungBut"
        Me.UberwachungBut.Text = "Surveillance"
        Me.UberwachungBut.UseVisualStyleBackColor = True
        '
        'SignalTestBut
        '
        Me.SignalTestBut.Location = New System.Drawing.Point(344, 448)
        Me.SignalTestBut.Size = New System.Drawing.Size(80, 23)
        Me.SignalTestBut.Name = "SignalTestBut"
        Me.SignalTestBut.Text = "Signal test"
        Me.SignalTestBut.UseVisualStyleBackColor = True
        '
        'WifiBut
        '
        Me.WifiBut.Location = New System.Drawing.Point(427, 448)
        Me.WifiBut.Size = New System.Drawing.Size(80, 23)
        Me.WifiBut.Name = "WifiBut"
        Me.WifiBut.Text = "Wifi adapter"
        Me.WifiBut.UseVisualStyleBackColor = True
        Me.Controls.Add(Me.ComPortBut)
        Me.Controls.Add(Me.HeadendCombo)
        Me.Controls.Add(Me.HeadendTypeCombo)
        Me.Controls.Add(Me.SlotCombo)
        Me.Controls.Add(Me.ProtocolBut)
        Me.Controls.Add(Me.AboutBut)
        Me.Controls.Add(Me.SlotGroup)
        Me.Controls.Add(Me.TunerGroupA)
        Me.TunerGroupA.Controls.Add(Me.LabelA1)
        Me.TunerGroupA.Controls.Add(Me.satfreqA)
        Me.TunerGroupA.Controls.Add(Me.LabelA2)
        Me.TunerGroupA.Controls.Add(Me.symbolrateA)
        Me.TunerGroupA.Controls.Add(Me.LabelA3)
        Me.TunerGroupA.Controls.Add(Me.transponderA)
        Me.TunerGroupA.Controls.Add(Me.LabelA4)
        Me.TunerGroupA.Controls.Add(Me.outputqamA)
        Me.TunerGroupA.Controls.Add(Me.sendalltunerdata1)
        Me.TunerGroupA.Controls.Add(Me.StatusQamA)
        Me.Controls.Add(Me.TunerGroupB)
        Me.TunerGroupB.Controls.Add(Me.LabelB1)
        Me.TunerGroupB.Controls.Add(Me.satfreqB)
        Me.TunerGroupB.Controls.Add(Me.LabelB2)
        Me.TunerGroupB.Controls.Add(Me.symbolrateB)
        Me.TunerGroupB.Controls.Add(Me.LabelB3)
        Me.TunerGroupB.Controls.Add(Me.TransponderB)
        Me.TunerGroupB.Controls.Add(Me.LabelB4)
        Me.TunerGroupB.Controls.Add(Me.outputqamB)
        Me.TunerGroupB.Controls.Add(Me.sendalltunerdata2)
        Me.TunerGroupB.Controls.Add(Me.StatusQamB)
        Me.Controls.Add(Me.GOTOCDBut)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.TransponderBut)
        Me.Controls.Add(Me.ProgBut)
        Me.Controls.Add(Me.PIDBut)
        Me.Controls.Add(Me.CIFilterBut)
        Me.Controls.Add(Me.PIDRemapBut)
        Me.Controls.Add(Me.PegelBut)
        Me.Controls.Add(Me.NITBut)
        Me.Controls.Add(Me.LCNBut)
        Me.Controls.Add(Me.OffsetBut)
        Me.Controls.Add(Me.DiagBut)
        Me.Controls.Add(Me.UberwachungBut)
        Me.Controls.Add(Me.SignalTestBut)
        Me.Controls.Add(Me.WifiBut)
        '
        'hauptform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 480)
        Me.Name = "hauptform"
        Me.Text = "DH8 Twin Programmer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComPortBut As System.Windows.Forms.Button
    Friend WithEvents HeadendCombo As System.Windows.Forms.ComboBox
    Friend WithEvents HeadendTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents SlotCombo As System.Windows.Forms.ComboBox
    Friend WithEvents ProtocolBut As System.Windows.Forms.Button
    Friend WithEvents AboutBut As System.Windows.Forms.Button
    Friend WithEvents SlotGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TunerGroupA As System.Windows.Forms.GroupBox
    Friend WithEvents LabelA1 As System.Windows.Forms.Label
    Friend WithEvents satfreqA As System.Windows.Forms.TextBox
    Friend WithEvents LabelA2 As System.Windows.Forms.Label
    Friend WithEvents symbolrateA As System.Windows.Forms.TextBox
    Friend WithEvents LabelA3 As System.Windows.Forms.Label
    Friend WithEvents transponderA As System.Windows.Forms.TextBox
    Friend WithEvents LabelA4 As System.Windows.Forms.Label
    Friend WithEvents outputqamA As System.Windows.Forms.ComboBox
    Friend WithEvents sendalltunerdata1 As System.Windows.Forms.Button
    Friend WithEvents StatusQamA As System.Windows.Forms.Label
    Friend WithEvents TunerGroupB As System.Windows.Forms.GroupBox
    Friend WithEvents LabelB1 As System.Windows.Forms.Label
    Friend WithEvents satfreqB As System.Windows.Forms.TextBox
    Friend WithEvents LabelB2 As System.Windows.Forms.Label
    Friend WithEvents symbolrateB As System.Windows.Forms.TextBox
    Friend WithEvents LabelB3 As System.Windows.Forms.Label
    Friend WithEvents TransponderB As System.Windows.Forms.TextBox
    Friend WithEvents LabelB4 As System.Windows.Forms.Label
    Friend WithEvents outputqamB As System.Windows.Forms.ComboBox
    Friend WithEvents sendalltunerdata2 As System.Windows.Forms.Button
    Friend WithEvents StatusQamB As System.Windows.Forms.Label
    Friend WithEvents GOTOCDBut As System.Windows.Forms.Button
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents TransponderBut As System.Windows.Forms.Button
    Friend WithEvents ProgBut As System.Windows.Forms.Button
    Friend WithEvents PIDBut As System.Windows.Forms.Button
    Friend WithEvents CIFilterBut As System.Windows.Forms.Button
    Friend WithEvents PIDRemapBut As System.Windows.Forms.Button
    Friend WithEvents PegelBut As System.Windows.Forms.Button
    Friend WithEvents NITBut As System.Windows.Forms.Button
    Friend WithEvents LCNBut As System.Windows.Forms.Button
    Friend WithEvents OffsetBut As System.Windows.Forms.Button
    Friend WithEvents DiagBut As System.Windows.Forms.Button
    Friend WithEvents UberwachungBut As System.Windows.Forms.Button
    Friend WithEvents SignalTestBut As System.Windows.Forms.Button
    Friend WithEvents WifiBut As System.Windows.Forms.Button
    Friend WithEvents SP1 As System.IO.Ports.SerialPort
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
End Class
