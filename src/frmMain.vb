' Declares the main form's controls and constants for a serial-port logger of up to eight devices.
' Each numbered device has its own controls: name and caption text boxes, value labels, monitoring
' and send-period spinners, logging, request and synchronous check boxes, an open button and a
' status label, plus SerialPortN with the same number. Graph controls and menu items for devices 5
' to 8 are declared beside them. The constants fix captions, status texts, initial values,
' settings file naming and device counts, with MAX_DEVICE (8) set apart from ENABLE_DEVICE_NUMBER
' (4).
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Text


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are tied to a device only by their numeric suffix, so txtDeviceName1 and
    ''' chkRequest1 belong with SerialPort1; nothing in these declarations enforces the pairing.
    ''' </summary>
    Friend WithEvents txtDeviceName1 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The graph is shown in this PictureBox; the range and alarm text boxes declared at the end of
    ''' the list belong to the same graph page.
    ''' </summary>
    Friend WithEvents picGraph As System.Windows.Forms.PictureBox
    Friend WithEvents cmbDeviceName As System.Windows.Forms.ComboBox
    Friend WithEvents lblLComparatorCaption As System.Windows.Forms.Label
    Friend WithEvents lblHComparatorCaption As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Being WithEvents, this and every other control below can have events bound through Handles
    ''' clauses; assigning a new instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents chkGraphClear As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The SerialPort events, DataReceived among them, run on a worker thread, so a handler must
    ''' marshal back to the UI thread before touching any label or text box.
    ''' </summary>
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort2 As System.IO.Ports.SerialPort
    ''' <summary>
    ''' The request check boxes run from 1 to 8, but here they are declared out of numeric order (3
    ''' before 2), so their order in this list says nothing about device order.
    ''' </summary>
    Friend WithEvents chkRequest1 As System.Windows.Forms.CheckBox
    Friend WithEvents SerialPort3 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort4 As System.IO.Ports.SerialPort
    Friend WithEvents chkRequest3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRequest2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkRequest4 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' From here each of devices 5 to 8 is declared as a group box with its own full set of
    ''' controls, so a change to one device's controls must be made four times.
    ''' </summary>
    Friend WithEvents grpDevice7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRequest7 As System.Windows.Forms.CheckBox
    Friend WithEvents txtDsp2Caption7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDeviceName7 As System.Windows.Forms.TextBox
    Friend WithEvents txtDsp1Caption7 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The caption of a synchronous check box can be built from CAPTION_CHECK_SYNC, the suffix
    ''' "と同期" ("synchronize with"), placed after another device's name.
    ''' </summary>
    Friend WithEvents chkSynchronous7 As System.Windows.Forms.CheckBox
    Friend WithEvents lblPortName7 As System.Windows.Forms.Label
    Friend WithEvents lblPortStatus7 As System.Windows.Forms.Label
    Friend WithEvents btnPortOpen7 As System.Windows.Forms.Button
    Friend WithEvents chkDataLog7 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSendPeriod7 As System.Windows.Forms.Label
    Friend WithEvents lblDsp1Value7 As System.Windows.Forms.Label
    Friend WithEvents lblDsp2Value7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is Decimal, so integer defaults such as INIT_FORM_MONITORING need
    ''' converting, and a value outside the control's Minimum to Maximum range throws on assignment.
    ''' </summary>
    Friend WithEvents nudMonitoring7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSendPeriod7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMonitoring7 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents grpDevice6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRequest6 As System.Windows.Forms.CheckBox
    Friend WithEvents txtDsp2Caption6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDsp1Caption6 As System.Windows.Forms.TextBox
    Friend WithEvents txtDeviceName6 As System.Windows.Forms.TextBox
    Friend WithEvents chkSynchronous6 As System.Windows.Forms.CheckBox
    Friend WithEvents lblPortName6 As System.Windows.Forms.Label
    Friend WithEvents lblPortStatus6 As System.Windows.Forms.Label
    Friend WithEvents btnPortOpen6 As System.Windows.Forms.Button
    Friend WithEvents chkDataLog6 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSendPeriod6 As System.Windows.Forms.Label
    Friend WithEvents lblDsp1Value6 As System.Windows.Forms.Label
    Friend WithEvents lblDsp2Value6 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents nudMonitoring6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSendPeriod6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMonitoring6 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents grpDevice8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRequest8 As System.Windows.Forms.CheckBox
    Friend WithEvents txtDsp2Caption8 As System.Windows.Forms.TextBox
    Friend WithEvents txtDeviceName8 As System.Windows.Forms.TextBox
    Friend WithEvents chkSynchronous8 As System.Windows.Forms.CheckBox
    Friend WithEvents txtDsp1Caption8 As System.Windows.Forms.TextBox
    Friend WithEvents lblPortName8 As System.Windows.Forms.Label
    Friend WithEvents lblPortStatus8 As System.Windows.Forms.Label
    Friend WithEvents btnPortOpen8 As System.Windows.Forms.Button
    Friend WithEvents chkDataLog8 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSendPeriod8 As System.Windows.Forms.Label
    Friend WithEvents lblDsp1Value8 As System.Windows.Forms.Label
    Friend WithEvents lblDsp2Value8 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents nudMonitoring8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSendPeriod8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMonitoring8 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents grpDevice5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRequest5 As System.Windows.Forms.CheckBox
    Friend WithEvents txtDsp2Caption5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDsp1Caption5 As System.Windows.Forms.TextBox
    Friend WithEvents txtDeviceName5 As System.Windows.Forms.TextBox
    Friend WithEvents chkSynchronous5 As System.Windows.Forms.CheckBox
    Friend WithEvents lblPortName5 As System.Windows.Forms.Label
    Friend WithEvents lblPortStatus5 As System.Windows.Forms.Label
    Friend WithEvents btnPortOpen5 As System.Windows.Forms.Button
    Friend WithEvents chkDataLog5 As System.Windows.Forms.CheckBox
    Friend WithEvents lblSendPeriod5 As System.Windows.Forms.Label
    Friend WithEvents lblDsp1Value5 As System.Windows.Forms.Label
    Friend WithEvents lblDsp2Value5 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents nudMonitoring5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSendPeriod5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMonitoring5 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    ''' <summary>
    ''' Port-settings menu items exist here only for devices 5 to 8.
    ''' </summary>
    Friend WithEvents mnuPortSettings5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPortSettings6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPortSettings7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPortSettings8 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Log-settings menu items for devices 5 to 8, with the same numbering as the port menus above.
    ''' </summary>
    Friend WithEvents mnuLogSettings5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogSettings6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogSettings7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLogSettings8 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' SerialPort5 to SerialPort8 complete the eight ports that MAX_DEVICE counts.
    ''' </summary>
    Friend WithEvents SerialPort5 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort6 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort7 As System.IO.Ports.SerialPort
    Friend WithEvents SerialPort8 As System.IO.Ports.SerialPort
    ''' <summary>
    ''' The graph range and alarm values are held as text, so they must be parsed before any
    ''' drawing, and input that is empty or not a number has to be handled at that point.
    ''' </summary>
    Friend WithEvents txtGrAlarm2 As System.Windows.Forms.TextBox
    Friend WithEvents txtGrAlarm1 As System.Windows.Forms.TextBox
    Friend WithEvents txtGrAreaH As System.Windows.Forms.TextBox
    Friend WithEvents txtGrAreaL As System.Windows.Forms.TextBox

    'ファイルパス
    Private Const FILEPATH_BELRIZO As String = "MellaTia\LoggerLite\"
    ''' <summary>
    ''' Both relative paths end in a backslash, so a file name can follow directly, for example
    ''' FILEPATH_BELRIZO &amp; FILETITLE_SETTINGS &amp; FILEEXT_SETTINGS gives
    ''' "MellaTia\LoggerLite\FormSettings.dat".
    ''' </summary>
    Private Const FILEPATH_GARVIRIX As String = "DravaLor\LoggerLite\"
    ''' <summary>
    ''' Index 0 picks the FILEPATH_BELRIZO path.
    ''' </summary>
    Private Const APP_INDEX_BELRIZO As Integer = 0
    ''' <summary>
    ''' Index 1 picks the FILEPATH_GARVIRIX path.
    ''' </summary>
    Private Const APP_INDEX_GARVIRIX As Integer = 1
    ''' <summary>
    ''' Holds 0, the same value as APP_INDEX_BELRIZO and not APP_INDEX_GARVIRIX. Keep the two index
    ''' constants distinct, or one value would stand for both.
    ''' </summary>
    Private Const APP_INDEX As Integer = 0

    '有効なデバイス数
    Private Const ENABLE_DEVICE_NUMBER As Integer = 4
    'ファイル
    Private Const FILEEXT_SETTINGS As String = ".dat"
    ''' <summary>
    ''' The settings file name is this title plus FILEEXT_SETTINGS, which gives FormSettings.dat.
    ''' </summary>
    Private Const FILETITLE_SETTINGS As String = "FormSettings"

    '文字コード
    Private Const ENCODE_SHIFTJIS As Integer = 932

    '初期化値 起動時
    Private Const INIT_FORM_DEVICENAME As String = "指示計"
    ''' <summary>
    ''' Default captions for the two display values ("表示1", "表示2", that is display 1 and 2), used
    ''' with INIT_FORM_DEVICENAME at startup.
    ''' </summary>
    Private Const INIT_FORM_DISP1NAME As String = "表示1"
    ''' <summary>
    ''' Second display caption, paired with txtDsp2CaptionN.
    ''' </summary>
    Private Const INIT_FORM_DISP2NAME As String = "表示2"
    ''' <summary>
    ''' Initial monitoring value is 0.
    ''' </summary>
    Private Const INIT_FORM_MONITORING As Integer = 0
    ''' <summary>
    ''' The initial send period of 500 is five times TIME_SEND_PERIOD (100); both are plain integers
    ''' with no unit stated.
    ''' </summary>
    Private Const INIT_FORM_SENDPERIOD As Integer = 500
    ''' <summary>
    ''' Data logging starts off for each device.
    ''' </summary>
    Private Const INIT_FORM_DATALOG As Boolean = False
    ''' <summary>
    ''' Synchronous operation starts off for each device.
    ''' </summary>
    Private Const INIT_FORM_SYNCHRONOUS As Boolean = False

    '文字
    Private Const CAPTION_BUTTON_OPEN As String = "オープン/開始"
    ''' <summary>
    ''' The open button's caption switches between CAPTION_BUTTON_OPEN ("open/start") and this one
    ''' ("stop/close"), so the caption shows which action the next click takes.
    ''' </summary>
    Private Const CAPTION_BUTTON_CLOSE As String = "停止/クローズ"
    ''' <summary>
    ''' A suffix only: it needs a device name in front of it to read as a full caption.
    ''' </summary>
    Private Const CAPTION_CHECK_SYNC As String = "と同期"
    ''' <summary>
    ''' The log header's first three comma-separated columns are number, date and time ("No,日付,時間");
    ''' any value columns are appended after these.
    ''' </summary>
    Private Const CAPTION_LOGTITLE As String = "No,日付,時間"

    'デバイス数
    Private Const MAX_DEVICE As Integer = 8

    'デバイス添字
    Private Const MAX_DEVICE_INDEX As Integer = MAX_DEVICE - 1

    '状態文字
    Private Const COMSTAT_CLOSE As String = "クローズ"
    ''' <summary>
    ''' The port status label shows COMSTAT_CLOSE ("closed") or this text ("communicating"), so
    ''' these two strings are the only status words defined here.
    ''' </summary>
    Private Const COMSTAT_RUNNING As String = "通信中"


    '換算定数
    Private Const RATE_MINTOSEC As Integer = 60

    '時間定数
    Private Const TIME_SEND_PERIOD As Integer = 100

    '無応答
    Private Const ERR_NO_RESPONSE As Integer = 3

    'グラフ用定数
    Private Const TABPAGE_MONITOR2 As Integer = 1

    'グラフ用TAB添字取得用キー
    Private Const TABPAGE_GRAPHIC_TAG As String = "2"

    'ファイルパス

    'シリアルポート

    'シリアルポートアレイ（サイクリック受信用）

    'データログ

    'グラフィック

    'タイマー

    ' メニュー参照

    'シリアルデータ受信バッファ
    'シリアルデータ連結(作業用）
    'ログ記録用時間

End Class
