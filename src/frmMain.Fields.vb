' Declares the main form's shared state: per-device arrays of serial ports, data logs, graphics,
' timers, request flags, timestamps and UI controls, all sized by MAX_DEVICE_INDEX so that one
' index selects the same device in every array. It also holds the data folder path and the text
' encoding. The constructor only runs the designer setup, and Dispose releases the designer's
' components before the base form.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Private COLOR_COMSTAT_UNCONNECTED As Color = Color.DimGray
    Private COLOR_COMSTAT_RUNNING As Color = Color.Red

    Private mMainPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Private mSubPath As String = ""

    ''' <summary>
    ''' Resolved once from the ENCODE_SHIFTJIS constant when the form is created.
    ''' </summary>
    Private mEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(ENCODE_SHIFTJIS)

    'シリアルポート用オブジェクト
    Private mSerialPort(MAX_DEVICE_INDEX) As clsSerialPort
    ''' <summary>
    ''' In VB the (MAX_DEVICE_INDEX) is the upper bound, so each per-device array holds MAX_DEVICE
    ''' entries, indices 0 to MAX_DEVICE_INDEX.
    ''' </summary>
    Private mSerialPortCyc(MAX_DEVICE_INDEX) As System.IO.Ports.SerialPort


    ''' <summary>
    ''' Indexed like mSerialPort; each element stays Nothing until assigned, so callers must check
    ''' before use.
    ''' </summary>
    Private mDataLog(MAX_DEVICE_INDEX) As clsDataLog
    Private mGraphic(MAX_DEVICE_INDEX) As clsGraphic
    Private mTimerMonitoring(MAX_DEVICE_INDEX) As clsThreadTimer
    Private mTimerSendPeriod(MAX_DEVICE_INDEX) As clsThreadTimer

    'コントロールの配列
    Private mMenuPortSettings(MAX_DEVICE_INDEX) As ToolStripItem
    Private mMenuLogSettings(MAX_DEVICE_INDEX) As ToolStripItem
    Private mButtonPortOpen(MAX_DEVICE_INDEX) As Button
    Private mLabelDisplay1(MAX_DEVICE_INDEX) As Label
    Private mLabelDisplay2(MAX_DEVICE_INDEX) As Label
    Private mLabelPortName(MAX_DEVICE_INDEX) As Label
    Private mLabelStatus(MAX_DEVICE_INDEX) As Label
    Private mNudSendPeriod(MAX_DEVICE_INDEX) As NumericUpDown
    Private mNudMonitoring(MAX_DEVICE_INDEX) As NumericUpDown
    Private mCheckDataLog(MAX_DEVICE_INDEX) As CheckBox
    Private mCheckSynchronous(MAX_DEVICE_INDEX) As CheckBox
    Private mCheckRequest(MAX_DEVICE_INDEX) As CheckBox
    Private mGroupDevice(MAX_DEVICE_INDEX) As GroupBox
    Private mTextDeviceName(MAX_DEVICE_INDEX) As TextBox
    Private mTextDisp1Name(MAX_DEVICE_INDEX) As TextBox
    Private mTextDisp2Name(MAX_DEVICE_INDEX) As TextBox


    'データ要求フラグの配列
    Private mFlagRequest(MAX_DEVICE_INDEX) As Boolean
    ''' <summary>
    ''' Pairs with mFlagRequest at the same index and holds DateTime.MinValue until first set.
    ''' </summary>
    Private mRequestDateTime(MAX_DEVICE_INDEX) As DateTime

    '受信データ用配列
    Private mReceiveData(15) As String
    ''' <summary>
    ''' One receive buffer per device, unlike mReceiveData above, which has a fixed 16 slots
    ''' whatever the device count.
    ''' </summary>
    Private mRecvBuff(MAX_DEVICE_INDEX) As String

    'ログ書込用Date/Time配列
    Private mLogDateTime(MAX_DEVICE_INDEX) As DateTime

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The designer's components are released only on an explicit Dispose call, not from
            ' the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still disposed if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
