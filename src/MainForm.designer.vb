Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.rtbMonitor = New System.Windows.Forms.RichTextBox
        Me.rtbStatus = New System.Windows.Forms.RichTextBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.btnPort = New System.Windows.Forms.Button
        Me.btnOpenOrClosePort = New System.Windows.Forms.Button
        Me.tmrLookForPortChanges = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonTuner1 = New System.Windows.Forms.Button
        Me.ButtonExit = New System.Windows.Forms.Button
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.TimerFormUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.TxtBoxFreqInTun1 = New System.Windows.Forms.TextBox
        Me.Label1Freq = New System.Windows.Forms.Label
        Me.TxtBoxSymbRTun1 = New System.Windows.Forms.TextBox
        Me.Lbl2Tun1SmblRate = New System.Windows.Forms.Label
        Me.BtnConfigTuner1 = New System.Windows.Forms.Button
        Me.TabCtrlInputMux = New System.Windows.Forms.TabControl
        Me.TabInput1 = New System.Windows.Forms.TabPage
        Me.ChkBoxCAM17 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM16 = New System.Windows.Forms.CheckBox
        Me.BtnCalcolaIF1 = New System.Windows.Forms.Button
        Me.LabelTelealimDVBT1 = New System.Windows.Forms.Label
        Me.CmbBoxTun1TelePower = New System.Windows.Forms.ComboBox
        Me.Lbl1Input1Mod = New System.Windows.Forms.Label
        Me.CmbBoxTun1DVBTChs = New System.Windows.Forms.ComboBox
        Me.PanelLNBTune1 = New System.Windows.Forms.Panel
        Me.CmbBoxTun1SAT = New System.Windows.Forms.ComboBox
        Me.CmbBoxTun1Tone = New System.Windows.Forms.ComboBox
        Me.CmbBoxTun1Polarity = New System.Windows.Forms.ComboBox
        Me.CmbBoxTun1LNBPower = New System.Windows.Forms.ComboBox
        Me.LabelLNB1 = New System.Windows.Forms.Label
        Me.ChkBoxCAM15 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM14 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM13 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM12 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM11 = New System.Windows.Forms.CheckBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.LblInput1Lock = New System.Windows.Forms.Label
        Me.ListBoxLCN_Input1 = New System.Windows.Forms.ListBox
        Me.ListBoxServiceInput1 = New System.Windows.Forms.ListBox
        Me.ListBoxPrgsInput1 = New System.Windows.Forms.ListBox
        Me.LblSignalQualityInput1 = New System.Windows.Forms.Label
        Me.LblSignalLevelInput1 = New System.Windows.Forms.Label
        Me.PrgsBarTuner1Quality = New System.Windows.Forms.ProgressBar
        Me.PrgsBarTuner1Level = New System.Windows.Forms.ProgressBar
        Me.LblALARMInput1 = New System.Windows.Forms.Label
        Me.TabInput2 = New System.Windows.Forms.TabPage
        Me.ChkBoxCAM27 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM26 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM25 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM24 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM23 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM22 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM21 = New System.Windows.Forms.CheckBox
        Me.BtnCalcolaIF2 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.ListBoxLCN_Input2 = New System.Windows.Forms.ListBox
        Me.ListBoxServiceInput2 = New System.Windows.Forms.ListBox
        Me.ListBoxPrgsInput2 = New System.Windows.Forms.ListBox
        Me.LabelTelealimDVBT2 = New System.Windows.Forms.Label
        Me.CmbBoxTun2TelePower = New System.Windows.Forms.ComboBox
        Me.Lbl1Input2Mod = New System.Windows.Forms.Label
        Me.BtnConfigTuner2 = New System.Windows.Forms.Button
        Me.ButtonTuner2 = New System.Windows.Forms.Button
        Me.LblInput2Lock = New System.Windows.Forms.Label
        Me.LblSignalQualityInput2 = New System.Windows.Forms.Label
        Me.LblSignalLevelInput2 = New System.Windows.Forms.Label
        Me.PrgsBarTuner2Quality = New System.Windows.Forms.ProgressBar
        Me.PrgsBarTuner2Level = New System.Windows.Forms.ProgressBar
        Me.LblALARMInput2 = New System.Windows.Forms.Label
        Me.PanelLNBTune2 = New System.Windows.Forms.Panel
        Me.CmbBoxTun2SAT = New System.Windows.Forms.ComboBox
        Me.CmbBoxTun2Tone = New System.Windows.Forms.ComboBox
        Me.CmbBoxTun2Polarity = New System.Windows.Forms.ComboBox
        Me.CmbBoxTun2LNBPower = New System.Windows.Forms.ComboBox
        Me.LabelLNB2 = New System.Windows.Forms.Label
        Me.Lbl2Tun2SmblRate = New System.Windows.Forms.Label
        Me.TxtBoxSymbRTun2 = New System.Windows.Forms.TextBox
        Me.CmbBoxTun2DVBTChs = New System.Windows.Forms.ComboBox
        Me.TxtBoxFreqInTun2 = New System.Windows.Forms.TextBox
        Me.Label2Freq = New System.Windows.Forms.Label
        Me.TabInput3 = New System.Windows.Forms.TabPage
        Me.BtnCalcolaIF3 = New System.Windows.Forms.Button
        Me.LabelTelealimDVBT3 = New System.Windows.Forms.Label
        Me.CmbBoxTun3TelePower = New System.Windows.Forms.ComboBox
        Me.Lbl1Input3Mod = New System.Windows.Forms.Label
        Me.CmbBoxTun3DVBTChs = New System.Windows.Forms.ComboBox
        Me.PanelLNBTune3 = New System.Windows.Forms.Panel
        Me.CmbBoxTun3SAT = New System.Windows.Forms.ComboBox
        Me.CmbBoxTun3Tone = New System.Windows.Forms.ComboBox
        Me.CmbBoxTun3Polarity = New System.Windows.Forms.ComboBox
        Me.CmbBoxTun3LNBPower = New System.Windows.Forms.ComboBox
        Me.LabelLNB3 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.BtnConfigTuner3 = New System.Windows.Forms.Button
        Me.Label50 = New System.Windows.Forms.Label
        Me.ButtonTuner3 = New System.Windows.Forms.Button
        Me.Label54 = New System.Windows.Forms.Label
        Me.LblInput3Lock = New System.Windows.Forms.Label
        Me.ListBoxLCN_Input3 = New System.Windows.Forms.ListBox
        Me.ListBoxServiceInput3 = New System.Windows.Forms.ListBox
        Me.ListBoxPrgsInput3 = New System.Windows.Forms.ListBox
        Me.LblSignalQualityInput3 = New System.Windows.Forms.Label
        Me.LblSignalLevelInput3 = New System.Windows.Forms.Label
        Me.PrgsBarTuner3Quality = New System.Windows.Forms.ProgressBar
        Me.PrgsBarTuner3Level = New System.Windows.Forms.ProgressBar
        Me.LblALARMInput3 = New System.Windows.Forms.Label
        Me.TxtBoxFreqInTun3 = New System.Windows.Forms.TextBox
        Me.Label3Freq = New System.Windows.Forms.Label
        Me.Lbl2Tun3SmblRate = New System.Windows.Forms.Label
        Me.TxtBoxSymbRTun3 = New System.Windows.Forms.TextBox
        Me.TabInput4 = New System.Windows.Forms.TabPage
        Me.BtnCalcolaIF4 = New System.Windows.Forms.Button
        Me.LabelTelealimDVBT4 = New System.Windows.Forms.Label
        Me.CmbBoxTun4TelePower = New System.Windows.Forms.ComboBox
        Me.Lbl1Input4Mod = New System.Windows.Forms.Label
        Me.CmbBoxTun4DVBTChs = New System.Windows.Forms.ComboBox
        Me.PanelLNBTune4 = New System.Windows.Forms.Panel
        Me.CmbBoxTun4SAT = New System.Windows.Forms.ComboBox
        Me.CmbBoxTun4Tone = New System.Windows.Forms.ComboBox
        Me.CmbBoxTun4Polarity = New System.Windows.Forms.ComboBox
        Me.CmbBoxTun4LNBPower = New System.Windows.Forms.ComboBox
        Me.LabelLNB4 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.BtnConfigTuner4 = New System.Windows.Forms.Button
        Me.Label70 = New System.Windows.Forms.Label
        Me.ButtonTuner4 = New System.Windows.Forms.Button
        Me.Label71 = New System.Windows.Forms.Label
        Me.LblInput4Lock = New System.Windows.Forms.Label
        Me.ListBoxLCN_Input4 = New System.Windows.Forms.ListBox
        Me.ListBoxServiceInput4 = New System.Windows.Forms.ListBox
        Me.ListBoxPrgsInput4 = New System.Windows.Forms.ListBox
        Me.LblSignalQualityInput4 = New System.Windows.Forms.Label
        Me.LblSignalLevelInput4 = New System.Windows.Forms.Label
        Me.PrgsBarTuner4Quality = New System.Windows.Forms.ProgressBar
        Me.PrgsBarTuner4Level = New System.Windows.Forms.ProgressBar
        Me.LblALARMInput4 = New System.Windows.Forms.Label
        Me.TxtBoxFreqInTun4 = New System.Windows.Forms.TextBox
        Me.Label4Freq = New System.Windows.Forms.Label
        Me.Lbl2Tun4SmblRate = New System.Windows.Forms.Label
        Me.TxtBoxSymbRTun4 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnDecode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnCAM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.Label10 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label11 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.BtnConnectToBoard = New System.Windows.Forms.Button
        Me.BtnFPGAupdate = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TimerPATdownload = New System.Windows.Forms.Timer(Me.components)
        Me.TabCtrlOutMux = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LblBarOut1Occup = New System.Windows.Forms.Label
        Me.LblRFOn1 = New System.Windows.Forms.Label
        Me.LblmaxDataRateOut1 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.ListBoxLCN_Output1 = New System.Windows.Forms.ListBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.ListBoxPrgsOut1 = New System.Windows.Forms.ListBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.PrgrsBarOut1 = New System.Windows.Forms.ProgressBar
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.LblBarOut2Occup = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.LblRFOn2 = New System.Windows.Forms.Label
        Me.LblmaxDataRateOut2 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.PrgrsBarOut2 = New System.Windows.Forms.ProgressBar
        Me.Label25 = New System.Windows.Forms.Label
        Me.ListBoxLCN_Output2 = New System.Windows.Forms.ListBox
        Me.ListBoxPrgsOut2 = New System.Windows.Forms.ListBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.LblBarOut3Occup = New System.Windows.Forms.Label
        Me.LblRFOn3 = New System.Windows.Forms.Label
        Me.LblmaxDataRateOut3 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.PrgrsBarOut3 = New System.Windows.Forms.ProgressBar
        Me.Label26 = New System.Windows.Forms.Label
        Me.ListBoxLCN_Output3 = New System.Windows.Forms.ListBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.ListBoxPrgsOut3 = New System.Windows.Forms.ListBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.LblBarOut4Occup = New System.Windows.Forms.Label
        Me.LblRFOn4 = New System.Windows.Forms.Label
        Me.LblmaxDataRateOut4 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.PrgrsBarOut4 = New System.Windows.Forms.ProgressBar
        Me.Label29 = New System.Windows.Forms.Label
        Me.ListBoxLCN_Output4 = New System.Windows.Forms.ListBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.ListBoxPrgsOut4 = New System.Windows.Forms.ListBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.BtnAnnullaDACDVBT = New System.Windows.Forms.Button
        Me.BtnConfigDACDVBT = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.ChkBoxRFOut4 = New System.Windows.Forms.CheckBox
        Me.LblFreqOut4 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.CmbBoxGIOut4 = New System.Windows.Forms.ComboBox
        Me.CmbBoxCROut4 = New System.Windows.Forms.ComboBox
        Me.CmbBoxCostOut4 = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ChkBoxRFOut3 = New System.Windows.Forms.CheckBox
        Me.LblFreqOut3 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.CmbBoxGIOut3 = New System.Windows.Forms.ComboBox
        Me.CmbBoxCROut3 = New System.Windows.Forms.ComboBox
        Me.CmbBoxCostOut3 = New System.Windows.Forms.ComboBox
        Me.GrpBoxOut2 = New System.Windows.Forms.GroupBox
        Me.ChkBoxRFOut2 = New System.Windows.Forms.CheckBox
        Me.LblFreqOut2 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.CmbBoxGIOut2 = New System.Windows.Forms.ComboBox
        Me.CmbBoxCROut2 = New System.Windows.Forms.ComboBox
        Me.CmbBoxCostOut2 = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ChkBoxRFOut1 = New System.Windows.Forms.CheckBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.CmbBoxGIOut1 = New System.Windows.Forms.ComboBox
        Me.CmbBoxCROut1 = New System.Windows.Forms.ComboBox
        Me.CmbBoxCostOut1 = New System.Windows.Forms.ComboBox
        Me.CmbBoxFreqOutCh1 = New System.Windows.Forms.ComboBox
        Me.BtnAddMux = New System.Windows.Forms.Button
        Me.BtnRemoveMux = New System.Windows.Forms.Button
        Me.Label57 = New System.Windows.Forms.Label
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.ProgressBar7 = New System.Windows.Forms.ProgressBar
        Me.LblWAIT = New System.Windows.Forms.Label
        Me.ResendCmd = New System.Windows.Forms.Button
        Me.BtnFPGAReset = New System.Windows.Forms.Button
        Me.LbldB = New System.Windows.Forms.Label
        Me.CmbBoxAttRF = New System.Windows.Forms.ComboBox
        Me.LblAttRF = New System.Windows.Forms.Label
        Me.LblFPGAVersion = New System.Windows.Forms.Label
        Me.BtnEventAlarm = New System.Windows.Forms.Button
        Me.LblTempDAC = New System.Windows.Forms.Label
        Me.TimerTempDAC = New System.Windows.Forms.Timer(Me.components)
        Me.LabelCount = New System.Windows.Forms.Label
        Me.BackgroundWorker_FPGAupdate = New System.ComponentModel.BackgroundWorker
        Me.BtnDFUmode = New System.Windows.Forms.Button
        Me.Lbl_FPGAsw = New System.Windows.Forms.Label
        Me.Lbl_MCUVer = New System.Windows.Forms.Label
        Me.LblMCUVersion = New System.Windows.Forms.Label
        Me.Lbl_ArticoloCodice = New System.Windows.Forms.Label
        Me.ProgressBarWait = New System.Windows.Forms.ProgressBar
        Me.TimerUSBcableRemove = New System.Windows.Forms.Timer(Me.components)
        Me.LblReTxCounter = New System.Windows.Forms.Label
        Me.TimerCAMmonitor = New System.Windows.Forms.Timer(Me.components)
        Me.Lbl_EEPROM = New System.Windows.Forms.Label
        Me.Lbl_EEPROMSize = New System.Windows.Forms.Label
        Me.ChkBoxCAM18 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM19 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM28 = New System.Windows.Forms.CheckBox
        Me.ChkBoxCAM29 = New System.Windows.Forms.CheckBox
        Me.StatusStrip1.SuspendLayout()
        Me.TabCtrlInputMux.SuspendLayout()
        Me.TabInput1.SuspendLayout()
        Me.PanelLNBTune1.SuspendLayout()
        Me.TabInput2.SuspendLayout()
        Me.PanelLNBTune2.SuspendLayout()
        Me.TabInput3.SuspendLayout()
        Me.PanelLNBTune3.SuspendLayout()
        Me.TabInput4.SuspendLayout()
        Me.PanelLNBTune4.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCtrlOutMux.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GrpBoxOut2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'rtbMonitor
        '
        resources.ApplyResources(Me.rtbMonitor, "rtbMonitor")
        Me.rtbMonitor.Name = "rtbMonitor"
        '
        'rtbStatus
        '
        resources.ApplyResources(Me.rtbStatus, "rtbStatus")
        Me.rtbStatus.BackColor = System.Drawing.SystemColors.Control
        Me.rtbStatus.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbStatus.Name = "rtbStatus"
        Me.rtbStatus.ReadOnly = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.MinimumSize = New System.Drawing.Size(26, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        Me.ToolStripStatusLabel1.Margin = New System.Windows.Forms.Padding(5)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Padding = New System.Windows.Forms.Padding(5)
        Me.ToolStripStatusLabel1.Spring = True
        '
        'btnPort
        '
        resources.ApplyResources(Me.btnPort, "btnPort")
        Me.btnPort.Name = "btnPort"
        Me.btnPort.UseVisualStyleBackColor = True
        '
        'btnOpenOrClosePort
        '
        resources.ApplyResources(Me.btnOpenOrClosePort, "btnOpenOrClosePort")
        Me.btnOpenOrClosePort.Name = "btnOpenOrClosePort"
        Me.btnOpenOrClosePort.UseVisualStyleBackColor = True
        '
        'tmrLookForPortChanges
        '
        Me.tmrLookForPortChanges.Interval = 1000
        '
        'ButtonTuner1
        '
        resources.ApplyResources(Me.ButtonTuner1, "ButtonTuner1")
        Me.ButtonTuner1.Name = "ButtonTuner1"
        Me.ButtonTuner1.UseVisualStyleBackColor = True
        '
        'ButtonExit
        '
        resources.ApplyResources(Me.ButtonExit, "ButtonExit")
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'TimerFormUpdate
        '
        Me.TimerFormUpdate.Interval = 200
        '
        'TxtBoxFreqInTun1
        '
        resources.ApplyResources(Me.TxtBoxFreqInTun1, "TxtBoxFreqInTun1")
        Me.TxtBoxFreqInTun1.Name = "TxtBoxFreqInTun1"
        '
        'Label1Freq
        '
        resources.ApplyResources(Me.Label1Freq, "Label1Freq")
        Me.Label1Freq.Name = "Label1Freq"
        '
        'TxtBoxSymbRTun1
        '
        resources.ApplyResources(Me.TxtBoxSymbRTun1, "TxtBoxSymbRTun1")
        Me.TxtBoxSymbRTun1.Name = "TxtBoxSymbRTun1"
        '
        'Lbl2Tun1SmblRate
        '
        resources.ApplyResources(Me.Lbl2Tun1SmblRate, "Lbl2Tun1SmblRate")
        Me.Lbl2Tun1SmblRate.Name = "Lbl2Tun1SmblRate"
        '
        'BtnConfigTuner1
        '
        resources.ApplyResources(Me.BtnConfigTuner1, "BtnConfigTuner1")
        Me.BtnConfigTuner1.Name = "BtnConfigTuner1"
        Me.BtnConfigTuner1.UseVisualStyleBackColor = True
        '
        'TabCtrlInputMux
        '
        Me.TabCtrlInputMux.Controls.Add(Me.TabInput1)
        Me.TabCtrlInputMux.Controls.Add(Me.TabInput2)
        Me.TabCtrlInputMux.Controls.Add(Me.TabInput3)
        Me.TabCtrlInputMux.Controls.Add(Me.TabInput4)
        resources.ApplyResources(Me.TabCtrlInputMux, "TabCtrlInputMux")
        Me.TabCtrlInputMux.Name = "TabCtrlInputMux"
        Me.TabCtrlInputMux.SelectedIndex = 0
        '
        'TabInput1
        '
        Me.TabInput1.Controls.Add(Me.ChkBoxCAM19)
        Me.TabInput1.Controls.Add(Me.ChkBoxCAM18)
        Me.TabInput1.Controls.Add(Me.ChkBoxCAM17)
        Me.TabInput1.Controls.Add(Me.ChkBoxCAM16)
        Me.TabInput1.Controls.Add(Me.BtnCalcolaIF1)
        Me.TabInput1.Controls.Add(Me.LabelTelealimDVBT1)
        Me.TabInput1.Controls.Add(Me.CmbBoxTun1TelePower)
        Me.TabInput1.Controls.Add(Me.Lbl1Input1Mod)
        Me.TabInput1.Controls.Add(Me.CmbBoxTun1DVBTChs)
        Me.TabInput1.Controls.Add(Me.PanelLNBTune1)
        Me.TabInput1.Controls.Add(Me.ChkBoxCAM15)
        Me.TabInput1.Controls.Add(Me.ChkBoxCAM14)
        Me.TabInput1.Controls.Add(Me.ChkBoxCAM13)
        Me.TabInput1.Controls.Add(Me.ChkBoxCAM12)
        Me.TabInput1.Controls.Add(Me.ChkBoxCAM11)
        Me.TabInput1.Controls.Add(Me.Label20)
        Me.TabInput1.Controls.Add(Me.BtnConfigTuner1)
        Me.TabInput1.Controls.Add(Me.Label19)
        Me.TabInput1.Controls.Add(Me.ButtonTuner1)
        Me.TabInput1.Controls.Add(Me.Label18)
        Me.TabInput1.Controls.Add(Me.LblInput1Lock)
        Me.TabInput1.Controls.Add(Me.ListBoxLCN_Input1)
        Me.TabInput1.Controls.Add(Me.ListBoxServiceInput1)
        Me.TabInput1.Controls.Add(Me.ListBoxPrgsInput1)
        Me.TabInput1.Controls.Add(Me.LblSignalQualityInput1)
        Me.TabInput1.Controls.Add(Me.LblSignalLevelInput1)
        Me.TabInput1.Controls.Add(Me.PrgsBarTuner1Quality)
        Me.TabInput1.Controls.Add(Me.PrgsBarTuner1Level)
        Me.TabInput1.Controls.Add(Me.LblALARMInput1)
        Me.TabInput1.Controls.Add(Me.TxtBoxFreqInTun1)
        Me.TabInput1.Controls.Add(Me.Label1Freq)
        Me.TabInput1.Controls.Add(Me.Lbl2Tun1SmblRate)
        Me.TabInput1.Controls.Add(Me.TxtBoxSymbRTun1)
        resources.ApplyResources(Me.TabInput1, "TabInput1")
        Me.TabInput1.Name = "TabInput1"
        Me.TabInput1.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM17
        '
        resources.ApplyResources(Me.ChkBoxCAM17, "ChkBoxCAM17")
        Me.ChkBoxCAM17.Name = "ChkBoxCAM17"
        Me.ChkBoxCAM17.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM16
        '
        resources.ApplyResources(Me.ChkBoxCAM16, "ChkBoxCAM16")
        Me.ChkBoxCAM16.Name = "ChkBoxCAM16"
        Me.ChkBoxCAM16.UseVisualStyleBackColor = True
        '
        'BtnCalcolaIF1
        '
        resources.ApplyResources(Me.BtnCalcolaIF1, "BtnCalcolaIF1")
        Me.BtnCalcolaIF1.Name = "BtnCalcolaIF1"
        Me.BtnCalcolaIF1.UseVisualStyleBackColor = True
        '
        'LabelTelealimDVBT1
        '
        resources.ApplyResources(Me.LabelTelealimDVBT1, "LabelTelealimDVBT1")
        Me.LabelTelealimDVBT1.Name = "LabelTelealimDVBT1"
        '
        'CmbBoxTun1TelePower
        '
        resources.ApplyResources(Me.CmbBoxTun1TelePower, "CmbBoxTun1TelePower")
        Me.CmbBoxTun1TelePower.FormattingEnabled = True
        Me.CmbBoxTun1TelePower.Items.AddRange(New Object() {resources.GetString("CmbBoxTun1TelePower.Items"), resources.GetString("CmbBoxTun1TelePower.Items1")})
        Me.CmbBoxTun1TelePower.Name = "CmbBoxTun1TelePower"
        '
        'Lbl1Input1Mod
        '
        resources.ApplyResources(Me.Lbl1Input1Mod, "Lbl1Input1Mod")
        Me.Lbl1Input1Mod.Name = "Lbl1Input1Mod"
        '
        'CmbBoxTun1DVBTChs
        '
        Me.CmbBoxTun1DVBTChs.FormattingEnabled = True
        Me.CmbBoxTun1DVBTChs.Items.AddRange(New Object() {resources.GetString("CmbBoxTun1DVBTChs.Items"), resources.GetString("CmbBoxTun1DVBTChs.Items1"), resources.GetString("CmbBoxTun1DVBTChs.Items2"), resources.GetString("CmbBoxTun1DVBTChs.Items3"), resources.GetString("CmbBoxTun1DVBTChs.Items4"), resources.GetString("CmbBoxTun1DVBTChs.Items5"), resources.GetString("CmbBoxTun1DVBTChs.Items6"), resources.GetString("CmbBoxTun1DVBTChs.Items7"), resources.GetString("CmbBoxTun1DVBTChs.Items8"), resources.GetString("CmbBoxTun1DVBTChs.Items9"), resources.GetString("CmbBoxTun1DVBTChs.Items10"), resources.GetString("CmbBoxTun1DVBTChs.Items11"), resources.GetString("CmbBoxTun1DVBTChs.Items12"), resources.GetString("CmbBoxTun1DVBTChs.Items13"), resources.GetString("CmbBoxTun1DVBTChs.Items14"), resources.GetString("CmbBoxTun1DVBTChs.Items15"), resources.GetString("CmbBoxTun1DVBTChs.Items16"), resources.GetString("CmbBoxTun1DVBTChs.Items17"), resources.GetString("CmbBoxTun1DVBTChs.Items18"), resources.GetString("CmbBoxTun1DVBTChs.Items19"), resources.GetString("CmbBoxTun1DVBTChs.Items20"), resources.GetString("CmbBoxTun1DVBTChs.Items21"), resources.GetString("CmbBoxTun1DVBTChs.Items22"), resources.GetString("CmbBoxTun1DVBTChs.Items23"), resources.GetString("CmbBoxTun1DVBTChs.Items24"), resources.GetString("CmbBoxTun1DVBTChs.Items25"), resources.GetString("CmbBoxTun1DVBTChs.Items26"), resources.GetString("CmbBoxTun1DVBTChs.Items27"), resources.GetString("CmbBoxTun1DVBTChs.Items28"), resources.GetString("CmbBoxTun1DVBTChs.Items29"), resources.GetString("CmbBoxTun1DVBTChs.Items30"), resources.GetString("CmbBoxTun1DVBTChs.Items31"), resources.GetString("CmbBoxTun1DVBTChs.Items32"), resources.GetString("CmbBoxTun1DVBTChs.Items33"), resources.GetString("CmbBoxTun1DVBTChs.Items34"), resources.GetString("CmbBoxTun1DVBTChs.Items35"), resources.GetString("CmbBoxTun1DVBTChs.Items36"), resources.GetString("CmbBoxTun1DVBTChs.Items37"), resources.GetString("CmbBoxTun1DVBTChs.Items38"), resources.GetString("CmbBoxTun1DVBTChs.Items39"), resources.GetString("CmbBoxTun1DVBTChs.Items40"), resources.GetString("CmbBoxTun1DVBTChs.Items41"), resources.GetString("CmbBoxTun1DVBTChs.Items42"), resources.GetString("CmbBoxTun1DVBTChs.Items43"), resources.GetString("CmbBoxTun1DVBTChs.Items44"), resources.GetString("CmbBoxTun1DVBTChs.Items45"), resources.GetString("CmbBoxTun1DVBTChs.Items46"), resources.GetString("CmbBoxTun1DVBTChs.Items47"), resources.GetString("CmbBoxTun1DVBTChs.Items48"), resources.GetString("CmbBoxTun1DVBTChs.Items49"), resources.GetString("CmbBoxTun1DVBTChs.Items50"), resources.GetString("CmbBoxTun1DVBTChs.Items51"), resources.GetString("CmbBoxTun1DVBTChs.Items52"), resources.GetString("CmbBoxTun1DVBTChs.Items53"), resources.GetString("CmbBoxTun1DVBTChs.Items54"), resources.GetString("CmbBoxTun1DVBTChs.Items55"), resources.GetString("CmbBoxTun1DVBTChs.Items56"), resources.GetString("CmbBoxTun1DVBTChs.Items57"), resources.GetString("CmbBoxTun1DVBTChs.Items58"), resources.GetString("CmbBoxTun1DVBTChs.Items59")})
        resources.ApplyResources(Me.CmbBoxTun1DVBTChs, "CmbBoxTun1DVBTChs")
        Me.CmbBoxTun1DVBTChs.Name = "CmbBoxTun1DVBTChs"
        '
        'PanelLNBTune1
        '
        Me.PanelLNBTune1.BackColor = System.Drawing.Color.LightGray
        Me.PanelLNBTune1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLNBTune1.Controls.Add(Me.CmbBoxTun1SAT)
        Me.PanelLNBTune1.Controls.Add(Me.CmbBoxTun1Tone)
        Me.PanelLNBTune1.Controls.Add(Me.CmbBoxTun1Polarity)
        Me.PanelLNBTune1.Controls.Add(Me.CmbBoxTun1LNBPower)
        Me.PanelLNBTune1.Controls.Add(Me.LabelLNB1)
        resources.ApplyResources(Me.PanelLNBTune1, "PanelLNBTune1")
        Me.PanelLNBTune1.Name = "PanelLNBTune1"
        Me.PanelLNBTune1.TabStop = True
        '
        'CmbBoxTun1SAT
        '
        resources.ApplyResources(Me.CmbBoxTun1SAT, "CmbBoxTun1SAT")
        Me.CmbBoxTun1SAT.FormattingEnabled = True
        Me.CmbBoxTun1SAT.Items.AddRange(New Object() {resources.GetString("CmbBoxTun1SAT.Items"), resources.GetString("CmbBoxTun1SAT.Items1"), resources.GetString("CmbBoxTun1SAT.Items2")})
        Me.CmbBoxTun1SAT.Name = "CmbBoxTun1SAT"
        '
        'CmbBoxTun1Tone
        '
        resources.ApplyResources(Me.CmbBoxTun1Tone, "CmbBoxTun1Tone")
        Me.CmbBoxTun1Tone.FormattingEnabled = True
        Me.CmbBoxTun1Tone.Items.AddRange(New Object() {resources.GetString("CmbBoxTun1Tone.Items"), resources.GetString("CmbBoxTun1Tone.Items1")})
        Me.CmbBoxTun1Tone.Name = "CmbBoxTun1Tone"
        '
        'CmbBoxTun1Polarity
        '
        resources.ApplyResources(Me.CmbBoxTun1Polarity, "CmbBoxTun1Polarity")
        Me.CmbBoxTun1Polarity.FormattingEnabled = True
        Me.CmbBoxTun1Polarity.Items.AddRange(New Object() {resources.GetString("CmbBoxTun1Polarity.Items"), resources.GetString("CmbBoxTun1Polarity.Items1")})
        Me.CmbBoxTun1Polarity.Name = "CmbBoxTun1Polarity"
        '
        'CmbBoxTun1LNBPower
        '
        resources.ApplyResources(Me.CmbBoxTun1LNBPower, "CmbBoxTun1LNBPower")
        Me.CmbBoxTun1LNBPower.FormattingEnabled = True
        Me.CmbBoxTun1LNBPower.Items.AddRange(New Object() {resources.GetString("CmbBoxTun1LNBPower.Items"), resources.GetString("CmbBoxTun1LNBPower.Items1")})
        Me.CmbBoxTun1LNBPower.Name = "CmbBoxTun1LNBPower"
        '
        'LabelLNB1
        '
        resources.ApplyResources(Me.LabelLNB1, "LabelLNB1")
        Me.LabelLNB1.Name = "LabelLNB1"
        '
        'ChkBoxCAM15
        '
        resources.ApplyResources(Me.ChkBoxCAM15, "ChkBoxCAM15")
        Me.ChkBoxCAM15.Name = "ChkBoxCAM15"
        Me.ChkBoxCAM15.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM14
        '
        resources.ApplyResources(Me.ChkBoxCAM14, "ChkBoxCAM14")
        Me.ChkBoxCAM14.Name = "ChkBoxCAM14"
        Me.ChkBoxCAM14.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM13
        '
        resources.ApplyResources(Me.ChkBoxCAM13, "ChkBoxCAM13")
        Me.ChkBoxCAM13.Name = "ChkBoxCAM13"
        Me.ChkBoxCAM13.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM12
        '
        resources.ApplyResources(Me.ChkBoxCAM12, "ChkBoxCAM12")
        Me.ChkBoxCAM12.Name = "ChkBoxCAM12"
        Me.ChkBoxCAM12.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM11
        '
        resources.ApplyResources(Me.ChkBoxCAM11, "ChkBoxCAM11")
        Me.ChkBoxCAM11.Name = "ChkBoxCAM11"
        Me.ChkBoxCAM11.UseVisualStyleBackColor = True
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'LblInput1Lock
        '
        resources.ApplyResources(Me.LblInput1Lock, "LblInput1Lock")
        Me.LblInput1Lock.Name = "LblInput1Lock"
        '
        'ListBoxLCN_Input1
        '
        Me.ListBoxLCN_Input1.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxLCN_Input1, "ListBoxLCN_Input1")
        Me.ListBoxLCN_Input1.Name = "ListBoxLCN_Input1"
        '
        'ListBoxServiceInput1
        '
        Me.ListBoxServiceInput1.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxServiceInput1, "ListBoxServiceInput1")
        Me.ListBoxServiceInput1.Name = "ListBoxServiceInput1"
        '
        'ListBoxPrgsInput1
        '
        Me.ListBoxPrgsInput1.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxPrgsInput1, "ListBoxPrgsInput1")
        Me.ListBoxPrgsInput1.Name = "ListBoxPrgsInput1"
        '
        'LblSignalQualityInput1
        '
        resources.ApplyResources(Me.LblSignalQualityInput1, "LblSignalQualityInput1")
        Me.LblSignalQualityInput1.Name = "LblSignalQualityInput1"
        '
        'LblSignalLevelInput1
        '
        resources.ApplyResources(Me.LblSignalLevelInput1, "LblSignalLevelInput1")
        Me.LblSignalLevelInput1.Name = "LblSignalLevelInput1"
        '
        'PrgsBarTuner1Quality
        '
        resources.ApplyResources(Me.PrgsBarTuner1Quality, "PrgsBarTuner1Quality")
        Me.PrgsBarTuner1Quality.Maximum = 20
        Me.PrgsBarTuner1Quality.Name = "PrgsBarTuner1Quality"
        '
        'PrgsBarTuner1Level
        '
        resources.ApplyResources(Me.PrgsBarTuner1Level, "PrgsBarTuner1Level")
        Me.PrgsBarTuner1Level.Name = "PrgsBarTuner1Level"
        '
        'LblALARMInput1
        '
        resources.ApplyResources(Me.LblALARMInput1, "LblALARMInput1")
        Me.LblALARMInput1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblALARMInput1.Name = "LblALARMInput1"
        '
        'TabInput2
        '
        Me.TabInput2.Controls.Add(Me.ChkBoxCAM29)
        Me.TabInput2.Controls.Add(Me.ChkBoxCAM28)
        Me.TabInput2.Controls.Add(Me.ChkBoxCAM27)
        Me.TabInput2.Controls.Add(Me.ChkBoxCAM26)
        Me.TabInput2.Controls.Add(Me.ChkBoxCAM25)
        Me.TabInput2.Controls.Add(Me.ChkBoxCAM24)
        Me.TabInput2.Controls.Add(Me.ChkBoxCAM23)
        Me.TabInput2.Controls.Add(Me.ChkBoxCAM22)
        Me.TabInput2.Controls.Add(Me.ChkBoxCAM21)
        Me.TabInput2.Controls.Add(Me.BtnCalcolaIF2)
        Me.TabInput2.Controls.Add(Me.Label4)
        Me.TabInput2.Controls.Add(Me.Label15)
        Me.TabInput2.Controls.Add(Me.Label16)
        Me.TabInput2.Controls.Add(Me.ListBoxLCN_Input2)
        Me.TabInput2.Controls.Add(Me.ListBoxServiceInput2)
        Me.TabInput2.Controls.Add(Me.ListBoxPrgsInput2)
        Me.TabInput2.Controls.Add(Me.LabelTelealimDVBT2)
        Me.TabInput2.Controls.Add(Me.CmbBoxTun2TelePower)
        Me.TabInput2.Controls.Add(Me.Lbl1Input2Mod)
        Me.TabInput2.Controls.Add(Me.BtnConfigTuner2)
        Me.TabInput2.Controls.Add(Me.ButtonTuner2)
        Me.TabInput2.Controls.Add(Me.LblInput2Lock)
        Me.TabInput2.Controls.Add(Me.LblSignalQualityInput2)
        Me.TabInput2.Controls.Add(Me.LblSignalLevelInput2)
        Me.TabInput2.Controls.Add(Me.PrgsBarTuner2Quality)
        Me.TabInput2.Controls.Add(Me.PrgsBarTuner2Level)
        Me.TabInput2.Controls.Add(Me.LblALARMInput2)
        Me.TabInput2.Controls.Add(Me.PanelLNBTune2)
        Me.TabInput2.Controls.Add(Me.Lbl2Tun2SmblRate)
        Me.TabInput2.Controls.Add(Me.TxtBoxSymbRTun2)
        Me.TabInput2.Controls.Add(Me.CmbBoxTun2DVBTChs)
        Me.TabInput2.Controls.Add(Me.TxtBoxFreqInTun2)
        Me.TabInput2.Controls.Add(Me.Label2Freq)
        resources.ApplyResources(Me.TabInput2, "TabInput2")
        Me.TabInput2.Name = "TabInput2"
        Me.TabInput2.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM27
        '
        resources.ApplyResources(Me.ChkBoxCAM27, "ChkBoxCAM27")
        Me.ChkBoxCAM27.Name = "ChkBoxCAM27"
        Me.ChkBoxCAM27.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM26
        '
        resources.ApplyResources(Me.ChkBoxCAM26, "ChkBoxCAM26")
        Me.ChkBoxCAM26.Name = "ChkBoxCAM26"
        Me.ChkBoxCAM26.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM25
        '
        resources.ApplyResources(Me.ChkBoxCAM25, "ChkBoxCAM25")
        Me.ChkBoxCAM25.Name = "ChkBoxCAM25"
        Me.ChkBoxCAM25.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM24
        '
        resources.ApplyResources(Me.ChkBoxCAM24, "ChkBoxCAM24")
        Me.ChkBoxCAM24.Name = "ChkBoxCAM24"
        Me.ChkBoxCAM24.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM23
        '
        resources.ApplyResources(Me.ChkBoxCAM23, "ChkBoxCAM23")
        Me.ChkBoxCAM23.Name = "ChkBoxCAM23"
        Me.ChkBoxCAM23.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM22
        '
        resources.ApplyResources(Me.ChkBoxCAM22, "ChkBoxCAM22")
        Me.ChkBoxCAM22.Name = "ChkBoxCAM22"
        Me.ChkBoxCAM22.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM21
        '
        resources.ApplyResources(Me.ChkBoxCAM21, "ChkBoxCAM21")
        Me.ChkBoxCAM21.Name = "ChkBoxCAM21"
        Me.ChkBoxCAM21.UseVisualStyleBackColor = True
        '
        'BtnCalcolaIF2
        '
        resources.ApplyResources(Me.BtnCalcolaIF2, "BtnCalcolaIF2")
        Me.BtnCalcolaIF2.Name = "BtnCalcolaIF2"
        Me.BtnCalcolaIF2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'ListBoxLCN_Input2
        '
        Me.ListBoxLCN_Input2.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxLCN_Input2, "ListBoxLCN_Input2")
        Me.ListBoxLCN_Input2.Name = "ListBoxLCN_Input2"
        '
        'ListBoxServiceInput2
        '
        Me.ListBoxServiceInput2.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxServiceInput2, "ListBoxServiceInput2")
        Me.ListBoxServiceInput2.Name = "ListBoxServiceInput2"
        '
        'ListBoxPrgsInput2
        '
        Me.ListBoxPrgsInput2.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxPrgsInput2, "ListBoxPrgsInput2")
        Me.ListBoxPrgsInput2.Name = "ListBoxPrgsInput2"
        '
        'LabelTelealimDVBT2
        '
        resources.ApplyResources(Me.LabelTelealimDVBT2, "LabelTelealimDVBT2")
        Me.LabelTelealimDVBT2.Name = "LabelTelealimDVBT2"
        '
        'CmbBoxTun2TelePower
        '
        resources.ApplyResources(Me.CmbBoxTun2TelePower, "CmbBoxTun2TelePower")
        Me.CmbBoxTun2TelePower.FormattingEnabled = True
        Me.CmbBoxTun2TelePower.Items.AddRange(New Object() {resources.GetString("CmbBoxTun2TelePower.Items"), resources.GetString("CmbBoxTun2TelePower.Items1")})
        Me.CmbBoxTun2TelePower.Name = "CmbBoxTun2TelePower"
        '
        'Lbl1Input2Mod
        '
        resources.ApplyResources(Me.Lbl1Input2Mod, "Lbl1Input2Mod")
        Me.Lbl1Input2Mod.Name = "Lbl1Input2Mod"
        '
        'BtnConfigTuner2
        '
        resources.ApplyResources(Me.BtnConfigTuner2, "BtnConfigTuner2")
        Me.BtnConfigTuner2.Name = "BtnConfigTuner2"
        Me.BtnConfigTuner2.UseVisualStyleBackColor = True
        '
        'ButtonTuner2
        '
        resources.ApplyResources(Me.ButtonTuner2, "ButtonTuner2")
        Me.ButtonTuner2.Name = "ButtonTuner2"
        Me.ButtonTuner2.UseVisualStyleBackColor = True
        '
        'LblInput2Lock
        '
        resources.ApplyResources(Me.LblInput2Lock, "LblInput2Lock")
        Me.LblInput2Lock.Name = "LblInput2Lock"
        '
        'LblSignalQualityInput2
        '
        resources.ApplyResources(Me.LblSignalQualityInput2, "LblSignalQualityInput2")
        Me.LblSignalQualityInput2.Name = "LblSignalQualityInput2"
        '
        'LblSignalLevelInput2
        '
        resources.ApplyResources(Me.LblSignalLevelInput2, "LblSignalLevelInput2")
        Me.LblSignalLevelInput2.Name = "LblSignalLevelInput2"
        '
        'PrgsBarTuner2Quality
        '
        resources.ApplyResources(Me.PrgsBarTuner2Quality, "PrgsBarTuner2Quality")
        Me.PrgsBarTuner2Quality.Maximum = 20
        Me.PrgsBarTuner2Quality.Name = "PrgsBarTuner2Quality"
        '
        'PrgsBarTuner2Level
        '
        resources.ApplyResources(Me.PrgsBarTuner2Level, "PrgsBarTuner2Level")
        Me.PrgsBarTuner2Level.Name = "PrgsBarTuner2Level"
        '
        'LblALARMInput2
        '
        resources.ApplyResources(Me.LblALARMInput2, "LblALARMInput2")
        Me.LblALARMInput2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblALARMInput2.Name = "LblALARMInput2"
        '
        'PanelLNBTune2
        '
        Me.PanelLNBTune2.BackColor = System.Drawing.Color.LightGray
        Me.PanelLNBTune2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLNBTune2.Controls.Add(Me.CmbBoxTun2SAT)
        Me.PanelLNBTune2.Controls.Add(Me.CmbBoxTun2Tone)
        Me.PanelLNBTune2.Controls.Add(Me.CmbBoxTun2Polarity)
        Me.PanelLNBTune2.Controls.Add(Me.CmbBoxTun2LNBPower)
        Me.PanelLNBTune2.Controls.Add(Me.LabelLNB2)
        resources.ApplyResources(Me.PanelLNBTune2, "PanelLNBTune2")
        Me.PanelLNBTune2.Name = "PanelLNBTune2"
        '
        'CmbBoxTun2SAT
        '
        resources.ApplyResources(Me.CmbBoxTun2SAT, "CmbBoxTun2SAT")
        Me.CmbBoxTun2SAT.FormattingEnabled = True
        Me.CmbBoxTun2SAT.Items.AddRange(New Object() {resources.GetString("CmbBoxTun2SAT.Items"), resources.GetString("CmbBoxTun2SAT.Items1"), resources.GetString("CmbBoxTun2SAT.Items2")})
        Me.CmbBoxTun2SAT.Name = "CmbBoxTun2SAT"
        '
        'CmbBoxTun2Tone
        '
        resources.ApplyResources(Me.CmbBoxTun2Tone, "CmbBoxTun2Tone")
        Me.CmbBoxTun2Tone.FormattingEnabled = True
        Me.CmbBoxTun2Tone.Items.AddRange(New Object() {resources.GetString("CmbBoxTun2Tone.Items"), resources.GetString("CmbBoxTun2Tone.Items1")})
        Me.CmbBoxTun2Tone.Name = "CmbBoxTun2Tone"
        '
        'CmbBoxTun2Polarity
        '
        resources.ApplyResources(Me.CmbBoxTun2Polarity, "CmbBoxTun2Polarity")
        Me.CmbBoxTun2Polarity.FormattingEnabled = True
        Me.CmbBoxTun2Polarity.Items.AddRange(New Object() {resources.GetString("CmbBoxTun2Polarity.Items"), resources.GetString("CmbBoxTun2Polarity.Items1")})
        Me.CmbBoxTun2Polarity.Name = "CmbBoxTun2Polarity"
        '
        'CmbBoxTun2LNBPower
        '
        resources.ApplyResources(Me.CmbBoxTun2LNBPower, "CmbBoxTun2LNBPower")
        Me.CmbBoxTun2LNBPower.FormattingEnabled = True
        Me.CmbBoxTun2LNBPower.Items.AddRange(New Object() {resources.GetString("CmbBoxTun2LNBPower.Items"), resources.GetString("CmbBoxTun2LNBPower.Items1")})
        Me.CmbBoxTun2LNBPower.Name = "CmbBoxTun2LNBPower"
        '
        'LabelLNB2
        '
        resources.ApplyResources(Me.LabelLNB2, "LabelLNB2")
        Me.LabelLNB2.BackColor = System.Drawing.Color.Transparent
        Me.LabelLNB2.Name = "LabelLNB2"
        '
        'Lbl2Tun2SmblRate
        '
        resources.ApplyResources(Me.Lbl2Tun2SmblRate, "Lbl2Tun2SmblRate")
        Me.Lbl2Tun2SmblRate.Name = "Lbl2Tun2SmblRate"
        '
        'TxtBoxSymbRTun2
        '
        resources.ApplyResources(Me.TxtBoxSymbRTun2, "TxtBoxSymbRTun2")
        Me.TxtBoxSymbRTun2.Name = "TxtBoxSymbRTun2"
        '
        'CmbBoxTun2DVBTChs
        '
        Me.CmbBoxTun2DVBTChs.FormattingEnabled = True
        Me.CmbBoxTun2DVBTChs.Items.AddRange(New Object() {resources.GetString("CmbBoxTun2DVBTChs.Items"), resources.GetString("CmbBoxTun2DVBTChs.Items1"), resources.GetString("CmbBoxTun2DVBTChs.Items2"), resources.GetString("CmbBoxTun2DVBTChs.Items3"), resources.GetString("CmbBoxTun2DVBTChs.Items4"), resources.GetString("CmbBoxTun2DVBTChs.Items5"), resources.GetString("CmbBoxTun2DVBTChs.Items6"), resources.GetString("CmbBoxTun2DVBTChs.Items7"), resources.GetString("CmbBoxTun2DVBTChs.Items8"), resources.GetString("CmbBoxTun2DVBTChs.Items9"), resources.GetString("CmbBoxTun2DVBTChs.Items10"), resources.GetString("CmbBoxTun2DVBTChs.Items11"), resources.GetString("CmbBoxTun2DVBTChs.Items12"), resources.GetString("CmbBoxTun2DVBTChs.Items13"), resources.GetString("CmbBoxTun2DVBTChs.Items14"), resources.GetString("CmbBoxTun2DVBTChs.Items15"), resources.GetString("CmbBoxTun2DVBTChs.Items16"), resources.GetString("CmbBoxTun2DVBTChs.Items17"), resources.GetString("CmbBoxTun2DVBTChs.Items18"), resources.GetString("CmbBoxTun2DVBTChs.Items19"), resources.GetString("CmbBoxTun2DVBTChs.Items20"), resources.GetString("CmbBoxTun2DVBTChs.Items21"), resources.GetString("CmbBoxTun2DVBTChs.Items22"), resources.GetString("CmbBoxTun2DVBTChs.Items23"), resources.GetString("CmbBoxTun2DVBTChs.Items24"), resources.GetString("CmbBoxTun2DVBTChs.Items25"), resources.GetString("CmbBoxTun2DVBTChs.Items26"), resources.GetString("CmbBoxTun2DVBTChs.Items27"), resources.GetString("CmbBoxTun2DVBTChs.Items28"), resources.GetString("CmbBoxTun2DVBTChs.Items29"), resources.GetString("CmbBoxTun2DVBTChs.Items30"), resources.GetString("CmbBoxTun2DVBTChs.Items31"), resources.GetString("CmbBoxTun2DVBTChs.Items32"), resources.GetString("CmbBoxTun2DVBTChs.Items33"), resources.GetString("CmbBoxTun2DVBTChs.Items34"), resources.GetString("CmbBoxTun2DVBTChs.Items35"), resources.GetString("CmbBoxTun2DVBTChs.Items36"), resources.GetString("CmbBoxTun2DVBTChs.Items37"), resources.GetString("CmbBoxTun2DVBTChs.Items38"), resources.GetString("CmbBoxTun2DVBTChs.Items39"), resources.GetString("CmbBoxTun2DVBTChs.Items40"), resources.GetString("CmbBoxTun2DVBTChs.Items41"), resources.GetString("CmbBoxTun2DVBTChs.Items42"), resources.GetString("CmbBoxTun2DVBTChs.Items43"), resources.GetString("CmbBoxTun2DVBTChs.Items44"), resources.GetString("CmbBoxTun2DVBTChs.Items45"), resources.GetString("CmbBoxTun2DVBTChs.Items46"), resources.GetString("CmbBoxTun2DVBTChs.Items47"), resources.GetString("CmbBoxTun2DVBTChs.Items48"), resources.GetString("CmbBoxTun2DVBTChs.Items49"), resources.GetString("CmbBoxTun2DVBTChs.Items50"), resources.GetString("CmbBoxTun2DVBTChs.Items51"), resources.GetString("CmbBoxTun2DVBTChs.Items52"), resources.GetString("CmbBoxTun2DVBTChs.Items53"), resources.GetString("CmbBoxTun2DVBTChs.Items54"), resources.GetString("CmbBoxTun2DVBTChs.Items55"), resources.GetString("CmbBoxTun2DVBTChs.Items56"), resources.GetString("CmbBoxTun2DVBTChs.Items57"), resources.GetString("CmbBoxTun2DVBTChs.Items58"), resources.GetString("CmbBoxTun2DVBTChs.Items59")})
        resources.ApplyResources(Me.CmbBoxTun2DVBTChs, "CmbBoxTun2DVBTChs")
        Me.CmbBoxTun2DVBTChs.Name = "CmbBoxTun2DVBTChs"
        '
        'TxtBoxFreqInTun2
        '
        resources.ApplyResources(Me.TxtBoxFreqInTun2, "TxtBoxFreqInTun2")
        Me.TxtBoxFreqInTun2.Name = "TxtBoxFreqInTun2"
        '
        'Label2Freq
        '
        resources.ApplyResources(Me.Label2Freq, "Label2Freq")
        Me.Label2Freq.Name = "Label2Freq"
        '
        'TabInput3
        '
        Me.TabInput3.Controls.Add(Me.BtnCalcolaIF3)
        Me.TabInput3.Controls.Add(Me.LabelTelealimDVBT3)
        Me.TabInput3.Controls.Add(Me.CmbBoxTun3TelePower)
        Me.TabInput3.Controls.Add(Me.Lbl1Input3Mod)
        Me.TabInput3.Controls.Add(Me.CmbBoxTun3DVBTChs)
        Me.TabInput3.Controls.Add(Me.PanelLNBTune3)
        Me.TabInput3.Controls.Add(Me.Label36)
        Me.TabInput3.Controls.Add(Me.BtnConfigTuner3)
        Me.TabInput3.Controls.Add(Me.Label50)
        Me.TabInput3.Controls.Add(Me.ButtonTuner3)
        Me.TabInput3.Controls.Add(Me.Label54)
        Me.TabInput3.Controls.Add(Me.LblInput3Lock)
        Me.TabInput3.Controls.Add(Me.ListBoxLCN_Input3)
        Me.TabInput3.Controls.Add(Me.ListBoxServiceInput3)
        Me.TabInput3.Controls.Add(Me.ListBoxPrgsInput3)
        Me.TabInput3.Controls.Add(Me.LblSignalQualityInput3)
        Me.TabInput3.Controls.Add(Me.LblSignalLevelInput3)
        Me.TabInput3.Controls.Add(Me.PrgsBarTuner3Quality)
        Me.TabInput3.Controls.Add(Me.PrgsBarTuner3Level)
        Me.TabInput3.Controls.Add(Me.LblALARMInput3)
        Me.TabInput3.Controls.Add(Me.TxtBoxFreqInTun3)
        Me.TabInput3.Controls.Add(Me.Label3Freq)
        Me.TabInput3.Controls.Add(Me.Lbl2Tun3SmblRate)
        Me.TabInput3.Controls.Add(Me.TxtBoxSymbRTun3)
        resources.ApplyResources(Me.TabInput3, "TabInput3")
        Me.TabInput3.Name = "TabInput3"
        Me.TabInput3.UseVisualStyleBackColor = True
        '
        'BtnCalcolaIF3
        '
        resources.ApplyResources(Me.BtnCalcolaIF3, "BtnCalcolaIF3")
        Me.BtnCalcolaIF3.Name = "BtnCalcolaIF3"
        Me.BtnCalcolaIF3.UseVisualStyleBackColor = True
        '
        'LabelTelealimDVBT3
        '
        resources.ApplyResources(Me.LabelTelealimDVBT3, "LabelTelealimDVBT3")
        Me.LabelTelealimDVBT3.Name = "LabelTelealimDVBT3"
        '
        'CmbBoxTun3TelePower
        '
        resources.ApplyResources(Me.CmbBoxTun3TelePower, "CmbBoxTun3TelePower")
        Me.CmbBoxTun3TelePower.FormattingEnabled = True
        Me.CmbBoxTun3TelePower.Items.AddRange(New Object() {resources.GetString("CmbBoxTun3TelePower.Items"), resources.GetString("CmbBoxTun3TelePower.Items1")})
        Me.CmbBoxTun3TelePower.Name = "CmbBoxTun3TelePower"
        '
        'Lbl1Input3Mod
        '
        resources.ApplyResources(Me.Lbl1Input3Mod, "Lbl1Input3Mod")
        Me.Lbl1Input3Mod.Name = "Lbl1Input3Mod"
        '
        'CmbBoxTun3DVBTChs
        '
        Me.CmbBoxTun3DVBTChs.FormattingEnabled = True
        Me.CmbBoxTun3DVBTChs.Items.AddRange(New Object() {resources.GetString("CmbBoxTun3DVBTChs.Items"), resources.GetString("CmbBoxTun3DVBTChs.Items1"), resources.GetString("CmbBoxTun3DVBTChs.Items2"), resources.GetString("CmbBoxTun3DVBTChs.Items3"), resources.GetString("CmbBoxTun3DVBTChs.Items4"), resources.GetString("CmbBoxTun3DVBTChs.Items5"), resources.GetString("CmbBoxTun3DVBTChs.Items6"), resources.GetString("CmbBoxTun3DVBTChs.Items7"), resources.GetString("CmbBoxTun3DVBTChs.Items8"), resources.GetString("CmbBoxTun3DVBTChs.Items9"), resources.GetString("CmbBoxTun3DVBTChs.Items10"), resources.GetString("CmbBoxTun3DVBTChs.Items11"), resources.GetString("CmbBoxTun3DVBTChs.Items12"), resources.GetString("CmbBoxTun3DVBTChs.Items13"), resources.GetString("CmbBoxTun3DVBTChs.Items14"), resources.GetString("CmbBoxTun3DVBTChs.Items15"), resources.GetString("CmbBoxTun3DVBTChs.Items16"), resources.GetString("CmbBoxTun3DVBTChs.Items17"), resources.GetString("CmbBoxTun3DVBTChs.Items18"), resources.GetString("CmbBoxTun3DVBTChs.Items19"), resources.GetString("CmbBoxTun3DVBTChs.Items20"), resources.GetString("CmbBoxTun3DVBTChs.Items21"), resources.GetString("CmbBoxTun3DVBTChs.Items22"), resources.GetString("CmbBoxTun3DVBTChs.Items23"), resources.GetString("CmbBoxTun3DVBTChs.Items24"), resources.GetString("CmbBoxTun3DVBTChs.Items25"), resources.GetString("CmbBoxTun3DVBTChs.Items26"), resources.GetString("CmbBoxTun3DVBTChs.Items27"), resources.GetString("CmbBoxTun3DVBTChs.Items28"), resources.GetString("CmbBoxTun3DVBTChs.Items29"), resources.GetString("CmbBoxTun3DVBTChs.Items30"), resources.GetString("CmbBoxTun3DVBTChs.Items31"), resources.GetString("CmbBoxTun3DVBTChs.Items32"), resources.GetString("CmbBoxTun3DVBTChs.Items33"), resources.GetString("CmbBoxTun3DVBTChs.Items34"), resources.GetString("CmbBoxTun3DVBTChs.Items35"), resources.GetString("CmbBoxTun3DVBTChs.Items36"), resources.GetString("CmbBoxTun3DVBTChs.Items37"), resources.GetString("CmbBoxTun3DVBTChs.Items38"), resources.GetString("CmbBoxTun3DVBTChs.Items39"), resources.GetString("CmbBoxTun3DVBTChs.Items40"), resources.GetString("CmbBoxTun3DVBTChs.Items41"), resources.GetString("CmbBoxTun3DVBTChs.Items42"), resources.GetString("CmbBoxTun3DVBTChs.Items43"), resources.GetString("CmbBoxTun3DVBTChs.Items44"), resources.GetString("CmbBoxTun3DVBTChs.Items45"), resources.GetString("CmbBoxTun3DVBTChs.Items46"), resources.GetString("CmbBoxTun3DVBTChs.Items47"), resources.GetString("CmbBoxTun3DVBTChs.Items48"), resources.GetString("CmbBoxTun3DVBTChs.Items49"), resources.GetString("CmbBoxTun3DVBTChs.Items50"), resources.GetString("CmbBoxTun3DVBTChs.Items51"), resources.GetString("CmbBoxTun3DVBTChs.Items52"), resources.GetString("CmbBoxTun3DVBTChs.Items53"), resources.GetString("CmbBoxTun3DVBTChs.Items54"), resources.GetString("CmbBoxTun3DVBTChs.Items55"), resources.GetString("CmbBoxTun3DVBTChs.Items56"), resources.GetString("CmbBoxTun3DVBTChs.Items57"), resources.GetString("CmbBoxTun3DVBTChs.Items58"), resources.GetString("CmbBoxTun3DVBTChs.Items59")})
        resources.ApplyResources(Me.CmbBoxTun3DVBTChs, "CmbBoxTun3DVBTChs")
        Me.CmbBoxTun3DVBTChs.Name = "CmbBoxTun3DVBTChs"
        '
        'PanelLNBTune3
        '
        Me.PanelLNBTune3.BackColor = System.Drawing.Color.LightGray
        Me.PanelLNBTune3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLNBTune3.Controls.Add(Me.CmbBoxTun3SAT)
        Me.PanelLNBTune3.Controls.Add(Me.CmbBoxTun3Tone)
        Me.PanelLNBTune3.Controls.Add(Me.CmbBoxTun3Polarity)
        Me.PanelLNBTune3.Controls.Add(Me.CmbBoxTun3LNBPower)
        Me.PanelLNBTune3.Controls.Add(Me.LabelLNB3)
        resources.ApplyResources(Me.PanelLNBTune3, "PanelLNBTune3")
        Me.PanelLNBTune3.Name = "PanelLNBTune3"
        '
        'CmbBoxTun3SAT
        '
        resources.ApplyResources(Me.CmbBoxTun3SAT, "CmbBoxTun3SAT")
        Me.CmbBoxTun3SAT.FormattingEnabled = True
        Me.CmbBoxTun3SAT.Items.AddRange(New Object() {resources.GetString("CmbBoxTun3SAT.Items"), resources.GetString("CmbBoxTun3SAT.Items1"), resources.GetString("CmbBoxTun3SAT.Items2")})
        Me.CmbBoxTun3SAT.Name = "CmbBoxTun3SAT"
        '
        'CmbBoxTun3Tone
        '
        resources.ApplyResources(Me.CmbBoxTun3Tone, "CmbBoxTun3Tone")
        Me.CmbBoxTun3Tone.FormattingEnabled = True
        Me.CmbBoxTun3Tone.Items.AddRange(New Object() {resources.GetString("CmbBoxTun3Tone.Items"), resources.GetString("CmbBoxTun3Tone.Items1")})
        Me.CmbBoxTun3Tone.Name = "CmbBoxTun3Tone"
        '
        'CmbBoxTun3Polarity
        '
        resources.ApplyResources(Me.CmbBoxTun3Polarity, "CmbBoxTun3Polarity")
        Me.CmbBoxTun3Polarity.FormattingEnabled = True
        Me.CmbBoxTun3Polarity.Items.AddRange(New Object() {resources.GetString("CmbBoxTun3Polarity.Items"), resources.GetString("CmbBoxTun3Polarity.Items1")})
        Me.CmbBoxTun3Polarity.Name = "CmbBoxTun3Polarity"
        '
        'CmbBoxTun3LNBPower
        '
        resources.ApplyResources(Me.CmbBoxTun3LNBPower, "CmbBoxTun3LNBPower")
        Me.CmbBoxTun3LNBPower.FormattingEnabled = True
        Me.CmbBoxTun3LNBPower.Items.AddRange(New Object() {resources.GetString("CmbBoxTun3LNBPower.Items"), resources.GetString("CmbBoxTun3LNBPower.Items1")})
        Me.CmbBoxTun3LNBPower.Name = "CmbBoxTun3LNBPower"
        '
        'LabelLNB3
        '
        resources.ApplyResources(Me.LabelLNB3, "LabelLNB3")
        Me.LabelLNB3.Name = "LabelLNB3"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'BtnConfigTuner3
        '
        resources.ApplyResources(Me.BtnConfigTuner3, "BtnConfigTuner3")
        Me.BtnConfigTuner3.Name = "BtnConfigTuner3"
        Me.BtnConfigTuner3.UseVisualStyleBackColor = True
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'ButtonTuner3
        '
        resources.ApplyResources(Me.ButtonTuner3, "ButtonTuner3")
        Me.ButtonTuner3.Name = "ButtonTuner3"
        Me.ButtonTuner3.UseVisualStyleBackColor = True
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'LblInput3Lock
        '
        resources.ApplyResources(Me.LblInput3Lock, "LblInput3Lock")
        Me.LblInput3Lock.Name = "LblInput3Lock"
        '
        'ListBoxLCN_Input3
        '
        Me.ListBoxLCN_Input3.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxLCN_Input3, "ListBoxLCN_Input3")
        Me.ListBoxLCN_Input3.Name = "ListBoxLCN_Input3"
        '
        'ListBoxServiceInput3
        '
        Me.ListBoxServiceInput3.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxServiceInput3, "ListBoxServiceInput3")
        Me.ListBoxServiceInput3.Name = "ListBoxServiceInput3"
        '
        'ListBoxPrgsInput3
        '
        Me.ListBoxPrgsInput3.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxPrgsInput3, "ListBoxPrgsInput3")
        Me.ListBoxPrgsInput3.Name = "ListBoxPrgsInput3"
        '
        'LblSignalQualityInput3
        '
        resources.ApplyResources(Me.LblSignalQualityInput3, "LblSignalQualityInput3")
        Me.LblSignalQualityInput3.Name = "LblSignalQualityInput3"
        '
        'LblSignalLevelInput3
        '
        resources.ApplyResources(Me.LblSignalLevelInput3, "LblSignalLevelInput3")
        Me.LblSignalLevelInput3.Name = "LblSignalLevelInput3"
        '
        'PrgsBarTuner3Quality
        '
        resources.ApplyResources(Me.PrgsBarTuner3Quality, "PrgsBarTuner3Quality")
        Me.PrgsBarTuner3Quality.Maximum = 20
        Me.PrgsBarTuner3Quality.Name = "PrgsBarTuner3Quality"
        '
        'PrgsBarTuner3Level
        '
        resources.ApplyResources(Me.PrgsBarTuner3Level, "PrgsBarTuner3Level")
        Me.PrgsBarTuner3Level.Name = "PrgsBarTuner3Level"
        '
        'LblALARMInput3
        '
        resources.ApplyResources(Me.LblALARMInput3, "LblALARMInput3")
        Me.LblALARMInput3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblALARMInput3.Name = "LblALARMInput3"
        '
        'TxtBoxFreqInTun3
        '
        resources.ApplyResources(Me.TxtBoxFreqInTun3, "TxtBoxFreqInTun3")
        Me.TxtBoxFreqInTun3.Name = "TxtBoxFreqInTun3"
        '
        'Label3Freq
        '
        resources.ApplyResources(Me.Label3Freq, "Label3Freq")
        Me.Label3Freq.Name = "Label3Freq"
        '
        'Lbl2Tun3SmblRate
        '
        resources.ApplyResources(Me.Lbl2Tun3SmblRate, "Lbl2Tun3SmblRate")
        Me.Lbl2Tun3SmblRate.Name = "Lbl2Tun3SmblRate"
        '
        'TxtBoxSymbRTun3
        '
        resources.ApplyResources(Me.TxtBoxSymbRTun3, "TxtBoxSymbRTun3")
        Me.TxtBoxSymbRTun3.Name = "TxtBoxSymbRTun3"
        '
        'TabInput4
        '
        Me.TabInput4.Controls.Add(Me.BtnCalcolaIF4)
        Me.TabInput4.Controls.Add(Me.LabelTelealimDVBT4)
        Me.TabInput4.Controls.Add(Me.CmbBoxTun4TelePower)
        Me.TabInput4.Controls.Add(Me.Lbl1Input4Mod)
        Me.TabInput4.Controls.Add(Me.CmbBoxTun4DVBTChs)
        Me.TabInput4.Controls.Add(Me.PanelLNBTune4)
        Me.TabInput4.Controls.Add(Me.Label69)
        Me.TabInput4.Controls.Add(Me.BtnConfigTuner4)
        Me.TabInput4.Controls.Add(Me.Label70)
        Me.TabInput4.Controls.Add(Me.ButtonTuner4)
        Me.TabInput4.Controls.Add(Me.Label71)
        Me.TabInput4.Controls.Add(Me.LblInput4Lock)
        Me.TabInput4.Controls.Add(Me.ListBoxLCN_Input4)
        Me.TabInput4.Controls.Add(Me.ListBoxServiceInput4)
        Me.TabInput4.Controls.Add(Me.ListBoxPrgsInput4)
        Me.TabInput4.Controls.Add(Me.LblSignalQualityInput4)
        Me.TabInput4.Controls.Add(Me.LblSignalLevelInput4)
        Me.TabInput4.Controls.Add(Me.PrgsBarTuner4Quality)
        Me.TabInput4.Controls.Add(Me.PrgsBarTuner4Level)
        Me.TabInput4.Controls.Add(Me.LblALARMInput4)
        Me.TabInput4.Controls.Add(Me.TxtBoxFreqInTun4)
        Me.TabInput4.Controls.Add(Me.Label4Freq)
        Me.TabInput4.Controls.Add(Me.Lbl2Tun4SmblRate)
        Me.TabInput4.Controls.Add(Me.TxtBoxSymbRTun4)
        resources.ApplyResources(Me.TabInput4, "TabInput4")
        Me.TabInput4.Name = "TabInput4"
        Me.TabInput4.UseVisualStyleBackColor = True
        '
        'BtnCalcolaIF4
        '
        resources.ApplyResources(Me.BtnCalcolaIF4, "BtnCalcolaIF4")
        Me.BtnCalcolaIF4.Name = "BtnCalcolaIF4"
        Me.BtnCalcolaIF4.UseVisualStyleBackColor = True
        '
        'LabelTelealimDVBT4
        '
        resources.ApplyResources(Me.LabelTelealimDVBT4, "LabelTelealimDVBT4")
        Me.LabelTelealimDVBT4.Name = "LabelTelealimDVBT4"
        '
        'CmbBoxTun4TelePower
        '
        resources.ApplyResources(Me.CmbBoxTun4TelePower, "CmbBoxTun4TelePower")
        Me.CmbBoxTun4TelePower.FormattingEnabled = True
        Me.CmbBoxTun4TelePower.Items.AddRange(New Object() {resources.GetString("CmbBoxTun4TelePower.Items"), resources.GetString("CmbBoxTun4TelePower.Items1")})
        Me.CmbBoxTun4TelePower.Name = "CmbBoxTun4TelePower"
        '
        'Lbl1Input4Mod
        '
        resources.ApplyResources(Me.Lbl1Input4Mod, "Lbl1Input4Mod")
        Me.Lbl1Input4Mod.Name = "Lbl1Input4Mod"
        '
        'CmbBoxTun4DVBTChs
        '
        Me.CmbBoxTun4DVBTChs.FormattingEnabled = True
        Me.CmbBoxTun4DVBTChs.Items.AddRange(New Object() {resources.GetString("CmbBoxTun4DVBTChs.Items"), resources.GetString("CmbBoxTun4DVBTChs.Items1"), resources.GetString("CmbBoxTun4DVBTChs.Items2"), resources.GetString("CmbBoxTun4DVBTChs.Items3"), resources.GetString("CmbBoxTun4DVBTChs.Items4"), resources.GetString("CmbBoxTun4DVBTChs.Items5"), resources.GetString("CmbBoxTun4DVBTChs.Items6"), resources.GetString("CmbBoxTun4DVBTChs.Items7"), resources.GetString("CmbBoxTun4DVBTChs.Items8"), resources.GetString("CmbBoxTun4DVBTChs.Items9"), resources.GetString("CmbBoxTun4DVBTChs.Items10"), resources.GetString("CmbBoxTun4DVBTChs.Items11"), resources.GetString("CmbBoxTun4DVBTChs.Items12"), resources.GetString("CmbBoxTun4DVBTChs.Items13"), resources.GetString("CmbBoxTun4DVBTChs.Items14"), resources.GetString("CmbBoxTun4DVBTChs.Items15"), resources.GetString("CmbBoxTun4DVBTChs.Items16"), resources.GetString("CmbBoxTun4DVBTChs.Items17"), resources.GetString("CmbBoxTun4DVBTChs.Items18"), resources.GetString("CmbBoxTun4DVBTChs.Items19"), resources.GetString("CmbBoxTun4DVBTChs.Items20"), resources.GetString("CmbBoxTun4DVBTChs.Items21"), resources.GetString("CmbBoxTun4DVBTChs.Items22"), resources.GetString("CmbBoxTun4DVBTChs.Items23"), resources.GetString("CmbBoxTun4DVBTChs.Items24"), resources.GetString("CmbBoxTun4DVBTChs.Items25"), resources.GetString("CmbBoxTun4DVBTChs.Items26"), resources.GetString("CmbBoxTun4DVBTChs.Items27"), resources.GetString("CmbBoxTun4DVBTChs.Items28"), resources.GetString("CmbBoxTun4DVBTChs.Items29"), resources.GetString("CmbBoxTun4DVBTChs.Items30"), resources.GetString("CmbBoxTun4DVBTChs.Items31"), resources.GetString("CmbBoxTun4DVBTChs.Items32"), resources.GetString("CmbBoxTun4DVBTChs.Items33"), resources.GetString("CmbBoxTun4DVBTChs.Items34"), resources.GetString("CmbBoxTun4DVBTChs.Items35"), resources.GetString("CmbBoxTun4DVBTChs.Items36"), resources.GetString("CmbBoxTun4DVBTChs.Items37"), resources.GetString("CmbBoxTun4DVBTChs.Items38"), resources.GetString("CmbBoxTun4DVBTChs.Items39"), resources.GetString("CmbBoxTun4DVBTChs.Items40"), resources.GetString("CmbBoxTun4DVBTChs.Items41"), resources.GetString("CmbBoxTun4DVBTChs.Items42"), resources.GetString("CmbBoxTun4DVBTChs.Items43"), resources.GetString("CmbBoxTun4DVBTChs.Items44"), resources.GetString("CmbBoxTun4DVBTChs.Items45"), resources.GetString("CmbBoxTun4DVBTChs.Items46"), resources.GetString("CmbBoxTun4DVBTChs.Items47"), resources.GetString("CmbBoxTun4DVBTChs.Items48"), resources.GetString("CmbBoxTun4DVBTChs.Items49"), resources.GetString("CmbBoxTun4DVBTChs.Items50"), resources.GetString("CmbBoxTun4DVBTChs.Items51"), resources.GetString("CmbBoxTun4DVBTChs.Items52"), resources.GetString("CmbBoxTun4DVBTChs.Items53"), resources.GetString("CmbBoxTun4DVBTChs.Items54"), resources.GetString("CmbBoxTun4DVBTChs.Items55"), resources.GetString("CmbBoxTun4DVBTChs.Items56"), resources.GetString("CmbBoxTun4DVBTChs.Items57"), resources.GetString("CmbBoxTun4DVBTChs.Items58"), resources.GetString("CmbBoxTun4DVBTChs.Items59")})
        resources.ApplyResources(Me.CmbBoxTun4DVBTChs, "CmbBoxTun4DVBTChs")
        Me.CmbBoxTun4DVBTChs.Name = "CmbBoxTun4DVBTChs"
        '
        'PanelLNBTune4
        '
        Me.PanelLNBTune4.BackColor = System.Drawing.Color.LightGray
        Me.PanelLNBTune4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLNBTune4.Controls.Add(Me.CmbBoxTun4SAT)
        Me.PanelLNBTune4.Controls.Add(Me.CmbBoxTun4Tone)
        Me.PanelLNBTune4.Controls.Add(Me.CmbBoxTun4Polarity)
        Me.PanelLNBTune4.Controls.Add(Me.CmbBoxTun4LNBPower)
        Me.PanelLNBTune4.Controls.Add(Me.LabelLNB4)
        resources.ApplyResources(Me.PanelLNBTune4, "PanelLNBTune4")
        Me.PanelLNBTune4.Name = "PanelLNBTune4"
        '
        'CmbBoxTun4SAT
        '
        resources.ApplyResources(Me.CmbBoxTun4SAT, "CmbBoxTun4SAT")
        Me.CmbBoxTun4SAT.FormattingEnabled = True
        Me.CmbBoxTun4SAT.Items.AddRange(New Object() {resources.GetString("CmbBoxTun4SAT.Items"), resources.GetString("CmbBoxTun4SAT.Items1"), resources.GetString("CmbBoxTun4SAT.Items2")})
        Me.CmbBoxTun4SAT.Name = "CmbBoxTun4SAT"
        '
        'CmbBoxTun4Tone
        '
        resources.ApplyResources(Me.CmbBoxTun4Tone, "CmbBoxTun4Tone")
        Me.CmbBoxTun4Tone.FormattingEnabled = True
        Me.CmbBoxTun4Tone.Items.AddRange(New Object() {resources.GetString("CmbBoxTun4Tone.Items"), resources.GetString("CmbBoxTun4Tone.Items1")})
        Me.CmbBoxTun4Tone.Name = "CmbBoxTun4Tone"
        '
        'CmbBoxTun4Polarity
        '
        resources.ApplyResources(Me.CmbBoxTun4Polarity, "CmbBoxTun4Polarity")
        Me.CmbBoxTun4Polarity.FormattingEnabled = True
        Me.CmbBoxTun4Polarity.Items.AddRange(New Object() {resources.GetString("CmbBoxTun4Polarity.Items"), resources.GetString("CmbBoxTun4Polarity.Items1")})
        Me.CmbBoxTun4Polarity.Name = "CmbBoxTun4Polarity"
        '
        'CmbBoxTun4LNBPower
        '
        resources.ApplyResources(Me.CmbBoxTun4LNBPower, "CmbBoxTun4LNBPower")
        Me.CmbBoxTun4LNBPower.FormattingEnabled = True
        Me.CmbBoxTun4LNBPower.Items.AddRange(New Object() {resources.GetString("CmbBoxTun4LNBPower.Items"), resources.GetString("CmbBoxTun4LNBPower.Items1")})
        Me.CmbBoxTun4LNBPower.Name = "CmbBoxTun4LNBPower"
        '
        'LabelLNB4
        '
        resources.ApplyResources(Me.LabelLNB4, "LabelLNB4")
        Me.LabelLNB4.Name = "LabelLNB4"
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'BtnConfigTuner4
        '
        resources.ApplyResources(Me.BtnConfigTuner4, "BtnConfigTuner4")
        Me.BtnConfigTuner4.Name = "BtnConfigTuner4"
        Me.BtnConfigTuner4.UseVisualStyleBackColor = True
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'ButtonTuner4
        '
        resources.ApplyResources(Me.ButtonTuner4, "ButtonTuner4")
        Me.ButtonTuner4.Name = "ButtonTuner4"
        Me.ButtonTuner4.UseVisualStyleBackColor = True
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'LblInput4Lock
        '
        resources.ApplyResources(Me.LblInput4Lock, "LblInput4Lock")
        Me.LblInput4Lock.Name = "LblInput4Lock"
        '
        'ListBoxLCN_Input4
        '
        Me.ListBoxLCN_Input4.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxLCN_Input4, "ListBoxLCN_Input4")
        Me.ListBoxLCN_Input4.Name = "ListBoxLCN_Input4"
        '
        'ListBoxServiceInput4
        '
        Me.ListBoxServiceInput4.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxServiceInput4, "ListBoxServiceInput4")
        Me.ListBoxServiceInput4.Name = "ListBoxServiceInput4"
        '
        'ListBoxPrgsInput4
        '
        Me.ListBoxPrgsInput4.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxPrgsInput4, "ListBoxPrgsInput4")
        Me.ListBoxPrgsInput4.Name = "ListBoxPrgsInput4"
        '
        'LblSignalQualityInput4
        '
        resources.ApplyResources(Me.LblSignalQualityInput4, "LblSignalQualityInput4")
        Me.LblSignalQualityInput4.Name = "LblSignalQualityInput4"
        '
        'LblSignalLevelInput4
        '
        resources.ApplyResources(Me.LblSignalLevelInput4, "LblSignalLevelInput4")
        Me.LblSignalLevelInput4.Name = "LblSignalLevelInput4"
        '
        'PrgsBarTuner4Quality
        '
        resources.ApplyResources(Me.PrgsBarTuner4Quality, "PrgsBarTuner4Quality")
        Me.PrgsBarTuner4Quality.Maximum = 20
        Me.PrgsBarTuner4Quality.Name = "PrgsBarTuner4Quality"
        '
        'PrgsBarTuner4Level
        '
        resources.ApplyResources(Me.PrgsBarTuner4Level, "PrgsBarTuner4Level")
        Me.PrgsBarTuner4Level.Name = "PrgsBarTuner4Level"
        '
        'LblALARMInput4
        '
        resources.ApplyResources(Me.LblALARMInput4, "LblALARMInput4")
        Me.LblALARMInput4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblALARMInput4.Name = "LblALARMInput4"
        '
        'TxtBoxFreqInTun4
        '
        resources.ApplyResources(Me.TxtBoxFreqInTun4, "TxtBoxFreqInTun4")
        Me.TxtBoxFreqInTun4.Name = "TxtBoxFreqInTun4"
        '
        'Label4Freq
        '
        resources.ApplyResources(Me.Label4Freq, "Label4Freq")
        Me.Label4Freq.Name = "Label4Freq"
        '
        'Lbl2Tun4SmblRate
        '
        resources.ApplyResources(Me.Lbl2Tun4SmblRate, "Lbl2Tun4SmblRate")
        Me.Lbl2Tun4SmblRate.Name = "Lbl2Tun4SmblRate"
        '
        'TxtBoxSymbRTun4
        '
        resources.ApplyResources(Me.TxtBoxSymbRTun4, "TxtBoxSymbRTun4")
        Me.TxtBoxSymbRTun4.Name = "TxtBoxSymbRTun4"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.ColumnDecode, Me.ColumnCAM, Me.DataGridViewTextBoxColumn3})
        resources.ApplyResources(Me.DataGridView2, "DataGridView2")
        Me.DataGridView2.Name = "DataGridView2"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Frozen = True
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'ColumnDecode
        '
        Me.ColumnDecode.Frozen = True
        resources.ApplyResources(Me.ColumnDecode, "ColumnDecode")
        Me.ColumnDecode.Name = "ColumnDecode"
        Me.ColumnDecode.ReadOnly = True
        '
        'ColumnCAM
        '
        resources.ApplyResources(Me.ColumnCAM, "ColumnCAM")
        Me.ColumnCAM.Name = "ColumnCAM"
        '
        'DataGridViewTextBoxColumn3
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'ProgressBar2
        '
        resources.ApplyResources(Me.ProgressBar2, "ProgressBar2")
        Me.ProgressBar2.Name = "ProgressBar2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'ProgressBar1
        '
        resources.ApplyResources(Me.ProgressBar1, "ProgressBar1")
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'ComboBox1
        '
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {resources.GetString("ComboBox1.Items"), resources.GetString("ComboBox1.Items1")})
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'TextBox2
        '
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        '
        'ComboBox2
        '
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {resources.GetString("ComboBox2.Items"), resources.GetString("ComboBox2.Items1"), resources.GetString("ComboBox2.Items2")})
        Me.ComboBox2.Name = "ComboBox2"
        '
        'ComboBox3
        '
        resources.ApplyResources(Me.ComboBox3, "ComboBox3")
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {resources.GetString("ComboBox3.Items"), resources.GetString("ComboBox3.Items1")})
        Me.ComboBox3.Name = "ComboBox3"
        '
        'ComboBox4
        '
        resources.ApplyResources(Me.ComboBox4, "ComboBox4")
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {resources.GetString("ComboBox4.Items"), resources.GetString("ComboBox4.Items1")})
        Me.ComboBox4.Name = "ComboBox4"
        '
        'ComboBox5
        '
        resources.ApplyResources(Me.ComboBox5, "ComboBox5")
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {resources.GetString("ComboBox5.Items"), resources.GetString("ComboBox5.Items1")})
        Me.ComboBox5.Name = "ComboBox5"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BtnConnectToBoard
        '
        resources.ApplyResources(Me.BtnConnectToBoard, "BtnConnectToBoard")
        Me.BtnConnectToBoard.Name = "BtnConnectToBoard"
        Me.BtnConnectToBoard.UseVisualStyleBackColor = True
        '
        'BtnFPGAupdate
        '
        resources.ApplyResources(Me.BtnFPGAupdate, "BtnFPGAupdate")
        Me.BtnFPGAupdate.Name = "BtnFPGAupdate"
        Me.BtnFPGAupdate.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TimerPATdownload
        '
        Me.TimerPATdownload.Interval = 400
        '
        'TabCtrlOutMux
        '
        Me.TabCtrlOutMux.Controls.Add(Me.TabPage1)
        Me.TabCtrlOutMux.Controls.Add(Me.TabPage2)
        Me.TabCtrlOutMux.Controls.Add(Me.TabPage3)
        Me.TabCtrlOutMux.Controls.Add(Me.TabPage4)
        Me.TabCtrlOutMux.Controls.Add(Me.TabPage5)
        resources.ApplyResources(Me.TabCtrlOutMux, "TabCtrlOutMux")
        Me.TabCtrlOutMux.Name = "TabCtrlOutMux"
        Me.TabCtrlOutMux.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LblBarOut1Occup)
        Me.TabPage1.Controls.Add(Me.LblRFOn1)
        Me.TabPage1.Controls.Add(Me.LblmaxDataRateOut1)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.ListBoxLCN_Output1)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.ListBoxPrgsOut1)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.PrgrsBarOut1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LblBarOut1Occup
        '
        resources.ApplyResources(Me.LblBarOut1Occup, "LblBarOut1Occup")
        Me.LblBarOut1Occup.Name = "LblBarOut1Occup"
        '
        'LblRFOn1
        '
        resources.ApplyResources(Me.LblRFOn1, "LblRFOn1")
        Me.LblRFOn1.Name = "LblRFOn1"
        '
        'LblmaxDataRateOut1
        '
        resources.ApplyResources(Me.LblmaxDataRateOut1, "LblmaxDataRateOut1")
        Me.LblmaxDataRateOut1.Name = "LblmaxDataRateOut1"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'ListBoxLCN_Output1
        '
        Me.ListBoxLCN_Output1.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxLCN_Output1, "ListBoxLCN_Output1")
        Me.ListBoxLCN_Output1.Name = "ListBoxLCN_Output1"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'ListBoxPrgsOut1
        '
        Me.ListBoxPrgsOut1.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxPrgsOut1, "ListBoxPrgsOut1")
        Me.ListBoxPrgsOut1.Name = "ListBoxPrgsOut1"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'PrgrsBarOut1
        '
        resources.ApplyResources(Me.PrgrsBarOut1, "PrgrsBarOut1")
        Me.PrgrsBarOut1.Name = "PrgrsBarOut1"
        Me.PrgrsBarOut1.Step = 5
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.LblBarOut2Occup)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.LblRFOn2)
        Me.TabPage2.Controls.Add(Me.LblmaxDataRateOut2)
        Me.TabPage2.Controls.Add(Me.Label51)
        Me.TabPage2.Controls.Add(Me.PrgrsBarOut2)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.ListBoxLCN_Output2)
        Me.TabPage2.Controls.Add(Me.ListBoxPrgsOut2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'LblBarOut2Occup
        '
        resources.ApplyResources(Me.LblBarOut2Occup, "LblBarOut2Occup")
        Me.LblBarOut2Occup.Name = "LblBarOut2Occup"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'LblRFOn2
        '
        resources.ApplyResources(Me.LblRFOn2, "LblRFOn2")
        Me.LblRFOn2.Name = "LblRFOn2"
        '
        'LblmaxDataRateOut2
        '
        resources.ApplyResources(Me.LblmaxDataRateOut2, "LblmaxDataRateOut2")
        Me.LblmaxDataRateOut2.Name = "LblmaxDataRateOut2"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'PrgrsBarOut2
        '
        resources.ApplyResources(Me.PrgrsBarOut2, "PrgrsBarOut2")
        Me.PrgrsBarOut2.Name = "PrgrsBarOut2"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'ListBoxLCN_Output2
        '
        Me.ListBoxLCN_Output2.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxLCN_Output2, "ListBoxLCN_Output2")
        Me.ListBoxLCN_Output2.Name = "ListBoxLCN_Output2"
        '
        'ListBoxPrgsOut2
        '
        Me.ListBoxPrgsOut2.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxPrgsOut2, "ListBoxPrgsOut2")
        Me.ListBoxPrgsOut2.Name = "ListBoxPrgsOut2"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.LblBarOut3Occup)
        Me.TabPage3.Controls.Add(Me.LblRFOn3)
        Me.TabPage3.Controls.Add(Me.LblmaxDataRateOut3)
        Me.TabPage3.Controls.Add(Me.Label52)
        Me.TabPage3.Controls.Add(Me.PrgrsBarOut3)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.ListBoxLCN_Output3)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.ListBoxPrgsOut3)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'LblBarOut3Occup
        '
        resources.ApplyResources(Me.LblBarOut3Occup, "LblBarOut3Occup")
        Me.LblBarOut3Occup.Name = "LblBarOut3Occup"
        '
        'LblRFOn3
        '
        resources.ApplyResources(Me.LblRFOn3, "LblRFOn3")
        Me.LblRFOn3.Name = "LblRFOn3"
        '
        'LblmaxDataRateOut3
        '
        resources.ApplyResources(Me.LblmaxDataRateOut3, "LblmaxDataRateOut3")
        Me.LblmaxDataRateOut3.Name = "LblmaxDataRateOut3"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'PrgrsBarOut3
        '
        resources.ApplyResources(Me.PrgrsBarOut3, "PrgrsBarOut3")
        Me.PrgrsBarOut3.Name = "PrgrsBarOut3"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'ListBoxLCN_Output3
        '
        Me.ListBoxLCN_Output3.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxLCN_Output3, "ListBoxLCN_Output3")
        Me.ListBoxLCN_Output3.Name = "ListBoxLCN_Output3"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'ListBoxPrgsOut3
        '
        Me.ListBoxPrgsOut3.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxPrgsOut3, "ListBoxPrgsOut3")
        Me.ListBoxPrgsOut3.Name = "ListBoxPrgsOut3"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LblBarOut4Occup)
        Me.TabPage4.Controls.Add(Me.LblRFOn4)
        Me.TabPage4.Controls.Add(Me.LblmaxDataRateOut4)
        Me.TabPage4.Controls.Add(Me.Label53)
        Me.TabPage4.Controls.Add(Me.PrgrsBarOut4)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.ListBoxLCN_Output4)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.ListBoxPrgsOut4)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'LblBarOut4Occup
        '
        resources.ApplyResources(Me.LblBarOut4Occup, "LblBarOut4Occup")
        Me.LblBarOut4Occup.Name = "LblBarOut4Occup"
        '
        'LblRFOn4
        '
        resources.ApplyResources(Me.LblRFOn4, "LblRFOn4")
        Me.LblRFOn4.Name = "LblRFOn4"
        '
        'LblmaxDataRateOut4
        '
        resources.ApplyResources(Me.LblmaxDataRateOut4, "LblmaxDataRateOut4")
        Me.LblmaxDataRateOut4.Name = "LblmaxDataRateOut4"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'PrgrsBarOut4
        '
        resources.ApplyResources(Me.PrgrsBarOut4, "PrgrsBarOut4")
        Me.PrgrsBarOut4.Name = "PrgrsBarOut4"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'ListBoxLCN_Output4
        '
        Me.ListBoxLCN_Output4.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxLCN_Output4, "ListBoxLCN_Output4")
        Me.ListBoxLCN_Output4.Name = "ListBoxLCN_Output4"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'ListBoxPrgsOut4
        '
        Me.ListBoxPrgsOut4.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxPrgsOut4, "ListBoxPrgsOut4")
        Me.ListBoxPrgsOut4.Name = "ListBoxPrgsOut4"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.BtnAnnullaDACDVBT)
        Me.TabPage5.Controls.Add(Me.BtnConfigDACDVBT)
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Controls.Add(Me.GrpBoxOut2)
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'BtnAnnullaDACDVBT
        '
        resources.ApplyResources(Me.BtnAnnullaDACDVBT, "BtnAnnullaDACDVBT")
        Me.BtnAnnullaDACDVBT.Name = "BtnAnnullaDACDVBT"
        Me.BtnAnnullaDACDVBT.UseVisualStyleBackColor = True
        '
        'BtnConfigDACDVBT
        '
        resources.ApplyResources(Me.BtnConfigDACDVBT, "BtnConfigDACDVBT")
        Me.BtnConfigDACDVBT.Name = "BtnConfigDACDVBT"
        Me.BtnConfigDACDVBT.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ChkBoxRFOut4)
        Me.GroupBox4.Controls.Add(Me.LblFreqOut4)
        Me.GroupBox4.Controls.Add(Me.Label46)
        Me.GroupBox4.Controls.Add(Me.Label47)
        Me.GroupBox4.Controls.Add(Me.Label48)
        Me.GroupBox4.Controls.Add(Me.Label49)
        Me.GroupBox4.Controls.Add(Me.CmbBoxGIOut4)
        Me.GroupBox4.Controls.Add(Me.CmbBoxCROut4)
        Me.GroupBox4.Controls.Add(Me.CmbBoxCostOut4)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'ChkBoxRFOut4
        '
        resources.ApplyResources(Me.ChkBoxRFOut4, "ChkBoxRFOut4")
        Me.ChkBoxRFOut4.Name = "ChkBoxRFOut4"
        Me.ChkBoxRFOut4.UseVisualStyleBackColor = True
        '
        'LblFreqOut4
        '
        resources.ApplyResources(Me.LblFreqOut4, "LblFreqOut4")
        Me.LblFreqOut4.Name = "LblFreqOut4"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'CmbBoxGIOut4
        '
        Me.CmbBoxGIOut4.FormattingEnabled = True
        Me.CmbBoxGIOut4.Items.AddRange(New Object() {resources.GetString("CmbBoxGIOut4.Items"), resources.GetString("CmbBoxGIOut4.Items1"), resources.GetString("CmbBoxGIOut4.Items2"), resources.GetString("CmbBoxGIOut4.Items3")})
        resources.ApplyResources(Me.CmbBoxGIOut4, "CmbBoxGIOut4")
        Me.CmbBoxGIOut4.Name = "CmbBoxGIOut4"
        '
        'CmbBoxCROut4
        '
        Me.CmbBoxCROut4.FormattingEnabled = True
        Me.CmbBoxCROut4.Items.AddRange(New Object() {resources.GetString("CmbBoxCROut4.Items"), resources.GetString("CmbBoxCROut4.Items1"), resources.GetString("CmbBoxCROut4.Items2"), resources.GetString("CmbBoxCROut4.Items3"), resources.GetString("CmbBoxCROut4.Items4")})
        resources.ApplyResources(Me.CmbBoxCROut4, "CmbBoxCROut4")
        Me.CmbBoxCROut4.Name = "CmbBoxCROut4"
        '
        'CmbBoxCostOut4
        '
        Me.CmbBoxCostOut4.FormattingEnabled = True
        Me.CmbBoxCostOut4.Items.AddRange(New Object() {resources.GetString("CmbBoxCostOut4.Items"), resources.GetString("CmbBoxCostOut4.Items1"), resources.GetString("CmbBoxCostOut4.Items2")})
        resources.ApplyResources(Me.CmbBoxCostOut4, "CmbBoxCostOut4")
        Me.CmbBoxCostOut4.Name = "CmbBoxCostOut4"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ChkBoxRFOut3)
        Me.GroupBox3.Controls.Add(Me.LblFreqOut3)
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.CmbBoxGIOut3)
        Me.GroupBox3.Controls.Add(Me.CmbBoxCROut3)
        Me.GroupBox3.Controls.Add(Me.CmbBoxCostOut3)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'ChkBoxRFOut3
        '
        resources.ApplyResources(Me.ChkBoxRFOut3, "ChkBoxRFOut3")
        Me.ChkBoxRFOut3.Name = "ChkBoxRFOut3"
        Me.ChkBoxRFOut3.UseVisualStyleBackColor = True
        '
        'LblFreqOut3
        '
        resources.ApplyResources(Me.LblFreqOut3, "LblFreqOut3")
        Me.LblFreqOut3.Name = "LblFreqOut3"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'CmbBoxGIOut3
        '
        Me.CmbBoxGIOut3.FormattingEnabled = True
        Me.CmbBoxGIOut3.Items.AddRange(New Object() {resources.GetString("CmbBoxGIOut3.Items"), resources.GetString("CmbBoxGIOut3.Items1"), resources.GetString("CmbBoxGIOut3.Items2"), resources.GetString("CmbBoxGIOut3.Items3")})
        resources.ApplyResources(Me.CmbBoxGIOut3, "CmbBoxGIOut3")
        Me.CmbBoxGIOut3.Name = "CmbBoxGIOut3"
        '
        'CmbBoxCROut3
        '
        Me.CmbBoxCROut3.FormattingEnabled = True
        Me.CmbBoxCROut3.Items.AddRange(New Object() {resources.GetString("CmbBoxCROut3.Items"), resources.GetString("CmbBoxCROut3.Items1"), resources.GetString("CmbBoxCROut3.Items2"), resources.GetString("CmbBoxCROut3.Items3"), resources.GetString("CmbBoxCROut3.Items4")})
        resources.ApplyResources(Me.CmbBoxCROut3, "CmbBoxCROut3")
        Me.CmbBoxCROut3.Name = "CmbBoxCROut3"
        '
        'CmbBoxCostOut3
        '
        Me.CmbBoxCostOut3.FormattingEnabled = True
        Me.CmbBoxCostOut3.Items.AddRange(New Object() {resources.GetString("CmbBoxCostOut3.Items"), resources.GetString("CmbBoxCostOut3.Items1"), resources.GetString("CmbBoxCostOut3.Items2")})
        resources.ApplyResources(Me.CmbBoxCostOut3, "CmbBoxCostOut3")
        Me.CmbBoxCostOut3.Name = "CmbBoxCostOut3"
        '
        'GrpBoxOut2
        '
        Me.GrpBoxOut2.Controls.Add(Me.ChkBoxRFOut2)
        Me.GrpBoxOut2.Controls.Add(Me.LblFreqOut2)
        Me.GrpBoxOut2.Controls.Add(Me.Label38)
        Me.GrpBoxOut2.Controls.Add(Me.Label39)
        Me.GrpBoxOut2.Controls.Add(Me.Label40)
        Me.GrpBoxOut2.Controls.Add(Me.Label41)
        Me.GrpBoxOut2.Controls.Add(Me.CmbBoxGIOut2)
        Me.GrpBoxOut2.Controls.Add(Me.CmbBoxCROut2)
        Me.GrpBoxOut2.Controls.Add(Me.CmbBoxCostOut2)
        resources.ApplyResources(Me.GrpBoxOut2, "GrpBoxOut2")
        Me.GrpBoxOut2.Name = "GrpBoxOut2"
        Me.GrpBoxOut2.TabStop = False
        '
        'ChkBoxRFOut2
        '
        resources.ApplyResources(Me.ChkBoxRFOut2, "ChkBoxRFOut2")
        Me.ChkBoxRFOut2.Name = "ChkBoxRFOut2"
        Me.ChkBoxRFOut2.UseVisualStyleBackColor = True
        '
        'LblFreqOut2
        '
        resources.ApplyResources(Me.LblFreqOut2, "LblFreqOut2")
        Me.LblFreqOut2.Name = "LblFreqOut2"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'CmbBoxGIOut2
        '
        Me.CmbBoxGIOut2.FormattingEnabled = True
        Me.CmbBoxGIOut2.Items.AddRange(New Object() {resources.GetString("CmbBoxGIOut2.Items"), resources.GetString("CmbBoxGIOut2.Items1"), resources.GetString("CmbBoxGIOut2.Items2"), resources.GetString("CmbBoxGIOut2.Items3")})
        resources.ApplyResources(Me.CmbBoxGIOut2, "CmbBoxGIOut2")
        Me.CmbBoxGIOut2.Name = "CmbBoxGIOut2"
        '
        'CmbBoxCROut2
        '
        Me.CmbBoxCROut2.FormattingEnabled = True
        Me.CmbBoxCROut2.Items.AddRange(New Object() {resources.GetString("CmbBoxCROut2.Items"), resources.GetString("CmbBoxCROut2.Items1"), resources.GetString("CmbBoxCROut2.Items2"), resources.GetString("CmbBoxCROut2.Items3"), resources.GetString("CmbBoxCROut2.Items4")})
        resources.ApplyResources(Me.CmbBoxCROut2, "CmbBoxCROut2")
        Me.CmbBoxCROut2.Name = "CmbBoxCROut2"
        '
        'CmbBoxCostOut2
        '
        Me.CmbBoxCostOut2.FormattingEnabled = True
        Me.CmbBoxCostOut2.Items.AddRange(New Object() {resources.GetString("CmbBoxCostOut2.Items"), resources.GetString("CmbBoxCostOut2.Items1"), resources.GetString("CmbBoxCostOut2.Items2")})
        resources.ApplyResources(Me.CmbBoxCostOut2, "CmbBoxCostOut2")
        Me.CmbBoxCostOut2.Name = "CmbBoxCostOut2"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkBoxRFOut1)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.CmbBoxGIOut1)
        Me.GroupBox1.Controls.Add(Me.CmbBoxCROut1)
        Me.GroupBox1.Controls.Add(Me.CmbBoxCostOut1)
        Me.GroupBox1.Controls.Add(Me.CmbBoxFreqOutCh1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'ChkBoxRFOut1
        '
        resources.ApplyResources(Me.ChkBoxRFOut1, "ChkBoxRFOut1")
        Me.ChkBoxRFOut1.Name = "ChkBoxRFOut1"
        Me.ChkBoxRFOut1.UseVisualStyleBackColor = True
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'CmbBoxGIOut1
        '
        Me.CmbBoxGIOut1.FormattingEnabled = True
        Me.CmbBoxGIOut1.Items.AddRange(New Object() {resources.GetString("CmbBoxGIOut1.Items"), resources.GetString("CmbBoxGIOut1.Items1"), resources.GetString("CmbBoxGIOut1.Items2"), resources.GetString("CmbBoxGIOut1.Items3")})
        resources.ApplyResources(Me.CmbBoxGIOut1, "CmbBoxGIOut1")
        Me.CmbBoxGIOut1.Name = "CmbBoxGIOut1"
        '
        'CmbBoxCROut1
        '
        Me.CmbBoxCROut1.FormattingEnabled = True
        Me.CmbBoxCROut1.Items.AddRange(New Object() {resources.GetString("CmbBoxCROut1.Items"), resources.GetString("CmbBoxCROut1.Items1"), resources.GetString("CmbBoxCROut1.Items2"), resources.GetString("CmbBoxCROut1.Items3"), resources.GetString("CmbBoxCROut1.Items4")})
        resources.ApplyResources(Me.CmbBoxCROut1, "CmbBoxCROut1")
        Me.CmbBoxCROut1.Name = "CmbBoxCROut1"
        '
        'CmbBoxCostOut1
        '
        Me.CmbBoxCostOut1.FormattingEnabled = True
        Me.CmbBoxCostOut1.Items.AddRange(New Object() {resources.GetString("CmbBoxCostOut1.Items"), resources.GetString("CmbBoxCostOut1.Items1"), resources.GetString("CmbBoxCostOut1.Items2")})
        resources.ApplyResources(Me.CmbBoxCostOut1, "CmbBoxCostOut1")
        Me.CmbBoxCostOut1.Name = "CmbBoxCostOut1"
        '
        'CmbBoxFreqOutCh1
        '
        Me.CmbBoxFreqOutCh1.FormattingEnabled = True
        Me.CmbBoxFreqOutCh1.Items.AddRange(New Object() {resources.GetString("CmbBoxFreqOutCh1.Items"), resources.GetString("CmbBoxFreqOutCh1.Items1"), resources.GetString("CmbBoxFreqOutCh1.Items2"), resources.GetString("CmbBoxFreqOutCh1.Items3"), resources.GetString("CmbBoxFreqOutCh1.Items4"), resources.GetString("CmbBoxFreqOutCh1.Items5"), resources.GetString("CmbBoxFreqOutCh1.Items6"), resources.GetString("CmbBoxFreqOutCh1.Items7"), resources.GetString("CmbBoxFreqOutCh1.Items8"), resources.GetString("CmbBoxFreqOutCh1.Items9"), resources.GetString("CmbBoxFreqOutCh1.Items10"), resources.GetString("CmbBoxFreqOutCh1.Items11"), resources.GetString("CmbBoxFreqOutCh1.Items12"), resources.GetString("CmbBoxFreqOutCh1.Items13"), resources.GetString("CmbBoxFreqOutCh1.Items14"), resources.GetString("CmbBoxFreqOutCh1.Items15"), resources.GetString("CmbBoxFreqOutCh1.Items16"), resources.GetString("CmbBoxFreqOutCh1.Items17"), resources.GetString("CmbBoxFreqOutCh1.Items18"), resources.GetString("CmbBoxFreqOutCh1.Items19"), resources.GetString("CmbBoxFreqOutCh1.Items20"), resources.GetString("CmbBoxFreqOutCh1.Items21"), resources.GetString("CmbBoxFreqOutCh1.Items22"), resources.GetString("CmbBoxFreqOutCh1.Items23"), resources.GetString("CmbBoxFreqOutCh1.Items24"), resources.GetString("CmbBoxFreqOutCh1.Items25"), resources.GetString("CmbBoxFreqOutCh1.Items26"), resources.GetString("CmbBoxFreqOutCh1.Items27"), resources.GetString("CmbBoxFreqOutCh1.Items28"), resources.GetString("CmbBoxFreqOutCh1.Items29"), resources.GetString("CmbBoxFreqOutCh1.Items30"), resources.GetString("CmbBoxFreqOutCh1.Items31"), resources.GetString("CmbBoxFreqOutCh1.Items32"), resources.GetString("CmbBoxFreqOutCh1.Items33"), resources.GetString("CmbBoxFreqOutCh1.Items34"), resources.GetString("CmbBoxFreqOutCh1.Items35"), resources.GetString("CmbBoxFreqOutCh1.Items36"), resources.GetString("CmbBoxFreqOutCh1.Items37"), resources.GetString("CmbBoxFreqOutCh1.Items38"), resources.GetString("CmbBoxFreqOutCh1.Items39"), resources.GetString("CmbBoxFreqOutCh1.Items40"), resources.GetString("CmbBoxFreqOutCh1.Items41"), resources.GetString("CmbBoxFreqOutCh1.Items42"), resources.GetString("CmbBoxFreqOutCh1.Items43"), resources.GetString("CmbBoxFreqOutCh1.Items44"), resources.GetString("CmbBoxFreqOutCh1.Items45"), resources.GetString("CmbBoxFreqOutCh1.Items46"), resources.GetString("CmbBoxFreqOutCh1.Items47"), resources.GetString("CmbBoxFreqOutCh1.Items48"), resources.GetString("CmbBoxFreqOutCh1.Items49"), resources.GetString("CmbBoxFreqOutCh1.Items50")})
        resources.ApplyResources(Me.CmbBoxFreqOutCh1, "CmbBoxFreqOutCh1")
        Me.CmbBoxFreqOutCh1.Name = "CmbBoxFreqOutCh1"
        '
        'BtnAddMux
        '
        resources.ApplyResources(Me.BtnAddMux, "BtnAddMux")
        Me.BtnAddMux.Name = "BtnAddMux"
        Me.BtnAddMux.UseVisualStyleBackColor = True
        '
        'BtnRemoveMux
        '
        resources.ApplyResources(Me.BtnRemoveMux, "BtnRemoveMux")
        Me.BtnRemoveMux.Name = "BtnRemoveMux"
        Me.BtnRemoveMux.UseVisualStyleBackColor = True
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'CheckBox11
        '
        resources.ApplyResources(Me.CheckBox11, "CheckBox11")
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.Name = "ListBox1"
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox2, "ListBox2")
        Me.ListBox2.Name = "ListBox2"
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'ProgressBar7
        '
        resources.ApplyResources(Me.ProgressBar7, "ProgressBar7")
        Me.ProgressBar7.Name = "ProgressBar7"
        '
        'LblWAIT
        '
        resources.ApplyResources(Me.LblWAIT, "LblWAIT")
        Me.LblWAIT.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LblWAIT.Name = "LblWAIT"
        '
        'ResendCmd
        '
        resources.ApplyResources(Me.ResendCmd, "ResendCmd")
        Me.ResendCmd.Name = "ResendCmd"
        Me.ResendCmd.UseVisualStyleBackColor = True
        '
        'BtnFPGAReset
        '
        Me.BtnFPGAReset.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        resources.ApplyResources(Me.BtnFPGAReset, "BtnFPGAReset")
        Me.BtnFPGAReset.Name = "BtnFPGAReset"
        Me.BtnFPGAReset.UseVisualStyleBackColor = False
        '
        'LbldB
        '
        resources.ApplyResources(Me.LbldB, "LbldB")
        Me.LbldB.Name = "LbldB"
        '
        'CmbBoxAttRF
        '
        resources.ApplyResources(Me.CmbBoxAttRF, "CmbBoxAttRF")
        Me.CmbBoxAttRF.FormattingEnabled = True
        Me.CmbBoxAttRF.Items.AddRange(New Object() {resources.GetString("CmbBoxAttRF.Items"), resources.GetString("CmbBoxAttRF.Items1"), resources.GetString("CmbBoxAttRF.Items2"), resources.GetString("CmbBoxAttRF.Items3"), resources.GetString("CmbBoxAttRF.Items4"), resources.GetString("CmbBoxAttRF.Items5"), resources.GetString("CmbBoxAttRF.Items6"), resources.GetString("CmbBoxAttRF.Items7"), resources.GetString("CmbBoxAttRF.Items8"), resources.GetString("CmbBoxAttRF.Items9"), resources.GetString("CmbBoxAttRF.Items10"), resources.GetString("CmbBoxAttRF.Items11"), resources.GetString("CmbBoxAttRF.Items12"), resources.GetString("CmbBoxAttRF.Items13"), resources.GetString("CmbBoxAttRF.Items14"), resources.GetString("CmbBoxAttRF.Items15")})
        Me.CmbBoxAttRF.Name = "CmbBoxAttRF"
        '
        'LblAttRF
        '
        resources.ApplyResources(Me.LblAttRF, "LblAttRF")
        Me.LblAttRF.Name = "LblAttRF"
        '
        'LblFPGAVersion
        '
        resources.ApplyResources(Me.LblFPGAVersion, "LblFPGAVersion")
        Me.LblFPGAVersion.Name = "LblFPGAVersion"
        '
        'BtnEventAlarm
        '
        Me.BtnEventAlarm.BackColor = System.Drawing.SystemColors.Info
        resources.ApplyResources(Me.BtnEventAlarm, "BtnEventAlarm")
        Me.BtnEventAlarm.Name = "BtnEventAlarm"
        Me.BtnEventAlarm.UseVisualStyleBackColor = False
        '
        'LblTempDAC
        '
        resources.ApplyResources(Me.LblTempDAC, "LblTempDAC")
        Me.LblTempDAC.ForeColor = System.Drawing.Color.Gray
        Me.LblTempDAC.Name = "LblTempDAC"
        '
        'TimerTempDAC
        '
        Me.TimerTempDAC.Interval = 60000
        '
        'LabelCount
        '
        resources.ApplyResources(Me.LabelCount, "LabelCount")
        Me.LabelCount.Name = "LabelCount"
        '
        'BackgroundWorker_FPGAupdate
        '
        Me.BackgroundWorker_FPGAupdate.WorkerReportsProgress = True
        Me.BackgroundWorker_FPGAupdate.WorkerSupportsCancellation = True
        '
        'BtnDFUmode
        '
        resources.ApplyResources(Me.BtnDFUmode, "BtnDFUmode")
        Me.BtnDFUmode.Name = "BtnDFUmode"
        Me.BtnDFUmode.UseVisualStyleBackColor = True
        '
        'Lbl_FPGAsw
        '
        resources.ApplyResources(Me.Lbl_FPGAsw, "Lbl_FPGAsw")
        Me.Lbl_FPGAsw.Name = "Lbl_FPGAsw"
        '
        'Lbl_MCUVer
        '
        resources.ApplyResources(Me.Lbl_MCUVer, "Lbl_MCUVer")
        Me.Lbl_MCUVer.Name = "Lbl_MCUVer"
        '
        'LblMCUVersion
        '
        resources.ApplyResources(Me.LblMCUVersion, "LblMCUVersion")
        Me.LblMCUVersion.Name = "LblMCUVersion"
        '
        'Lbl_ArticoloCodice
        '
        resources.ApplyResources(Me.Lbl_ArticoloCodice, "Lbl_ArticoloCodice")
        Me.Lbl_ArticoloCodice.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Lbl_ArticoloCodice.Name = "Lbl_ArticoloCodice"
        '
        'ProgressBarWait
        '
        resources.ApplyResources(Me.ProgressBarWait, "ProgressBarWait")
        Me.ProgressBarWait.Maximum = 10
        Me.ProgressBarWait.Name = "ProgressBarWait"
        Me.ProgressBarWait.Step = 1
        '
        'TimerUSBcableRemove
        '
        Me.TimerUSBcableRemove.Interval = 5000
        '
        'LblReTxCounter
        '
        resources.ApplyResources(Me.LblReTxCounter, "LblReTxCounter")
        Me.LblReTxCounter.Name = "LblReTxCounter"
        '
        'TimerCAMmonitor
        '
        Me.TimerCAMmonitor.Interval = 5000
        '
        'Lbl_EEPROM
        '
        resources.ApplyResources(Me.Lbl_EEPROM, "Lbl_EEPROM")
        Me.Lbl_EEPROM.Name = "Lbl_EEPROM"
        '
        'Lbl_EEPROMSize
        '
        resources.ApplyResources(Me.Lbl_EEPROMSize, "Lbl_EEPROMSize")
        Me.Lbl_EEPROMSize.Name = "Lbl_EEPROMSize"
        '
        'ChkBoxCAM18
        '
        resources.ApplyResources(Me.ChkBoxCAM18, "ChkBoxCAM18")
        Me.ChkBoxCAM18.Name = "ChkBoxCAM18"
        Me.ChkBoxCAM18.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM19
        '
        resources.ApplyResources(Me.ChkBoxCAM19, "ChkBoxCAM19")
        Me.ChkBoxCAM19.Name = "ChkBoxCAM19"
        Me.ChkBoxCAM19.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM28
        '
        resources.ApplyResources(Me.ChkBoxCAM28, "ChkBoxCAM28")
        Me.ChkBoxCAM28.Name = "ChkBoxCAM28"
        Me.ChkBoxCAM28.UseVisualStyleBackColor = True
        '
        'ChkBoxCAM29
        '
        resources.ApplyResources(Me.ChkBoxCAM29, "ChkBoxCAM29")
        Me.ChkBoxCAM29.Name = "ChkBoxCAM29"
        Me.ChkBoxCAM29.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Lbl_EEPROMSize)
        Me.Controls.Add(Me.Lbl_EEPROM)
        Me.Controls.Add(Me.LblReTxCounter)
        Me.Controls.Add(Me.ProgressBarWait)
        Me.Controls.Add(Me.Lbl_ArticoloCodice)
        Me.Controls.Add(Me.LblMCUVersion)
        Me.Controls.Add(Me.Lbl_MCUVer)
        Me.Controls.Add(Me.Lbl_FPGAsw)
        Me.Controls.Add(Me.BtnDFUmode)
        Me.Controls.Add(Me.LabelCount)
        Me.Controls.Add(Me.LblTempDAC)
        Me.Controls.Add(Me.BtnEventAlarm)
        Me.Controls.Add(Me.LblFPGAVersion)
        Me.Controls.Add(Me.LblAttRF)
        Me.Controls.Add(Me.CmbBoxAttRF)
        Me.Controls.Add(Me.LbldB)
        Me.Controls.Add(Me.BtnFPGAReset)
        Me.Controls.Add(Me.ResendCmd)
        Me.Controls.Add(Me.LblWAIT)
        Me.Controls.Add(Me.BtnRemoveMux)
        Me.Controls.Add(Me.BtnAddMux)
        Me.Controls.Add(Me.TabCtrlOutMux)
        Me.Controls.Add(Me.BtnFPGAupdate)
        Me.Controls.Add(Me.BtnConnectToBoard)
        Me.Controls.Add(Me.TabCtrlInputMux)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.btnOpenOrClosePort)
        Me.Controls.Add(Me.btnPort)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.rtbStatus)
        Me.Controls.Add(Me.rtbMonitor)
        Me.Name = "MainForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabCtrlInputMux.ResumeLayout(False)
        Me.TabInput1.ResumeLayout(False)
        Me.TabInput1.PerformLayout()
        Me.PanelLNBTune1.ResumeLayout(False)
        Me.PanelLNBTune1.PerformLayout()
        Me.TabInput2.ResumeLayout(False)
        Me.TabInput2.PerformLayout()
        Me.PanelLNBTune2.ResumeLayout(False)
        Me.PanelLNBTune2.PerformLayout()
        Me.TabInput3.ResumeLayout(False)
        Me.TabInput3.PerformLayout()
        Me.PanelLNBTune3.ResumeLayout(False)
        Me.PanelLNBTune3.PerformLayout()
        Me.TabInput4.ResumeLayout(False)
        Me.TabInput4.PerformLayout()
        Me.PanelLNBTune4.ResumeLayout(False)
        Me.PanelLNBTune4.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCtrlOutMux.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GrpBoxOut2.ResumeLayout(False)
        Me.GrpBoxOut2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
