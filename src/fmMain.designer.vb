<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmMain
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.slb1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.RTBox = New System.Windows.Forms.RichTextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnClearMemo = New System.Windows.Forms.Button
        Me.CBDevices = New System.Windows.Forms.ComboBox
        Me.BtnEnum = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.RBirq2 = New System.Windows.Forms.RadioButton
        Me.RBirq1 = New System.Windows.Forms.RadioButton
        Me.RBirq0 = New System.Windows.Forms.RadioButton
        Me.BtnSetIRQ = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Lbfreq = New System.Windows.Forms.Label
        Me.EditSCL = New System.Windows.Forms.TextBox
        Me.BtnSetSCL = New System.Windows.Forms.Button
        Me.BtnGetSCL = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.LbChkSlv = New System.Windows.Forms.Label
        Me.BtnScan = New System.Windows.Forms.Button
        Me.BtnChkSlv = New System.Windows.Forms.Button
        Me.EditSlvAddr = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.EditWrite = New System.Windows.Forms.TextBox
        Me.EditRCnt = New System.Windows.Forms.NumericUpDown
        Me.BtnRead = New System.Windows.Forms.Button
        Me.BtnWrite = New System.Windows.Forms.Button
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.lbi2cslvadr = New System.Windows.Forms.Label
        Me.EditSlvBuf = New System.Windows.Forms.TextBox
        Me.EditI2CSlvAdr = New System.Windows.Forms.TextBox
        Me.CBSetAddrGC = New System.Windows.Forms.CheckBox
        Me.CBIntOut = New System.Windows.Forms.CheckBox
        Me.BtnSetI2CSlvAdr = New System.Windows.Forms.Button
        Me.BtnWriteSlvBuf = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RBReadMode = New System.Windows.Forms.RadioButton
        Me.CBGCSetMode = New System.Windows.Forms.CheckBox
        Me.EditConSlvAddr = New System.Windows.Forms.TextBox
        Me.RBSlave = New System.Windows.Forms.RadioButton
        Me.RBMaster = New System.Windows.Forms.RadioButton
        Me.BtnSetMode = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.nud1 = New System.Windows.Forms.NumericUpDown
        Me.edrdaddr = New System.Windows.Forms.TextBox
        Me.Addr = New System.Windows.Forms.Label
        Me.edwrblock = New System.Windows.Forms.TextBox
        Me.edwrdword = New System.Windows.Forms.TextBox
        Me.edwraddr = New System.Windows.Forms.TextBox
        Me.edwrword = New System.Windows.Forms.TextBox
        Me.edwrbyte = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnResetSettings = New System.Windows.Forms.Button
        Me.btnSaveSettings = New System.Windows.Forms.Button
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.EditRCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.slb1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 439)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(428, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'slb1
        '
        Me.slb1.Name = "slb1"
        Me.slb1.Size = New System.Drawing.Size(0, 17)
        '
        'RTBox
        '
        Me.RTBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTBox.Location = New System.Drawing.Point(0, 328)
        Me.RTBox.Name = "RTBox"
        Me.RTBox.ReadOnly = True
        Me.RTBox.Size = New System.Drawing.Size(428, 111)
        Me.RTBox.TabIndex = 3
        Me.RTBox.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnClearMemo)
        Me.GroupBox1.Controls.Add(Me.CBDevices)
        Me.GroupBox1.Controls.Add(Me.BtnEnum)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(428, 43)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Devices"
        '
        'BtnClearMemo
        '
        Me.BtnClearMemo.Location = New System.Drawing.Point(339, 14)
        Me.BtnClearMemo.Name = "BtnClearMemo"
        Me.BtnClearMemo.Size = New System.Drawing.Size(73, 23)
        Me.BtnClearMemo.TabIndex = 2
        Me.BtnClearMemo.Text = "Clear Memo"
        Me.BtnClearMemo.UseVisualStyleBackColor = True
        '
        'CBDevices
        '
        Me.CBDevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBDevices.FormattingEnabled = True
        Me.CBDevices.Location = New System.Drawing.Point(75, 14)
        Me.CBDevices.Name = "CBDevices"
        Me.CBDevices.Size = New System.Drawing.Size(258, 21)
        Me.CBDevices.TabIndex = 1
        '
        'BtnEnum
        '
        Me.BtnEnum.Location = New System.Drawing.Point(6, 14)
        Me.BtnEnum.Name = "BtnEnum"
        Me.BtnEnum.Size = New System.Drawing.Size(63, 23)
        Me.BtnEnum.TabIndex = 0
        Me.BtnEnum.Text = "Enum"
        Me.BtnEnum.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 43)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(428, 285)
        Me.TabControl1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TabControl2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(420, 259)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "I2C Converter"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.nud1)
        Me.TabPage2.Controls.Add(Me.edrdaddr)
        Me.TabPage2.Controls.Add(Me.Addr)
        Me.TabPage2.Controls.Add(Me.edwrblock)
        Me.TabPage2.Controls.Add(Me.edwrdword)
        Me.TabPage2.Controls.Add(Me.edwraddr)
        Me.TabPage2.Controls.Add(Me.edwrword)
        Me.TabPage2.Controls.Add(Me.edwrbyte)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Button8)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(420, 259)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Memory"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 65)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(414, 191)
        Me.TabControl2.TabIndex = 8
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Controls.Add(Me.EditWrite)
        Me.TabPage4.Controls.Add(Me.EditRCnt)
        Me.TabPage4.Controls.Add(Me.BtnRead)
        Me.TabPage4.Controls.Add(Me.BtnWrite)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(406, 165)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "I2C Master"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RBirq2)
        Me.GroupBox6.Controls.Add(Me.RBirq1)
        Me.GroupBox6.Controls.Add(Me.RBirq0)
        Me.GroupBox6.Controls.Add(Me.BtnSetIRQ)
        Me.GroupBox6.Location = New System.Drawing.Point(307, 35)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(92, 116)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "IRQ"
        '
        'RBirq2
        '
        Me.RBirq2.AutoSize = True
        Me.RBirq2.Location = New System.Drawing.Point(6, 88)
        Me.RBirq2.Name = "RBirq2"
        Me.RBirq2.Size = New System.Drawing.Size(81, 17)
        Me.RBirq2.TabIndex = 11
        Me.RBirq2.Text = "Rising edge"
        Me.RBirq2.UseVisualStyleBackColor = True
        '
        'RBirq1
        '
        Me.RBirq1.AutoSize = True
        Me.RBirq1.Location = New System.Drawing.Point(6, 70)
        Me.RBirq1.Name = "RBirq1"
        Me.RBirq1.Size = New System.Drawing.Size(82, 17)
        Me.RBirq1.TabIndex = 10
        Me.RBirq1.Text = "Falling edge"
        Me.RBirq1.UseVisualStyleBackColor = True
        '
        'RBirq0
        '
        Me.RBirq0.AutoSize = True
        Me.RBirq0.Checked = True
        Me.RBirq0.Location = New System.Drawing.Point(6, 52)
        Me.RBirq0.Name = "RBirq0"
        Me.RBirq0.Size = New System.Drawing.Size(66, 17)
        Me.RBirq0.TabIndex = 9
        Me.RBirq0.TabStop = True
        Me.RBirq0.Text = "Disabled"
        Me.RBirq0.UseVisualStyleBackColor = True
        '
        'BtnSetIRQ
        '
        Me.BtnSetIRQ.Location = New System.Drawing.Point(6, 22)
        Me.BtnSetIRQ.Name = "BtnSetIRQ"
        Me.BtnSetIRQ.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetIRQ.TabIndex = 8
        Me.BtnSetIRQ.Text = "Set IRQ"
        Me.BtnSetIRQ.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Lbfreq)
        Me.GroupBox5.Controls.Add(Me.EditSCL)
        Me.GroupBox5.Controls.Add(Me.BtnSetSCL)
        Me.GroupBox5.Controls.Add(Me.BtnGetSCL)
        Me.GroupBox5.Location = New System.Drawing.Point(129, 35)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(145, 116)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "SCL-Frequency"
        '
        'Lbfreq
        '
        Me.Lbfreq.AutoSize = True
        Me.Lbfreq.Location = New System.Drawing.Point(66, 60)
        Me.Lbfreq.Name = "Lbfreq"
        Me.Lbfreq.Size = New System.Drawing.Size(47, 13)
        Me.Lbfreq.TabIndex = 15
        Me.Lbfreq.Text = "100 kHz"
        '
        'EditSCL
        '
        Me.EditSCL.Location = New System.Drawing.Point(66, 24)
        Me.EditSCL.Name = "EditSCL"
        Me.EditSCL.Size = New System.Drawing.Size(44, 20)
        Me.EditSCL.TabIndex = 14
        Me.EditSCL.Text = "100"
        '
        'BtnSetSCL
        '
        Me.BtnSetSCL.Location = New System.Drawing.Point(6, 22)
        Me.BtnSetSCL.Name = "BtnSetSCL"
        Me.BtnSetSCL.Size = New System.Drawing.Size(54, 23)
        Me.BtnSetSCL.TabIndex = 12
        Me.BtnSetSCL.Text = "Set SCL"
        Me.BtnSetSCL.UseVisualStyleBackColor = True
        '
        'BtnGetSCL
        '
        Me.BtnGetSCL.Location = New System.Drawing.Point(6, 55)
        Me.BtnGetSCL.Name = "BtnGetSCL"
        Me.BtnGetSCL.Size = New System.Drawing.Size(54, 23)
        Me.BtnGetSCL.TabIndex = 13
        Me.BtnGetSCL.Text = "Get SCL"
        Me.BtnGetSCL.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LbChkSlv)
        Me.GroupBox4.Controls.Add(Me.BtnScan)
        Me.GroupBox4.Controls.Add(Me.BtnChkSlv)
        Me.GroupBox4.Controls.Add(Me.EditSlvAddr)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 35)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(111, 116)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Slave"
        '
        'LbChkSlv
        '
        Me.LbChkSlv.AutoSize = True
        Me.LbChkSlv.Location = New System.Drawing.Point(69, 55)
        Me.LbChkSlv.Name = "LbChkSlv"
        Me.LbChkSlv.Size = New System.Drawing.Size(16, 13)
        Me.LbChkSlv.TabIndex = 6
        Me.LbChkSlv.Text = "---"
        '
        'BtnScan
        '
        Me.BtnScan.Location = New System.Drawing.Point(9, 77)
        Me.BtnScan.Name = "BtnScan"
        Me.BtnScan.Size = New System.Drawing.Size(54, 23)
        Me.BtnScan.TabIndex = 6
        Me.BtnScan.Text = "Scan"
        Me.BtnScan.UseVisualStyleBackColor = True
        '
        'BtnChkSlv
        '
        Me.BtnChkSlv.Location = New System.Drawing.Point(9, 50)
        Me.BtnChkSlv.Name = "BtnChkSlv"
        Me.BtnChkSlv.Size = New System.Drawing.Size(54, 23)
        Me.BtnChkSlv.TabIndex = 7
        Me.BtnChkSlv.Text = "ChkSlv"
        Me.BtnChkSlv.UseVisualStyleBackColor = True
        '
        'EditSlvAddr
        '
        Me.EditSlvAddr.Location = New System.Drawing.Point(45, 19)
        Me.EditSlvAddr.Name = "EditSlvAddr"
        Me.EditSlvAddr.Size = New System.Drawing.Size(60, 20)
        Me.EditSlvAddr.TabIndex = 6
        Me.EditSlvAddr.Text = "40"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Adress"
        '
        'EditWrite
        '
        Me.EditWrite.Location = New System.Drawing.Point(66, 8)
        Me.EditWrite.Name = "EditWrite"
        Me.EditWrite.Size = New System.Drawing.Size(218, 20)
        Me.EditWrite.TabIndex = 3
        Me.EditWrite.Text = "0001"
        '
        'EditRCnt
        '
        Me.EditRCnt.Location = New System.Drawing.Point(350, 8)
        Me.EditRCnt.Name = "EditRCnt"
        Me.EditRCnt.Size = New System.Drawing.Size(49, 20)
        Me.EditRCnt.TabIndex = 2
        Me.EditRCnt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'BtnRead
        '
        Me.BtnRead.Location = New System.Drawing.Point(290, 6)
        Me.BtnRead.Name = "BtnRead"
        Me.BtnRead.Size = New System.Drawing.Size(54, 23)
        Me.BtnRead.TabIndex = 1
        Me.BtnRead.Text = "Read"
        Me.BtnRead.UseVisualStyleBackColor = True
        '
        'BtnWrite
        '
        Me.BtnWrite.Location = New System.Drawing.Point(6, 6)
        Me.BtnWrite.Name = "BtnWrite"
        Me.BtnWrite.Size = New System.Drawing.Size(54, 23)
        Me.BtnWrite.TabIndex = 0
        Me.BtnWrite.Text = "Write"
        Me.BtnWrite.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.lbi2cslvadr)
        Me.TabPage5.Controls.Add(Me.EditSlvBuf)
        Me.TabPage5.Controls.Add(Me.EditI2CSlvAdr)
        Me.TabPage5.Controls.Add(Me.CBSetAddrGC)
        Me.TabPage5.Controls.Add(Me.CBIntOut)
        Me.TabPage5.Controls.Add(Me.BtnSetI2CSlvAdr)
        Me.TabPage5.Controls.Add(Me.BtnWriteSlvBuf)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(406, 165)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "I2C Slave"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'lbi2cslvadr
        '
        Me.lbi2cslvadr.AutoSize = True
        Me.lbi2cslvadr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lbi2cslvadr.Location = New System.Drawing.Point(253, 21)
        Me.lbi2cslvadr.Name = "lbi2cslvadr"
        Me.lbi2cslvadr.Size = New System.Drawing.Size(35, 13)
        Me.lbi2cslvadr.TabIndex = 7
        Me.lbi2cslvadr.Text = "0xFE"
        '
        'EditSlvBuf
        '
        Me.EditSlvBuf.Location = New System.Drawing.Point(87, 46)
        Me.EditSlvBuf.Name = "EditSlvBuf"
        Me.EditSlvBuf.Size = New System.Drawing.Size(313, 20)
        Me.EditSlvBuf.TabIndex = 6
        Me.EditSlvBuf.Text = "00010203040506070809"
        '
        'EditI2CSlvAdr
        '
        Me.EditI2CSlvAdr.Location = New System.Drawing.Point(87, 17)
        Me.EditI2CSlvAdr.Name = "EditI2CSlvAdr"
        Me.EditI2CSlvAdr.Size = New System.Drawing.Size(47, 20)
        Me.EditI2CSlvAdr.TabIndex = 5
        Me.EditI2CSlvAdr.Text = "FE"
        '
        'CBSetAddrGC
        '
        Me.CBSetAddrGC.AutoSize = True
        Me.CBSetAddrGC.Location = New System.Drawing.Point(140, 19)
        Me.CBSetAddrGC.Name = "CBSetAddrGC"
        Me.CBSetAddrGC.Size = New System.Drawing.Size(107, 17)
        Me.CBSetAddrGC.TabIndex = 4
        Me.CBSetAddrGC.Text = "General Call (GC)"
        Me.CBSetAddrGC.UseVisualStyleBackColor = True
        '
        'CBIntOut
        '
        Me.CBIntOut.AutoSize = True
        Me.CBIntOut.Location = New System.Drawing.Point(87, 70)
        Me.CBIntOut.Name = "CBIntOut"
        Me.CBIntOut.Size = New System.Drawing.Size(55, 17)
        Me.CBIntOut.TabIndex = 3
        Me.CBIntOut.Text = "IntOut"
        Me.CBIntOut.UseVisualStyleBackColor = True
        '
        'BtnSetI2CSlvAdr
        '
        Me.BtnSetI2CSlvAdr.Location = New System.Drawing.Point(6, 15)
        Me.BtnSetI2CSlvAdr.Name = "BtnSetI2CSlvAdr"
        Me.BtnSetI2CSlvAdr.Size = New System.Drawing.Size(75, 23)
        Me.BtnSetI2CSlvAdr.TabIndex = 2
        Me.BtnSetI2CSlvAdr.Text = "Set addr"
        Me.BtnSetI2CSlvAdr.UseVisualStyleBackColor = True
        '
        'BtnWriteSlvBuf
        '
        Me.BtnWriteSlvBuf.Location = New System.Drawing.Point(6, 44)
        Me.BtnWriteSlvBuf.Name = "BtnWriteSlvBuf"
        Me.BtnWriteSlvBuf.Size = New System.Drawing.Size(75, 23)
        Me.BtnWriteSlvBuf.TabIndex = 1
        Me.BtnWriteSlvBuf.Text = "WriteBuf"
        Me.BtnWriteSlvBuf.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnResetSettings)
        Me.GroupBox3.Controls.Add(Me.btnSaveSettings)
        Me.GroupBox3.Controls.Add(Me.RBReadMode)
        Me.GroupBox3.Controls.Add(Me.CBGCSetMode)
        Me.GroupBox3.Controls.Add(Me.EditConSlvAddr)
        Me.GroupBox3.Controls.Add(Me.RBSlave)
        Me.GroupBox3.Controls.Add(Me.RBMaster)
        Me.GroupBox3.Controls.Add(Me.BtnSetMode)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(414, 62)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        '
        'RBReadMode
        '
        Me.RBReadMode.AutoSize = True
        Me.RBReadMode.Checked = True
        Me.RBReadMode.Location = New System.Drawing.Point(265, 14)
        Me.RBReadMode.Name = "RBReadMode"
        Me.RBReadMode.Size = New System.Drawing.Size(78, 17)
        Me.RBReadMode.TabIndex = 6
        Me.RBReadMode.TabStop = True
        Me.RBReadMode.Text = "ReadMode"
        Me.RBReadMode.UseVisualStyleBackColor = True
        '
        'CBGCSetMode
        '
        Me.CBGCSetMode.AutoSize = True
        Me.CBGCSetMode.Location = New System.Drawing.Point(218, 14)
        Me.CBGCSetMode.Name = "CBGCSetMode"
        Me.CBGCSetMode.Size = New System.Drawing.Size(41, 17)
        Me.CBGCSetMode.TabIndex = 4
        Me.CBGCSetMode.Text = "GC"
        Me.CBGCSetMode.UseVisualStyleBackColor = True
        '
        'EditConSlvAddr
        '
        Me.EditConSlvAddr.Location = New System.Drawing.Point(188, 12)
        Me.EditConSlvAddr.Name = "EditConSlvAddr"
        Me.EditConSlvAddr.Size = New System.Drawing.Size(22, 20)
        Me.EditConSlvAddr.TabIndex = 3
        Me.EditConSlvAddr.Text = "FF"
        '
        'RBSlave
        '
        Me.RBSlave.AutoSize = True
        Me.RBSlave.Location = New System.Drawing.Point(133, 13)
        Me.RBSlave.Name = "RBSlave"
        Me.RBSlave.Size = New System.Drawing.Size(52, 17)
        Me.RBSlave.TabIndex = 2
        Me.RBSlave.Text = "Slave"
        Me.RBSlave.UseVisualStyleBackColor = True
        '
        'RBMaster
        '
        Me.RBMaster.AutoSize = True
        Me.RBMaster.Location = New System.Drawing.Point(75, 13)
        Me.RBMaster.Name = "RBMaster"
        Me.RBMaster.Size = New System.Drawing.Size(57, 17)
        Me.RBMaster.TabIndex = 1
        Me.RBMaster.Text = "Master"
        Me.RBMaster.UseVisualStyleBackColor = True
        '
        'BtnSetMode
        '
        Me.BtnSetMode.Location = New System.Drawing.Point(4, 9)
        Me.BtnSetMode.Name = "BtnSetMode"
        Me.BtnSetMode.Size = New System.Drawing.Size(65, 24)
        Me.BtnSetMode.TabIndex = 0
        Me.BtnSetMode.Text = "Set mode"
        Me.BtnSetMode.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(102, 217)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "length"
        '
        'nud1
        '
        Me.nud1.Location = New System.Drawing.Point(154, 215)
        Me.nud1.Name = "nud1"
        Me.nud1.Size = New System.Drawing.Size(47, 20)
        Me.nud1.TabIndex = 42
        Me.nud1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'edrdaddr
        '
        Me.edrdaddr.Location = New System.Drawing.Point(154, 136)
        Me.edrdaddr.Name = "edrdaddr"
        Me.edrdaddr.Size = New System.Drawing.Size(33, 20)
        Me.edrdaddr.TabIndex = 41
        Me.edrdaddr.Text = "0100"
        '
        'Addr
        '
        Me.Addr.AutoSize = True
        Me.Addr.Location = New System.Drawing.Point(103, 139)
        Me.Addr.Name = "Addr"
        Me.Addr.Size = New System.Drawing.Size(29, 13)
        Me.Addr.TabIndex = 40
        Me.Addr.Text = "Addr"
        '
        'edwrblock
        '
        Me.edwrblock.Location = New System.Drawing.Point(154, 104)
        Me.edwrblock.Name = "edwrblock"
        Me.edwrblock.Size = New System.Drawing.Size(255, 20)
        Me.edwrblock.TabIndex = 39
        Me.edwrblock.Text = "00010203040506070809"
        '
        'edwrdword
        '
        Me.edwrdword.Location = New System.Drawing.Point(154, 78)
        Me.edwrdword.Name = "edwrdword"
        Me.edwrdword.Size = New System.Drawing.Size(62, 20)
        Me.edwrdword.TabIndex = 38
        Me.edwrdword.Text = "00000000"
        '
        'edwraddr
        '
        Me.edwraddr.Location = New System.Drawing.Point(231, 26)
        Me.edwraddr.Name = "edwraddr"
        Me.edwraddr.Size = New System.Drawing.Size(33, 20)
        Me.edwraddr.TabIndex = 37
        Me.edwraddr.Text = "0100"
        '
        'edwrword
        '
        Me.edwrword.Location = New System.Drawing.Point(154, 52)
        Me.edwrword.Name = "edwrword"
        Me.edwrword.Size = New System.Drawing.Size(33, 20)
        Me.edwrword.TabIndex = 36
        Me.edwrword.Text = "0000"
        '
        'edwrbyte
        '
        Me.edwrbyte.Location = New System.Drawing.Point(154, 26)
        Me.edwrbyte.Name = "edwrbyte"
        Me.edwrbyte.Size = New System.Drawing.Size(33, 20)
        Me.edwrbyte.TabIndex = 35
        Me.edwrbyte.Text = "00"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(103, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 13)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "WORD"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(196, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Addr"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(103, 107)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "BLOCK"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(103, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "DWORD"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(103, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "BYTE"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(11, 158)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(86, 26)
        Me.Button8.TabIndex = 29
        Me.Button8.Text = "RD_WORD"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(11, 184)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(86, 26)
        Me.Button7.TabIndex = 28
        Me.Button7.Text = "RD_DWORD"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(11, 210)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(86, 26)
        Me.Button6.TabIndex = 27
        Me.Button6.Text = "RD_BLOCK"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(11, 132)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(86, 26)
        Me.Button5.TabIndex = 26
        Me.Button5.Text = "RD_BYTE"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(11, 100)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(86, 26)
        Me.Button4.TabIndex = 25
        Me.Button4.Text = "WR_BLOCK"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(11, 74)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(86, 26)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "WR_DWORD"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(11, 48)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 26)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "WR_WORD"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 22)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 26)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "WR_BYTE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnResetSettings
        '
        Me.btnResetSettings.Location = New System.Drawing.Point(91, 36)
        Me.btnResetSettings.Name = "btnResetSettings"
        Me.btnResetSettings.Size = New System.Drawing.Size(94, 24)
        Me.btnResetSettings.TabIndex = 10
        Me.btnResetSettings.Text = "Reset Settings"
        Me.btnResetSettings.UseVisualStyleBackColor = True
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Location = New System.Drawing.Point(4, 36)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(81, 24)
        Me.btnSaveSettings.TabIndex = 9
        Me.btnSaveSettings.Text = "Save Settings"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'fmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 461)
        Me.Controls.Add(Me.RTBox)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "fmMain"
        Me.Text = "USB I2C Converter MS - DLL DEMO"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.EditRCnt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents RTBox As System.Windows.Forms.RichTextBox
    Friend WithEvents slb1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CBDevices As System.Windows.Forms.ComboBox
    Friend WithEvents BtnEnum As System.Windows.Forms.Button
    Friend WithEvents BtnClearMemo As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RBirq2 As System.Windows.Forms.RadioButton
    Friend WithEvents RBirq1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBirq0 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSetIRQ As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbfreq As System.Windows.Forms.Label
    Friend WithEvents EditSCL As System.Windows.Forms.TextBox
    Friend WithEvents BtnSetSCL As System.Windows.Forms.Button
    Friend WithEvents BtnGetSCL As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents LbChkSlv As System.Windows.Forms.Label
    Friend WithEvents BtnScan As System.Windows.Forms.Button
    Friend WithEvents BtnChkSlv As System.Windows.Forms.Button
    Friend WithEvents EditSlvAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents EditWrite As System.Windows.Forms.TextBox
    Friend WithEvents EditRCnt As System.Windows.Forms.NumericUpDown
    Friend WithEvents BtnRead As System.Windows.Forms.Button
    Friend WithEvents BtnWrite As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents lbi2cslvadr As System.Windows.Forms.Label
    Friend WithEvents EditSlvBuf As System.Windows.Forms.TextBox
    Friend WithEvents EditI2CSlvAdr As System.Windows.Forms.TextBox
    Friend WithEvents CBSetAddrGC As System.Windows.Forms.CheckBox
    Friend WithEvents CBIntOut As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSetI2CSlvAdr As System.Windows.Forms.Button
    Friend WithEvents BtnWriteSlvBuf As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RBReadMode As System.Windows.Forms.RadioButton
    Friend WithEvents CBGCSetMode As System.Windows.Forms.CheckBox
    Friend WithEvents EditConSlvAddr As System.Windows.Forms.TextBox
    Friend WithEvents RBSlave As System.Windows.Forms.RadioButton
    Friend WithEvents RBMaster As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSetMode As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnResetSettings As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nud1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents edrdaddr As System.Windows.Forms.TextBox
    Friend WithEvents Addr As System.Windows.Forms.Label
    Friend WithEvents edwrblock As System.Windows.Forms.TextBox
    Friend WithEvents edwrdword As System.Windows.Forms.TextBox
    Friend WithEvents edwraddr As System.Windows.Forms.TextBox
    Friend WithEvents edwrword As System.Windows.Forms.TextBox
    Friend WithEvents edwrbyte As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
