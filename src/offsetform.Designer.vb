<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OffSetForm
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
        Me.OffA2 = New System.Windows.Forms.RadioButton()
        Me.OffA7 = New System.Windows.Forms.RadioButton()
        Me.OffA6 = New System.Windows.Forms.RadioButton()
        Me.OffA5 = New System.Windows.Forms.RadioButton()
        Me.OffA8 = New System.Windows.Forms.RadioButton()
        Me.OffA3 = New System.Windows.Forms.RadioButton()
        Me.OffA4 = New System.Windows.Forms.RadioButton()
        Me.OffA0 = New System.Windows.Forms.RadioButton()
        Me.OffA1 = New System.Windows.Forms.RadioButton()
        Me.OffA9 = New System.Windows.Forms.RadioButton()
        Me.OffSetABox = New System.Windows.Forms.GroupBox()
        Me.OffAA = New System.Windows.Forms.CheckBox()
        Me.AMin = New System.Windows.Forms.CheckBox()
        Me.OffSetBBox = New System.Windows.Forms.GroupBox()
        Me.OffBA = New System.Windows.Forms.CheckBox()
        Me.BMin = New System.Windows.Forms.CheckBox()
        Me.OffB9 = New System.Windows.Forms.RadioButton()
        Me.OffB1 = New System.Windows.Forms.RadioButton()
        Me.OffB0 = New System.Windows.Forms.RadioButton()
        Me.OffB4 = New System.Windows.Forms.RadioButton()
        Me.OffB3 = New System.Windows.Forms.RadioButton()
        Me.OffB8 = New System.Windows.Forms.RadioButton()
        Me.OffB5 = New System.Windows.Forms.RadioButton()
        Me.OffB6 = New System.Windows.Forms.RadioButton()
        Me.OffB7 = New System.Windows.Forms.RadioButton()
        Me.OffB2 = New System.Windows.Forms.RadioButton()
        Me.SaveBut = New System.Windows.Forms.Button()
        Me.Slot1 = New System.Windows.Forms.RadioButton()
        Me.Slot4 = New System.Windows.Forms.RadioButton()
        Me.Slot3 = New System.Windows.Forms.RadioButton()
        Me.Slot8 = New System.Windows.Forms.RadioButton()
        Me.Slot5 = New System.Windows.Forms.RadioButton()
        Me.Slot6 = New System.Windows.Forms.RadioButton()
        Me.Slot7 = New System.Windows.Forms.RadioButton()
        Me.Slot2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CloseBut = New System.Windows.Forms.Button()
        Me.KanalLabel = New System.Windows.Forms.Label()
        Me.SetHDMIBut = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.VorBut = New System.Windows.Forms.Button()
        Me.ZuruckBut = New System.Windows.Forms.Button()
        Me.StartBut = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Load4But = New System.Windows.Forms.Button()
        Me.Load3But = New System.Windows.Forms.Button()
        Me.Load2But = New System.Windows.Forms.Button()
        Me.Load1But = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ResetTestBut = New System.Windows.Forms.Button()
        Me.OffSetABox.SuspendLayout()
        Me.OffSetBBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OffA2
        '
        Me.OffA2.AutoSize = True
        Me.OffA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffA2.Location = New System.Drawing.Point(164, 16)
        Me.OffA2.Name = "OffA2"
        Me.OffA2.Size = New System.Drawing.Size(37, 24)
        Me.OffA2.TabIndex = 0
        Me.OffA2.Text = "2"
        Me.OffA2.UseVisualStyleBackColor = True
        '
        'OffA7
        '
        Me.OffA7.AutoSize = True
        Me.OffA7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffA7.Location = New System.Drawing.Point(434, 16)
        Me.OffA7.Name = "OffA7"
        Me.OffA7.Size = New System.Drawing.Size(37, 24)
        Me.OffA7.TabIndex = 1
        Me.OffA7.Text = "7"
        Me.OffA7.UseVisualStyleBackColor = True
        '
        'OffA6
        '
        Me.OffA6.AutoSize = True
        Me.OffA6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffA6.Location = New System.Drawing.Point(380, 16)
        Me.OffA6.Name = "OffA6"
        Me.OffA6.Size = New System.Drawing.Size(37, 24)
        Me.OffA6.TabIndex = 2
        Me.OffA6.Text = "6"
        Me.OffA6.UseVisualStyleBackColor = True
        '
        'OffA5
        '
        Me.OffA5.AutoSize = True
        Me.OffA5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffA5.Location = New System.Drawing.Point(326, 16)
        Me.OffA5.Name = "OffA5"
        Me.OffA5.Size = New System.Drawing.Size(37, 24)
        Me.OffA5.TabIndex = 3
        Me.OffA5.Text = "5"
        Me.OffA5.UseVisualStyleBackColor = True
        '
        'OffA8
        '
        Me.OffA8.AutoSize = True
        Me.OffA8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffA8.Location = New System.Drawing.Point(488, 16)
        Me.OffA8.Name = "OffA8"
        Me.OffA8.Size = New System.Drawing.Size(37, 24)
        Me.OffA8.TabIndex = 4
        Me.OffA8.Text = "8"
        Me.OffA8.UseVisualStyleBackColor = True
        '
        'OffA3
        '
        Me.OffA3.AutoSize = True
        Me.OffA3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffA3.Location = New System.Drawing.Point(218, 16)
        Me.OffA3.Name = "OffA3"
        Me.OffA3.Size = New System.Drawing.Size(37, 24)
        Me.OffA3.TabIndex = 5
        Me.OffA3.Text = "3"
        Me.OffA3.UseVisualStyleBackColor = True
        '
        'OffA4
        '
        Me.OffA4.AutoSize = True
        Me.OffA4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffA4.Location = New System.Drawing.Point(272, 16)
        Me.OffA4.Name = "OffA4"
        Me.OffA4.Size = New System.Drawing.Size(37, 24)
        Me.OffA4.TabIndex = 6
        Me.OffA4.Text = "4"
        Me.OffA4.UseVisualStyleBackColor = True
        '
        'OffA0
        '
        Me.OffA0.AutoSize = True
        Me.OffA0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffA0.Location = New System.Drawing.Point(56, 16)
        Me.OffA0.Name = "OffA0"
        Me.OffA0.Size = New System.Drawing.Size(37, 24)
        Me.OffA0.TabIndex = 7
        Me.OffA0.Text = "0"
        Me.OffA0.UseVisualStyleBackColor = True
        '
        'OffA1
        '
        Me.OffA1.AutoSize = True
        Me.OffA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffA1.Location = New System.Drawing.Point(110, 16)
        Me.OffA1.Name = "OffA1"
        Me.OffA1.Size = New System.Drawing.Size(37, 24)
        Me.OffA1.TabIndex = 8
        Me.OffA1.Text = "1"
        Me.OffA1.UseVisualStyleBackColor = True
        '
        'OffA9
        '
        Me.OffA9.AutoSize = True
        Me.OffA9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffA9.Location = New System.Drawing.Point(542, 16)
        Me.OffA9.Name = "OffA9"
        Me.OffA9.Size = New System.Drawing.Size(37, 24)
        Me.OffA9.TabIndex = 9
        Me.OffA9.Text = "9"
        Me.OffA9.UseVisualStyleBackColor = True
        '
        'OffSetABox
        '
        Me.OffSetABox.Controls.Add(Me.OffAA)
        Me.OffSetABox.Controls.Add(Me.AMin)
        Me.OffSetABox.Controls.Add(Me.OffA9)
        Me.OffSetABox.Controls.Add(Me.OffA1)
        Me.OffSetABox.Controls.Add(Me.OffA0)
        Me.OffSetABox.Controls.Add(Me.OffA4)
        Me.OffSetABox.Controls.Add(Me.OffA3)
        Me.OffSetABox.Controls.Add(Me.OffA8)
        Me.OffSetABox.Controls.Add(Me.OffA5)
        Me.OffSetABox.Controls.Add(Me.OffA6)
        Me.OffSetABox.Controls.Add(Me.OffA7)
        Me.OffSetABox.Controls.Add(Me.OffA2)
        Me.OffSetABox.Location = New System.Drawing.Point(35, 67)
        Me.OffSetABox.Name = "OffSetABox"
        Me.OffSetABox.Size = New System.Drawing.Size(656, 59)
        Me.OffSetABox.TabIndex = 10
        Me.OffSetABox.TabStop = False
        Me.OffSetABox.Text = "OffSetA"
        '
        'OffAA
        '
        Me.OffAA.AutoSize = True
        Me.OffAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffAA.Location = New System.Drawing.Point(596, 16)
        Me.OffAA.Name = "OffAA"
        Me.OffAA.Size = New System.Drawing.Size(40, 24)
        Me.OffAA.TabIndex = 11
        Me.OffAA.Text = "A"
        Me.OffAA.UseVisualStyleBackColor = True
        '
        'AMin
        '
        Me.AMin.AutoSize = True
        Me.AMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AMin.Location = New System.Drawing.Point(6, 21)
        Me.AMin.Name = "AMin"
        Me.AMin.Size = New System.Drawing.Size(34, 24)
        Me.AMin.TabIndex = 10
        Me.AMin.Text = "-"
        Me.AMin.UseVisualStyleBackColor = True
        '
        'OffSetBBox
        '
        Me.OffSetBBox.Controls.Add(Me.OffBA)
        Me.OffSetBBox.Controls.Add(Me.BMin)
        Me.OffSetBBox.Controls.Add(Me.OffB9)
        Me.OffSetBBox.Controls.Add(Me.OffB1)
        Me.OffSetBBox.Controls.Add(Me.OffB0)
        Me.OffSetBBox.Controls.Add(Me.OffB4)
        Me.OffSetBBox.Controls.Add(Me.OffB3)
        Me.OffSetBBox.Controls.Add(Me.OffB8)
        Me.OffSetBBox.Controls.Add(Me.OffB5)
        Me.OffSetBBox.Controls.Add(Me.OffB6)
        Me.OffSetBBox.Controls.Add(Me.OffB7)
        Me.OffSetBBox.Controls.Add(Me.OffB2)
        Me.OffSetBBox.Location = New System.Drawing.Point(35, 132)
        Me.OffSetBBox.Name = "OffSetBBox"
        Me.OffSetBBox.Size = New System.Drawing.Size(656, 59)
        Me.OffSetBBox.TabIndex = 11
        Me.OffSetBBox.TabStop = False
        Me.OffSetBBox.Text = "OffSetB"
        '
        'OffBA
        '
        Me.OffBA.AutoSize = True
        Me.OffBA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffBA.Location = New System.Drawing.Point(595, 17)
        Me.OffBA.Name = "OffBA"
        Me.OffBA.Size = New System.Drawing.Size(40, 24)
        Me.OffBA.TabIndex = 12
        Me.OffBA.Text = "A"
        Me.OffBA.UseVisualStyleBackColor = True
        '
        'BMin
        '
        Me.BMin.AutoSize = True
        Me.BMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BMin.Location = New System.Drawing.Point(8, 23)
        Me.BMin.Name = "BMin"
        Me.BMin.Size = New System.Drawing.Size(34, 24)
        Me.BMin.TabIndex = 10
        Me.BMin.Text = "-"
        Me.BMin.UseVisualStyleBackColor = True
        '
        'OffB9
        '
        Me.OffB9.AutoSize = True
        Me.OffB9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffB9.Location = New System.Drawing.Point(541, 16)
        Me.OffB9.Name = "OffB9"
        Me.OffB9.Size = New System.Drawing.Size(37, 24)
        Me.OffB9.TabIndex = 9
        Me.OffB9.Text = "9"
        Me.OffB9.UseVisualStyleBackColor = True
        '
        'OffB1
        '
        Me.OffB1.AutoSize = True
        Me.OffB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffB1.Location = New System.Drawing.Point(109, 16)
        Me.OffB1.Name = "OffB1"
        Me.OffB1.Size = New System.Drawing.Size(37, 24)
        Me.OffB1.TabIndex = 8
        Me.OffB1.Text = "1"
        Me.OffB1.UseVisualStyleBackColor = True
        '
        'OffB0
        '
        Me.OffB0.AutoSize = True
        Me.OffB0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffB0.Location = New System.Drawing.Point(55, 16)
        Me.OffB0.Name = "OffB0"
        Me.OffB0.Size = New System.Drawing.Size(37, 24)
        Me.OffB0.TabIndex = 7
        Me.OffB0.Text = "0"
        Me.OffB0.UseVisualStyleBackColor = True
        '
        'OffB4
        '
        Me.OffB4.AutoSize = True
        Me.OffB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffB4.Location = New System.Drawing.Point(271, 16)
        Me.OffB4.Name = "OffB4"
        Me.OffB4.Size = New System.Drawing.Size(37, 24)
        Me.OffB4.TabIndex = 6
        Me.OffB4.Text = "4"
        Me.OffB4.UseVisualStyleBackColor = True
        '
        'OffB3
        '
        Me.OffB3.AutoSize = True
        Me.OffB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffB3.Location = New System.Drawing.Point(217, 16)
        Me.OffB3.Name = "OffB3"
        Me.OffB3.Size = New System.Drawing.Size(37, 24)
        Me.OffB3.TabIndex = 5
        Me.OffB3.Text = "3"
        Me.OffB3.UseVisualStyleBackColor = True
        '
        'OffB8
        '
        Me.OffB8.AutoSize = True
        Me.OffB8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffB8.Location = New System.Drawing.Point(487, 16)
        Me.OffB8.Name = "OffB8"
        Me.OffB8.Size = New System.Drawing.Size(37, 24)
        Me.OffB8.TabIndex = 4
        Me.OffB8.Text = "8"
        Me.OffB8.UseVisualStyleBackColor = True
        '
        'OffB5
        '
        Me.OffB5.AutoSize = True
        Me.OffB5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffB5.Location = New System.Drawing.Point(325, 16)
        Me.OffB5.Name = "OffB5"
        Me.OffB5.Size = New System.Drawing.Size(37, 24)
        Me.OffB5.TabIndex = 3
        Me.OffB5.Text = "5"
        Me.OffB5.UseVisualStyleBackColor = True
        '
        'OffB6
        '
        Me.OffB6.AutoSize = True
        Me.OffB6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffB6.Location = New System.Drawing.Point(379, 16)
        Me.OffB6.Name = "OffB6"
        Me.OffB6.Size = New System.Drawing.Size(37, 24)
        Me.OffB6.TabIndex = 2
        Me.OffB6.Text = "6"
        Me.OffB6.UseVisualStyleBackColor = True
        '
        'OffB7
        '
        Me.OffB7.AutoSize = True
        Me.OffB7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffB7.Location = New System.Drawing.Point(433, 16)
        Me.OffB7.Name = "OffB7"
        Me.OffB7.Size = New System.Drawing.Size(37, 24)
        Me.OffB7.TabIndex = 1
        Me.OffB7.Text = "7"
        Me.OffB7.UseVisualStyleBackColor = True
        '
        'OffB2
        '
        Me.OffB2.AutoSize = True
        Me.OffB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffB2.Location = New System.Drawing.Point(163, 16)
        Me.OffB2.Name = "OffB2"
        Me.OffB2.Size = New System.Drawing.Size(37, 24)
        Me.OffB2.TabIndex = 0
        Me.OffB2.Text = "2"
        Me.OffB2.UseVisualStyleBackColor = True
        '
        'SaveBut
        '
        Me.SaveBut.Location = New System.Drawing.Point(673, 208)
        Me.SaveBut.Name = "SaveBut"
        Me.SaveBut.Size = New System.Drawing.Size(82, 64)
        Me.SaveBut.TabIndex = 13
        Me.SaveBut.Text = "Save"
        Me.SaveBut.UseVisualStyleBackColor = True
        '
        'Slot1
        '
        Me.Slot1.AutoSize = True
        Me.Slot1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slot1.Location = New System.Drawing.Point(32, 11)
        Me.Slot1.Name = "Slot1"
        Me.Slot1.Size = New System.Drawing.Size(34, 20)
        Me.Slot1.TabIndex = 20
        Me.Slot1.Text = "1"
        Me.Slot1.UseVisualStyleBackColor = True
        '
        'Slot4
        '
        Me.Slot4.AutoSize = True
        Me.Slot4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slot4.Location = New System.Drawing.Point(239, 11)
        Me.Slot4.Name = "Slot4"
        Me.Slot4.Size = New System.Drawing.Size(34, 20)
        Me.Slot4.TabIndex = 18
        Me.Slot4.Text = "4"
        Me.Slot4.UseVisualStyleBackColor = True
        '
        'Slot3
        '
        Me.Slot3.AutoSize = True
        Me.Slot3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slot3.Location = New System.Drawing.Point(170, 11)
        Me.Slot3.Name = "Slot3"
        Me.Slot3.Size = New System.Drawing.Size(34, 20)
        Me.Slot3.TabIndex = 17
        Me.Slot3.Text = "3"
        Me.Slot3.UseVisualStyleBackColor = True
        '
        'Slot8
        '
        Me.Slot8.AutoSize = True
        Me.Slot8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slot8.Location = New System.Drawing.Point(515, 11)
        Me.Slot8.Name = "Slot8"
        Me.Slot8.Size = New System.Drawing.Size(34, 20)
        Me.Slot8.TabIndex = 16
        Me.Slot8.Text = "8"
        Me.Slot8.UseVisualStyleBackColor = True
        '
        'Slot5
        '
        Me.Slot5.AutoSize = True
        Me.Slot5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slot5.Location = New System.Drawing.Point(308, 11)
        Me.Slot5.Name = "Slot5"
        Me.Slot5.Size = New System.Drawing.Size(34, 20)
        Me.Slot5.TabIndex = 15
        Me.Slot5.Text = "5"
        Me.Slot5.UseVisualStyleBackColor = True
        '
        'Slot6
        '
        Me.Slot6.AutoSize = True
        Me.Slot6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slot6.Location = New System.Drawing.Point(377, 11)
        Me.Slot6.Name = "Slot6"
        Me.Slot6.Size = New System.Drawing.Size(34, 20)
        Me.Slot6.TabIndex = 14
        Me.Slot6.Text = "6"
        Me.Slot6.UseVisualStyleBackColor = True
        '
        'Slot7
        '
        Me.Slot7.AutoSize = True
        Me.Slot7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slot7.Location = New System.Drawing.Point(446, 11)
        Me.Slot7.Name = "Slot7"
        Me.Slot7.Size = New System.Drawing.Size(34, 20)
        Me.Slot7.TabIndex = 13
        Me.Slot7.Text = "7"
        Me.Slot7.UseVisualStyleBackColor = True
        '
        'Slot2
        '
        Me.Slot2.AutoSize = True
        Me.Slot2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Slot2.Location = New System.Drawing.Point(101, 11)
        Me.Slot2.Name = "Slot2"
        Me.Slot2.Size = New System.Drawing.Size(34, 20)
        Me.Slot2.TabIndex = 12
        Me.Slot2.Text = "2"
        Me.Slot2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Slot1)
        Me.GroupBox1.Controls.Add(Me.Slot4)
        Me.GroupBox1.Controls.Add(Me.Slot3)
        Me.GroupBox1.Controls.Add(Me.Slot8)
        Me.GroupBox1.Controls.Add(Me.Slot6)
        Me.GroupBox1.Controls.Add(Me.Slot5)
        Me.GroupBox1.Controls.Add(Me.Slot2)
        Me.GroupBox1.Controls.Add(Me.Slot7)
        Me.GroupBox1.Location = New System.Drawing.Point(105, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(586, 37)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Slot"
        '
        'CloseBut
        '
        Me.CloseBut.Location = New System.Drawing.Point(664, 397)
        Me.CloseBut.Name = "CloseBut"
        Me.CloseBut.Size = New System.Drawing.Size(82, 80)
        Me.CloseBut.TabIndex = 14
        Me.CloseBut.Text = "Close"
        Me.CloseBut.UseVisualStyleBackColor = True
        '
        'KanalLabel
        '
        Me.KanalLabel.AutoSize = True
        Me.KanalLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KanalLabel.Location = New System.Drawing.Point(40, 208)
        Me.KanalLabel.Name = "KanalLabel"
        Me.KanalLabel.Size = New System.Drawing.Size(47, 16)
        Me.KanalLabel.TabIndex = 15
        Me.KanalLabel.Text = "Kanal"
        '
        'SetHDMIBut
        '
        Me.SetHDMIBut.Location = New System.Drawing.Point(12, 11)
        Me.SetHDMIBut.Name = "SetHDMIBut"
        Me.SetHDMIBut.Size = New System.Drawing.Size(35, 28)
        Me.SetHDMIBut.TabIndex = 16
        Me.SetHDMIBut.Text = "."
        Me.SetHDMIBut.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Items.AddRange(New Object() {"123", "123", "123"})
        Me.ListBox1.Location = New System.Drawing.Point(56, 21)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(222, 180)
        Me.ListBox1.TabIndex = 17
        '
        'VorBut
        '
        Me.VorBut.Location = New System.Drawing.Point(307, 108)
        Me.VorBut.Name = "VorBut"
        Me.VorBut.Size = New System.Drawing.Size(82, 53)
        Me.VorBut.TabIndex = 18
        Me.VorBut.Text = ">>"
        Me.VorBut.UseVisualStyleBackColor = True
        '
        'ZuruckBut
        '
        Me.ZuruckBut.Location = New System.Drawing.Point(307, 64)
        Me.ZuruckBut.Name = "ZuruckBut"
        Me.ZuruckBut.Size = New System.Drawing.Size(82, 38)
        Me.ZuruckBut.TabIndex = 19
        Me.ZuruckBut.TabStop = False
        Me.ZuruckBut.Text = "<<"
        Me.ZuruckBut.UseVisualStyleBackColor = True
        '
        'StartBut
        '
        Me.StartBut.Location = New System.Drawing.Point(307, 15)
        Me.StartBut.Name = "StartBut"
        Me.StartBut.Size = New System.Drawing.Size(82, 43)
        Me.StartBut.TabIndex = 20
        Me.StartBut.Text = "Start"
        Me.StartBut.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ResetTestBut)
        Me.GroupBox2.Controls.Add(Me.Load4But)
        Me.GroupBox2.Controls.Add(Me.Load3But)
        Me.GroupBox2.Controls.Add(Me.Load2But)
        Me.GroupBox2.Controls.Add(Me.Load1But)
        Me.GroupBox2.Controls.Add(Me.StartBut)
        Me.GroupBox2.Controls.Add(Me.ZuruckBut)
        Me.GroupBox2.Controls.Add(Me.VorBut)
        Me.GroupBox2.Controls.Add(Me.ListBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(35, 269)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(623, 215)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Batch"
        '
        'Load4But
        '
        Me.Load4But.Location = New System.Drawing.Point(433, 129)
        Me.Load4But.Name = "Load4But"
        Me.Load4But.Size = New System.Drawing.Size(82, 32)
        Me.Load4But.TabIndex = 25
        Me.Load4But.Text = "Batchfile 4"
        Me.Load4But.UseVisualStyleBackColor = True
        '
        'Load3But
        '
        Me.Load3But.Location = New System.Drawing.Point(434, 91)
        Me.Load3But.Name = "Load3But"
        Me.Load3But.Size = New System.Drawing.Size(82, 32)
        Me.Load3But.TabIndex = 24
        Me.Load3But.Text = "Batchfile 3"
        Me.Load3But.UseVisualStyleBackColor = True
        '
        'Load2But
        '
        Me.Load2But.Location = New System.Drawing.Point(434, 53)
        Me.Load2But.Name = "Load2But"
        Me.Load2But.Size = New System.Drawing.Size(82, 32)
        Me.Load2But.TabIndex = 23
        Me.Load2But.Text = "Batchfile 2"
        Me.Load2But.UseVisualStyleBackColor = True
        '
        'Load1But
        '
        Me.Load1But.Location = New System.Drawing.Point(433, 15)
        Me.Load1But.Name = "Load1But"
        Me.Load1But.Size = New System.Drawing.Size(82, 32)
        Me.Load1But.TabIndex = 22
        Me.Load1But.Text = "Batchfile 1"
        Me.Load1But.UseVisualStyleBackColor = True
        '
        'ResetTestBut
        '
        Me.ResetTestBut.Location = New System.Drawing.Point(433, 176)
        Me.ResetTestBut.Name = "ResetTestBut"
        Me.ResetTestBut.Size = New System.Drawing.Size(175, 32)
        Me.ResetTestBut.TabIndex = 26
        Me.ResetTestBut.Text = "Reset Test"
        Me.ResetTestBut.UseVisualStyleBackColor = True
        '
        'OffSetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(767, 490)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.SetHDMIBut)
        Me.Controls.Add(Me.KanalLabel)
        Me.Controls.Add(Me.CloseBut)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.SaveBut)
        Me.Controls.Add(Me.OffSetBBox)
        Me.Controls.Add(Me.OffSetABox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MinimizeBox = False
        Me.Name = "OffSetForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OffSet"
        Me.OffSetABox.ResumeLayout(False)
        Me.OffSetABox.PerformLayout()
        Me.OffSetBBox.ResumeLayout(False)
        Me.OffSetBBox.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OffA2 As System.Windows.Forms.RadioButton
    Friend WithEvents OffA7 As System.Windows.Forms.RadioButton
    Friend WithEvents OffA6 As System.Windows.Forms.RadioButton
    Friend WithEvents OffA5 As System.Windows.Forms.RadioButton
    Friend WithEvents OffA8 As System.Windows.Forms.RadioButton
    Friend WithEvents OffA3 As System.Windows.Forms.RadioButton
    Friend WithEvents OffA4 As System.Windows.Forms.RadioButton
    Friend WithEvents OffA0 As System.Windows.Forms.RadioButton
    Friend WithEvents OffA1 As System.Windows.Forms.RadioButton
    Friend WithEvents OffA9 As System.Windows.Forms.RadioButton
    Friend WithEvents OffSetABox As System.Windows.Forms.GroupBox
    Friend WithEvents AMin As System.Windows.Forms.CheckBox
    Friend WithEvents OffSetBBox As System.Windows.Forms.GroupBox
    Friend WithEvents BMin As System.Windows.Forms.CheckBox
    Friend WithEvents OffB9 As System.Windows.Forms.RadioButton
    Friend WithEvents OffB1 As System.Windows.Forms.RadioButton
    Friend WithEvents OffB0 As System.Windows.Forms.RadioButton
    Friend WithEvents OffB4 As System.Windows.Forms.RadioButton
    Friend WithEvents OffB3 As System.Windows.Forms.RadioButton
    Friend WithEvents OffB8 As System.Windows.Forms.RadioButton
    Friend WithEvents OffB5 As System.Windows.Forms.RadioButton
    Friend WithEvents OffB6 As System.Windows.Forms.RadioButton
    Friend WithEvents OffB7 As System.Windows.Forms.RadioButton
    Friend WithEvents OffB2 As System.Windows.Forms.RadioButton
    Friend WithEvents SaveBut As System.Windows.Forms.Button
    Friend WithEvents OffAA As System.Windows.Forms.CheckBox
    Friend WithEvents OffBA As System.Windows.Forms.CheckBox
    Friend WithEvents Slot1 As System.Windows.Forms.RadioButton
    Friend WithEvents Slot4 As System.Windows.Forms.RadioButton
    Friend WithEvents Slot3 As System.Windows.Forms.RadioButton
    Friend WithEvents Slot8 As System.Windows.Forms.RadioButton
    Friend WithEvents Slot5 As System.Windows.Forms.RadioButton
    Friend WithEvents Slot6 As System.Windows.Forms.RadioButton
    Friend WithEvents Slot7 As System.Windows.Forms.RadioButton
    Friend WithEvents Slot2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CloseBut As System.Windows.Forms.Button
    Friend WithEvents KanalLabel As System.Windows.Forms.Label
    Friend WithEvents SetHDMIBut As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents VorBut As System.Windows.Forms.Button
    Friend WithEvents ZuruckBut As System.Windows.Forms.Button
    Friend WithEvents StartBut As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Load4But As System.Windows.Forms.Button
    Friend WithEvents Load3But As System.Windows.Forms.Button
    Friend WithEvents Load2But As System.Windows.Forms.Button
    Friend WithEvents Load1But As System.Windows.Forms.Button
    Friend WithEvents ResetTestBut As System.Windows.Forms.Button
End Class
