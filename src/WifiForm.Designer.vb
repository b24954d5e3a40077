<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WifiForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WifiForm))
        Me.CloseBut = New System.Windows.Forms.Button
        Me.ScanBut = New System.Windows.Forms.Button
        Me.SSIDTextBox = New System.Windows.Forms.TextBox
        Me.PasswortTextBox = New System.Windows.Forms.TextBox
        Me.ConnectBut = New System.Windows.Forms.Button
        Me.SSIDScannListBox = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ChangeBut = New System.Windows.Forms.Button
        Me.APPasswordTextBox = New System.Windows.Forms.TextBox
        Me.APNameTextBox = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.PortCombo = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.IpComboList = New System.Windows.Forms.ComboBox
        Me.searchadapterBut = New System.Windows.Forms.Button
        Me.UseTCPCheckBox = New System.Windows.Forms.CheckBox
        Me.ServerAdressTextBox = New System.Windows.Forms.TextBox
        Me.ClientAdressTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ServerPortDrop = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.UseInternetCheckBox = New System.Windows.Forms.CheckBox
        Me.DeleteallBut = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ChangePortBut = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.LEDOFFBUT = New System.Windows.Forms.Button
        Me.LedOnBut = New System.Windows.Forms.Button
        Me.WifiAnleingBox = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'CloseBut
        '
        Me.CloseBut.Location = New System.Drawing.Point(460, 320)
        Me.CloseBut.Name = "CloseBut"
        Me.CloseBut.Size = New System.Drawing.Size(58, 26)
        Me.CloseBut.TabIndex = 0
        Me.CloseBut.Text = "Close"
        Me.CloseBut.UseVisualStyleBackColor = True
        '
        'ScanBut
        '
        Me.ScanBut.Location = New System.Drawing.Point(392, 9)
        Me.ScanBut.Name = "ScanBut"
        Me.ScanBut.Size = New System.Drawing.Size(89, 26)
        Me.ScanBut.TabIndex = 1
        Me.ScanBut.Text = "Scan Wifi"
        Me.ScanBut.UseVisualStyleBackColor = True
        '
        'SSIDTextBox
        '
        Me.SSIDTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSIDTextBox.Location = New System.Drawing.Point(106, 16)
        Me.SSIDTextBox.Name = "SSIDTextBox"
        Me.SSIDTextBox.Size = New System.Drawing.Size(203, 22)
        Me.SSIDTextBox.TabIndex = 3
        Me.SSIDTextBox.Text = "SSID Network"
        '
        'PasswortTextBox
        '
        Me.PasswortTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswortTextBox.Location = New System.Drawing.Point(106, 56)
        Me.PasswortTextBox.Name = "PasswortTextBox"
        Me.PasswortTextBox.Size = New System.Drawing.Size(203, 22)
        Me.PasswortTextBox.TabIndex = 4
        Me.PasswortTextBox.Text = "Password"
        '
        'ConnectBut
        '
        Me.ConnectBut.Location = New System.Drawing.Point(106, 86)
        Me.ConnectBut.Name = "ConnectBut"
        Me.ConnectBut.Size = New System.Drawing.Size(101, 26)
        Me.ConnectBut.TabIndex = 5
        Me.ConnectBut.Text = "Connect"
        Me.ConnectBut.UseVisualStyleBackColor = True
        '
        'SSIDScannListBox
        '
        Me.SSIDScannListBox.FormattingEnabled = True
        Me.SSIDScannListBox.Location = New System.Drawing.Point(330, 43)
        Me.SSIDScannListBox.Name = "SSIDScannListBox"
        Me.SSIDScannListBox.Size = New System.Drawing.Size(151, 69)
        Me.SSIDScannListBox.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Connect to"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Password"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.SSIDScannListBox)
        Me.GroupBox1.Controls.Add(Me.ConnectBut)
        Me.GroupBox1.Controls.Add(Me.PasswortTextBox)
        Me.GroupBox1.Controls.Add(Me.SSIDTextBox)
        Me.GroupBox1.Controls.Add(Me.ScanBut)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 131)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(506, 127)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connect to external AP"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ChangeBut)
        Me.GroupBox2.Controls.Add(Me.APPasswordTextBox)
        Me.GroupBox2.Controls.Add(Me.APNameTextBox)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 264)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(236, 127)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "internal AP"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Password"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "SSID"
        '
        'ChangeBut
        '
        Me.ChangeBut.Location = New System.Drawing.Point(118, 91)
        Me.ChangeBut.Name = "ChangeBut"
        Me.ChangeBut.Size = New System.Drawing.Size(101, 23)
        Me.ChangeBut.TabIndex = 5
        Me.ChangeBut.Text = "Change"
        Me.ChangeBut.UseVisualStyleBackColor = True
        '
        'APPasswordTextBox
        '
        Me.APPasswordTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.APPasswordTextBox.Location = New System.Drawing.Point(76, 56)
        Me.APPasswordTextBox.Name = "APPasswordTextBox"
        Me.APPasswordTextBox.Size = New System.Drawing.Size(143, 24)
        Me.APPasswordTextBox.TabIndex = 4
        Me.APPasswordTextBox.Text = "Password"
        '
        'APNameTextBox
        '
        Me.APNameTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.APNameTextBox.Location = New System.Drawing.Point(76, 16)
        Me.APNameTextBox.Name = "APNameTextBox"
        Me.APNameTextBox.Size = New System.Drawing.Size(143, 24)
        Me.APNameTextBox.TabIndex = 3
        Me.APNameTextBox.Text = "SSID Network"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(392, 14)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(89, 26)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Scan Wifi"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PortCombo
        '
        Me.PortCombo.FormattingEnabled = True
        Me.PortCombo.Items.AddRange(New Object() {"11221", "11222", "11223", "11224"})
        Me.PortCombo.Location = New System.Drawing.Point(51, 81)
        Me.PortCombo.Name = "PortCombo"
        Me.PortCombo.Size = New System.Drawing.Size(61, 21)
        Me.PortCombo.TabIndex = 21
        Me.PortCombo.Text = "11221"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Port"
        '
        'IpComboList
        '
        Me.IpComboList.FormattingEnabled = True
        Me.IpComboList.Location = New System.Drawing.Point(16, 19)
        Me.IpComboList.Name = "IpComboList"
        Me.IpComboList.Size = New System.Drawing.Size(207, 21)
        Me.IpComboList.TabIndex = 13
        '
        'searchadapterBut
        '
        Me.searchadapterBut.Location = New System.Drawing.Point(134, 47)
        Me.searchadapterBut.Name = "searchadapterBut"
        Me.searchadapterBut.Size = New System.Drawing.Size(89, 21)
        Me.searchadapterBut.TabIndex = 14
        Me.searchadapterBut.Text = "search adapter"
        Me.searchadapterBut.UseVisualStyleBackColor = True
        '
        'UseTCPCheckBox
        '
        Me.UseTCPCheckBox.AutoSize = True
        Me.UseTCPCheckBox.Location = New System.Drawing.Point(389, 25)
        Me.UseTCPCheckBox.Name = "UseTCPCheckBox"
        Me.UseTCPCheckBox.Size = New System.Drawing.Size(69, 17)
        Me.UseTCPCheckBox.TabIndex = 15
        Me.UseTCPCheckBox.Text = "Use TCP"
        Me.UseTCPCheckBox.UseVisualStyleBackColor = True
        '
        'ServerAdressTextBox
        '
        Me.ServerAdressTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServerAdressTextBox.Location = New System.Drawing.Point(77, 20)
        Me.ServerAdressTextBox.Name = "ServerAdressTextBox"
        Me.ServerAdressTextBox.Size = New System.Drawing.Size(176, 22)
        Me.ServerAdressTextBox.TabIndex = 10
        Me.ServerAdressTextBox.Text = " "
        '
        'ClientAdressTextBox
        '
        Me.ClientAdressTextBox.AcceptsReturn = True
        Me.ClientAdressTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientAdressTextBox.Location = New System.Drawing.Point(77, 48)
        Me.ClientAdressTextBox.Name = "ClientAdressTextBox"
        Me.ClientAdressTextBox.Size = New System.Drawing.Size(176, 22)
        Me.ClientAdressTextBox.TabIndex = 16
        Me.ClientAdressTextBox.Text = " "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Server"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Client"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ServerPortDrop)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.UseInternetCheckBox)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.UseTCPCheckBox)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.ClientAdressTextBox)
        Me.GroupBox3.Controls.Add(Me.ServerAdressTextBox)
        Me.GroupBox3.Location = New System.Drawing.Point(265, 7)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(484, 101)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Internet"
        '
        'ServerPortDrop
        '
        Me.ServerPortDrop.FormattingEnabled = True
        Me.ServerPortDrop.Items.AddRange(New Object() {"11221", "11222", "11223", "11224"})
        Me.ServerPortDrop.Location = New System.Drawing.Point(322, 23)
        Me.ServerPortDrop.Name = "ServerPortDrop"
        Me.ServerPortDrop.Size = New System.Drawing.Size(61, 21)
        Me.ServerPortDrop.TabIndex = 23
        Me.ServerPortDrop.Text = "11221"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(290, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Port"
        '
        'UseInternetCheckBox
        '
        Me.UseInternetCheckBox.AutoSize = True
        Me.UseInternetCheckBox.Location = New System.Drawing.Point(389, 52)
        Me.UseInternetCheckBox.Name = "UseInternetCheckBox"
        Me.UseInternetCheckBox.Size = New System.Drawing.Size(83, 17)
        Me.UseInternetCheckBox.TabIndex = 18
        Me.UseInternetCheckBox.Text = "Use internet"
        Me.UseInternetCheckBox.UseVisualStyleBackColor = True
        '
        'DeleteallBut
        '
        Me.DeleteallBut.Location = New System.Drawing.Point(16, 47)
        Me.DeleteallBut.Name = "DeleteallBut"
        Me.DeleteallBut.Size = New System.Drawing.Size(89, 21)
        Me.DeleteallBut.TabIndex = 10
        Me.DeleteallBut.Text = "Delete all"
        Me.DeleteallBut.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ChangePortBut)
        Me.GroupBox4.Controls.Add(Me.DeleteallBut)
        Me.GroupBox4.Controls.Add(Me.PortCombo)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.searchadapterBut)
        Me.GroupBox4.Controls.Add(Me.IpComboList)
        Me.GroupBox4.Location = New System.Drawing.Point(1, 0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(240, 108)
        Me.GroupBox4.TabIndex = 22
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Adapters"
        '
        'ChangePortBut
        '
        Me.ChangePortBut.Location = New System.Drawing.Point(129, 79)
        Me.ChangePortBut.Name = "ChangePortBut"
        Me.ChangePortBut.Size = New System.Drawing.Size(101, 23)
        Me.ChangePortBut.TabIndex = 10
        Me.ChangePortBut.Text = "Change"
        Me.ChangePortBut.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LEDOFFBUT)
        Me.GroupBox5.Controls.Add(Me.LedOnBut)
        Me.GroupBox5.Location = New System.Drawing.Point(265, 264)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(151, 42)
        Me.GroupBox5.TabIndex = 24
        Me.GroupBox5.TabStop = False
        '
        'LEDOFFBUT
        '
        Me.LEDOFFBUT.Location = New System.Drawing.Point(79, 9)
        Me.LEDOFFBUT.Name = "LEDOFFBUT"
        Me.LEDOFFBUT.Size = New System.Drawing.Size(58, 26)
        Me.LEDOFFBUT.TabIndex = 26
        Me.LEDOFFBUT.Text = "LED off"
        Me.LEDOFFBUT.UseVisualStyleBackColor = True
        '
        'LedOnBut
        '
        Me.LedOnBut.Location = New System.Drawing.Point(15, 9)
        Me.LedOnBut.Name = "LedOnBut"
        Me.LedOnBut.Size = New System.Drawing.Size(58, 26)
        Me.LedOnBut.TabIndex = 25
        Me.LedOnBut.Text = "LED on"
        Me.LedOnBut.UseVisualStyleBackColor = True
        '
        'WifiAnleingBox
        '
        Me.WifiAnleingBox.Location = New System.Drawing.Point(533, 114)
        Me.WifiAnleingBox.Multiline = True
        Me.WifiAnleingBox.Name = "WifiAnleingBox"
        Me.WifiAnleingBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.WifiAnleingBox.Size = New System.Drawing.Size(213, 238)
        Me.WifiAnleingBox.TabIndex = 25
        Me.WifiAnleingBox.Text = resources.GetString("WifiAnleingBox.Text")
        '
        'WifiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(758, 394)
        Me.Controls.Add(Me.WifiAnleingBox)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CloseBut)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WifiForm"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Wifi "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CloseBut As System.Windows.Forms.Button
    Friend WithEvents ScanBut As System.Windows.Forms.Button
    Friend WithEvents SSIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswortTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ConnectBut As System.Windows.Forms.Button
    Friend WithEvents SSIDScannListBox As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ChangeBut As System.Windows.Forms.Button
    Friend WithEvents APPasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents APNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents IpComboList As System.Windows.Forms.ComboBox
    Friend WithEvents searchadapterBut As System.Windows.Forms.Button
    Friend WithEvents UseTCPCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ServerAdressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClientAdressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents UseInternetCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DeleteallBut As System.Windows.Forms.Button
    Friend WithEvents PortCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ChangePortBut As System.Windows.Forms.Button
    Friend WithEvents ServerPortDrop As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LEDOFFBUT As System.Windows.Forms.Button
    Friend WithEvents LedOnBut As System.Windows.Forms.Button
    Friend WithEvents WifiAnleingBox As System.Windows.Forms.TextBox
End Class
