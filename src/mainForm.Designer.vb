<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainForm))
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.serPort = New System.IO.Ports.SerialPort(Me.components)
        Me.cbxBaud = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numAddress = New System.Windows.Forms.NumericUpDown()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.grpSetting = New System.Windows.Forms.GroupBox()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.txtPreset = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.numPoint = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMultiply = New System.Windows.Forms.TextBox()
        Me.grpMonitor = New System.Windows.Forms.GroupBox()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.txtMonitor = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAuto = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.txtStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tmrDelay = New System.Windows.Forms.Timer(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbxComPort = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rdoUp = New System.Windows.Forms.RadioButton()
        Me.rdoDown = New System.Windows.Forms.RadioButton()
        Me.grpCountDir = New System.Windows.Forms.GroupBox()
        Me.trbIntensity = New System.Windows.Forms.TrackBar()
        Me.lblIntenValue = New System.Windows.Forms.Label()
        CType(Me.numAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel1.SuspendLayout()
        Me.grpSetting.SuspendLayout()
        CType(Me.numPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMonitor.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.grpCountDir.SuspendLayout()
        CType(Me.trbIntensity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnConnect
        '
        Me.btnConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnConnect.Location = New System.Drawing.Point(409, 8)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(88, 23)
        Me.btnConnect.TabIndex = 0
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'cbxBaud
        '
        Me.cbxBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxBaud.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cbxBaud.FormattingEnabled = True
        Me.cbxBaud.Items.AddRange(New Object() {"4800", "9600", "19200", "57600"})
        Me.cbxBaud.Location = New System.Drawing.Point(308, 8)
        Me.cbxBaud.MaxDropDownItems = 4
        Me.cbxBaud.Name = "cbxBaud"
        Me.cbxBaud.Size = New System.Drawing.Size(94, 24)
        Me.cbxBaud.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(230, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Baud rate"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(115, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Address"
        '
        'numAddress
        '
        Me.numAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.numAddress.Location = New System.Drawing.Point(180, 9)
        Me.numAddress.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.numAddress.Name = "numAddress"
        Me.numAddress.Size = New System.Drawing.Size(38, 22)
        Me.numAddress.TabIndex = 4
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.panel1.Controls.Add(Me.grpSetting)
        Me.panel1.Controls.Add(Me.grpMonitor)
        Me.panel1.Enabled = False
        Me.panel1.Location = New System.Drawing.Point(1, 42)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(502, 302)
        Me.panel1.TabIndex = 5
        '
        'grpSetting
        '
        Me.grpSetting.BackColor = System.Drawing.SystemColors.Window
        Me.grpSetting.Controls.Add(Me.lblIntenValue)
        Me.grpSetting.Controls.Add(Me.grpCountDir)
        Me.grpSetting.Controls.Add(Me.trbIntensity)
        Me.grpSetting.Controls.Add(Me.btnAbout)
        Me.grpSetting.Controls.Add(Me.txtPreset)
        Me.grpSetting.Controls.Add(Me.Label7)
        Me.grpSetting.Controls.Add(Me.Label3)
        Me.grpSetting.Controls.Add(Me.btnRead)
        Me.grpSetting.Controls.Add(Me.numPoint)
        Me.grpSetting.Controls.Add(Me.Label5)
        Me.grpSetting.Controls.Add(Me.btnWrite)
        Me.grpSetting.Controls.Add(Me.Label4)
        Me.grpSetting.Controls.Add(Me.txtMultiply)
        Me.grpSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.grpSetting.Location = New System.Drawing.Point(27, 20)
        Me.grpSetting.Name = "grpSetting"
        Me.grpSetting.Size = New System.Drawing.Size(446, 185)
        Me.grpSetting.TabIndex = 19
        Me.grpSetting.TabStop = False
        Me.grpSetting.Text = "Setting"
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(395, 81)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(38, 23)
        Me.btnAbout.TabIndex = 26
        Me.btnAbout.Text = "info"
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'txtPreset
        '
        Me.txtPreset.BackColor = System.Drawing.Color.White
        Me.txtPreset.Location = New System.Drawing.Point(68, 62)
        Me.txtPreset.Name = "txtPreset"
        Me.txtPreset.Size = New System.Drawing.Size(100, 22)
        Me.txtPreset.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(220, 16)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "(This value is set before multiplying)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Preset"
        '
        'btnRead
        '
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnRead.Location = New System.Drawing.Point(359, 23)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(74, 23)
        Me.btnRead.TabIndex = 14
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'numPoint
        '
        Me.numPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.numPoint.Location = New System.Drawing.Point(234, 23)
        Me.numPoint.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.numPoint.Name = "numPoint"
        Me.numPoint.Size = New System.Drawing.Size(38, 22)
        Me.numPoint.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.Location = New System.Drawing.Point(178, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Point"
        '
        'btnWrite
        '
        Me.btnWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnWrite.Location = New System.Drawing.Point(359, 52)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(74, 23)
        Me.btnWrite.TabIndex = 15
        Me.btnWrite.Text = "Write"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Multiply"
        '
        'txtMultiply
        '
        Me.txtMultiply.BackColor = System.Drawing.Color.White
        Me.txtMultiply.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtMultiply.Location = New System.Drawing.Point(68, 23)
        Me.txtMultiply.Name = "txtMultiply"
        Me.txtMultiply.Size = New System.Drawing.Size(100, 21)
        Me.txtMultiply.TabIndex = 9
        '
        'grpMonitor
        '
        Me.grpMonitor.BackColor = System.Drawing.SystemColors.Window
        Me.grpMonitor.Controls.Add(Me.chkAuto)
        Me.grpMonitor.Controls.Add(Me.Label6)
        Me.grpMonitor.Controls.Add(Me.btnRefresh)
        Me.grpMonitor.Controls.Add(Me.txtMonitor)
        Me.grpMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.grpMonitor.Location = New System.Drawing.Point(28, 216)
        Me.grpMonitor.Name = "grpMonitor"
        Me.grpMonitor.Size = New System.Drawing.Size(445, 65)
        Me.grpMonitor.TabIndex = 18
        Me.grpMonitor.TabStop = False
        Me.grpMonitor.Text = "Monitor"
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.chkAuto.Location = New System.Drawing.Point(190, 27)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(109, 20)
        Me.chkAuto.TabIndex = 17
        Me.chkAuto.Text = "Auto Reading"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Counter"
        '
        'btnRefresh
        '
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(359, 24)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(74, 23)
        Me.btnRefresh.TabIndex = 16
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'txtMonitor
        '
        Me.txtMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtMonitor.Location = New System.Drawing.Point(70, 26)
        Me.txtMonitor.Name = "txtMonitor"
        Me.txtMonitor.ReadOnly = True
        Me.txtMonitor.Size = New System.Drawing.Size(100, 21)
        Me.txtMonitor.TabIndex = 12
        '
        'Timer1
        '
        '
        'tmrAuto
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 346)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(504, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.Stretch = False
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'txtStatus
        '
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(55, 17)
        Me.txtStatus.Text = "00000000"
        Me.txtStatus.Visible = False
        '
        'tmrDelay
        '
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Port"
        '
        'cbxComPort
        '
        Me.cbxComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxComPort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.cbxComPort.FormattingEnabled = True
        Me.cbxComPort.Items.AddRange(New Object() {"4800", "9600", "19200", "57600"})
        Me.cbxComPort.Location = New System.Drawing.Point(43, 8)
        Me.cbxComPort.MaxDropDownItems = 4
        Me.cbxComPort.Name = "cbxComPort"
        Me.cbxComPort.Size = New System.Drawing.Size(60, 24)
        Me.cbxComPort.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(454, 350)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "V 2.2.0"
        '
        'rdoUp
        '
        Me.rdoUp.AutoSize = True
        Me.rdoUp.Checked = True
        Me.rdoUp.Location = New System.Drawing.Point(11, 19)
        Me.rdoUp.Name = "rdoUp"
        Me.rdoUp.Size = New System.Drawing.Size(44, 20)
        Me.rdoUp.TabIndex = 27
        Me.rdoUp.TabStop = True
        Me.rdoUp.Text = "Up"
        Me.rdoUp.UseVisualStyleBackColor = True
        '
        'rdoDown
        '
        Me.rdoDown.AutoSize = True
        Me.rdoDown.Location = New System.Drawing.Point(11, 45)
        Me.rdoDown.Name = "rdoDown"
        Me.rdoDown.Size = New System.Drawing.Size(60, 20)
        Me.rdoDown.TabIndex = 28
        Me.rdoDown.Text = "Down"
        Me.rdoDown.UseVisualStyleBackColor = True
        '
        'grpCountDir
        '
        Me.grpCountDir.Controls.Add(Me.rdoUp)
        Me.grpCountDir.Controls.Add(Me.rdoDown)
        Me.grpCountDir.Location = New System.Drawing.Point(234, 52)
        Me.grpCountDir.Name = "grpCountDir"
        Me.grpCountDir.Size = New System.Drawing.Size(114, 74)
        Me.grpCountDir.TabIndex = 18
        Me.grpCountDir.TabStop = False
        Me.grpCountDir.Text = "Count Direction"
        '
        'trbIntensity
        '
        Me.trbIntensity.LargeChange = 1
        Me.trbIntensity.Location = New System.Drawing.Point(12, 135)
        Me.trbIntensity.Maximum = 15
        Me.trbIntensity.Name = "trbIntensity"
        Me.trbIntensity.Size = New System.Drawing.Size(319, 45)
        Me.trbIntensity.TabIndex = 30
        Me.trbIntensity.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'lblIntenValue
        '
        Me.lblIntenValue.Location = New System.Drawing.Point(342, 144)
        Me.lblIntenValue.Name = "lblIntenValue"
        Me.lblIntenValue.Size = New System.Drawing.Size(94, 22)
        Me.lblIntenValue.TabIndex = 31
        Me.lblIntenValue.Text = "Value = 100%"
        Me.lblIntenValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'mainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 368)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cbxComPort)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.numAddress)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbxBaud)
        Me.Controls.Add(Me.btnConnect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "mainForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DP40"
        CType(Me.numAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel1.ResumeLayout(False)
        Me.grpSetting.ResumeLayout(False)
        Me.grpSetting.PerformLayout()
        CType(Me.numPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMonitor.ResumeLayout(False)
        Me.grpMonitor.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.grpCountDir.ResumeLayout(False)
        Me.grpCountDir.PerformLayout()
        CType(Me.trbIntensity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents serPort As System.IO.Ports.SerialPort
    Friend WithEvents cbxBaud As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMonitor As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents numPoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtMultiply As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
    Friend WithEvents grpMonitor As System.Windows.Forms.GroupBox
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents tmrAuto As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents txtStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrDelay As System.Windows.Forms.Timer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPreset As System.Windows.Forms.TextBox
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbxComPort As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents rdoDown As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUp As System.Windows.Forms.RadioButton
    Friend WithEvents grpCountDir As System.Windows.Forms.GroupBox
    Friend WithEvents trbIntensity As System.Windows.Forms.TrackBar
    Friend WithEvents lblIntenValue As System.Windows.Forms.Label

End Class
