Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Private COLOR_COMSTAT_UNCONNECTED As Color = Color.DimGray
    Private COLOR_COMSTAT_RUNNING As Color = Color.Red

    ''' <summary>
    ''' This is the per-user roaming application data folder, resolved once when the form is
    ''' created.
    ''' </summary>
    Private mMainPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Private mSubPath As String = ""

    Private mEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(ENCODE_SHIFTJIS)

    'シリアルポート用オブジェクト
    Private mSerialPort(7) As clsSerialPort
    ''' <summary>
    ''' In VB the (7) is the upper bound, so each per-device array holds eight entries, indices 0 to
    ''' 7.
    ''' </summary>
    Private mSerialPortCyc(7) As System.IO.Ports.SerialPort


    Private mDataLog(7) As clsDataLog
    Private mGraphic(7) As clsGraphic
    Private mTimerMonitoring(7) As clsThreadTimer
    Private mTimerSendPeriod(7) As clsThreadTimer

    'コントロールの配列
    Private mMenuPortSettings(7) As ToolStripItem
    Private mMenuLogSettings(7) As ToolStripItem
    Private mButtonPortOpen(7) As Button
    Private mLabelDisplay1(7) As Label
    Private mLabelDisplay2(7) As Label
    Private mLabelPortName(7) As Label
    Private mLabelStatus(7) As Label
    Private mNudSendPeriod(7) As NumericUpDown
    Private mNudMonitoring(7) As NumericUpDown
    Private mCheckDataLog(7) As CheckBox
    Private mCheckSynchronous(7) As CheckBox
    Private mCheckRequest(7) As CheckBox
    Private mGroupDevice(7) As GroupBox
    Private mTextDeviceName(7) As TextBox
    Private mTextDisp1Name(7) As TextBox
    Private mTextDisp2Name(7) As TextBox


    'データ要求フラグの配列
    Private mFlagRequest(7) As Boolean
    Private mRequestDateTime(7) As DateTime

    '受信データ用配列
    Private mReceiveData(15) As String
    Private mRecvBuff(7) As String

    'ログ書込用Date/Time配列
    Private mLogDateTime(7) As DateTime

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base form is disposed even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
