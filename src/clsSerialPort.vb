' Drives one numbered serial device. Port settings are loaded from, and saved to, a per-index
' Shift_JIS text file under the application-data folder. Parity, stop bits and handshake are kept
' as display names and turned into SerialPort enums through three Hashtables filled in the
' constructor, so only those exact key strings are accepted. Every exchange goes through
' PortSending: it writes a CR-terminated command, then polls byte by byte until CR LF arrives or
' mFlagReceiveOut is raised by ReceiveTimeOut, the method name handed to mTimer. It makes up to
' three attempts. PortOpen and PortClose bracket traffic by sending the mode-end command and
' flushing the buffers.
Imports System.IO.Ports
Imports System.Text

Public Class clsSerialPort
    '設定ファイルのタイトルと拡張子
    Private Const FILETITLE_SETTINGS As String = "PortSettings"
    Private Const FILEEXT_SETTINGS As String = ".dat"

    'データファイルの場所
    Private mMainPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    Private mSubPath As String = frmMain.SubFilePath

    ''' <summary>
    ''' Used to read and write the settings file, so the Japanese parity and handshake names survive
    ''' a save and reload.
    ''' </summary>
    Private mEncoding As Encoding = Encoding.GetEncoding(ENCODE_SHIFTJIS)

    Private Const ENCODE_SHIFTJIS As Integer = 932

    Private Const INIT_PORT_BAUDRATE As String = "9600"
    Private Const INIT_PORT_DATABITS As String = "8"
    ''' <summary>
    ''' This and INIT_PORT_HANDSHAKE must match a Hashtable key exactly; "なし" maps to None in both
    ''' tables.
    ''' </summary>
    Private Const INIT_PORT_PARITY As String = "なし"
    Private Const INIT_PORT_STOPBITS As String = "1"
    Private Const INIT_PORT_HANDSHAKE As String = "なし"

    Private Const RECEIVE_TIMEOUT As Integer = 1000

    ''' <summary>
    ''' Assigned to SerialPort.WriteTimeout, which is in milliseconds, so a write that stalls for 3
    ''' seconds throws.
    ''' </summary>
    Private Const SENDING_TIMEOUT As Integer = 3000

    ''' <summary>
    ''' PortSending counts down from this value and keeps retrying while the counter is 0 or more,
    ''' which gives three attempts in total: 2, 1, 0.
    ''' </summary>
    Private Const REPEAT_SENDING As Integer = 2

    ''' <summary>
    ''' Open is tried up to three times, each followed by a wait of up to 100 ms for IsOpen.
    ''' </summary>
    Private Const REPEAT_PORTOPEN As Integer = 3

    'コマンド定義
    Private Const CMD_RDDATA As String = Chr(5) + Chr(13)     'ENQデータ送信
    Private Const CMD_MODESTART As String = "S" + Chr(13)
    Private Const CMD_MODEEND As String = "E" + Chr(13)
    Private Const CMD_RDFUNCVER As String = "F" + Chr(13)
    Private Const CMD_RDSOFTVER As String = "V" + Chr(13)
    Private Const CMD_RDOUT2 As String = "R42" + Chr(13)
    Private Const CMD_RDOUT1 As String = "R43" + Chr(13)
    Private Const CMD_RDSIGN As String = "R44" + Chr(13)

    ''' <summary>
    ''' Marks the end of a device reply. It is also the line ending written to and split from the
    ''' settings file.
    ''' </summary>
    Private Const CODE_RECVEND As String = Chr(13) + Chr(10)

    Private Structure Structure_ModelInfo
        Public FuncVer As String
        Public SoftVer As String
        Public ModelName As String
        Public Comparator1 As Double
        Public Sign1 As Integer
        Public Comparator2 As Double
        Public Sign2 As Integer
    End Structure

    ''' <summary>
    ''' Holds the display names, the Hashtable keys, because SerialPort itself stores only the enum
    ''' values and SaveSettings writes the names.
    ''' </summary>
    Private Structure Structure_PortSettings
        Public Parity As String
        Public StopBits As String
        Public HandShake As String
    End Structure

    'ポートオブジェクト
    Private mSerialPort As SerialPort
    'タイムアウトタイマー
    Private mTimer As clsThreadTimer
    'パリティ変換設定用ハッシュテーブル
    Private mHTParity As Hashtable = New Hashtable()
    Private mHTStopBits As Hashtable = New Hashtable()
    ''' <summary>
    ''' Keys are exact strings. "RST/CTS" is the key that selects Handshake.RequestToSend.
    ''' </summary>
    Private mHTHandshake As Hashtable = New Hashtable()

    Private mPortSettings As Structure_PortSettings

    '製品情報
    Private mModelInfo As Structure_ModelInfo

    '受信タイムアウト有無フラグ
    Private mFlagReceiveOut As Boolean = False
    Private mMyIndex As Integer

    'クラス名（呼び出す側からセット）
    Private mMyName As String = ""

    Private mCommModeENQ As Boolean = False

    ''' <summary>
    ''' Counts consecutive exchanges that got no reply. A successful reply and a successful PortOpen
    ''' reset it to 0.
    ''' </summary>
    Private mNoResponse As Integer = 0

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="_name">システム名</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal _index As Integer, Optional ByVal _name As String = "")

        mMyIndex = _index
        mMyName = _name
        mSerialPort = New SerialPort
        mSerialPort.WriteTimeout = SENDING_TIMEOUT

        ' The callback is named as a string, so it must stay in step with the ReceiveTimeOut
        ' method name.
        mTimer = New clsThreadTimer(Me, "ReceiveTimeOut", Nothing)

        ' The tables must be filled before the lookups at the end of the constructor, which run
        ' for both loaded and default settings.
        mHTParity.Add("偶数", System.IO.Ports.Parity.Even)
        mHTParity.Add("奇数", System.IO.Ports.Parity.Odd)
        mHTParity.Add("なし", System.IO.Ports.Parity.None)

        mHTStopBits.Add("1", System.IO.Ports.StopBits.One)
        mHTStopBits.Add("1.5", System.IO.Ports.StopBits.OnePointFive)
        mHTStopBits.Add("2", System.IO.Ports.StopBits.Two)

        mHTHandshake.Add("Xon/Xoff", System.IO.Ports.Handshake.XOnXOff)
        mHTHandshake.Add("RST/CTS", System.IO.Ports.Handshake.RequestToSend)
        mHTHandshake.Add("なし", System.IO.Ports.Handshake.None)

        ' Defaults apply only when no settings file exists. A file that exists but has fewer lines
        ' leaves its missing fields as they were.
        If Not LoadSettings() Then
            ' The string constants are converted to the integer properties on assignment.
            mSerialPort.BaudRate = INIT_PORT_BAUDRATE
            mSerialPort.DataBits = INIT_PORT_DATABITS
            mPortSettings.Parity = INIT_PORT_PARITY
            mPortSettings.StopBits = INIT_PORT_STOPBITS
            mPortSettings.HandShake = INIT_PORT_HANDSHAKE
        End If

        mSerialPort.Parity = mHTParity(mPortSettings.Parity)
        mSerialPort.StopBits = mHTStopBits(mPortSettings.StopBits)
        mSerialPort.Handshake = mHTHandshake(mPortSettings.HandShake)

    End Sub

    ''' <summary>
    ''' 設定ロード処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function LoadSettings() As Boolean
        Dim params As String
        Dim dataFile As String
        Dim res As Boolean = False

        ' The file name carries the instance index, for example index 1 gives "PortSettings1.dat",
        ' so each device keeps its own file.
        dataFile = FILETITLE_SETTINGS & mMyIndex & FILEEXT_SETTINGS

        params = ""
        params = mMainPath
        ' Makes sure a path separator sits between the application-data folder and the subfolder.
        If Right(params, 1) <> "\" Then
            params &= "\"
        End If
        params &= mSubPath & dataFile

        If IO.File.Exists(params) Then
            Dim str As String = ""
            Using sr As New IO.StreamReader(params, mEncoding)
                str = sr.ReadToEnd()
            End Using

            ' CR LF is first reduced to CR, so the split on CR gives one element per line. The
            ' trailing line ending leaves an extra empty element that is never read.
            str = str.Replace(CODE_RECVEND, Chr(13))

            Dim dataSet() As String
            dataSet = str.Split(Chr(13))

            ' Fields are positional: port, baud rate, data bits, parity, stop bits, handshake.
            ' This order must match SaveSettings.
            If 0 < dataSet.Length Then
                mSerialPort.PortName = dataSet(0).ToString
            End If

            If 1 < dataSet.Length Then
                mSerialPort.BaudRate = dataSet(1).ToString
            End If

            If 2 < dataSet.Length Then
                mSerialPort.DataBits = dataSet(2).ToString
            End If

            If 3 < dataSet.Length Then
                mPortSettings.Parity = dataSet(3).ToString
            End If

            If 4 < dataSet.Length Then
                mPortSettings.StopBits = dataSet(4).ToString
            End If

            If 5 < dataSet.Length Then
                mPortSettings.HandShake = dataSet(5).ToString
            End If

            ' Returns True whenever the file exists, even if it yields fewer than six fields.
            res = True
        End If

        Return res

    End Function

    ''' <summary>
    ''' 設定セーブ処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveSettings()
        Dim res As Boolean = False
        Dim params As String = ""
        Dim dataFile As String
        dataFile = FILETITLE_SETTINGS & mMyIndex & FILEEXT_SETTINGS

        params = mMainPath
        If Right(params, 1) <> "\" Then
            params &= "\"
        End If
        params &= mSubPath

        ' The folder and file are created only when the file is missing. An existing file is then
        ' overwritten in full.
        res = System.IO.File.Exists(params & dataFile)

        If Not res Then
            res = CreateFile(params, dataFile)
        End If

        If res Then
            Using sw As New IO.StreamWriter(params & dataFile, False, mEncoding)
                ' Writes CR LF line endings, the form LoadSettings splits on.
                sw.NewLine = CODE_RECVEND

                ' Same field order that LoadSettings reads by position.
                sw.WriteLine(mSerialPort.PortName)
                sw.WriteLine(mSerialPort.BaudRate)
                sw.WriteLine(mSerialPort.DataBits)
                sw.WriteLine(mPortSettings.Parity)
                sw.WriteLine(mPortSettings.StopBits)
                sw.WriteLine(mPortSettings.HandShake)

            End Using
        End If

    End Sub

    ''' <summary>
    ''' ユーザファイル作成処理
    ''' </summary>
    ''' <param name="_filePath">ファイルパス</param>
    ''' <param name="_fileTitle">ファイル名</param>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Private Function CreateFile(ByVal _filePath As String, ByVal _fileTitle As String) As Boolean

        If Not System.IO.File.Exists(_filePath & _fileTitle) Then
            Dim fs As IO.FileStream = Nothing
            Try
                ' CreateDirectory does nothing if the folder already exists. It also builds any
                ' missing parent folders.
                System.IO.Directory.CreateDirectory(_filePath)
                ' File.Create returns an open stream. It is disposed in Finally so the
                ' StreamWriter in SaveSettings can open the file afterwards.
                fs = System.IO.File.Create(_filePath & _fileTitle)

            Catch ex As Exception
                MessageBox.Show(ex.Message, _fileTitle & " Err:clsSerialPort.CreateFile", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                If Not fs Is Nothing Then
                    fs.Dispose()
                End If
            End Try
        End If

        ' The result is re-read from disk, so a failure caught above returns False.
        Return System.IO.File.Exists(_filePath & _fileTitle)

    End Function

    ''' <summary>
    ''' ポートクローズメソッド
    ''' </summary>
    ''' <returns>成否</returns>
    ''' <remarks>ポートスキャンまでのクローズ処理</remarks>
    Public Function PortClose() As Boolean
        Try
            If mSerialPort.IsOpen Then
                'モード終了送信
                RequestFinishMode()
                RequestFinishMode()
                mSerialPort.DiscardOutBuffer()
                mSerialPort.DiscardInBuffer()
                ' Any bytes still buffered after the discards are read and thrown away, so the
                ' next open starts with an empty input buffer.
                Dim discard As String = If(0 < mSerialPort.BytesToRead, mSerialPort.ReadExisting(), "")
                mSerialPort.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, mMyName & " Err:clsSerialPort.PortOpen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A device that no longer takes the mode end command still has its port released.
            mSerialPort.Close()
        End Try

        ' Returns whether the port is still open, so True here means the close failed, the
        ' opposite sense of PortOpen's result.
        Return mSerialPort.IsOpen

    End Function

    ''' <summary>
    ''' ポートオープンメソッド
    ''' </summary>
    ''' <returns>成否</returns>
    ''' <remarks>ポートスキャンまでの初期化処理</remarks>
    Public Function PortOpen() As Boolean
        Dim idx As Integer
        Dim res As Boolean = False
        Dim StartTime As DateTime

        Try
            '指定されたポートが存在するか確認
            Dim s() As String
            ' The configured name must match one of the names the system reports. Otherwise the
            ' port is not opened and an error box is shown.
            s = System.IO.Ports.SerialPort.GetPortNames()
            If 0 < s.Count Then
                For idx = 0 To s.Count - 1
                    If s(idx) = mSerialPort.PortName Then
                        res = True
                    End If
                Next
            End If

            If res Then
                ' If the port is already open, res stays True from the name check and nothing is
                ' reopened.
                If Not mSerialPort.IsOpen Then
                    idx = 0
                    Do
                        StartTime = DateTime.Now
                        StartTime = StartTime.AddMilliseconds(100)
                        ' If Open throws, control goes to the Catch and the method returns False,
                        ' so the retry loop only continues while Open returns without raising an
                        ' exception.
                        mSerialPort.Open()
                        Do
                            If mSerialPort.IsOpen Then
                                Exit Do
                            End If
                        Loop While DateTime.Now < StartTime
                        idx += 1
                    Loop While Not mSerialPort.IsOpen AndAlso idx < REPEAT_PORTOPEN

                    res = mSerialPort.IsOpen
                    If res Then
                        'モード終了送信
                        RequestFinishMode()
                        mSerialPort.DiscardOutBuffer()
                        mSerialPort.DiscardInBuffer()
                        Dim discard As String = If(0 < mSerialPort.BytesToRead, mSerialPort.ReadExisting(), "")
                        mNoResponse = 0
                    Else
                        MessageBox.Show(mSerialPort.PortName & "のオープンに失敗しました。", "ポートオープンエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Else
                MessageBox.Show(mSerialPort.PortName & "が存在しません。", "ポートオープンエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, mMyName & " Err:clsSerialPort.PortOpen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            res = False
        End Try

        Return res

    End Function

    ''' <summary>
    ''' モード終了要求処理
    ''' </summary>
    ''' <returns>成否判定</returns>
    ''' <remarks></remarks>
    Public Function RequestFinishMode() As Boolean
        Dim res As Boolean = False

        ' True only when the device replied with CR LF within the retries.
        res = PortSending(CMD_MODEEND)

        Return res

    End Function


    ''' <summary>
    ''' ＥＮＱデータ送信処理
    ''' </summary>
    ''' <param name="_recv">受信データ</param>
    ''' <param name="_disp"></param>
    ''' <returns>成否判定</returns>
    ''' <remarks></remarks>
    Public Function RequestData(Optional ByRef _recv As String = "", Optional ByRef _disp As Integer = -1) As Boolean
        Dim res As Boolean = False

        ' Sends ENQ plus CR. The reply, without its CR LF, comes back through _recv.
        res = PortSending(CMD_RDDATA, _recv)

        Return res

    End Function

    ''' <summary>
    ''' データポート送信処理
    ''' </summary>
    ''' <param name="_send">送信データ</param>
    ''' <param name="_recv">受信データ</param>
    ''' <returns>成否判定</returns>
    ''' <remarks></remarks>
    Private Function PortSending(ByVal _send As String, Optional ByRef _recv As String = "") As Boolean
        Dim res As Boolean = False

        ' With the port closed, the method returns False at once and leaves _recv as it was.
        If mSerialPort.IsOpen Then
            Dim i As Integer = REPEAT_SENDING
            Do
                ' Cleared on every attempt, so a partial reply from a timed-out attempt does not
                ' carry into the next one.
                _recv = ""
                ' The flag is reset before the timer starts, so a timeout left over from an
                ' earlier call cannot end this attempt early.
                mFlagReceiveOut = False
                mTimer.TTRun(RECEIVE_TIMEOUT, -1)

                ' Checked again because DoEvents in the reply loop lets other UI code run, and
                ' that code may close the port.
                If mSerialPort.IsOpen Then
                    mSerialPort.Write(_send)
                End If

                Do
                    ' Keeps the UI pumping while waiting. ReadChar takes one character per pass,
                    ' and the loop ends when the text ends in CR LF or mFlagReceiveOut is set.
                    System.Windows.Forms.Application.DoEvents()
                    If mSerialPort.IsOpen AndAlso 0 < mSerialPort.BytesToRead Then
                        _recv &= Chr(mSerialPort.ReadChar())
                    End If

                Loop While Not Right(_recv, CODE_RECVEND.Length) = CODE_RECVEND And Not mFlagReceiveOut

                ' A complete reply ends the retries. A timeout uses up one attempt.
                If Not mFlagReceiveOut Then
                    Exit Do
                End If
                i -= 1
            Loop While 0 <= i

            mTimer.TTStop()

            ' i stays 0 or more only when the loop left through the reply branch. For example,
            ' "123" followed by CR LF is returned as "123".
            If 0 <= i Then
                _recv = Left(_recv, (_recv.Length - CODE_RECVEND.Length))
                mNoResponse = 0
                res = True
            ElseIf mSerialPort.IsOpen Then
                '異常ログは関数内でポートクローズの処理を行うため、呼び出し元のポートクローズ後にここに回ってくる場合があるのでオープンを確認
                mNoResponse += 1
                MessageBox.Show(mMyName & "からの応答がありません。", " Err:clsSerialPort.PortSending", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

        Return res

    End Function

    ''' <summary>
    ''' ポート送受信タイムアウトイベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ReceiveTimeOut()
        ' Only raises the flag. PortSending's polling loop notices it and abandons the current
        ' attempt.
        mFlagReceiveOut = True
    End Sub

    ''' <summary>
    ''' クラス名プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns>クラス名</returns>
    ''' <remarks></remarks>
    Public Property Name As String
        Get
            Return mMyName
        End Get
        Set(ByVal value As String)
            mMyName = value
        End Set
    End Property

    ''' <summary>
    ''' ポート名
    ''' </summary>
    ''' <value>文字列 ex. "COM1"</value>
    ''' <returns>設定中のポート名</returns>
    ''' <remarks></remarks>
    Public Property PortName As String
        Get
            Return mSerialPort.PortName
        End Get
        Set(ByVal value As String)
            ' SerialPort refuses a new PortName while the port is open, so the port must be closed
            ' first.
            mSerialPort.PortName = value
        End Set
    End Property

    ''' <summary>
    ''' ボーレートプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns>設定中のボーレート</returns>
    ''' <remarks></remarks>
    Public Property BaudRate As String
        Get
            Return mSerialPort.BaudRate
        End Get
        Set(ByVal value As String)
            mSerialPort.BaudRate = value
        End Set
    End Property

    ''' <summary>
    ''' データビットプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns>設定中のデータビット</returns>
    ''' <remarks></remarks>
    Public Property DataBits As String
        Get
            Return mSerialPort.DataBits
        End Get
        Set(ByVal value As String)
            mSerialPort.DataBits = value
        End Set
    End Property

    ''' <summary>
    ''' パリティプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns>設定中のパリティ通し番号</returns>
    ''' <remarks></remarks>
    Public Property ParityName As String
        Get
            Return mPortSettings.Parity
        End Get
        Set(ByVal value As String)
            ' The name is looked up before being stored, so the port and the name kept for
            ' SaveSettings change together.
            mSerialPort.Parity = mHTParity(value)
            mPortSettings.Parity = value
        End Set
    End Property

    Public ReadOnly Property Parity As Integer
        Get
            ' Returns the enum's numeric value rather than its name.
            Return mSerialPort.Parity
        End Get
    End Property

    ''' <summary>
    ''' ストップビットプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns>設定中のストップビット通し番号</returns>
    ''' <remarks></remarks>
    Public Property StopBitsName As String
        Get
            Return mPortSettings.StopBits
        End Get
        Set(ByVal value As String)
            mSerialPort.StopBits = mHTStopBits(value)
            mPortSettings.StopBits = value
        End Set
    End Property

    Public ReadOnly Property StopBits As Integer
        Get
            Return mSerialPort.StopBits
        End Get
    End Property

    ''' <summary>
    ''' フロー制御プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns>設定中のフロー制御通し番号</returns>
    ''' <remarks></remarks>
    Public Property HandshakeName As String
        Get
            Return mPortSettings.HandShake
        End Get
        Set(ByVal value As String)
            mSerialPort.Handshake = mHTHandshake(value)
            mPortSettings.HandShake = value
        End Set
    End Property

    Public ReadOnly Property Handshake As String
        Get
            Return mSerialPort.Handshake
        End Get
    End Property

    ''' <summary>
    ''' ポートオープン状態フラグプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns>現在のポートオープン状態フラグ</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsOpen As Boolean
        Get
            Return mSerialPort.IsOpen
        End Get
    End Property

    ''' <summary>
    ''' RZ Ver.プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FuncVer As String
        Get
            Return mModelInfo.FuncVer
        End Get
        Set(ByVal value As String)
            mModelInfo.FuncVer = value
        End Set
    End Property

    ''' <summary>
    ''' W3 Ver.プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SoftVer As String
        Get
            Return mModelInfo.SoftVer
        End Get
        Set(ByVal value As String)
            mModelInfo.SoftVer = value
        End Set
    End Property

    ''' <summary>
    ''' 形式プロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ModelName As String
        Get
            Return mModelInfo.ModelName
        End Get
        Set(ByVal value As String)
            mModelInfo.ModelName = value
        End Set
    End Property

    Public ReadOnly Property NoResponse As Integer
        Get
            Return mNoResponse
        End Get
    End Property

End Class
