' COM Port Terminal form that allows
' communication to the connected device.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.ComponentModel.BackgroundWorker
Imports System.Resources
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Windows Forms controls may only be touched from the thread that created them, so code
    ''' running on another thread, such as a BackgroundWorker's DoWork handler, has to reach this
    ''' and the other controls through Invoke or BeginInvoke. Because these controls are declared
    ''' WithEvents, any handler with a matching Handles clause is attached to whatever instance the
    ''' field holds, and assigning a new instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents rtbMonitor As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbStatus As System.Windows.Forms.RichTextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnPort As System.Windows.Forms.Button
    Friend WithEvents btnOpenOrClosePort As System.Windows.Forms.Button
    ''' <summary>
    ''' This is a Windows Forms timer, so its Tick handler runs on the UI thread and can update
    ''' controls directly. It raises Tick only while Enabled is True.
    ''' </summary>
    Friend WithEvents tmrLookForPortChanges As System.Windows.Forms.Timer
    Friend WithEvents ButtonTuner1 As System.Windows.Forms.Button
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    ''' <summary>
    ''' DoWork runs on a thread-pool thread and must not touch controls. ProgressChanged and
    ''' RunWorkerCompleted are raised through the synchronization context that was current when
    ''' RunWorkerAsync was called, which is the UI thread when it is started from the form. Calling
    ''' RunWorkerAsync again while IsBusy is True throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Like tmrLookForPortChanges, its Tick handler runs on the UI thread, so it must not block on
    ''' work that takes a long time.
    ''' </summary>
    Friend WithEvents TimerFormUpdate As System.Windows.Forms.Timer
    Friend WithEvents TxtBoxFreqInTun1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1Freq As System.Windows.Forms.Label
    Friend WithEvents TxtBoxSymbRTun1 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl2Tun1SmblRate As System.Windows.Forms.Label
    Friend WithEvents BtnConfigTuner1 As System.Windows.Forms.Button
    Friend WithEvents TabCtrlInputMux As System.Windows.Forms.TabControl
    Friend WithEvents TabInput1 As System.Windows.Forms.TabPage
    Friend WithEvents TabInput2 As System.Windows.Forms.TabPage
    Friend WithEvents LabelLNB1 As System.Windows.Forms.Label
    Friend WithEvents LblALARMInput1 As System.Windows.Forms.Label
    Friend WithEvents LblSignalQualityInput1 As System.Windows.Forms.Label
    Friend WithEvents LblSignalLevelInput1 As System.Windows.Forms.Label
    Friend WithEvents PrgsBarTuner1Quality As System.Windows.Forms.ProgressBar
    Friend WithEvents PrgsBarTuner1Level As System.Windows.Forms.ProgressBar
    Friend WithEvents TabInput3 As System.Windows.Forms.TabPage
    Friend WithEvents TabInput4 As System.Windows.Forms.TabPage
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDecode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnCAM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListBoxPrgsInput1 As System.Windows.Forms.ListBox
    Friend WithEvents ChkBoxCAM15 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxCAM14 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxCAM13 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxCAM12 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoxCAM11 As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label

    ''' <summary>
    ''' Because these are Const, their values are compiled into every place that uses them.
    ''' </summary>
    Private Const ModuleName As String = "COM Port Terminal"
    ''' <summary>
    ''' This is the upper symbol-rate bound, paired with MinSymbolRate. For example, 27500 lies
    ''' between the two bounds, while 50000 is above this one.
    ''' </summary>
    Private Const MaxSymbolRate As Integer = 45000
    Private Const MinSymbolRate As Integer = 1000
    ''' <summary>
    ''' Ends every command sent to the board.
    ''' </summary>
    Private Const CR As String = vbCr

    ''' <summary>
    ''' The field has the form's own type and holds Nothing until something assigns it.
    ''' </summary>
    Friend MyMainForm As MainForm
    ''' <summary>
    ''' This holds Nothing until a delegate instance is assigned, and invoking it before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private AccessFormMarshalDelegate1 As AccessFormMarshalDelegate

    'to store the received data
    Private receiveBuffer As String
    'store the background color to be used with receive data
    'store the transmit backgournd color
    'save the user specified setting for open the port on startup
    Private savedOpenPortOnStartup As Boolean
    'store extra text contents inside the textbox
    Private maximumTextBoxLength As Integer
    ''' <summary>
    ''' As a class-level Integer, it starts at 0 before any code assigns it.
    ''' </summary>
    Private userInputIndex As Integer
    ''' <summary>
    ''' These three Friend references start as Nothing and can be read or replaced by other code in
    ''' the same assembly. Members must not be used on them before they are created.
    ''' </summary>
    Friend UserPort1 As ComPorts
    Friend AlarmWindows As FormAlarm
    Friend MyPortSettingsDialog As PortSettingsDialog
    ''' <summary>
    ''' At class level, Dim has the same access as Private. These strings start as Nothing, the
    ''' Booleans start as False and the Integers start as 0, so any code that reads them before the
    ''' first assignment sees those defaults.
    ''' </summary>
    Dim CommandToBoard As String
    Dim strManualCommandLine As String ' UserCommandType
    Dim gAnswerFromDevicetoString As String
    Dim gAnswerfromDeviceReady As Boolean
    Dim gRetransmitCmdTimeout As Boolean
    Dim gCounterRetrasmission As Integer
    Dim gLabelCounterReTx As Integer
    Dim UserCultSelected As String

    'gestione dell'allarme
    ''' <summary>
    ''' This is a fixed limit of 5 that goes with the counters in gCounterMsgBoxBWLimit. Because it
    ''' is a Const, its value is built into each place that uses it.
    ''' </summary>
    Const MaxCounterMsgBoxBWLimit As Integer = 5
    ''' <summary>
    ''' This stays Nothing until it is assigned, and calling GetString on it before then throws
    ''' NullReferenceException. Being Public, it can be replaced from outside the form.
    ''' </summary>
    Public GlobalRM As System.Resources.ResourceManager

End Class
