Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPortSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPortSettings1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPortSettings2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPortSettings3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPortSettings4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPortSettings5 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPortSettings6 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPortSettings7 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPortSettings8 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogSettings1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogSettings2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogSettings3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogSettings4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogSettings5 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogSettings6 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogSettings7 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLogSettings8 = New System.Windows.Forms.ToolStripMenuItem
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.grpDevice3 = New System.Windows.Forms.GroupBox
        Me.chkRequest3 = New System.Windows.Forms.CheckBox
        Me.txtDsp2Caption3 = New System.Windows.Forms.TextBox
        Me.txtDeviceName3 = New System.Windows.Forms.TextBox
        Me.txtDsp1Caption3 = New System.Windows.Forms.TextBox
        Me.chkSynchronous3 = New System.Windows.Forms.CheckBox
        Me.lblPortName3 = New System.Windows.Forms.Label
        Me.lblPortStatus3 = New System.Windows.Forms.Label
        Me.btnPortOpen3 = New System.Windows.Forms.Button
        Me.chkDataLog3 = New System.Windows.Forms.CheckBox
        Me.lblSendPeriod3 = New System.Windows.Forms.Label
        Me.lblDsp1Value3 = New System.Windows.Forms.Label
        Me.lblDsp2Value3 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.nudMonitoring3 = New System.Windows.Forms.NumericUpDown
        Me.nudSendPeriod3 = New System.Windows.Forms.NumericUpDown
        Me.lblMonitoring3 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.grpDevice2 = New System.Windows.Forms.GroupBox
        Me.chkRequest2 = New System.Windows.Forms.CheckBox
        Me.txtDsp2Caption2 = New System.Windows.Forms.TextBox
        Me.txtDsp1Caption2 = New System.Windows.Forms.TextBox
        Me.txtDeviceName2 = New System.Windows.Forms.TextBox
        Me.chkSynchronous2 = New System.Windows.Forms.CheckBox
        Me.lblPortName2 = New System.Windows.Forms.Label
        Me.lblPortStatus2 = New System.Windows.Forms.Label
        Me.btnPortOpen2 = New System.Windows.Forms.Button
        Me.chkDataLog2 = New System.Windows.Forms.CheckBox
        Me.lblSendPeriod2 = New System.Windows.Forms.Label
        Me.lblDsp1Value2 = New System.Windows.Forms.Label
        Me.lblDsp2Value2 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.nudMonitoring2 = New System.Windows.Forms.NumericUpDown
        Me.nudSendPeriod2 = New System.Windows.Forms.NumericUpDown
        Me.lblMonitoring2 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.grpDevice4 = New System.Windows.Forms.GroupBox
        Me.chkRequest4 = New System.Windows.Forms.CheckBox
        Me.txtDsp2Caption4 = New System.Windows.Forms.TextBox
        Me.txtDeviceName4 = New System.Windows.Forms.TextBox
        Me.chkSynchronous4 = New System.Windows.Forms.CheckBox
        Me.txtDsp1Caption4 = New System.Windows.Forms.TextBox
        Me.lblPortName4 = New System.Windows.Forms.Label
        Me.lblPortStatus4 = New System.Windows.Forms.Label
        Me.btnPortOpen4 = New System.Windows.Forms.Button
        Me.chkDataLog4 = New System.Windows.Forms.CheckBox
        Me.lblSendPeriod4 = New System.Windows.Forms.Label
        Me.lblDsp1Value4 = New System.Windows.Forms.Label
        Me.lblDsp2Value4 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.nudMonitoring4 = New System.Windows.Forms.NumericUpDown
        Me.nudSendPeriod4 = New System.Windows.Forms.NumericUpDown
        Me.lblMonitoring4 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.grpDevice1 = New System.Windows.Forms.GroupBox
        Me.chkRequest1 = New System.Windows.Forms.CheckBox
        Me.txtDsp2Caption1 = New System.Windows.Forms.TextBox
        Me.txtDsp1Caption1 = New System.Windows.Forms.TextBox
        Me.txtDeviceName1 = New System.Windows.Forms.TextBox
        Me.chkSynchronous1 = New System.Windows.Forms.CheckBox
        Me.lblPortName1 = New System.Windows.Forms.Label
        Me.lblPortStatus1 = New System.Windows.Forms.Label
        Me.btnPortOpen1 = New System.Windows.Forms.Button
        Me.chkDataLog1 = New System.Windows.Forms.CheckBox
        Me.lblSendPeriod1 = New System.Windows.Forms.Label
        Me.lblDsp1Value1 = New System.Windows.Forms.Label
        Me.lblDsp2Value1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudMonitoring1 = New System.Windows.Forms.NumericUpDown
        Me.nudSendPeriod1 = New System.Windows.Forms.NumericUpDown
        Me.lblMonitoring1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.grpDevice7 = New System.Windows.Forms.GroupBox
        Me.chkRequest7 = New System.Windows.Forms.CheckBox
        Me.txtDsp2Caption7 = New System.Windows.Forms.TextBox
        Me.txtDeviceName7 = New System.Windows.Forms.TextBox
        Me.txtDsp1Caption7 = New System.Windows.Forms.TextBox
        Me.chkSynchronous7 = New System.Windows.Forms.CheckBox
        Me.lblPortName7 = New System.Windows.Forms.Label
        Me.lblPortStatus7 = New System.Windows.Forms.Label
        Me.btnPortOpen7 = New System.Windows.Forms.Button
        Me.chkDataLog7 = New System.Windows.Forms.CheckBox
        Me.lblSendPeriod7 = New System.Windows.Forms.Label
        Me.lblDsp1Value7 = New System.Windows.Forms.Label
        Me.lblDsp2Value7 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.nudMonitoring7 = New System.Windows.Forms.NumericUpDown
        Me.nudSendPeriod7 = New System.Windows.Forms.NumericUpDown
        Me.lblMonitoring7 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.grpDevice6 = New System.Windows.Forms.GroupBox
        Me.chkRequest6 = New System.Windows.Forms.CheckBox
        Me.txtDsp2Caption6 = New System.Windows.Forms.TextBox
        Me.txtDsp1Caption6 = New System.Windows.Forms.TextBox
        Me.txtDeviceName6 = New System.Windows.Forms.TextBox
        Me.chkSynchronous6 = New System.Windows.Forms.CheckBox
        Me.lblPortName6 = New System.Windows.Forms.Label
        Me.lblPortStatus6 = New System.Windows.Forms.Label
        Me.btnPortOpen6 = New System.Windows.Forms.Button
        Me.chkDataLog6 = New System.Windows.Forms.CheckBox
        Me.lblSendPeriod6 = New System.Windows.Forms.Label
        Me.lblDsp1Value6 = New System.Windows.Forms.Label
        Me.lblDsp2Value6 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.nudMonitoring6 = New System.Windows.Forms.NumericUpDown
        Me.nudSendPeriod6 = New System.Windows.Forms.NumericUpDown
        Me.lblMonitoring6 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.grpDevice8 = New System.Windows.Forms.GroupBox
        Me.chkRequest8 = New System.Windows.Forms.CheckBox
        Me.txtDsp2Caption8 = New System.Windows.Forms.TextBox
        Me.txtDeviceName8 = New System.Windows.Forms.TextBox
        Me.chkSynchronous8 = New System.Windows.Forms.CheckBox
        Me.txtDsp1Caption8 = New System.Windows.Forms.TextBox
        Me.lblPortName8 = New System.Windows.Forms.Label
        Me.lblPortStatus8 = New System.Windows.Forms.Label
        Me.btnPortOpen8 = New System.Windows.Forms.Button
        Me.chkDataLog8 = New System.Windows.Forms.CheckBox
        Me.lblSendPeriod8 = New System.Windows.Forms.Label
        Me.lblDsp1Value8 = New System.Windows.Forms.Label
        Me.lblDsp2Value8 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.nudMonitoring8 = New System.Windows.Forms.NumericUpDown
        Me.nudSendPeriod8 = New System.Windows.Forms.NumericUpDown
        Me.lblMonitoring8 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.grpDevice5 = New System.Windows.Forms.GroupBox
        Me.chkRequest5 = New System.Windows.Forms.CheckBox
        Me.txtDsp2Caption5 = New System.Windows.Forms.TextBox
        Me.txtDsp1Caption5 = New System.Windows.Forms.TextBox
        Me.txtDeviceName5 = New System.Windows.Forms.TextBox
        Me.chkSynchronous5 = New System.Windows.Forms.CheckBox
        Me.lblPortName5 = New System.Windows.Forms.Label
        Me.lblPortStatus5 = New System.Windows.Forms.Label
        Me.btnPortOpen5 = New System.Windows.Forms.Button
        Me.chkDataLog5 = New System.Windows.Forms.CheckBox
        Me.lblSendPeriod5 = New System.Windows.Forms.Label
        Me.lblDsp1Value5 = New System.Windows.Forms.Label
        Me.lblDsp2Value5 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.nudMonitoring5 = New System.Windows.Forms.NumericUpDown
        Me.nudSendPeriod5 = New System.Windows.Forms.NumericUpDown
        Me.lblMonitoring5 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtGrAlarm2 = New System.Windows.Forms.TextBox
        Me.txtGrAreaL = New System.Windows.Forms.TextBox
        Me.txtGrAreaH = New System.Windows.Forms.TextBox
        Me.txtGrAlarm1 = New System.Windows.Forms.TextBox
        Me.chkGraphClear = New System.Windows.Forms.CheckBox
        Me.lblLComparatorCaption = New System.Windows.Forms.Label
        Me.lblHComparatorCaption = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbDeviceName = New System.Windows.Forms.ComboBox
        Me.picGraph = New System.Windows.Forms.PictureBox
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort3 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort4 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort5 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort6 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort7 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort8 = New System.IO.Ports.SerialPort(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpDevice3.SuspendLayout()
        CType(Me.nudMonitoring3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSendPeriod3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDevice2.SuspendLayout()
        CType(Me.nudMonitoring2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSendPeriod2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDevice4.SuspendLayout()
        CType(Me.nudMonitoring4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSendPeriod4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDevice1.SuspendLayout()
        CType(Me.nudMonitoring1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSendPeriod1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.grpDevice7.SuspendLayout()
        CType(Me.nudMonitoring7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSendPeriod7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDevice6.SuspendLayout()
        CType(Me.nudMonitoring6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSendPeriod6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDevice8.SuspendLayout()
        CType(Me.nudMonitoring8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSendPeriod8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDevice5.SuspendLayout()
        CType(Me.nudMonitoring5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSendPeriod5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuPortSettings, Me.mnuLogSettings})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(784, 26)
        Me.MenuStrip.TabIndex = 0
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(68, 22)
        Me.mnuFile.Text = "ファイル"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(122, 22)
        Me.mnuFileExit.Text = "終了 (&X)"
        '
        'mnuPortSettings
        '
        Me.mnuPortSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPortSettings1, Me.mnuPortSettings2, Me.mnuPortSettings3, Me.mnuPortSettings4, Me.mnuPortSettings5, Me.mnuPortSettings6, Me.mnuPortSettings7, Me.mnuPortSettings8})
        Me.mnuPortSettings.Name = "mnuPortSettings"
        Me.mnuPortSettings.Size = New System.Drawing.Size(80, 22)
        Me.mnuPortSettings.Text = "ポート設定"
        '
        'mnuPortSettings1
        '
        Me.mnuPortSettings1.Name = "mnuPortSettings1"
        Me.mnuPortSettings1.Size = New System.Drawing.Size(124, 22)
        Me.mnuPortSettings1.Tag = "0"
        Me.mnuPortSettings1.Text = "指示計-1"
        '
        'mnuPortSettings2
        '
        Me.mnuPortSettings2.Name = "mnuPortSettings2"
        Me.mnuPortSettings2.Size = New System.Drawing.Size(124, 22)
        Me.mnuPortSettings2.Tag = "1"
        Me.mnuPortSettings2.Text = "指示計-2"
        '
        'mnuPortSettings3
        '
        Me.mnuPortSettings3.Name = "mnuPortSettings3"
        Me.mnuPortSettings3.Size = New System.Drawing.Size(124, 22)
        Me.mnuPortSettings3.Tag = "2"
        Me.mnuPortSettings3.Text = "指示計-3"
        Me.mnuPortSettings3.Visible = False
        '
        'mnuPortSettings4
        '
        Me.mnuPortSettings4.Name = "mnuPortSettings4"
        Me.mnuPortSettings4.Size = New System.Drawing.Size(124, 22)
        Me.mnuPortSettings4.Tag = "3"
        Me.mnuPortSettings4.Text = "指示計-4"
        Me.mnuPortSettings4.Visible = False
        '
        'mnuPortSettings5
        '
        Me.mnuPortSettings5.Name = "mnuPortSettings5"
        Me.mnuPortSettings5.Size = New System.Drawing.Size(124, 22)
        Me.mnuPortSettings5.Tag = "4"
        Me.mnuPortSettings5.Text = "指示計-5"
        '
        'mnuPortSettings6
        '
        Me.mnuPortSettings6.Name = "mnuPortSettings6"
        Me.mnuPortSettings6.Size = New System.Drawing.Size(124, 22)
        Me.mnuPortSettings6.Tag = "5"
        Me.mnuPortSettings6.Text = "指示計-6"
        '
        'mnuPortSettings7
        '
        Me.mnuPortSettings7.Name = "mnuPortSettings7"
        Me.mnuPortSettings7.Size = New System.Drawing.Size(124, 22)
        Me.mnuPortSettings7.Tag = "6"
        Me.mnuPortSettings7.Text = "指示計-7"
        '
        'mnuPortSettings8
        '
        Me.mnuPortSettings8.Name = "mnuPortSettings8"
        Me.mnuPortSettings8.Size = New System.Drawing.Size(124, 22)
        Me.mnuPortSettings8.Tag = "7"
        Me.mnuPortSettings8.Text = "指示計-8"
        '
        'mnuLogSettings
        '
        Me.mnuLogSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLogSettings1, Me.mnuLogSettings2, Me.mnuLogSettings3, Me.mnuLogSettings4, Me.mnuLogSettings5, Me.mnuLogSettings6, Me.mnuLogSettings7, Me.mnuLogSettings8})
        Me.mnuLogSettings.Name = "mnuLogSettings"
        Me.mnuLogSettings.Size = New System.Drawing.Size(68, 22)
        Me.mnuLogSettings.Text = "ログ設定"
        '
        'mnuLogSettings1
        '
        Me.mnuLogSettings1.Name = "mnuLogSettings1"
        Me.mnuLogSettings1.Size = New System.Drawing.Size(124, 22)
        Me.mnuLogSettings1.Tag = "0"
        Me.mnuLogSettings1.Text = "指示計-1"
        '
        'mnuLogSettings2
        '
        Me.mnuLogSettings2.Name = "mnuLogSettings2"
        Me.mnuLogSettings2.Size = New System.Drawing.Size(124, 22)
        Me.mnuLogSettings2.Tag = "1"
        Me.mnuLogSettings2.Text = "指示計-2"
        '
        'mnuLogSettings3
        '
        Me.mnuLogSettings3.Name = "mnuLogSettings3"
        Me.mnuLogSettings3.Size = New System.Drawing.Size(124, 22)
        Me.mnuLogSettings3.Tag = "2"
        Me.mnuLogSettings3.Text = "指示計-3"
        Me.mnuLogSettings3.Visible = False
        '
        'mnuLogSettings4
        '
        Me.mnuLogSettings4.Name = "mnuLogSettings4"
        Me.mnuLogSettings4.Size = New System.Drawing.Size(124, 22)
        Me.mnuLogSettings4.Tag = "3"
        Me.mnuLogSettings4.Text = "指示計-4"
        Me.mnuLogSettings4.Visible = False
        '
        'mnuLogSettings5
        '
        Me.mnuLogSettings5.Name = "mnuLogSettings5"
        Me.mnuLogSettings5.Size = New System.Drawing.Size(124, 22)
        Me.mnuLogSettings5.Tag = "4"
        Me.mnuLogSettings5.Text = "指示計-5"
        '
        'mnuLogSettings6
        '
        Me.mnuLogSettings6.Name = "mnuLogSettings6"
        Me.mnuLogSettings6.Size = New System.Drawing.Size(124, 22)
        Me.mnuLogSettings6.Tag = "5"
        Me.mnuLogSettings6.Text = "指示計-6"
        '
        'mnuLogSettings7
        '
        Me.mnuLogSettings7.Name = "mnuLogSettings7"
        Me.mnuLogSettings7.Size = New System.Drawing.Size(124, 22)
        Me.mnuLogSettings7.Tag = "6"
        Me.mnuLogSettings7.Text = "指示計-7"
        '
        'mnuLogSettings8
        '
        Me.mnuLogSettings8.Name = "mnuLogSettings8"
        Me.mnuLogSettings8.Size = New System.Drawing.Size(124, 22)
        Me.mnuLogSettings8.Tag = "7"
        Me.mnuLogSettings8.Text = "指示計-8"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.TabPage1)
        Me.tabMain.Controls.Add(Me.TabPage3)
        Me.tabMain.Controls.Add(Me.TabPage2)
        Me.tabMain.Location = New System.Drawing.Point(0, 29)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(784, 411)
        Me.tabMain.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grpDevice3)
        Me.TabPage1.Controls.Add(Me.grpDevice2)
        Me.TabPage1.Controls.Add(Me.grpDevice4)
        Me.TabPage1.Controls.Add(Me.grpDevice1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(776, 385)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Tag = "0"
        Me.TabPage1.Text = "モニタリング"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grpDevice3
        '
        Me.grpDevice3.Controls.Add(Me.chkRequest3)
        Me.grpDevice3.Controls.Add(Me.txtDsp2Caption3)
        Me.grpDevice3.Controls.Add(Me.txtDeviceName3)
        Me.grpDevice3.Controls.Add(Me.txtDsp1Caption3)
        Me.grpDevice3.Controls.Add(Me.chkSynchronous3)
        Me.grpDevice3.Controls.Add(Me.lblPortName3)
        Me.grpDevice3.Controls.Add(Me.lblPortStatus3)
        Me.grpDevice3.Controls.Add(Me.btnPortOpen3)
        Me.grpDevice3.Controls.Add(Me.chkDataLog3)
        Me.grpDevice3.Controls.Add(Me.lblSendPeriod3)
        Me.grpDevice3.Controls.Add(Me.lblDsp1Value3)
        Me.grpDevice3.Controls.Add(Me.lblDsp2Value3)
        Me.grpDevice3.Controls.Add(Me.Label21)
        Me.grpDevice3.Controls.Add(Me.nudMonitoring3)
        Me.grpDevice3.Controls.Add(Me.nudSendPeriod3)
        Me.grpDevice3.Controls.Add(Me.lblMonitoring3)
        Me.grpDevice3.Controls.Add(Me.Label24)
        Me.grpDevice3.Location = New System.Drawing.Point(8, 195)
        Me.grpDevice3.Name = "grpDevice3"
        Me.grpDevice3.Size = New System.Drawing.Size(760, 88)
        Me.grpDevice3.TabIndex = 7
        Me.grpDevice3.TabStop = False
        Me.grpDevice3.Tag = "2"
        '
        'chkRequest3
        '
        Me.chkRequest3.AutoSize = True
        Me.chkRequest3.Location = New System.Drawing.Point(544, 17)
        Me.chkRequest3.Name = "chkRequest3"
        Me.chkRequest3.Size = New System.Drawing.Size(120, 16)
        Me.chkRequest3.TabIndex = 26
        Me.chkRequest3.Tag = "2"
        Me.chkRequest3.Text = "リクエスト応答(ENQ)"
        Me.chkRequest3.UseVisualStyleBackColor = True
        '
        'txtDsp2Caption3
        '
        Me.txtDsp2Caption3.BackColor = System.Drawing.Color.Silver
        Me.txtDsp2Caption3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp2Caption3.Location = New System.Drawing.Point(144, 24)
        Me.txtDsp2Caption3.Name = "txtDsp2Caption3"
        Me.txtDsp2Caption3.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp2Caption3.TabIndex = 23
        Me.txtDsp2Caption3.Tag = "2"
        Me.txtDsp2Caption3.Text = INIT_FORM_DISP2NAME
        Me.txtDsp2Caption3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeviceName3
        '
        Me.txtDeviceName3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDeviceName3.Location = New System.Drawing.Point(16, 1)
        Me.txtDeviceName3.Name = "txtDeviceName3"
        Me.txtDeviceName3.Size = New System.Drawing.Size(200, 12)
        Me.txtDeviceName3.TabIndex = 21
        Me.txtDeviceName3.Tag = "2"
        Me.txtDeviceName3.Text = "指示計3"
        '
        'txtDsp1Caption3
        '
        Me.txtDsp1Caption3.BackColor = System.Drawing.Color.Silver
        Me.txtDsp1Caption3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp1Caption3.Location = New System.Drawing.Point(6, 24)
        Me.txtDsp1Caption3.Name = "txtDsp1Caption3"
        Me.txtDsp1Caption3.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp1Caption3.TabIndex = 22
        Me.txtDsp1Caption3.Tag = "2"
        Me.txtDsp1Caption3.Text = INIT_FORM_DISP1NAME
        Me.txtDsp1Caption3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkSynchronous3
        '
        Me.chkSynchronous3.AutoSize = True
        Me.chkSynchronous3.Location = New System.Drawing.Point(544, 61)
        Me.chkSynchronous3.Name = "chkSynchronous3"
        Me.chkSynchronous3.Size = New System.Drawing.Size(102, 16)
        Me.chkSynchronous3.TabIndex = 28
        Me.chkSynchronous3.Tag = "2"
        Me.chkSynchronous3.Text = "指示計1 と同期"
        Me.chkSynchronous3.UseVisualStyleBackColor = True
        '
        'lblPortName3
        '
        Me.lblPortName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortName3.Location = New System.Drawing.Point(282, 25)
        Me.lblPortName3.Name = "lblPortName3"
        Me.lblPortName3.Size = New System.Drawing.Size(64, 19)
        Me.lblPortName3.TabIndex = 0
        Me.lblPortName3.Tag = "2"
        Me.lblPortName3.Text = "COM1"
        Me.lblPortName3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPortStatus3
        '
        Me.lblPortStatus3.BackColor = System.Drawing.Color.DimGray
        Me.lblPortStatus3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortStatus3.ForeColor = System.Drawing.Color.White
        Me.lblPortStatus3.Location = New System.Drawing.Point(282, 50)
        Me.lblPortStatus3.Name = "lblPortStatus3"
        Me.lblPortStatus3.Size = New System.Drawing.Size(64, 19)
        Me.lblPortStatus3.TabIndex = 0
        Me.lblPortStatus3.Tag = "2"
        Me.lblPortStatus3.Text = COMSTAT_CLOSE
        Me.lblPortStatus3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPortOpen3
        '
        Me.btnPortOpen3.Location = New System.Drawing.Point(666, 12)
        Me.btnPortOpen3.Name = "btnPortOpen3"
        Me.btnPortOpen3.Size = New System.Drawing.Size(88, 28)
        Me.btnPortOpen3.TabIndex = 29
        Me.btnPortOpen3.Tag = "2"
        Me.btnPortOpen3.Text = "接続"
        Me.btnPortOpen3.UseVisualStyleBackColor = True
        '
        'chkDataLog3
        '
        Me.chkDataLog3.AutoSize = True
        Me.chkDataLog3.Location = New System.Drawing.Point(544, 39)
        Me.chkDataLog3.Name = "chkDataLog3"
        Me.chkDataLog3.Size = New System.Drawing.Size(94, 16)
        Me.chkDataLog3.TabIndex = 27
        Me.chkDataLog3.Tag = "2"
        Me.chkDataLog3.Text = "データログ有効"
        Me.chkDataLog3.UseVisualStyleBackColor = True
        '
        'lblSendPeriod3
        '
        Me.lblSendPeriod3.AutoSize = True
        Me.lblSendPeriod3.Location = New System.Drawing.Point(368, 53)
        Me.lblSendPeriod3.Name = "lblSendPeriod3"
        Me.lblSendPeriod3.Size = New System.Drawing.Size(53, 12)
        Me.lblSendPeriod3.TabIndex = 7
        Me.lblSendPeriod3.Tag = "2"
        Me.lblSendPeriod3.Text = "取得間隔"
        '
        'lblDsp1Value3
        '
        Me.lblDsp1Value3.BackColor = System.Drawing.Color.Black
        Me.lblDsp1Value3.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp1Value3.ForeColor = System.Drawing.Color.Orange
        Me.lblDsp1Value3.Location = New System.Drawing.Point(6, 36)
        Me.lblDsp1Value3.Name = "lblDsp1Value3"
        Me.lblDsp1Value3.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp1Value3.TabIndex = 2
        Me.lblDsp1Value3.Tag = "2"
        Me.lblDsp1Value3.Text = "   0.00"
        Me.lblDsp1Value3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDsp2Value3
        '
        Me.lblDsp2Value3.BackColor = System.Drawing.Color.Black
        Me.lblDsp2Value3.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp2Value3.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblDsp2Value3.Location = New System.Drawing.Point(144, 36)
        Me.lblDsp2Value3.Name = "lblDsp2Value3"
        Me.lblDsp2Value3.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp2Value3.TabIndex = 2
        Me.lblDsp2Value3.Tag = "2"
        Me.lblDsp2Value3.Text = "   0.00"
        Me.lblDsp2Value3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(513, 53)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(20, 12)
        Me.Label21.TabIndex = 6
        Me.Label21.Tag = "2"
        Me.Label21.Text = "ms"
        '
        'nudMonitoring3
        '
        Me.nudMonitoring3.Enabled = False
        Me.nudMonitoring3.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMonitoring3.Location = New System.Drawing.Point(425, 25)
        Me.nudMonitoring3.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudMonitoring3.Name = "nudMonitoring3"
        Me.nudMonitoring3.Size = New System.Drawing.Size(84, 19)
        Me.nudMonitoring3.TabIndex = 24
        Me.nudMonitoring3.Tag = "2"
        Me.nudMonitoring3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudSendPeriod3
        '
        Me.nudSendPeriod3.Enabled = False
        Me.nudSendPeriod3.Increment = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod3.Location = New System.Drawing.Point(425, 51)
        Me.nudSendPeriod3.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudSendPeriod3.Minimum = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod3.Name = "nudSendPeriod3"
        Me.nudSendPeriod3.Size = New System.Drawing.Size(84, 19)
        Me.nudSendPeriod3.TabIndex = 25
        Me.nudSendPeriod3.Tag = "2"
        Me.nudSendPeriod3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSendPeriod3.Value = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        '
        'lblMonitoring3
        '
        Me.lblMonitoring3.AutoSize = True
        Me.lblMonitoring3.Location = New System.Drawing.Point(368, 28)
        Me.lblMonitoring3.Name = "lblMonitoring3"
        Me.lblMonitoring3.Size = New System.Drawing.Size(53, 12)
        Me.lblMonitoring3.TabIndex = 6
        Me.lblMonitoring3.Tag = "2"
        Me.lblMonitoring3.Text = "計測時間"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(513, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(23, 12)
        Me.Label24.TabIndex = 6
        Me.Label24.Tag = "2"
        Me.Label24.Text = "min"
        '
        'grpDevice2
        '
        Me.grpDevice2.Controls.Add(Me.chkRequest2)
        Me.grpDevice2.Controls.Add(Me.txtDsp2Caption2)
        Me.grpDevice2.Controls.Add(Me.txtDsp1Caption2)
        Me.grpDevice2.Controls.Add(Me.txtDeviceName2)
        Me.grpDevice2.Controls.Add(Me.chkSynchronous2)
        Me.grpDevice2.Controls.Add(Me.lblPortName2)
        Me.grpDevice2.Controls.Add(Me.lblPortStatus2)
        Me.grpDevice2.Controls.Add(Me.btnPortOpen2)
        Me.grpDevice2.Controls.Add(Me.chkDataLog2)
        Me.grpDevice2.Controls.Add(Me.lblSendPeriod2)
        Me.grpDevice2.Controls.Add(Me.lblDsp1Value2)
        Me.grpDevice2.Controls.Add(Me.lblDsp2Value2)
        Me.grpDevice2.Controls.Add(Me.Label11)
        Me.grpDevice2.Controls.Add(Me.nudMonitoring2)
        Me.grpDevice2.Controls.Add(Me.nudSendPeriod2)
        Me.grpDevice2.Controls.Add(Me.lblMonitoring2)
        Me.grpDevice2.Controls.Add(Me.Label14)
        Me.grpDevice2.Location = New System.Drawing.Point(8, 101)
        Me.grpDevice2.Name = "grpDevice2"
        Me.grpDevice2.Size = New System.Drawing.Size(760, 88)
        Me.grpDevice2.TabIndex = 7
        Me.grpDevice2.TabStop = False
        Me.grpDevice2.Tag = "1"
        '
        'chkRequest2
        '
        Me.chkRequest2.AutoSize = True
        Me.chkRequest2.Location = New System.Drawing.Point(544, 17)
        Me.chkRequest2.Name = "chkRequest2"
        Me.chkRequest2.Size = New System.Drawing.Size(120, 16)
        Me.chkRequest2.TabIndex = 16
        Me.chkRequest2.Tag = "1"
        Me.chkRequest2.Text = "リクエスト応答(ENQ)"
        Me.chkRequest2.UseVisualStyleBackColor = True
        '
        'txtDsp2Caption2
        '
        Me.txtDsp2Caption2.BackColor = System.Drawing.Color.Silver
        Me.txtDsp2Caption2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp2Caption2.Location = New System.Drawing.Point(144, 24)
        Me.txtDsp2Caption2.Name = "txtDsp2Caption2"
        Me.txtDsp2Caption2.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp2Caption2.TabIndex = 13
        Me.txtDsp2Caption2.Tag = "1"
        Me.txtDsp2Caption2.Text = INIT_FORM_DISP2NAME
        Me.txtDsp2Caption2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDsp1Caption2
        '
        Me.txtDsp1Caption2.BackColor = System.Drawing.Color.Silver
        Me.txtDsp1Caption2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp1Caption2.Location = New System.Drawing.Point(6, 24)
        Me.txtDsp1Caption2.Name = "txtDsp1Caption2"
        Me.txtDsp1Caption2.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp1Caption2.TabIndex = 12
        Me.txtDsp1Caption2.Tag = "1"
        Me.txtDsp1Caption2.Text = INIT_FORM_DISP1NAME
        Me.txtDsp1Caption2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeviceName2
        '
        Me.txtDeviceName2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDeviceName2.Location = New System.Drawing.Point(16, 1)
        Me.txtDeviceName2.Name = "txtDeviceName2"
        Me.txtDeviceName2.Size = New System.Drawing.Size(200, 12)
        Me.txtDeviceName2.TabIndex = 11
        Me.txtDeviceName2.Tag = "1"
        Me.txtDeviceName2.Text = "指示計2"
        '
        'chkSynchronous2
        '
        Me.chkSynchronous2.AutoSize = True
        Me.chkSynchronous2.Location = New System.Drawing.Point(544, 61)
        Me.chkSynchronous2.Name = "chkSynchronous2"
        Me.chkSynchronous2.Size = New System.Drawing.Size(102, 16)
        Me.chkSynchronous2.TabIndex = 18
        Me.chkSynchronous2.Tag = "1"
        Me.chkSynchronous2.Text = "指示計1 と同期"
        Me.chkSynchronous2.UseVisualStyleBackColor = True
        '
        'lblPortName2
        '
        Me.lblPortName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortName2.Location = New System.Drawing.Point(282, 25)
        Me.lblPortName2.Name = "lblPortName2"
        Me.lblPortName2.Size = New System.Drawing.Size(64, 19)
        Me.lblPortName2.TabIndex = 0
        Me.lblPortName2.Tag = "1"
        Me.lblPortName2.Text = "COM1"
        Me.lblPortName2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPortStatus2
        '
        Me.lblPortStatus2.BackColor = System.Drawing.Color.DimGray
        Me.lblPortStatus2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortStatus2.ForeColor = System.Drawing.Color.White
        Me.lblPortStatus2.Location = New System.Drawing.Point(282, 50)
        Me.lblPortStatus2.Name = "lblPortStatus2"
        Me.lblPortStatus2.Size = New System.Drawing.Size(64, 19)
        Me.lblPortStatus2.TabIndex = 0
        Me.lblPortStatus2.Tag = "1"
        Me.lblPortStatus2.Text = COMSTAT_CLOSE
        Me.lblPortStatus2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPortOpen2
        '
        Me.btnPortOpen2.Location = New System.Drawing.Point(666, 12)
        Me.btnPortOpen2.Name = "btnPortOpen2"
        Me.btnPortOpen2.Size = New System.Drawing.Size(88, 28)
        Me.btnPortOpen2.TabIndex = 19
        Me.btnPortOpen2.Tag = "1"
        Me.btnPortOpen2.Text = "接続"
        Me.btnPortOpen2.UseVisualStyleBackColor = True
        '
        'chkDataLog2
        '
        Me.chkDataLog2.AutoSize = True
        Me.chkDataLog2.Location = New System.Drawing.Point(544, 39)
        Me.chkDataLog2.Name = "chkDataLog2"
        Me.chkDataLog2.Size = New System.Drawing.Size(94, 16)
        Me.chkDataLog2.TabIndex = 17
        Me.chkDataLog2.Tag = "1"
        Me.chkDataLog2.Text = "データログ有効"
        Me.chkDataLog2.UseVisualStyleBackColor = True
        '
        'lblSendPeriod2
        '
        Me.lblSendPeriod2.AutoSize = True
        Me.lblSendPeriod2.Location = New System.Drawing.Point(368, 54)
        Me.lblSendPeriod2.Name = "lblSendPeriod2"
        Me.lblSendPeriod2.Size = New System.Drawing.Size(53, 12)
        Me.lblSendPeriod2.TabIndex = 7
        Me.lblSendPeriod2.Tag = "1"
        Me.lblSendPeriod2.Text = "取得間隔"
        '
        'lblDsp1Value2
        '
        Me.lblDsp1Value2.BackColor = System.Drawing.Color.Black
        Me.lblDsp1Value2.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp1Value2.ForeColor = System.Drawing.Color.Orange
        Me.lblDsp1Value2.Location = New System.Drawing.Point(6, 36)
        Me.lblDsp1Value2.Name = "lblDsp1Value2"
        Me.lblDsp1Value2.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp1Value2.TabIndex = 2
        Me.lblDsp1Value2.Tag = "1"
        Me.lblDsp1Value2.Text = "   0.00"
        Me.lblDsp1Value2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDsp2Value2
        '
        Me.lblDsp2Value2.BackColor = System.Drawing.Color.Black
        Me.lblDsp2Value2.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp2Value2.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblDsp2Value2.Location = New System.Drawing.Point(144, 36)
        Me.lblDsp2Value2.Name = "lblDsp2Value2"
        Me.lblDsp2Value2.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp2Value2.TabIndex = 2
        Me.lblDsp2Value2.Tag = "1"
        Me.lblDsp2Value2.Text = "    0.00"
        Me.lblDsp2Value2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(513, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 12)
        Me.Label11.TabIndex = 6
        Me.Label11.Tag = "1"
        Me.Label11.Text = "ms"
        '
        'nudMonitoring2
        '
        Me.nudMonitoring2.Enabled = False
        Me.nudMonitoring2.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMonitoring2.Location = New System.Drawing.Point(425, 25)
        Me.nudMonitoring2.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudMonitoring2.Name = "nudMonitoring2"
        Me.nudMonitoring2.Size = New System.Drawing.Size(84, 19)
        Me.nudMonitoring2.TabIndex = 14
        Me.nudMonitoring2.Tag = "1"
        Me.nudMonitoring2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudSendPeriod2
        '
        Me.nudSendPeriod2.Enabled = False
        Me.nudSendPeriod2.Increment = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod2.Location = New System.Drawing.Point(425, 51)
        Me.nudSendPeriod2.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudSendPeriod2.Minimum = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod2.Name = "nudSendPeriod2"
        Me.nudSendPeriod2.Size = New System.Drawing.Size(84, 19)
        Me.nudSendPeriod2.TabIndex = 15
        Me.nudSendPeriod2.Tag = "1"
        Me.nudSendPeriod2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSendPeriod2.Value = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        '
        'lblMonitoring2
        '
        Me.lblMonitoring2.AutoSize = True
        Me.lblMonitoring2.Location = New System.Drawing.Point(368, 28)
        Me.lblMonitoring2.Name = "lblMonitoring2"
        Me.lblMonitoring2.Size = New System.Drawing.Size(53, 12)
        Me.lblMonitoring2.TabIndex = 6
        Me.lblMonitoring2.Tag = "1"
        Me.lblMonitoring2.Text = "計測時間"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(513, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 12)
        Me.Label14.TabIndex = 6
        Me.Label14.Tag = "1"
        Me.Label14.Text = "min"
        '
        'grpDevice4
        '
        Me.grpDevice4.Controls.Add(Me.chkRequest4)
        Me.grpDevice4.Controls.Add(Me.txtDsp2Caption4)
        Me.grpDevice4.Controls.Add(Me.txtDeviceName4)
        Me.grpDevice4.Controls.Add(Me.chkSynchronous4)
        Me.grpDevice4.Controls.Add(Me.txtDsp1Caption4)
        Me.grpDevice4.Controls.Add(Me.lblPortName4)
        Me.grpDevice4.Controls.Add(Me.lblPortStatus4)
        Me.grpDevice4.Controls.Add(Me.btnPortOpen4)
        Me.grpDevice4.Controls.Add(Me.chkDataLog4)
        Me.grpDevice4.Controls.Add(Me.lblSendPeriod4)
        Me.grpDevice4.Controls.Add(Me.lblDsp1Value4)
        Me.grpDevice4.Controls.Add(Me.lblDsp2Value4)
        Me.grpDevice4.Controls.Add(Me.Label31)
        Me.grpDevice4.Controls.Add(Me.nudMonitoring4)
        Me.grpDevice4.Controls.Add(Me.nudSendPeriod4)
        Me.grpDevice4.Controls.Add(Me.lblMonitoring4)
        Me.grpDevice4.Controls.Add(Me.Label34)
        Me.grpDevice4.Location = New System.Drawing.Point(8, 289)
        Me.grpDevice4.Name = "grpDevice4"
        Me.grpDevice4.Size = New System.Drawing.Size(760, 88)
        Me.grpDevice4.TabIndex = 7
        Me.grpDevice4.TabStop = False
        Me.grpDevice4.Tag = "3"
        '
        'chkRequest4
        '
        Me.chkRequest4.AutoSize = True
        Me.chkRequest4.Location = New System.Drawing.Point(544, 18)
        Me.chkRequest4.Name = "chkRequest4"
        Me.chkRequest4.Size = New System.Drawing.Size(120, 16)
        Me.chkRequest4.TabIndex = 36
        Me.chkRequest4.Tag = "3"
        Me.chkRequest4.Text = "リクエスト応答(ENQ)"
        Me.chkRequest4.UseVisualStyleBackColor = True
        '
        'txtDsp2Caption4
        '
        Me.txtDsp2Caption4.BackColor = System.Drawing.Color.Silver
        Me.txtDsp2Caption4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp2Caption4.Location = New System.Drawing.Point(144, 24)
        Me.txtDsp2Caption4.Name = "txtDsp2Caption4"
        Me.txtDsp2Caption4.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp2Caption4.TabIndex = 33
        Me.txtDsp2Caption4.Tag = "3"
        Me.txtDsp2Caption4.Text = INIT_FORM_DISP2NAME
        Me.txtDsp2Caption4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeviceName4
        '
        Me.txtDeviceName4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDeviceName4.Location = New System.Drawing.Point(16, 1)
        Me.txtDeviceName4.Name = "txtDeviceName4"
        Me.txtDeviceName4.Size = New System.Drawing.Size(200, 12)
        Me.txtDeviceName4.TabIndex = 31
        Me.txtDeviceName4.Tag = "3"
        Me.txtDeviceName4.Text = "指示計4"
        '
        'chkSynchronous4
        '
        Me.chkSynchronous4.AutoSize = True
        Me.chkSynchronous4.Location = New System.Drawing.Point(544, 62)
        Me.chkSynchronous4.Name = "chkSynchronous4"
        Me.chkSynchronous4.Size = New System.Drawing.Size(102, 16)
        Me.chkSynchronous4.TabIndex = 38
        Me.chkSynchronous4.Tag = "3"
        Me.chkSynchronous4.Text = "指示計1 と同期"
        Me.chkSynchronous4.UseVisualStyleBackColor = True
        '
        'txtDsp1Caption4
        '
        Me.txtDsp1Caption4.BackColor = System.Drawing.Color.Silver
        Me.txtDsp1Caption4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp1Caption4.Location = New System.Drawing.Point(6, 24)
        Me.txtDsp1Caption4.Name = "txtDsp1Caption4"
        Me.txtDsp1Caption4.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp1Caption4.TabIndex = 32
        Me.txtDsp1Caption4.Tag = "3"
        Me.txtDsp1Caption4.Text = INIT_FORM_DISP1NAME
        Me.txtDsp1Caption4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPortName4
        '
        Me.lblPortName4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortName4.Location = New System.Drawing.Point(282, 25)
        Me.lblPortName4.Name = "lblPortName4"
        Me.lblPortName4.Size = New System.Drawing.Size(64, 19)
        Me.lblPortName4.TabIndex = 0
        Me.lblPortName4.Tag = "3"
        Me.lblPortName4.Text = "COM1"
        Me.lblPortName4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPortStatus4
        '
        Me.lblPortStatus4.BackColor = System.Drawing.Color.DimGray
        Me.lblPortStatus4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortStatus4.ForeColor = System.Drawing.Color.White
        Me.lblPortStatus4.Location = New System.Drawing.Point(282, 50)
        Me.lblPortStatus4.Name = "lblPortStatus4"
        Me.lblPortStatus4.Size = New System.Drawing.Size(64, 19)
        Me.lblPortStatus4.TabIndex = 0
        Me.lblPortStatus4.Tag = "3"
        Me.lblPortStatus4.Text = COMSTAT_CLOSE
        Me.lblPortStatus4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPortOpen4
        '
        Me.btnPortOpen4.Location = New System.Drawing.Point(666, 12)
        Me.btnPortOpen4.Name = "btnPortOpen4"
        Me.btnPortOpen4.Size = New System.Drawing.Size(88, 28)
        Me.btnPortOpen4.TabIndex = 39
        Me.btnPortOpen4.Tag = "3"
        Me.btnPortOpen4.Text = "接続"
        Me.btnPortOpen4.UseVisualStyleBackColor = True
        '
        'chkDataLog4
        '
        Me.chkDataLog4.AutoSize = True
        Me.chkDataLog4.Location = New System.Drawing.Point(544, 40)
        Me.chkDataLog4.Name = "chkDataLog4"
        Me.chkDataLog4.Size = New System.Drawing.Size(94, 16)
        Me.chkDataLog4.TabIndex = 37
        Me.chkDataLog4.Tag = "3"
        Me.chkDataLog4.Text = "データログ有効"
        Me.chkDataLog4.UseVisualStyleBackColor = True
        '
        'lblSendPeriod4
        '
        Me.lblSendPeriod4.AutoSize = True
        Me.lblSendPeriod4.Location = New System.Drawing.Point(368, 53)
        Me.lblSendPeriod4.Name = "lblSendPeriod4"
        Me.lblSendPeriod4.Size = New System.Drawing.Size(53, 12)
        Me.lblSendPeriod4.TabIndex = 7
        Me.lblSendPeriod4.Tag = "3"
        Me.lblSendPeriod4.Text = "取得間隔"
        '
        'lblDsp1Value4
        '
        Me.lblDsp1Value4.BackColor = System.Drawing.Color.Black
        Me.lblDsp1Value4.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp1Value4.ForeColor = System.Drawing.Color.Orange
        Me.lblDsp1Value4.Location = New System.Drawing.Point(6, 36)
        Me.lblDsp1Value4.Name = "lblDsp1Value4"
        Me.lblDsp1Value4.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp1Value4.TabIndex = 2
        Me.lblDsp1Value4.Tag = "3"
        Me.lblDsp1Value4.Text = "   0.00"
        Me.lblDsp1Value4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDsp2Value4
        '
        Me.lblDsp2Value4.BackColor = System.Drawing.Color.Black
        Me.lblDsp2Value4.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp2Value4.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblDsp2Value4.Location = New System.Drawing.Point(144, 36)
        Me.lblDsp2Value4.Name = "lblDsp2Value4"
        Me.lblDsp2Value4.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp2Value4.TabIndex = 2
        Me.lblDsp2Value4.Tag = "3"
        Me.lblDsp2Value4.Text = "   0.00"
        Me.lblDsp2Value4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(513, 53)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(20, 12)
        Me.Label31.TabIndex = 6
        Me.Label31.Tag = "3"
        Me.Label31.Text = "ms"
        '
        'nudMonitoring4
        '
        Me.nudMonitoring4.Enabled = False
        Me.nudMonitoring4.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMonitoring4.Location = New System.Drawing.Point(425, 25)
        Me.nudMonitoring4.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudMonitoring4.Name = "nudMonitoring4"
        Me.nudMonitoring4.Size = New System.Drawing.Size(84, 19)
        Me.nudMonitoring4.TabIndex = 34
        Me.nudMonitoring4.Tag = "3"
        Me.nudMonitoring4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudSendPeriod4
        '
        Me.nudSendPeriod4.Enabled = False
        Me.nudSendPeriod4.Increment = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod4.Location = New System.Drawing.Point(425, 51)
        Me.nudSendPeriod4.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudSendPeriod4.Minimum = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod4.Name = "nudSendPeriod4"
        Me.nudSendPeriod4.Size = New System.Drawing.Size(84, 19)
        Me.nudSendPeriod4.TabIndex = 35
        Me.nudSendPeriod4.Tag = "3"
        Me.nudSendPeriod4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSendPeriod4.Value = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        '
        'lblMonitoring4
        '
        Me.lblMonitoring4.AutoSize = True
        Me.lblMonitoring4.Location = New System.Drawing.Point(368, 28)
        Me.lblMonitoring4.Name = "lblMonitoring4"
        Me.lblMonitoring4.Size = New System.Drawing.Size(53, 12)
        Me.lblMonitoring4.TabIndex = 6
        Me.lblMonitoring4.Tag = "3"
        Me.lblMonitoring4.Text = "計測時間"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(513, 28)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(23, 12)
        Me.Label34.TabIndex = 6
        Me.Label34.Tag = "3"
        Me.Label34.Text = "min"
        '
        'grpDevice1
        '
        Me.grpDevice1.Controls.Add(Me.chkRequest1)
        Me.grpDevice1.Controls.Add(Me.txtDsp2Caption1)
        Me.grpDevice1.Controls.Add(Me.txtDsp1Caption1)
        Me.grpDevice1.Controls.Add(Me.txtDeviceName1)
        Me.grpDevice1.Controls.Add(Me.chkSynchronous1)
        Me.grpDevice1.Controls.Add(Me.lblPortName1)
        Me.grpDevice1.Controls.Add(Me.lblPortStatus1)
        Me.grpDevice1.Controls.Add(Me.btnPortOpen1)
        Me.grpDevice1.Controls.Add(Me.chkDataLog1)
        Me.grpDevice1.Controls.Add(Me.lblSendPeriod1)
        Me.grpDevice1.Controls.Add(Me.lblDsp1Value1)
        Me.grpDevice1.Controls.Add(Me.lblDsp2Value1)
        Me.grpDevice1.Controls.Add(Me.Label4)
        Me.grpDevice1.Controls.Add(Me.nudMonitoring1)
        Me.grpDevice1.Controls.Add(Me.nudSendPeriod1)
        Me.grpDevice1.Controls.Add(Me.lblMonitoring1)
        Me.grpDevice1.Controls.Add(Me.Label3)
        Me.grpDevice1.Location = New System.Drawing.Point(8, 7)
        Me.grpDevice1.Name = "grpDevice1"
        Me.grpDevice1.Size = New System.Drawing.Size(760, 88)
        Me.grpDevice1.TabIndex = 7
        Me.grpDevice1.TabStop = False
        Me.grpDevice1.Tag = "0"
        '
        'chkRequest1
        '
        Me.chkRequest1.AutoSize = True
        Me.chkRequest1.Location = New System.Drawing.Point(544, 17)
        Me.chkRequest1.Name = "chkRequest1"
        Me.chkRequest1.Size = New System.Drawing.Size(120, 16)
        Me.chkRequest1.TabIndex = 6
        Me.chkRequest1.Tag = "0"
        Me.chkRequest1.Text = "リクエスト応答(ENQ)"
        Me.chkRequest1.UseVisualStyleBackColor = True
        '
        'txtDsp2Caption1
        '
        Me.txtDsp2Caption1.BackColor = System.Drawing.Color.Silver
        Me.txtDsp2Caption1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp2Caption1.Location = New System.Drawing.Point(144, 24)
        Me.txtDsp2Caption1.Name = "txtDsp2Caption1"
        Me.txtDsp2Caption1.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp2Caption1.TabIndex = 3
        Me.txtDsp2Caption1.Tag = "0"
        Me.txtDsp2Caption1.Text = INIT_FORM_DISP2NAME
        Me.txtDsp2Caption1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDsp1Caption1
        '
        Me.txtDsp1Caption1.BackColor = System.Drawing.Color.Silver
        Me.txtDsp1Caption1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp1Caption1.Location = New System.Drawing.Point(6, 24)
        Me.txtDsp1Caption1.Name = "txtDsp1Caption1"
        Me.txtDsp1Caption1.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp1Caption1.TabIndex = 2
        Me.txtDsp1Caption1.Tag = "0"
        Me.txtDsp1Caption1.Text = INIT_FORM_DISP1NAME
        Me.txtDsp1Caption1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeviceName1
        '
        Me.txtDeviceName1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDeviceName1.Location = New System.Drawing.Point(16, 2)
        Me.txtDeviceName1.Name = "txtDeviceName1"
        Me.txtDeviceName1.Size = New System.Drawing.Size(200, 12)
        Me.txtDeviceName1.TabIndex = 1
        Me.txtDeviceName1.Tag = "0"
        Me.txtDeviceName1.Text = "指示計1"
        '
        'chkSynchronous1
        '
        Me.chkSynchronous1.AutoSize = True
        Me.chkSynchronous1.Location = New System.Drawing.Point(544, 61)
        Me.chkSynchronous1.Name = "chkSynchronous1"
        Me.chkSynchronous1.Size = New System.Drawing.Size(102, 16)
        Me.chkSynchronous1.TabIndex = 8
        Me.chkSynchronous1.Tag = "0"
        Me.chkSynchronous1.Text = "指示計1 と同期"
        Me.chkSynchronous1.UseVisualStyleBackColor = True
        Me.chkSynchronous1.Visible = False
        '
        'lblPortName1
        '
        Me.lblPortName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortName1.Location = New System.Drawing.Point(282, 25)
        Me.lblPortName1.Name = "lblPortName1"
        Me.lblPortName1.Size = New System.Drawing.Size(64, 19)
        Me.lblPortName1.TabIndex = 0
        Me.lblPortName1.Tag = "0"
        Me.lblPortName1.Text = "COM1"
        Me.lblPortName1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPortStatus1
        '
        Me.lblPortStatus1.BackColor = System.Drawing.Color.DimGray
        Me.lblPortStatus1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortStatus1.ForeColor = System.Drawing.Color.White
        Me.lblPortStatus1.Location = New System.Drawing.Point(282, 50)
        Me.lblPortStatus1.Name = "lblPortStatus1"
        Me.lblPortStatus1.Size = New System.Drawing.Size(64, 19)
        Me.lblPortStatus1.TabIndex = 0
        Me.lblPortStatus1.Tag = "0"
        Me.lblPortStatus1.Text = COMSTAT_CLOSE
        Me.lblPortStatus1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPortOpen1
        '
        Me.btnPortOpen1.BackColor = System.Drawing.Color.Transparent
        Me.btnPortOpen1.Location = New System.Drawing.Point(666, 12)
        Me.btnPortOpen1.Name = "btnPortOpen1"
        Me.btnPortOpen1.Size = New System.Drawing.Size(88, 28)
        Me.btnPortOpen1.TabIndex = 9
        Me.btnPortOpen1.Tag = "0"
        Me.btnPortOpen1.Text = "接続"
        Me.btnPortOpen1.UseVisualStyleBackColor = False
        '
        'chkDataLog1
        '
        Me.chkDataLog1.AutoSize = True
        Me.chkDataLog1.Location = New System.Drawing.Point(544, 39)
        Me.chkDataLog1.Name = "chkDataLog1"
        Me.chkDataLog1.Size = New System.Drawing.Size(94, 16)
        Me.chkDataLog1.TabIndex = 7
        Me.chkDataLog1.Tag = "0"
        Me.chkDataLog1.Text = "データログ有効"
        Me.chkDataLog1.UseVisualStyleBackColor = True
        '
        'lblSendPeriod1
        '
        Me.lblSendPeriod1.AutoSize = True
        Me.lblSendPeriod1.Location = New System.Drawing.Point(368, 53)
        Me.lblSendPeriod1.Name = "lblSendPeriod1"
        Me.lblSendPeriod1.Size = New System.Drawing.Size(53, 12)
        Me.lblSendPeriod1.TabIndex = 7
        Me.lblSendPeriod1.Tag = "0"
        Me.lblSendPeriod1.Text = "取得間隔"
        '
        'lblDsp1Value1
        '
        Me.lblDsp1Value1.BackColor = System.Drawing.Color.Black
        Me.lblDsp1Value1.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp1Value1.ForeColor = System.Drawing.Color.Orange
        Me.lblDsp1Value1.Location = New System.Drawing.Point(6, 36)
        Me.lblDsp1Value1.Name = "lblDsp1Value1"
        Me.lblDsp1Value1.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp1Value1.TabIndex = 2
        Me.lblDsp1Value1.Tag = "0"
        Me.lblDsp1Value1.Text = "   0.00"
        Me.lblDsp1Value1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDsp2Value1
        '
        Me.lblDsp2Value1.BackColor = System.Drawing.Color.Black
        Me.lblDsp2Value1.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp2Value1.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblDsp2Value1.Location = New System.Drawing.Point(144, 36)
        Me.lblDsp2Value1.Name = "lblDsp2Value1"
        Me.lblDsp2Value1.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp2Value1.TabIndex = 2
        Me.lblDsp2Value1.Tag = "0"
        Me.lblDsp2Value1.Text = "   0.00"
        Me.lblDsp2Value1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(513, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Tag = "0"
        Me.Label4.Text = "ms"
        '
        'nudMonitoring1
        '
        Me.nudMonitoring1.Enabled = False
        Me.nudMonitoring1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMonitoring1.Location = New System.Drawing.Point(425, 25)
        Me.nudMonitoring1.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudMonitoring1.Name = "nudMonitoring1"
        Me.nudMonitoring1.Size = New System.Drawing.Size(84, 19)
        Me.nudMonitoring1.TabIndex = 4
        Me.nudMonitoring1.Tag = "0"
        Me.nudMonitoring1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudSendPeriod1
        '
        Me.nudSendPeriod1.Enabled = False
        Me.nudSendPeriod1.Increment = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod1.Location = New System.Drawing.Point(425, 51)
        Me.nudSendPeriod1.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudSendPeriod1.Minimum = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod1.Name = "nudSendPeriod1"
        Me.nudSendPeriod1.Size = New System.Drawing.Size(84, 19)
        Me.nudSendPeriod1.TabIndex = 5
        Me.nudSendPeriod1.Tag = "0"
        Me.nudSendPeriod1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSendPeriod1.Value = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        '
        'lblMonitoring1
        '
        Me.lblMonitoring1.AutoSize = True
        Me.lblMonitoring1.Location = New System.Drawing.Point(368, 28)
        Me.lblMonitoring1.Name = "lblMonitoring1"
        Me.lblMonitoring1.Size = New System.Drawing.Size(53, 12)
        Me.lblMonitoring1.TabIndex = 6
        Me.lblMonitoring1.Tag = "0"
        Me.lblMonitoring1.Text = "計測時間"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(513, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Tag = "0"
        Me.Label3.Text = "min"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.grpDevice7)
        Me.TabPage3.Controls.Add(Me.grpDevice6)
        Me.TabPage3.Controls.Add(Me.grpDevice8)
        Me.TabPage3.Controls.Add(Me.grpDevice5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(776, 385)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Tag = "1"
        Me.TabPage3.Text = "モニタリング-2"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'grpDevice7
        '
        Me.grpDevice7.Controls.Add(Me.chkRequest7)
        Me.grpDevice7.Controls.Add(Me.txtDsp2Caption7)
        Me.grpDevice7.Controls.Add(Me.txtDeviceName7)
        Me.grpDevice7.Controls.Add(Me.txtDsp1Caption7)
        Me.grpDevice7.Controls.Add(Me.chkSynchronous7)
        Me.grpDevice7.Controls.Add(Me.lblPortName7)
        Me.grpDevice7.Controls.Add(Me.lblPortStatus7)
        Me.grpDevice7.Controls.Add(Me.btnPortOpen7)
        Me.grpDevice7.Controls.Add(Me.chkDataLog7)
        Me.grpDevice7.Controls.Add(Me.lblSendPeriod7)
        Me.grpDevice7.Controls.Add(Me.lblDsp1Value7)
        Me.grpDevice7.Controls.Add(Me.lblDsp2Value7)
        Me.grpDevice7.Controls.Add(Me.Label12)
        Me.grpDevice7.Controls.Add(Me.nudMonitoring7)
        Me.grpDevice7.Controls.Add(Me.nudSendPeriod7)
        Me.grpDevice7.Controls.Add(Me.lblMonitoring7)
        Me.grpDevice7.Controls.Add(Me.Label15)
        Me.grpDevice7.Location = New System.Drawing.Point(8, 195)
        Me.grpDevice7.Name = "grpDevice7"
        Me.grpDevice7.Size = New System.Drawing.Size(760, 88)
        Me.grpDevice7.TabIndex = 10
        Me.grpDevice7.TabStop = False
        Me.grpDevice7.Tag = "6"
        '
        'chkRequest7
        '
        Me.chkRequest7.AutoSize = True
        Me.chkRequest7.Location = New System.Drawing.Point(544, 17)
        Me.chkRequest7.Name = "chkRequest7"
        Me.chkRequest7.Size = New System.Drawing.Size(120, 16)
        Me.chkRequest7.TabIndex = 26
        Me.chkRequest7.Tag = "6"
        Me.chkRequest7.Text = "リクエスト応答(ENQ)"
        Me.chkRequest7.UseVisualStyleBackColor = True
        '
        'txtDsp2Caption7
        '
        Me.txtDsp2Caption7.BackColor = System.Drawing.Color.Silver
        Me.txtDsp2Caption7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp2Caption7.Location = New System.Drawing.Point(144, 24)
        Me.txtDsp2Caption7.Name = "txtDsp2Caption7"
        Me.txtDsp2Caption7.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp2Caption7.TabIndex = 23
        Me.txtDsp2Caption7.Tag = "6"
        Me.txtDsp2Caption7.Text = INIT_FORM_DISP2NAME
        Me.txtDsp2Caption7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeviceName7
        '
        Me.txtDeviceName7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDeviceName7.Location = New System.Drawing.Point(16, 1)
        Me.txtDeviceName7.Name = "txtDeviceName7"
        Me.txtDeviceName7.Size = New System.Drawing.Size(200, 12)
        Me.txtDeviceName7.TabIndex = 21
        Me.txtDeviceName7.Tag = "6"
        Me.txtDeviceName7.Text = "指示計7"
        '
        'txtDsp1Caption7
        '
        Me.txtDsp1Caption7.BackColor = System.Drawing.Color.Silver
        Me.txtDsp1Caption7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp1Caption7.Location = New System.Drawing.Point(6, 24)
        Me.txtDsp1Caption7.Name = "txtDsp1Caption7"
        Me.txtDsp1Caption7.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp1Caption7.TabIndex = 22
        Me.txtDsp1Caption7.Tag = "6"
        Me.txtDsp1Caption7.Text = INIT_FORM_DISP1NAME
        Me.txtDsp1Caption7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkSynchronous7
        '
        Me.chkSynchronous7.AutoSize = True
        Me.chkSynchronous7.Location = New System.Drawing.Point(544, 61)
        Me.chkSynchronous7.Name = "chkSynchronous7"
        Me.chkSynchronous7.Size = New System.Drawing.Size(102, 16)
        Me.chkSynchronous7.TabIndex = 28
        Me.chkSynchronous7.Tag = "6"
        Me.chkSynchronous7.Text = "指示計1 と同期"
        Me.chkSynchronous7.UseVisualStyleBackColor = True
        '
        'lblPortName7
        '
        Me.lblPortName7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortName7.Location = New System.Drawing.Point(282, 25)
        Me.lblPortName7.Name = "lblPortName7"
        Me.lblPortName7.Size = New System.Drawing.Size(64, 19)
        Me.lblPortName7.TabIndex = 0
        Me.lblPortName7.Tag = "6"
        Me.lblPortName7.Text = "COM1"
        Me.lblPortName7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPortStatus7
        '
        Me.lblPortStatus7.BackColor = System.Drawing.Color.DimGray
        Me.lblPortStatus7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortStatus7.ForeColor = System.Drawing.Color.White
        Me.lblPortStatus7.Location = New System.Drawing.Point(282, 50)
        Me.lblPortStatus7.Name = "lblPortStatus7"
        Me.lblPortStatus7.Size = New System.Drawing.Size(64, 19)
        Me.lblPortStatus7.TabIndex = 0
        Me.lblPortStatus7.Tag = "6"
        Me.lblPortStatus7.Text = COMSTAT_CLOSE
        Me.lblPortStatus7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPortOpen7
        '
        Me.btnPortOpen7.Location = New System.Drawing.Point(666, 12)
        Me.btnPortOpen7.Name = "btnPortOpen7"
        Me.btnPortOpen7.Size = New System.Drawing.Size(88, 28)
        Me.btnPortOpen7.TabIndex = 29
        Me.btnPortOpen7.Tag = "6"
        Me.btnPortOpen7.Text = "接続"
        Me.btnPortOpen7.UseVisualStyleBackColor = True
        '
        'chkDataLog7
        '
        Me.chkDataLog7.AutoSize = True
        Me.chkDataLog7.Location = New System.Drawing.Point(544, 39)
        Me.chkDataLog7.Name = "chkDataLog7"
        Me.chkDataLog7.Size = New System.Drawing.Size(94, 16)
        Me.chkDataLog7.TabIndex = 27
        Me.chkDataLog7.Tag = "6"
        Me.chkDataLog7.Text = "データログ有効"
        Me.chkDataLog7.UseVisualStyleBackColor = True
        '
        'lblSendPeriod7
        '
        Me.lblSendPeriod7.AutoSize = True
        Me.lblSendPeriod7.Location = New System.Drawing.Point(368, 53)
        Me.lblSendPeriod7.Name = "lblSendPeriod7"
        Me.lblSendPeriod7.Size = New System.Drawing.Size(53, 12)
        Me.lblSendPeriod7.TabIndex = 7
        Me.lblSendPeriod7.Tag = "6"
        Me.lblSendPeriod7.Text = "取得間隔"
        '
        'lblDsp1Value7
        '
        Me.lblDsp1Value7.BackColor = System.Drawing.Color.Black
        Me.lblDsp1Value7.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp1Value7.ForeColor = System.Drawing.Color.Orange
        Me.lblDsp1Value7.Location = New System.Drawing.Point(6, 36)
        Me.lblDsp1Value7.Name = "lblDsp1Value7"
        Me.lblDsp1Value7.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp1Value7.TabIndex = 2
        Me.lblDsp1Value7.Tag = "6"
        Me.lblDsp1Value7.Text = "   0.00"
        Me.lblDsp1Value7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDsp2Value7
        '
        Me.lblDsp2Value7.BackColor = System.Drawing.Color.Black
        Me.lblDsp2Value7.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp2Value7.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblDsp2Value7.Location = New System.Drawing.Point(144, 36)
        Me.lblDsp2Value7.Name = "lblDsp2Value7"
        Me.lblDsp2Value7.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp2Value7.TabIndex = 2
        Me.lblDsp2Value7.Tag = "6"
        Me.lblDsp2Value7.Text = "   0.00"
        Me.lblDsp2Value7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(513, 53)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 12)
        Me.Label12.TabIndex = 6
        Me.Label12.Tag = "6"
        Me.Label12.Text = "ms"
        '
        'nudMonitoring7
        '
        Me.nudMonitoring7.Enabled = False
        Me.nudMonitoring7.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMonitoring7.Location = New System.Drawing.Point(425, 25)
        Me.nudMonitoring7.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudMonitoring7.Name = "nudMonitoring7"
        Me.nudMonitoring7.Size = New System.Drawing.Size(84, 19)
        Me.nudMonitoring7.TabIndex = 24
        Me.nudMonitoring7.Tag = "6"
        Me.nudMonitoring7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudSendPeriod7
        '
        Me.nudSendPeriod7.Enabled = False
        Me.nudSendPeriod7.Increment = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod7.Location = New System.Drawing.Point(425, 51)
        Me.nudSendPeriod7.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudSendPeriod7.Minimum = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod7.Name = "nudSendPeriod7"
        Me.nudSendPeriod7.Size = New System.Drawing.Size(84, 19)
        Me.nudSendPeriod7.TabIndex = 25
        Me.nudSendPeriod7.Tag = "6"
        Me.nudSendPeriod7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSendPeriod7.Value = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        '
        'lblMonitoring7
        '
        Me.lblMonitoring7.AutoSize = True
        Me.lblMonitoring7.Location = New System.Drawing.Point(368, 28)
        Me.lblMonitoring7.Name = "lblMonitoring7"
        Me.lblMonitoring7.Size = New System.Drawing.Size(53, 12)
        Me.lblMonitoring7.TabIndex = 6
        Me.lblMonitoring7.Tag = "6"
        Me.lblMonitoring7.Text = "計測時間"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(513, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 12)
        Me.Label15.TabIndex = 6
        Me.Label15.Tag = "6"
        Me.Label15.Text = "min"
        '
        'grpDevice6
        '
        Me.grpDevice6.Controls.Add(Me.chkRequest6)
        Me.grpDevice6.Controls.Add(Me.txtDsp2Caption6)
        Me.grpDevice6.Controls.Add(Me.txtDsp1Caption6)
        Me.grpDevice6.Controls.Add(Me.txtDeviceName6)
        Me.grpDevice6.Controls.Add(Me.chkSynchronous6)
        Me.grpDevice6.Controls.Add(Me.lblPortName6)
        Me.grpDevice6.Controls.Add(Me.lblPortStatus6)
        Me.grpDevice6.Controls.Add(Me.btnPortOpen6)
        Me.grpDevice6.Controls.Add(Me.chkDataLog6)
        Me.grpDevice6.Controls.Add(Me.lblSendPeriod6)
        Me.grpDevice6.Controls.Add(Me.lblDsp1Value6)
        Me.grpDevice6.Controls.Add(Me.lblDsp2Value6)
        Me.grpDevice6.Controls.Add(Me.Label22)
        Me.grpDevice6.Controls.Add(Me.nudMonitoring6)
        Me.grpDevice6.Controls.Add(Me.nudSendPeriod6)
        Me.grpDevice6.Controls.Add(Me.lblMonitoring6)
        Me.grpDevice6.Controls.Add(Me.Label25)
        Me.grpDevice6.Location = New System.Drawing.Point(8, 101)
        Me.grpDevice6.Name = "grpDevice6"
        Me.grpDevice6.Size = New System.Drawing.Size(760, 88)
        Me.grpDevice6.TabIndex = 11
        Me.grpDevice6.TabStop = False
        Me.grpDevice6.Tag = "5"
        '
        'chkRequest6
        '
        Me.chkRequest6.AutoSize = True
        Me.chkRequest6.Location = New System.Drawing.Point(544, 17)
        Me.chkRequest6.Name = "chkRequest6"
        Me.chkRequest6.Size = New System.Drawing.Size(120, 16)
        Me.chkRequest6.TabIndex = 16
        Me.chkRequest6.Tag = "5"
        Me.chkRequest6.Text = "リクエスト応答(ENQ)"
        Me.chkRequest6.UseVisualStyleBackColor = True
        '
        'txtDsp2Caption6
        '
        Me.txtDsp2Caption6.BackColor = System.Drawing.Color.Silver
        Me.txtDsp2Caption6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp2Caption6.Location = New System.Drawing.Point(144, 24)
        Me.txtDsp2Caption6.Name = "txtDsp2Caption6"
        Me.txtDsp2Caption6.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp2Caption6.TabIndex = 13
        Me.txtDsp2Caption6.Tag = "5"
        Me.txtDsp2Caption6.Text = INIT_FORM_DISP2NAME
        Me.txtDsp2Caption6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDsp1Caption6
        '
        Me.txtDsp1Caption6.BackColor = System.Drawing.Color.Silver
        Me.txtDsp1Caption6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp1Caption6.Location = New System.Drawing.Point(6, 24)
        Me.txtDsp1Caption6.Name = "txtDsp1Caption6"
        Me.txtDsp1Caption6.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp1Caption6.TabIndex = 12
        Me.txtDsp1Caption6.Tag = "5"
        Me.txtDsp1Caption6.Text = INIT_FORM_DISP1NAME
        Me.txtDsp1Caption6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeviceName6
        '
        Me.txtDeviceName6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDeviceName6.Location = New System.Drawing.Point(16, 1)
        Me.txtDeviceName6.Name = "txtDeviceName6"
        Me.txtDeviceName6.Size = New System.Drawing.Size(200, 12)
        Me.txtDeviceName6.TabIndex = 11
        Me.txtDeviceName6.Tag = "5"
        Me.txtDeviceName6.Text = "指示計6"
        '
        'chkSynchronous6
        '
        Me.chkSynchronous6.AutoSize = True
        Me.chkSynchronous6.Location = New System.Drawing.Point(544, 61)
        Me.chkSynchronous6.Name = "chkSynchronous6"
        Me.chkSynchronous6.Size = New System.Drawing.Size(102, 16)
        Me.chkSynchronous6.TabIndex = 18
        Me.chkSynchronous6.Tag = "5"
        Me.chkSynchronous6.Text = "指示計1 と同期"
        Me.chkSynchronous6.UseVisualStyleBackColor = True
        '
        'lblPortName6
        '
        Me.lblPortName6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortName6.Location = New System.Drawing.Point(282, 25)
        Me.lblPortName6.Name = "lblPortName6"
        Me.lblPortName6.Size = New System.Drawing.Size(64, 19)
        Me.lblPortName6.TabIndex = 0
        Me.lblPortName6.Tag = "5"
        Me.lblPortName6.Text = "COM1"
        Me.lblPortName6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPortStatus6
        '
        Me.lblPortStatus6.BackColor = System.Drawing.Color.DimGray
        Me.lblPortStatus6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortStatus6.ForeColor = System.Drawing.Color.White
        Me.lblPortStatus6.Location = New System.Drawing.Point(282, 50)
        Me.lblPortStatus6.Name = "lblPortStatus6"
        Me.lblPortStatus6.Size = New System.Drawing.Size(64, 19)
        Me.lblPortStatus6.TabIndex = 0
        Me.lblPortStatus6.Tag = "5"
        Me.lblPortStatus6.Text = COMSTAT_CLOSE
        Me.lblPortStatus6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPortOpen6
        '
        Me.btnPortOpen6.Location = New System.Drawing.Point(666, 12)
        Me.btnPortOpen6.Name = "btnPortOpen6"
        Me.btnPortOpen6.Size = New System.Drawing.Size(88, 28)
        Me.btnPortOpen6.TabIndex = 19
        Me.btnPortOpen6.Tag = "5"
        Me.btnPortOpen6.Text = "接続"
        Me.btnPortOpen6.UseVisualStyleBackColor = True
        '
        'chkDataLog6
        '
        Me.chkDataLog6.AutoSize = True
        Me.chkDataLog6.Location = New System.Drawing.Point(544, 39)
        Me.chkDataLog6.Name = "chkDataLog6"
        Me.chkDataLog6.Size = New System.Drawing.Size(94, 16)
        Me.chkDataLog6.TabIndex = 17
        Me.chkDataLog6.Tag = "5"
        Me.chkDataLog6.Text = "データログ有効"
        Me.chkDataLog6.UseVisualStyleBackColor = True
        '
        'lblSendPeriod6
        '
        Me.lblSendPeriod6.AutoSize = True
        Me.lblSendPeriod6.Location = New System.Drawing.Point(368, 54)
        Me.lblSendPeriod6.Name = "lblSendPeriod6"
        Me.lblSendPeriod6.Size = New System.Drawing.Size(53, 12)
        Me.lblSendPeriod6.TabIndex = 7
        Me.lblSendPeriod6.Tag = "5"
        Me.lblSendPeriod6.Text = "取得間隔"
        '
        'lblDsp1Value6
        '
        Me.lblDsp1Value6.BackColor = System.Drawing.Color.Black
        Me.lblDsp1Value6.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp1Value6.ForeColor = System.Drawing.Color.Orange
        Me.lblDsp1Value6.Location = New System.Drawing.Point(6, 36)
        Me.lblDsp1Value6.Name = "lblDsp1Value6"
        Me.lblDsp1Value6.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp1Value6.TabIndex = 2
        Me.lblDsp1Value6.Tag = "5"
        Me.lblDsp1Value6.Text = "   0.00"
        Me.lblDsp1Value6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDsp2Value6
        '
        Me.lblDsp2Value6.BackColor = System.Drawing.Color.Black
        Me.lblDsp2Value6.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp2Value6.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblDsp2Value6.Location = New System.Drawing.Point(144, 36)
        Me.lblDsp2Value6.Name = "lblDsp2Value6"
        Me.lblDsp2Value6.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp2Value6.TabIndex = 2
        Me.lblDsp2Value6.Tag = "5"
        Me.lblDsp2Value6.Text = "   0.00"
        Me.lblDsp2Value6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(513, 53)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 12)
        Me.Label22.TabIndex = 6
        Me.Label22.Tag = "5"
        Me.Label22.Text = "ms"
        '
        'nudMonitoring6
        '
        Me.nudMonitoring6.Enabled = False
        Me.nudMonitoring6.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMonitoring6.Location = New System.Drawing.Point(425, 25)
        Me.nudMonitoring6.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudMonitoring6.Name = "nudMonitoring6"
        Me.nudMonitoring6.Size = New System.Drawing.Size(84, 19)
        Me.nudMonitoring6.TabIndex = 14
        Me.nudMonitoring6.Tag = "5"
        Me.nudMonitoring6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudSendPeriod6
        '
        Me.nudSendPeriod6.Enabled = False
        Me.nudSendPeriod6.Increment = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod6.Location = New System.Drawing.Point(425, 51)
        Me.nudSendPeriod6.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudSendPeriod6.Minimum = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod6.Name = "nudSendPeriod6"
        Me.nudSendPeriod6.Size = New System.Drawing.Size(84, 19)
        Me.nudSendPeriod6.TabIndex = 15
        Me.nudSendPeriod6.Tag = "5"
        Me.nudSendPeriod6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSendPeriod6.Value = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        '
        'lblMonitoring6
        '
        Me.lblMonitoring6.AutoSize = True
        Me.lblMonitoring6.Location = New System.Drawing.Point(368, 28)
        Me.lblMonitoring6.Name = "lblMonitoring6"
        Me.lblMonitoring6.Size = New System.Drawing.Size(53, 12)
        Me.lblMonitoring6.TabIndex = 6
        Me.lblMonitoring6.Tag = "5"
        Me.lblMonitoring6.Text = "計測時間"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(513, 28)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(23, 12)
        Me.Label25.TabIndex = 6
        Me.Label25.Tag = "5"
        Me.Label25.Text = "min"
        '
        'grpDevice8
        '
        Me.grpDevice8.Controls.Add(Me.chkRequest8)
        Me.grpDevice8.Controls.Add(Me.txtDsp2Caption8)
        Me.grpDevice8.Controls.Add(Me.txtDeviceName8)
        Me.grpDevice8.Controls.Add(Me.chkSynchronous8)
        Me.grpDevice8.Controls.Add(Me.txtDsp1Caption8)
        Me.grpDevice8.Controls.Add(Me.lblPortName8)
        Me.grpDevice8.Controls.Add(Me.lblPortStatus8)
        Me.grpDevice8.Controls.Add(Me.btnPortOpen8)
        Me.grpDevice8.Controls.Add(Me.chkDataLog8)
        Me.grpDevice8.Controls.Add(Me.lblSendPeriod8)
        Me.grpDevice8.Controls.Add(Me.lblDsp1Value8)
        Me.grpDevice8.Controls.Add(Me.lblDsp2Value8)
        Me.grpDevice8.Controls.Add(Me.Label32)
        Me.grpDevice8.Controls.Add(Me.nudMonitoring8)
        Me.grpDevice8.Controls.Add(Me.nudSendPeriod8)
        Me.grpDevice8.Controls.Add(Me.lblMonitoring8)
        Me.grpDevice8.Controls.Add(Me.Label35)
        Me.grpDevice8.Location = New System.Drawing.Point(8, 289)
        Me.grpDevice8.Name = "grpDevice8"
        Me.grpDevice8.Size = New System.Drawing.Size(760, 88)
        Me.grpDevice8.TabIndex = 8
        Me.grpDevice8.TabStop = False
        Me.grpDevice8.Tag = "7"
        '
        'chkRequest8
        '
        Me.chkRequest8.AutoSize = True
        Me.chkRequest8.Location = New System.Drawing.Point(544, 18)
        Me.chkRequest8.Name = "chkRequest8"
        Me.chkRequest8.Size = New System.Drawing.Size(120, 16)
        Me.chkRequest8.TabIndex = 36
        Me.chkRequest8.Tag = "7"
        Me.chkRequest8.Text = "リクエスト応答(ENQ)"
        Me.chkRequest8.UseVisualStyleBackColor = True
        '
        'txtDsp2Caption8
        '
        Me.txtDsp2Caption8.BackColor = System.Drawing.Color.Silver
        Me.txtDsp2Caption8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp2Caption8.Location = New System.Drawing.Point(144, 24)
        Me.txtDsp2Caption8.Name = "txtDsp2Caption8"
        Me.txtDsp2Caption8.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp2Caption8.TabIndex = 33
        Me.txtDsp2Caption8.Tag = "7"
        Me.txtDsp2Caption8.Text = INIT_FORM_DISP2NAME
        Me.txtDsp2Caption8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeviceName8
        '
        Me.txtDeviceName8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDeviceName8.Location = New System.Drawing.Point(16, 1)
        Me.txtDeviceName8.Name = "txtDeviceName8"
        Me.txtDeviceName8.Size = New System.Drawing.Size(200, 12)
        Me.txtDeviceName8.TabIndex = 31
        Me.txtDeviceName8.Tag = "7"
        Me.txtDeviceName8.Text = "指示計8"
        '
        'chkSynchronous8
        '
        Me.chkSynchronous8.AutoSize = True
        Me.chkSynchronous8.Location = New System.Drawing.Point(544, 62)
        Me.chkSynchronous8.Name = "chkSynchronous8"
        Me.chkSynchronous8.Size = New System.Drawing.Size(102, 16)
        Me.chkSynchronous8.TabIndex = 38
        Me.chkSynchronous8.Tag = "7"
        Me.chkSynchronous8.Text = "指示計1 と同期"
        Me.chkSynchronous8.UseVisualStyleBackColor = True
        '
        'txtDsp1Caption8
        '
        Me.txtDsp1Caption8.BackColor = System.Drawing.Color.Silver
        Me.txtDsp1Caption8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp1Caption8.Location = New System.Drawing.Point(6, 24)
        Me.txtDsp1Caption8.Name = "txtDsp1Caption8"
        Me.txtDsp1Caption8.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp1Caption8.TabIndex = 32
        Me.txtDsp1Caption8.Tag = "7"
        Me.txtDsp1Caption8.Text = INIT_FORM_DISP1NAME
        Me.txtDsp1Caption8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPortName8
        '
        Me.lblPortName8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortName8.Location = New System.Drawing.Point(282, 25)
        Me.lblPortName8.Name = "lblPortName8"
        Me.lblPortName8.Size = New System.Drawing.Size(64, 19)
        Me.lblPortName8.TabIndex = 0
        Me.lblPortName8.Tag = "7"
        Me.lblPortName8.Text = "COM1"
        Me.lblPortName8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPortStatus8
        '
        Me.lblPortStatus8.BackColor = System.Drawing.Color.DimGray
        Me.lblPortStatus8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortStatus8.ForeColor = System.Drawing.Color.White
        Me.lblPortStatus8.Location = New System.Drawing.Point(282, 50)
        Me.lblPortStatus8.Name = "lblPortStatus8"
        Me.lblPortStatus8.Size = New System.Drawing.Size(64, 19)
        Me.lblPortStatus8.TabIndex = 0
        Me.lblPortStatus8.Tag = "7"
        Me.lblPortStatus8.Text = COMSTAT_CLOSE
        Me.lblPortStatus8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPortOpen8
        '
        Me.btnPortOpen8.Location = New System.Drawing.Point(666, 12)
        Me.btnPortOpen8.Name = "btnPortOpen8"
        Me.btnPortOpen8.Size = New System.Drawing.Size(88, 28)
        Me.btnPortOpen8.TabIndex = 39
        Me.btnPortOpen8.Tag = "7"
        Me.btnPortOpen8.Text = "接続"
        Me.btnPortOpen8.UseVisualStyleBackColor = True
        '
        'chkDataLog8
        '
        Me.chkDataLog8.AutoSize = True
        Me.chkDataLog8.Location = New System.Drawing.Point(544, 40)
        Me.chkDataLog8.Name = "chkDataLog8"
        Me.chkDataLog8.Size = New System.Drawing.Size(94, 16)
        Me.chkDataLog8.TabIndex = 37
        Me.chkDataLog8.Tag = "7"
        Me.chkDataLog8.Text = "データログ有効"
        Me.chkDataLog8.UseVisualStyleBackColor = True
        '
        'lblSendPeriod8
        '
        Me.lblSendPeriod8.AutoSize = True
        Me.lblSendPeriod8.Location = New System.Drawing.Point(368, 53)
        Me.lblSendPeriod8.Name = "lblSendPeriod8"
        Me.lblSendPeriod8.Size = New System.Drawing.Size(53, 12)
        Me.lblSendPeriod8.TabIndex = 7
        Me.lblSendPeriod8.Tag = "7"
        Me.lblSendPeriod8.Text = "取得間隔"
        '
        'lblDsp1Value8
        '
        Me.lblDsp1Value8.BackColor = System.Drawing.Color.Black
        Me.lblDsp1Value8.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp1Value8.ForeColor = System.Drawing.Color.Orange
        Me.lblDsp1Value8.Location = New System.Drawing.Point(6, 36)
        Me.lblDsp1Value8.Name = "lblDsp1Value8"
        Me.lblDsp1Value8.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp1Value8.TabIndex = 7
        Me.lblDsp1Value8.Tag = "7"
        Me.lblDsp1Value8.Text = "   0.00"
        Me.lblDsp1Value8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDsp2Value8
        '
        Me.lblDsp2Value8.BackColor = System.Drawing.Color.Black
        Me.lblDsp2Value8.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp2Value8.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblDsp2Value8.Location = New System.Drawing.Point(144, 36)
        Me.lblDsp2Value8.Name = "lblDsp2Value8"
        Me.lblDsp2Value8.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp2Value8.TabIndex = 2
        Me.lblDsp2Value8.Tag = "7"
        Me.lblDsp2Value8.Text = "   0.00"
        Me.lblDsp2Value8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(513, 53)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(20, 12)
        Me.Label32.TabIndex = 6
        Me.Label32.Tag = "7"
        Me.Label32.Text = "ms"
        '
        'nudMonitoring8
        '
        Me.nudMonitoring8.Enabled = False
        Me.nudMonitoring8.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMonitoring8.Location = New System.Drawing.Point(425, 25)
        Me.nudMonitoring8.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudMonitoring8.Name = "nudMonitoring8"
        Me.nudMonitoring8.Size = New System.Drawing.Size(84, 19)
        Me.nudMonitoring8.TabIndex = 34
        Me.nudMonitoring8.Tag = "7"
        Me.nudMonitoring8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudSendPeriod8
        '
        Me.nudSendPeriod8.Enabled = False
        Me.nudSendPeriod8.Increment = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod8.Location = New System.Drawing.Point(425, 51)
        Me.nudSendPeriod8.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudSendPeriod8.Minimum = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod8.Name = "nudSendPeriod8"
        Me.nudSendPeriod8.Size = New System.Drawing.Size(84, 19)
        Me.nudSendPeriod8.TabIndex = 35
        Me.nudSendPeriod8.Tag = "7"
        Me.nudSendPeriod8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSendPeriod8.Value = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        '
        'lblMonitoring8
        '
        Me.lblMonitoring8.AutoSize = True
        Me.lblMonitoring8.Location = New System.Drawing.Point(368, 28)
        Me.lblMonitoring8.Name = "lblMonitoring8"
        Me.lblMonitoring8.Size = New System.Drawing.Size(53, 12)
        Me.lblMonitoring8.TabIndex = 6
        Me.lblMonitoring8.Tag = "7"
        Me.lblMonitoring8.Text = "計測時間"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(513, 28)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(23, 12)
        Me.Label35.TabIndex = 6
        Me.Label35.Tag = "7"
        Me.Label35.Text = "min"
        '
        'grpDevice5
        '
        Me.grpDevice5.Controls.Add(Me.chkRequest5)
        Me.grpDevice5.Controls.Add(Me.txtDsp2Caption5)
        Me.grpDevice5.Controls.Add(Me.txtDsp1Caption5)
        Me.grpDevice5.Controls.Add(Me.txtDeviceName5)
        Me.grpDevice5.Controls.Add(Me.chkSynchronous5)
        Me.grpDevice5.Controls.Add(Me.lblPortName5)
        Me.grpDevice5.Controls.Add(Me.lblPortStatus5)
        Me.grpDevice5.Controls.Add(Me.btnPortOpen5)
        Me.grpDevice5.Controls.Add(Me.chkDataLog5)
        Me.grpDevice5.Controls.Add(Me.lblSendPeriod5)
        Me.grpDevice5.Controls.Add(Me.lblDsp1Value5)
        Me.grpDevice5.Controls.Add(Me.lblDsp2Value5)
        Me.grpDevice5.Controls.Add(Me.Label41)
        Me.grpDevice5.Controls.Add(Me.nudMonitoring5)
        Me.grpDevice5.Controls.Add(Me.nudSendPeriod5)
        Me.grpDevice5.Controls.Add(Me.lblMonitoring5)
        Me.grpDevice5.Controls.Add(Me.Label43)
        Me.grpDevice5.Location = New System.Drawing.Point(8, 7)
        Me.grpDevice5.Name = "grpDevice5"
        Me.grpDevice5.Size = New System.Drawing.Size(760, 88)
        Me.grpDevice5.TabIndex = 9
        Me.grpDevice5.TabStop = False
        Me.grpDevice5.Tag = "4"
        '
        'chkRequest5
        '
        Me.chkRequest5.AutoSize = True
        Me.chkRequest5.Location = New System.Drawing.Point(544, 17)
        Me.chkRequest5.Name = "chkRequest5"
        Me.chkRequest5.Size = New System.Drawing.Size(120, 16)
        Me.chkRequest5.TabIndex = 6
        Me.chkRequest5.Tag = "4"
        Me.chkRequest5.Text = "リクエスト応答(ENQ)"
        Me.chkRequest5.UseVisualStyleBackColor = True
        '
        'txtDsp2Caption5
        '
        Me.txtDsp2Caption5.BackColor = System.Drawing.Color.Silver
        Me.txtDsp2Caption5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp2Caption5.Location = New System.Drawing.Point(144, 24)
        Me.txtDsp2Caption5.Name = "txtDsp2Caption5"
        Me.txtDsp2Caption5.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp2Caption5.TabIndex = 3
        Me.txtDsp2Caption5.Tag = "4"
        Me.txtDsp2Caption5.Text = INIT_FORM_DISP2NAME
        Me.txtDsp2Caption5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDsp1Caption5
        '
        Me.txtDsp1Caption5.BackColor = System.Drawing.Color.Silver
        Me.txtDsp1Caption5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDsp1Caption5.Location = New System.Drawing.Point(6, 24)
        Me.txtDsp1Caption5.Name = "txtDsp1Caption5"
        Me.txtDsp1Caption5.Size = New System.Drawing.Size(132, 12)
        Me.txtDsp1Caption5.TabIndex = 2
        Me.txtDsp1Caption5.Tag = "4"
        Me.txtDsp1Caption5.Text = INIT_FORM_DISP1NAME
        Me.txtDsp1Caption5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDeviceName5
        '
        Me.txtDeviceName5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDeviceName5.Location = New System.Drawing.Point(16, 2)
        Me.txtDeviceName5.Name = "txtDeviceName5"
        Me.txtDeviceName5.Size = New System.Drawing.Size(200, 12)
        Me.txtDeviceName5.TabIndex = 1
        Me.txtDeviceName5.Tag = "4"
        Me.txtDeviceName5.Text = "指示計5"
        '
        'chkSynchronous5
        '
        Me.chkSynchronous5.AutoSize = True
        Me.chkSynchronous5.Location = New System.Drawing.Point(544, 61)
        Me.chkSynchronous5.Name = "chkSynchronous5"
        Me.chkSynchronous5.Size = New System.Drawing.Size(102, 16)
        Me.chkSynchronous5.TabIndex = 8
        Me.chkSynchronous5.Tag = "4"
        Me.chkSynchronous5.Text = "指示計1 と同期"
        Me.chkSynchronous5.UseVisualStyleBackColor = True
        '
        'lblPortName5
        '
        Me.lblPortName5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortName5.Location = New System.Drawing.Point(282, 25)
        Me.lblPortName5.Name = "lblPortName5"
        Me.lblPortName5.Size = New System.Drawing.Size(64, 19)
        Me.lblPortName5.TabIndex = 0
        Me.lblPortName5.Tag = "4"
        Me.lblPortName5.Text = "COM1"
        Me.lblPortName5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPortStatus5
        '
        Me.lblPortStatus5.BackColor = System.Drawing.Color.DimGray
        Me.lblPortStatus5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPortStatus5.ForeColor = System.Drawing.Color.White
        Me.lblPortStatus5.Location = New System.Drawing.Point(282, 50)
        Me.lblPortStatus5.Name = "lblPortStatus5"
        Me.lblPortStatus5.Size = New System.Drawing.Size(64, 19)
        Me.lblPortStatus5.TabIndex = 0
        Me.lblPortStatus5.Tag = "4"
        Me.lblPortStatus5.Text = COMSTAT_CLOSE
        Me.lblPortStatus5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPortOpen5
        '
        Me.btnPortOpen5.Location = New System.Drawing.Point(666, 12)
        Me.btnPortOpen5.Name = "btnPortOpen5"
        Me.btnPortOpen5.Size = New System.Drawing.Size(88, 28)
        Me.btnPortOpen5.TabIndex = 9
        Me.btnPortOpen5.Tag = "4"
        Me.btnPortOpen5.Text = "接続"
        Me.btnPortOpen5.UseVisualStyleBackColor = True
        '
        'chkDataLog5
        '
        Me.chkDataLog5.AutoSize = True
        Me.chkDataLog5.Location = New System.Drawing.Point(544, 39)
        Me.chkDataLog5.Name = "chkDataLog5"
        Me.chkDataLog5.Size = New System.Drawing.Size(94, 16)
        Me.chkDataLog5.TabIndex = 7
        Me.chkDataLog5.Tag = "4"
        Me.chkDataLog5.Text = "データログ有効"
        Me.chkDataLog5.UseVisualStyleBackColor = True
        '
        'lblSendPeriod5
        '
        Me.lblSendPeriod5.AutoSize = True
        Me.lblSendPeriod5.Location = New System.Drawing.Point(368, 53)
        Me.lblSendPeriod5.Name = "lblSendPeriod5"
        Me.lblSendPeriod5.Size = New System.Drawing.Size(53, 12)
        Me.lblSendPeriod5.TabIndex = 7
        Me.lblSendPeriod5.Tag = "4"
        Me.lblSendPeriod5.Text = "取得間隔"
        '
        'lblDsp1Value5
        '
        Me.lblDsp1Value5.BackColor = System.Drawing.Color.Black
        Me.lblDsp1Value5.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp1Value5.ForeColor = System.Drawing.Color.Orange
        Me.lblDsp1Value5.Location = New System.Drawing.Point(6, 36)
        Me.lblDsp1Value5.Name = "lblDsp1Value5"
        Me.lblDsp1Value5.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp1Value5.TabIndex = 2
        Me.lblDsp1Value5.Tag = "4"
        Me.lblDsp1Value5.Text = "   0.00"
        Me.lblDsp1Value5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDsp2Value5
        '
        Me.lblDsp2Value5.BackColor = System.Drawing.Color.Black
        Me.lblDsp2Value5.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDsp2Value5.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblDsp2Value5.Location = New System.Drawing.Point(144, 36)
        Me.lblDsp2Value5.Name = "lblDsp2Value5"
        Me.lblDsp2Value5.Size = New System.Drawing.Size(132, 36)
        Me.lblDsp2Value5.TabIndex = 2
        Me.lblDsp2Value5.Tag = "4"
        Me.lblDsp2Value5.Text = "   0.00"
        Me.lblDsp2Value5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(513, 53)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(20, 12)
        Me.Label41.TabIndex = 6
        Me.Label41.Tag = "4"
        Me.Label41.Text = "ms"
        '
        'nudMonitoring5
        '
        Me.nudMonitoring5.Enabled = False
        Me.nudMonitoring5.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMonitoring5.Location = New System.Drawing.Point(425, 25)
        Me.nudMonitoring5.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nudMonitoring5.Name = "nudMonitoring5"
        Me.nudMonitoring5.Size = New System.Drawing.Size(84, 19)
        Me.nudMonitoring5.TabIndex = 4
        Me.nudMonitoring5.Tag = "4"
        Me.nudMonitoring5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudSendPeriod5
        '
        Me.nudSendPeriod5.Enabled = False
        Me.nudSendPeriod5.Increment = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod5.Location = New System.Drawing.Point(425, 51)
        Me.nudSendPeriod5.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.nudSendPeriod5.Minimum = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        Me.nudSendPeriod5.Name = "nudSendPeriod5"
        Me.nudSendPeriod5.Size = New System.Drawing.Size(84, 19)
        Me.nudSendPeriod5.TabIndex = 5
        Me.nudSendPeriod5.Tag = "4"
        Me.nudSendPeriod5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudSendPeriod5.Value = New Decimal(New Integer() {TIME_SEND_PERIOD, 0, 0, 0})
        '
        'lblMonitoring5
        '
        Me.lblMonitoring5.AutoSize = True
        Me.lblMonitoring5.Location = New System.Drawing.Point(368, 28)
        Me.lblMonitoring5.Name = "lblMonitoring5"
        Me.lblMonitoring5.Size = New System.Drawing.Size(53, 12)
        Me.lblMonitoring5.TabIndex = 6
        Me.lblMonitoring5.Tag = "4"
        Me.lblMonitoring5.Text = "計測時間"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(513, 28)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(23, 12)
        Me.Label43.TabIndex = 6
        Me.Label43.Tag = "4"
        Me.Label43.Text = "min"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtGrAlarm2)
        Me.TabPage2.Controls.Add(Me.txtGrAreaL)
        Me.TabPage2.Controls.Add(Me.txtGrAreaH)
        Me.TabPage2.Controls.Add(Me.txtGrAlarm1)
        Me.TabPage2.Controls.Add(Me.chkGraphClear)
        Me.TabPage2.Controls.Add(Me.lblLComparatorCaption)
        Me.TabPage2.Controls.Add(Me.lblHComparatorCaption)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.cmbDeviceName)
        Me.TabPage2.Controls.Add(Me.picGraph)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(776, 385)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Tag = "2"
        Me.TabPage2.Text = "グラフ"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtGrAlarm2
        '
        Me.txtGrAlarm2.Location = New System.Drawing.Point(682, 281)
        Me.txtGrAlarm2.Name = "txtGrAlarm2"
        Me.txtGrAlarm2.Size = New System.Drawing.Size(85, 19)
        Me.txtGrAlarm2.TabIndex = 4
        Me.txtGrAlarm2.Text = "0.0"
        Me.txtGrAlarm2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGrAreaL
        '
        Me.txtGrAreaL.Location = New System.Drawing.Point(682, 360)
        Me.txtGrAreaL.Name = "txtGrAreaL"
        Me.txtGrAreaL.Size = New System.Drawing.Size(85, 19)
        Me.txtGrAreaL.TabIndex = 4
        Me.txtGrAreaL.Text = "0.0"
        Me.txtGrAreaL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGrAreaH
        '
        Me.txtGrAreaH.Location = New System.Drawing.Point(682, 29)
        Me.txtGrAreaH.Name = "txtGrAreaH"
        Me.txtGrAreaH.Size = New System.Drawing.Size(85, 19)
        Me.txtGrAreaH.TabIndex = 4
        Me.txtGrAreaH.Text = "0.0"
        Me.txtGrAreaH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGrAlarm1
        '
        Me.txtGrAlarm1.Location = New System.Drawing.Point(682, 108)
        Me.txtGrAlarm1.Name = "txtGrAlarm1"
        Me.txtGrAlarm1.Size = New System.Drawing.Size(85, 19)
        Me.txtGrAlarm1.TabIndex = 4
        Me.txtGrAlarm1.Text = "0.0"
        Me.txtGrAlarm1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkGraphClear
        '
        Me.chkGraphClear.AutoSize = True
        Me.chkGraphClear.Location = New System.Drawing.Point(264, 9)
        Me.chkGraphClear.Name = "chkGraphClear"
        Me.chkGraphClear.Size = New System.Drawing.Size(127, 16)
        Me.chkGraphClear.TabIndex = 1
        Me.chkGraphClear.Text = "開始時にグラフをクリア"
        Me.chkGraphClear.UseVisualStyleBackColor = True
        '
        'lblLComparatorCaption
        '
        Me.lblLComparatorCaption.Location = New System.Drawing.Point(682, 262)
        Me.lblLComparatorCaption.Name = "lblLComparatorCaption"
        Me.lblLComparatorCaption.Size = New System.Drawing.Size(86, 19)
        Me.lblLComparatorCaption.TabIndex = 3
        Me.lblLComparatorCaption.Text = "OUT2警報値"
        Me.lblLComparatorCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHComparatorCaption
        '
        Me.lblHComparatorCaption.Location = New System.Drawing.Point(682, 89)
        Me.lblHComparatorCaption.Name = "lblHComparatorCaption"
        Me.lblHComparatorCaption.Size = New System.Drawing.Size(86, 19)
        Me.lblHComparatorCaption.TabIndex = 3
        Me.lblHComparatorCaption.Text = "OUT1警報値"
        Me.lblHComparatorCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(11, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 19)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "機器選択"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(682, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 19)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "最大値"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(682, 338)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 19)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "最小値"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbDeviceName
        '
        Me.cmbDeviceName.FormattingEnabled = True
        Me.cmbDeviceName.Location = New System.Drawing.Point(81, 7)
        Me.cmbDeviceName.Name = "cmbDeviceName"
        Me.cmbDeviceName.Size = New System.Drawing.Size(153, 20)
        Me.cmbDeviceName.TabIndex = 0
        '
        'picGraph
        '
        Me.picGraph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picGraph.Location = New System.Drawing.Point(8, 29)
        Me.picGraph.Name = "picGraph"
        Me.picGraph.Size = New System.Drawing.Size(668, 350)
        Me.picGraph.TabIndex = 1
        Me.picGraph.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 442)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.MenuStrip)
        Me.MainMenuStrip = Me.MenuStrip
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Logger Lite"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpDevice3.ResumeLayout(False)
        Me.grpDevice3.PerformLayout()
        CType(Me.nudMonitoring3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSendPeriod3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDevice2.ResumeLayout(False)
        Me.grpDevice2.PerformLayout()
        CType(Me.nudMonitoring2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSendPeriod2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDevice4.ResumeLayout(False)
        Me.grpDevice4.PerformLayout()
        CType(Me.nudMonitoring4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSendPeriod4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDevice1.ResumeLayout(False)
        Me.grpDevice1.PerformLayout()
        CType(Me.nudMonitoring1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSendPeriod1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.grpDevice7.ResumeLayout(False)
        Me.grpDevice7.PerformLayout()
        CType(Me.nudMonitoring7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSendPeriod7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDevice6.ResumeLayout(False)
        Me.grpDevice6.PerformLayout()
        CType(Me.nudMonitoring6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSendPeriod6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDevice8.ResumeLayout(False)
        Me.grpDevice8.PerformLayout()
        CType(Me.nudMonitoring8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSendPeriod8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDevice5.ResumeLayout(False)
        Me.grpDevice5.PerformLayout()
        CType(Me.nudMonitoring5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSendPeriod5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
