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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DisconnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearMemoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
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
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Btn_UDPPort = New System.Windows.Forms.Button
        Me.BtnLoadFactory = New System.Windows.Forms.Button
        Me.BtnReInit = New System.Windows.Forms.Button
        Me.BtnSIP = New System.Windows.Forms.Button
        Me.Btn_TCPPort = New System.Windows.Forms.Button
        Me.BtnSetSHAR = New System.Windows.Forms.Button
        Me.BtnSetSUBR = New System.Windows.Forms.Button
        Me.BtnSetSGAR = New System.Windows.Forms.Button
        Me.Edit_UDPPort = New System.Windows.Forms.TextBox
        Me.Edit_TCPPort = New System.Windows.Forms.TextBox
        Me.ME_IP = New System.Windows.Forms.TextBox
        Me.ME_SHAR = New System.Windows.Forms.TextBox
        Me.ME_SUBR = New System.Windows.Forms.TextBox
        Me.ME_GAR = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RBReadMode = New System.Windows.Forms.RadioButton
        Me.RBProg = New System.Windows.Forms.RadioButton
        Me.CBGCSetMode = New System.Windows.Forms.CheckBox
        Me.EditConSlvAddr = New System.Windows.Forms.TextBox
        Me.RBSlave = New System.Windows.Forms.RadioButton
        Me.RBMaster = New System.Windows.Forms.RadioButton
        Me.BtnSetMode = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.lbIp = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lbGar = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lbUDP = New System.Windows.Forms.Label
        Me.lbTCP = New System.Windows.Forms.Label
        Me.lbShar = New System.Windows.Forms.Label
        Me.lbSubr = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btSetServerValues = New System.Windows.Forms.Button
        Me.edPort = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.edHost = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.slb1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.RTBox = New System.Windows.Forms.RichTextBox
        Me.btnSaveSettings = New System.Windows.Forms.Button
        Me.btnResetSettings = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.EditRCnt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(422, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem, Me.DisconnectToolStripMenuItem, Me.ClearMemoToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.ConnectToolStripMenuItem.Text = "Connect..."
        '
        'DisconnectToolStripMenuItem
        '
        Me.DisconnectToolStripMenuItem.Name = "DisconnectToolStripMenuItem"
        Me.DisconnectToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.DisconnectToolStripMenuItem.Text = "Disconnect"
        '
        'ClearMemoToolStripMenuItem
        '
        Me.ClearMemoToolStripMenuItem.Name = "ClearMemoToolStripMenuItem"
        Me.ClearMemoToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.ClearMemoToolStripMenuItem.Text = "Clear Memo"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(127, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 27)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(422, 284)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TabControl2)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(414, 258)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "MODE"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Location = New System.Drawing.Point(0, 71)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(414, 183)
        Me.TabControl2.TabIndex = 0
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
        Me.TabPage4.Size = New System.Drawing.Size(406, 157)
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
        Me.TabPage5.Size = New System.Drawing.Size(406, 157)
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
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Btn_UDPPort)
        Me.TabPage6.Controls.Add(Me.BtnLoadFactory)
        Me.TabPage6.Controls.Add(Me.BtnReInit)
        Me.TabPage6.Controls.Add(Me.BtnSIP)
        Me.TabPage6.Controls.Add(Me.Btn_TCPPort)
        Me.TabPage6.Controls.Add(Me.BtnSetSHAR)
        Me.TabPage6.Controls.Add(Me.BtnSetSUBR)
        Me.TabPage6.Controls.Add(Me.BtnSetSGAR)
        Me.TabPage6.Controls.Add(Me.Edit_UDPPort)
        Me.TabPage6.Controls.Add(Me.Edit_TCPPort)
        Me.TabPage6.Controls.Add(Me.ME_IP)
        Me.TabPage6.Controls.Add(Me.ME_SHAR)
        Me.TabPage6.Controls.Add(Me.ME_SUBR)
        Me.TabPage6.Controls.Add(Me.ME_GAR)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(406, 157)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "PROG"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Btn_UDPPort
        '
        Me.Btn_UDPPort.Location = New System.Drawing.Point(120, 100)
        Me.Btn_UDPPort.Name = "Btn_UDPPort"
        Me.Btn_UDPPort.Size = New System.Drawing.Size(59, 21)
        Me.Btn_UDPPort.TabIndex = 13
        Me.Btn_UDPPort.Text = "UDPPort"
        Me.Btn_UDPPort.UseVisualStyleBackColor = True
        '
        'BtnLoadFactory
        '
        Me.BtnLoadFactory.Location = New System.Drawing.Point(224, 33)
        Me.BtnLoadFactory.Name = "BtnLoadFactory"
        Me.BtnLoadFactory.Size = New System.Drawing.Size(83, 21)
        Me.BtnLoadFactory.TabIndex = 12
        Me.BtnLoadFactory.Text = "LoadFactory"
        Me.BtnLoadFactory.UseVisualStyleBackColor = True
        '
        'BtnReInit
        '
        Me.BtnReInit.Location = New System.Drawing.Point(224, 12)
        Me.BtnReInit.Name = "BtnReInit"
        Me.BtnReInit.Size = New System.Drawing.Size(83, 21)
        Me.BtnReInit.TabIndex = 11
        Me.BtnReInit.Text = "ReInit"
        Me.BtnReInit.UseVisualStyleBackColor = True
        '
        'BtnSIP
        '
        Me.BtnSIP.Location = New System.Drawing.Point(12, 78)
        Me.BtnSIP.Name = "BtnSIP"
        Me.BtnSIP.Size = New System.Drawing.Size(59, 21)
        Me.BtnSIP.TabIndex = 10
        Me.BtnSIP.Text = "IP"
        Me.BtnSIP.UseVisualStyleBackColor = True
        '
        'Btn_TCPPort
        '
        Me.Btn_TCPPort.Location = New System.Drawing.Point(12, 100)
        Me.Btn_TCPPort.Name = "Btn_TCPPort"
        Me.Btn_TCPPort.Size = New System.Drawing.Size(59, 21)
        Me.Btn_TCPPort.TabIndex = 9
        Me.Btn_TCPPort.Text = "TCPPort"
        Me.Btn_TCPPort.UseVisualStyleBackColor = True
        '
        'BtnSetSHAR
        '
        Me.BtnSetSHAR.Location = New System.Drawing.Point(12, 56)
        Me.BtnSetSHAR.Name = "BtnSetSHAR"
        Me.BtnSetSHAR.Size = New System.Drawing.Size(59, 21)
        Me.BtnSetSHAR.TabIndex = 8
        Me.BtnSetSHAR.Text = "SHAR"
        Me.BtnSetSHAR.UseVisualStyleBackColor = True
        '
        'BtnSetSUBR
        '
        Me.BtnSetSUBR.Location = New System.Drawing.Point(12, 34)
        Me.BtnSetSUBR.Name = "BtnSetSUBR"
        Me.BtnSetSUBR.Size = New System.Drawing.Size(59, 21)
        Me.BtnSetSUBR.TabIndex = 7
        Me.BtnSetSUBR.Text = "SUBR"
        Me.BtnSetSUBR.UseVisualStyleBackColor = True
        '
        'BtnSetSGAR
        '
        Me.BtnSetSGAR.Location = New System.Drawing.Point(12, 12)
        Me.BtnSetSGAR.Name = "BtnSetSGAR"
        Me.BtnSetSGAR.Size = New System.Drawing.Size(59, 21)
        Me.BtnSetSGAR.TabIndex = 6
        Me.BtnSetSGAR.Text = "GAR"
        Me.BtnSetSGAR.UseVisualStyleBackColor = True
        '
        'Edit_UDPPort
        '
        Me.Edit_UDPPort.Location = New System.Drawing.Point(185, 100)
        Me.Edit_UDPPort.Name = "Edit_UDPPort"
        Me.Edit_UDPPort.Size = New System.Drawing.Size(33, 20)
        Me.Edit_UDPPort.TabIndex = 5
        Me.Edit_UDPPort.Text = "3000"
        '
        'Edit_TCPPort
        '
        Me.Edit_TCPPort.Location = New System.Drawing.Point(77, 100)
        Me.Edit_TCPPort.Name = "Edit_TCPPort"
        Me.Edit_TCPPort.Size = New System.Drawing.Size(33, 20)
        Me.Edit_TCPPort.TabIndex = 4
        Me.Edit_TCPPort.Text = "5000"
        '
        'ME_IP
        '
        Me.ME_IP.Location = New System.Drawing.Point(77, 78)
        Me.ME_IP.Name = "ME_IP"
        Me.ME_IP.Size = New System.Drawing.Size(141, 20)
        Me.ME_IP.TabIndex = 3
        Me.ME_IP.Text = "192.168.001.100"
        '
        'ME_SHAR
        '
        Me.ME_SHAR.Location = New System.Drawing.Point(77, 55)
        Me.ME_SHAR.Name = "ME_SHAR"
        Me.ME_SHAR.Size = New System.Drawing.Size(141, 20)
        Me.ME_SHAR.TabIndex = 2
        Me.ME_SHAR.Text = "000.000.000.000.000.000"
        '
        'ME_SUBR
        '
        Me.ME_SUBR.Location = New System.Drawing.Point(77, 33)
        Me.ME_SUBR.Name = "ME_SUBR"
        Me.ME_SUBR.Size = New System.Drawing.Size(141, 20)
        Me.ME_SUBR.TabIndex = 1
        Me.ME_SUBR.Text = "255.255.255.000"
        '
        'ME_GAR
        '
        Me.ME_GAR.Location = New System.Drawing.Point(77, 12)
        Me.ME_GAR.Name = "ME_GAR"
        Me.ME_GAR.Size = New System.Drawing.Size(141, 20)
        Me.ME_GAR.TabIndex = 0
        Me.ME_GAR.Text = "192.168.001.001"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnResetSettings)
        Me.GroupBox3.Controls.Add(Me.btnSaveSettings)
        Me.GroupBox3.Controls.Add(Me.RBReadMode)
        Me.GroupBox3.Controls.Add(Me.RBProg)
        Me.GroupBox3.Controls.Add(Me.CBGCSetMode)
        Me.GroupBox3.Controls.Add(Me.EditConSlvAddr)
        Me.GroupBox3.Controls.Add(Me.RBSlave)
        Me.GroupBox3.Controls.Add(Me.RBMaster)
        Me.GroupBox3.Controls.Add(Me.BtnSetMode)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(405, 62)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'RBReadMode
        '
        Me.RBReadMode.AutoSize = True
        Me.RBReadMode.Checked = True
        Me.RBReadMode.Location = New System.Drawing.Point(323, 14)
        Me.RBReadMode.Name = "RBReadMode"
        Me.RBReadMode.Size = New System.Drawing.Size(78, 17)
        Me.RBReadMode.TabIndex = 6
        Me.RBReadMode.TabStop = True
        Me.RBReadMode.Text = "ReadMode"
        Me.RBReadMode.UseVisualStyleBackColor = True
        '
        'RBProg
        '
        Me.RBProg.AutoSize = True
        Me.RBProg.Location = New System.Drawing.Point(261, 14)
        Me.RBProg.Name = "RBProg"
        Me.RBProg.Size = New System.Drawing.Size(56, 17)
        Me.RBProg.TabIndex = 5
        Me.RBProg.Text = "PROG"
        Me.RBProg.UseVisualStyleBackColor = True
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
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(414, 258)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "LAN"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button10)
        Me.GroupBox2.Controls.Add(Me.lbIp)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.lbGar)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.lbUDP)
        Me.GroupBox2.Controls.Add(Me.lbTCP)
        Me.GroupBox2.Controls.Add(Me.lbShar)
        Me.GroupBox2.Controls.Add(Me.lbSubr)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(199, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(212, 209)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Read settings"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(145, 176)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(61, 27)
        Me.Button10.TabIndex = 12
        Me.Button10.Text = "Read"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'lbIp
        '
        Me.lbIp.AutoSize = True
        Me.lbIp.Location = New System.Drawing.Point(84, 84)
        Me.lbIp.Name = "lbIp"
        Me.lbIp.Size = New System.Drawing.Size(88, 13)
        Me.lbIp.TabIndex = 11
        Me.lbIp.Text = "000.000.000.000"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 114)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(63, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "UDP PORT"
        '
        'lbGar
        '
        Me.lbGar.AutoSize = True
        Me.lbGar.Location = New System.Drawing.Point(84, 39)
        Me.lbGar.Name = "lbGar"
        Me.lbGar.Size = New System.Drawing.Size(88, 13)
        Me.lbGar.TabIndex = 9
        Me.lbGar.Text = "000.000.000.000"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 84)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "IP"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 54)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "SUBR"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbUDP
        '
        Me.lbUDP.AutoSize = True
        Me.lbUDP.Location = New System.Drawing.Point(84, 114)
        Me.lbUDP.Name = "lbUDP"
        Me.lbUDP.Size = New System.Drawing.Size(31, 13)
        Me.lbUDP.TabIndex = 6
        Me.lbUDP.Text = "0000"
        '
        'lbTCP
        '
        Me.lbTCP.AutoSize = True
        Me.lbTCP.Location = New System.Drawing.Point(84, 99)
        Me.lbTCP.Name = "lbTCP"
        Me.lbTCP.Size = New System.Drawing.Size(31, 13)
        Me.lbTCP.TabIndex = 5
        Me.lbTCP.Text = "0000"
        '
        'lbShar
        '
        Me.lbShar.AutoSize = True
        Me.lbShar.Location = New System.Drawing.Point(84, 69)
        Me.lbShar.Name = "lbShar"
        Me.lbShar.Size = New System.Drawing.Size(94, 13)
        Me.lbShar.TabIndex = 4
        Me.lbShar.Text = "00-00-00-00-00-00"
        '
        'lbSubr
        '
        Me.lbSubr.AutoSize = True
        Me.lbSubr.Location = New System.Drawing.Point(84, 54)
        Me.lbSubr.Name = "lbSubr"
        Me.lbSubr.Size = New System.Drawing.Size(88, 13)
        Me.lbSubr.TabIndex = 3
        Me.lbSubr.Text = "000.000.000.000"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "TCP PORT"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "SHAR"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "GAR"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btSetServerValues)
        Me.GroupBox1.Controls.Add(Me.edPort)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.edHost)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(185, 209)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Local settings"
        '
        'btSetServerValues
        '
        Me.btSetServerValues.Location = New System.Drawing.Point(118, 176)
        Me.btSetServerValues.Name = "btSetServerValues"
        Me.btSetServerValues.Size = New System.Drawing.Size(61, 27)
        Me.btSetServerValues.TabIndex = 4
        Me.btSetServerValues.Text = "Set"
        Me.btSetServerValues.UseVisualStyleBackColor = True
        '
        'edPort
        '
        Me.edPort.Location = New System.Drawing.Point(62, 69)
        Me.edPort.Name = "edPort"
        Me.edPort.Size = New System.Drawing.Size(117, 20)
        Me.edPort.TabIndex = 3
        Me.edPort.Text = "5000"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "TCP_Port"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Host"
        '
        'edHost
        '
        Me.edHost.Location = New System.Drawing.Point(62, 36)
        Me.edHost.Name = "edHost"
        Me.edHost.Size = New System.Drawing.Size(117, 20)
        Me.edHost.TabIndex = 0
        Me.edHost.Text = "192.168.1.100"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.nud1)
        Me.TabPage3.Controls.Add(Me.edrdaddr)
        Me.TabPage3.Controls.Add(Me.Addr)
        Me.TabPage3.Controls.Add(Me.edwrblock)
        Me.TabPage3.Controls.Add(Me.edwrdword)
        Me.TabPage3.Controls.Add(Me.edwraddr)
        Me.TabPage3.Controls.Add(Me.edwrword)
        Me.TabPage3.Controls.Add(Me.edwrbyte)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Button8)
        Me.TabPage3.Controls.Add(Me.Button7)
        Me.TabPage3.Controls.Add(Me.Button6)
        Me.TabPage3.Controls.Add(Me.Button5)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.Button2)
        Me.TabPage3.Controls.Add(Me.Button1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(414, 229)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Memory"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(99, 207)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "length"
        '
        'nud1
        '
        Me.nud1.Location = New System.Drawing.Point(151, 205)
        Me.nud1.Name = "nud1"
        Me.nud1.Size = New System.Drawing.Size(47, 20)
        Me.nud1.TabIndex = 20
        Me.nud1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'edrdaddr
        '
        Me.edrdaddr.Location = New System.Drawing.Point(151, 126)
        Me.edrdaddr.Name = "edrdaddr"
        Me.edrdaddr.Size = New System.Drawing.Size(33, 20)
        Me.edrdaddr.TabIndex = 19
        Me.edrdaddr.Text = "0100"
        '
        'Addr
        '
        Me.Addr.AutoSize = True
        Me.Addr.Location = New System.Drawing.Point(100, 129)
        Me.Addr.Name = "Addr"
        Me.Addr.Size = New System.Drawing.Size(29, 13)
        Me.Addr.TabIndex = 18
        Me.Addr.Text = "Addr"
        '
        'edwrblock
        '
        Me.edwrblock.Location = New System.Drawing.Point(151, 94)
        Me.edwrblock.Name = "edwrblock"
        Me.edwrblock.Size = New System.Drawing.Size(255, 20)
        Me.edwrblock.TabIndex = 17
        Me.edwrblock.Text = "00010203040506070809"
        '
        'edwrdword
        '
        Me.edwrdword.Location = New System.Drawing.Point(151, 68)
        Me.edwrdword.Name = "edwrdword"
        Me.edwrdword.Size = New System.Drawing.Size(62, 20)
        Me.edwrdword.TabIndex = 16
        Me.edwrdword.Text = "00000000"
        '
        'edwraddr
        '
        Me.edwraddr.Location = New System.Drawing.Point(228, 16)
        Me.edwraddr.Name = "edwraddr"
        Me.edwraddr.Size = New System.Drawing.Size(33, 20)
        Me.edwraddr.TabIndex = 15
        Me.edwraddr.Text = "0100"
        '
        'edwrword
        '
        Me.edwrword.Location = New System.Drawing.Point(151, 42)
        Me.edwrword.Name = "edwrword"
        Me.edwrword.Size = New System.Drawing.Size(33, 20)
        Me.edwrword.TabIndex = 14
        Me.edwrword.Text = "0000"
        '
        'edwrbyte
        '
        Me.edwrbyte.Location = New System.Drawing.Point(151, 16)
        Me.edwrbyte.Name = "edwrbyte"
        Me.edwrbyte.Size = New System.Drawing.Size(33, 20)
        Me.edwrbyte.TabIndex = 13
        Me.edwrbyte.Text = "00"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(100, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "WORD"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(193, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Addr"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(100, 97)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "BLOCK"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(100, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "DWORD"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(100, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "BYTE"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(8, 148)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(86, 26)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "RD_WORD"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(8, 174)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(86, 26)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "RD_DWORD"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(8, 200)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(86, 26)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "RD_BLOCK"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(8, 122)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(86, 26)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "RD_BYTE"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(8, 90)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(86, 26)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "WR_BLOCK"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(8, 64)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(86, 26)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "WR_DWORD"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(8, 38)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 26)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "WR_WORD"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 26)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "WR_BYTE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.slb1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 439)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(422, 22)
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
        Me.RTBox.Location = New System.Drawing.Point(0, 313)
        Me.RTBox.Name = "RTBox"
        Me.RTBox.ReadOnly = True
        Me.RTBox.Size = New System.Drawing.Size(422, 123)
        Me.RTBox.TabIndex = 3
        Me.RTBox.Text = ""
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Location = New System.Drawing.Point(4, 36)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(81, 24)
        Me.btnSaveSettings.TabIndex = 7
        Me.btnSaveSettings.Text = "Save Settings"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'btnResetSettings
        '
        Me.btnResetSettings.Location = New System.Drawing.Point(91, 36)
        Me.btnResetSettings.Name = "btnResetSettings"
        Me.btnResetSettings.Size = New System.Drawing.Size(94, 24)
        Me.btnResetSettings.TabIndex = 8
        Me.btnResetSettings.Text = "Reset Settings"
        Me.btnResetSettings.UseVisualStyleBackColor = True
        '
        'fmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 461)
        Me.Controls.Add(Me.RTBox)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "fmMain"
        Me.Text = "LAN I2C Converter MS - DLL DEMO"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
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
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisconnectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearMemoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents RTBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbIp As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbGar As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbUDP As System.Windows.Forms.Label
    Friend WithEvents lbTCP As System.Windows.Forms.Label
    Friend WithEvents lbShar As System.Windows.Forms.Label
    Friend WithEvents lbSubr As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btSetServerValues As System.Windows.Forms.Button
    Friend WithEvents edPort As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edHost As System.Windows.Forms.TextBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents slb1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents edwrword As System.Windows.Forms.TextBox
    Friend WithEvents edwrbyte As System.Windows.Forms.TextBox
    Friend WithEvents edwraddr As System.Windows.Forms.TextBox
    Friend WithEvents edwrdword As System.Windows.Forms.TextBox
    Friend WithEvents edwrblock As System.Windows.Forms.TextBox
    Friend WithEvents edrdaddr As System.Windows.Forms.TextBox
    Friend WithEvents Addr As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nud1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RBProg As System.Windows.Forms.RadioButton
    Friend WithEvents CBGCSetMode As System.Windows.Forms.CheckBox
    Friend WithEvents EditConSlvAddr As System.Windows.Forms.TextBox
    Friend WithEvents RBSlave As System.Windows.Forms.RadioButton
    Friend WithEvents RBMaster As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSetMode As System.Windows.Forms.Button
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents RBReadMode As System.Windows.Forms.RadioButton
    Friend WithEvents lbi2cslvadr As System.Windows.Forms.Label
    Friend WithEvents EditSlvBuf As System.Windows.Forms.TextBox
    Friend WithEvents EditI2CSlvAdr As System.Windows.Forms.TextBox
    Friend WithEvents CBSetAddrGC As System.Windows.Forms.CheckBox
    Friend WithEvents CBIntOut As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSetI2CSlvAdr As System.Windows.Forms.Button
    Friend WithEvents BtnWriteSlvBuf As System.Windows.Forms.Button
    Friend WithEvents Btn_UDPPort As System.Windows.Forms.Button
    Friend WithEvents BtnLoadFactory As System.Windows.Forms.Button
    Friend WithEvents BtnReInit As System.Windows.Forms.Button
    Friend WithEvents BtnSIP As System.Windows.Forms.Button
    Friend WithEvents Btn_TCPPort As System.Windows.Forms.Button
    Friend WithEvents BtnSetSHAR As System.Windows.Forms.Button
    Friend WithEvents BtnSetSUBR As System.Windows.Forms.Button
    Friend WithEvents BtnSetSGAR As System.Windows.Forms.Button
    Friend WithEvents Edit_UDPPort As System.Windows.Forms.TextBox
    Friend WithEvents Edit_TCPPort As System.Windows.Forms.TextBox
    Friend WithEvents ME_IP As System.Windows.Forms.TextBox
    Friend WithEvents ME_SHAR As System.Windows.Forms.TextBox
    Friend WithEvents ME_SUBR As System.Windows.Forms.TextBox
    Friend WithEvents ME_GAR As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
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
    Friend WithEvents RBirq2 As System.Windows.Forms.RadioButton
    Friend WithEvents RBirq1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBirq0 As System.Windows.Forms.RadioButton
    Friend WithEvents BtnSetIRQ As System.Windows.Forms.Button
    Friend WithEvents Lbfreq As System.Windows.Forms.Label
    Friend WithEvents EditSCL As System.Windows.Forms.TextBox
    Friend WithEvents BtnSetSCL As System.Windows.Forms.Button
    Friend WithEvents BtnGetSCL As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents btnResetSettings As System.Windows.Forms.Button

End Class
