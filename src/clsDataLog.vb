' Writes timestamped CSV log rows for one numbered logging channel and keeps that channel's
' settings as seven text lines in a file under the application-data folder. The constructor loads
' that file; when the file is missing or unreadable, it falls back to a log folder under the
' user's Documents folder. SaveSettings writes the same lines back in the same order. LogStart
' must run before WriteData: it makes sure the log folder exists, picks the file title, creates
' the file and records the start time used for elapsed timestamps. WriteData then appends numbered
' rows and moves to a new -N file every 60000 rows.
Imports System.IO
Imports System.Text

Public Class clsDataLog

#Region "Constant Definitions"
    Private Const FILETITLE_SETTINGS As String = "LogSettings"
    Private Const FILEEXT_SETTINGS As String = ".dat"
    ''' <summary>
    ''' Code page 932 (Shift-JIS) is used both to read and write the settings file and to append to
    ''' every log file.
    ''' </summary>
    Private Const ENCODE_SHIFTJIS As Integer = 932

    Private Const SAVEMETHOD_EVERYTIME As Integer = 0
    Private Const SAVEMETHOD_CONTINUANCE As Integer = 1

    Public Const TIMESTAMP_SYNCHRONOUS As Integer = 0
    Public Const TIMESTAMP_ZEROSTART As Integer = 1

    Public Const LOGTIMING_SYNC As Integer = 0
    Public Const LOGTIMING_FREE As Integer = 1

    Public Const GRAPHSYNC_GET As Integer = 0
    Public Const GRAPHSYNC_LOG As Integer = 1

    Private Const EXT_LOGFILE As String = ".csv"

    ''' <summary>
    ''' Rows per log file: rows 1 to 60000 go to the base file, rows 60001 to 120000 to the -2 file,
    ''' and so on.
    ''' </summary>
    Private Const MAX_DATA_COUNT As Integer = 60000
#End Region

#Region "Member Variables Definitions"
    Private mMainPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
    Private mSubPath As String = frmMain.SubFilePath
    ''' <summary>
    ''' Default log subfolder, appended to the Documents folder by InitLogFolder; it is the same
    ''' relative path that holds the settings file under application data.
    ''' </summary>
    Private mInitPath As String = mSubPath

    Private mEncoding As Encoding = System.Text.Encoding.GetEncoding(ENCODE_SHIFTJIS)

    ''' <summary>保存用構造体</summary>
    Private mLogSettings As Structure_SaveSettings

    Private mFileTitle As String = ""
    Private mFileExt As String = EXT_LOGFILE
    Private mFileName As String = ""

    Private mLoggingTimeOffset As TimeSpan

    ''' <summary>
    ''' Running row number, written as the first CSV column; only LogStart in every-time mode resets
    ''' it, so it keeps counting across -N files.
    ''' </summary>
    Private mDataCount As Long = 0
    ''' <summary>
    ''' 1 for the base file, 2 and up for the -N files; read by NumberedFileTitle.
    ''' </summary>
    Private mFileNum As Long = 1

    ''' <summary>
    ''' Part of the settings file name, so each index keeps its own settings: index 3 reads and
    ''' writes LogSettings3.dat.
    ''' </summary>
    Private mMyIndex As Integer
    Private mMyName As String = ""

    Private mStartDateTime As DateTime
#End Region

#Region "Structure Definitions"
    ''' <summary>保存する設定内容</summary>
    Private Structure Structure_SaveSettings
        ''' <summary>ログフォルダ</summary>
        Public SaveFolder As String
        ''' <summary>{ログPC再起動後の継続記録}, {毎回新規ログファイル作成}</summary>
        Public SaveMethod As Integer
        ''' <summary>{0秒起点}, {各周の00秒起点}</summary>
        Public TimeStamp As Integer

        ''' <summary>{False}:非周期, {True}:周期</summary>
        Public Synchronous As Boolean
        ''' <summary>{0:周期},{1:非周期}</summary>
        Public LogTiming As Integer
        ''' <summary>{1:周期(回数),2:...}, {ログ間隔 [c/s]}</summary>
        Public LogInterval As Integer
        ''' <summary>{0:自身の周期,1:ログ周期}</summary>
        Public GraphSync As Integer
    End Structure
#End Region

#Region "Method Definitions"
    Public Sub New(ByVal _index As Integer, Optional ByVal _name As String = "")
        mMyIndex = _index
        mMyName = _name
        Try
            'ファイル読み込み，設定があればmLogSettingsに収める，判定True
            If LoadSettings() = False Then          '読み込み失敗 判定:False
                'ファイル読み込み失敗した時の初期化処理
                InitLogFolder()

                ' These defaults also replace anything read before a failed conversion, and
                ' InitLogFolder above replaces the folder; LogInterval is not set here and keeps
                ' the structure default of 0.
                mLogSettings.SaveMethod = SAVEMETHOD_EVERYTIME
                mLogSettings.TimeStamp = TIMESTAMP_SYNCHRONOUS

                mLogSettings.Synchronous = False
                mLogSettings.LogTiming = LOGTIMING_SYNC
                mLogSettings.GraphSync = GRAPHSYNC_LOG
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, mMyName & " Err:clsDataLog.New", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function LoadSettings() As Boolean
        Dim mErr As Boolean = False

        Dim fileName As String
        Dim LoadFileName As String

        fileName = FILETITLE_SETTINGS & mMyIndex & FILEEXT_SETTINGS
        LoadFileName = ""

        Try
            LoadFileName = mMainPath
            If Not Right(LoadFileName, 1) = "\" Then LoadFileName &= "\"
            ' Builds application data + "\" + mSubPath + file name; mSubPath is joined to the file
            ' name with no separator check.
            LoadFileName &= mSubPath & fileName

            If File.Exists(LoadFileName) Then
                Dim LoadStr As String = ""

                'ファイルから読み込み
                Using sr As StreamReader = New StreamReader(LoadFileName, mEncoding)
                    LoadStr = sr.ReadToEnd()
                End Using

                '各行に分割
                LoadStr = LoadStr.Replace(vbCrLf, vbCr)
                ' SaveSettings ends every line with CRLF, so after CRLF becomes CR the split gives
                ' the seven values plus an empty last element that no index reads; a shorter file
                ' leaves the later fields unchanged.
                Dim SplitStr() As String = LoadStr.Split(vbCr)

                If 0 < SplitStr.Length Then
                    mLogSettings.SaveFolder = SplitStr(0).ToString()    'ログフォルダの読み込み
                End If
                If 1 < SplitStr.Length Then
                    mLogSettings.SaveMethod = CInt(SplitStr(1))         '仮:SaveMethodの読み込み
                End If
                If 2 < SplitStr.Length Then
                    mLogSettings.TimeStamp = CInt(SplitStr(2))
                End If
                If 3 < SplitStr.Length Then
                    mLogSettings.Synchronous = CBool(SplitStr(3))
                End If
                If 4 < SplitStr.Length Then
                    If IsNumeric(SplitStr(4)) Then mLogSettings.LogTiming = CInt(SplitStr(4)) Else mLogSettings.LogTiming = LOGTIMING_SYNC
                End If
                If 5 < SplitStr.Length Then
                    If IsNumeric(SplitStr(5)) Then mLogSettings.LogInterval = CInt(SplitStr(5)) Else mLogSettings.LogInterval = 1
                End If
                If 6 < SplitStr.Length Then
                    If IsNumeric(SplitStr(6)) Then mLogSettings.GraphSync = CInt(SplitStr(6)) Else mLogSettings.GraphSync = GRAPHSYNC_LOG
                End If

                ' Reached only when the file existed and every line present converted.
                mErr = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, fileName & " Err:clsDataLog.LoadSettings", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        LoadSettings = mErr
    End Function

    Public Sub SaveSettings()
        Dim mFileFlag As Boolean = False
        Dim mSaveFile As String = ""
        Dim fileName As String = FILETITLE_SETTINGS & mMyIndex & FILEEXT_SETTINGS
        Dim mPathName As String = ""

        Try
            mSaveFile = mMainPath
            If Not Right(mSaveFile, 1) = "\" Then mSaveFile &= "\"
            mSaveFile &= mSubPath
            mPathName = mSaveFile & fileName

            mFileFlag = File.Exists(mPathName)

            ' When the file is missing, CheckFileName creates the folder and an empty file; if
            ' that fails, nothing is written.
            If mFileFlag = False Then
                mFileFlag = CheckFileName(FILETITLE_SETTINGS & mMyIndex, mSaveFile, FILEEXT_SETTINGS, mPathName)
            End If

            If mFileFlag = True Then
                ' Overwrites rather than appends; the line order here must match the indexes
                ' LoadSettings reads, and booleans are written as True/False, which CBool reads
                ' back.
                Using sw As StreamWriter = New StreamWriter(mPathName, False, mEncoding)
                    sw.NewLine = vbCrLf
                    sw.WriteLine(mLogSettings.SaveFolder)
                    sw.WriteLine(mLogSettings.SaveMethod)
                    sw.WriteLine(mLogSettings.TimeStamp)

                    sw.WriteLine(mLogSettings.Synchronous)
                    sw.WriteLine(mLogSettings.LogTiming)
                    sw.WriteLine(mLogSettings.LogInterval)
                    sw.WriteLine(mLogSettings.GraphSync)
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, mMyName & " Err:clsDataLogt.SaveSettings", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Function CheckFolder() As Boolean
        Dim mErr As Boolean = False

        Try
            If (Not IO.Directory.Exists(mLogSettings.SaveFolder)) Then
                IO.Directory.CreateDirectory(mLogSettings.SaveFolder)
            End If

            mErr = True
        Catch ex As Exception
            ' When the saved folder cannot be created, for example an empty or invalid path, the
            ' folder setting is replaced by the default under Documents, and the result is whether
            ' that succeeded.
            mErr = InitLogFolder()
        End Try

        CheckFolder = mErr
    End Function

    Private Function InitLogFolder() As Boolean
        Dim mFileFlag As Boolean = False

        Try
            ' Always Documents + "\" + mInitPath, discarding any folder set before.
            mLogSettings.SaveFolder = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)

            'ディレクトリの取り扱い
            If Not Right(mLogSettings.SaveFolder, 1) = "\" Then
                mLogSettings.SaveFolder &= "\"
            End If

            mLogSettings.SaveFolder = mLogSettings.SaveFolder & mInitPath

            IO.Directory.CreateDirectory(mLogSettings.SaveFolder)
            mFileFlag = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, mMyName & " Err:clsDataLog.InitLogFolder", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        InitLogFolder = mFileFlag
    End Function

    Private Function CheckFileName(ByVal _fileTitle As String, ByVal _filePath As String, _
                                   ByVal _fileExt As String, ByRef _fileName As String) As Boolean
        Dim mStream As System.IO.FileStream = Nothing

        Try
            _fileName = _filePath & _fileTitle & _fileExt

            ' An existing file is left as it is, so later writes append to it; only a missing file
            ' is created empty. The result is whether the file exists after the attempt.
            If File.Exists(_fileName) = False Then
                Try
                    IO.Directory.CreateDirectory(_filePath)
                    mStream = IO.File.Create(_fileName)
                Finally
                    If mStream IsNot Nothing Then mStream.Close()
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, mMyName & " Err:clsDataLog.CheckFileName", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If mStream IsNot Nothing Then mStream.Dispose()
        End Try

        CheckFileName = File.Exists(_fileName)
    End Function

    Private Sub CreateFileTitle(ByRef _fileTitle As String)
        Dim mDateTime As System.DateTime = System.DateTime.Now
        ' The result goes to the field mFileTitle: the name, an underscore and local time to the
        ' second, e.g. name "A" gives "A_" followed by 14 digits.
        mFileTitle = mMyName & "_" & mDateTime.ToString("yyyyMMddHHmmss")
    End Sub

    ''' <summary>The current file's title: the base title, and -N from the second file on.</summary>
    Private Function NumberedFileTitle() As String
        ' With title "A_x", mFileNum 1 gives "A_x" and mFileNum 3 gives "A_x-3".
        Return If(mFileNum > 1, mFileTitle & "-" & mFileNum.ToString, mFileTitle)
    End Function

    Public Function LogStart(Optional ByVal _title As String = "") As Boolean
        Dim mLogStartFlag As Boolean = False

        Try
            ' Exit Function here returns False and leaves mFileName and mStartDateTime as they
            ' were.
            If CheckFolder() = False Then Exit Function

            ' In every-time mode each LogStart makes a new title, but two starts in the same
            ' second get the same title and the second appends to the first file. In continuance
            ' mode the title, counter and file number live only in memory, so continuing spans
            ' LogStart calls on the same instance.
            If mLogSettings.SaveMethod = SAVEMETHOD_EVERYTIME Then
                ' Everytime
                CreateFileTitle(mFileTitle)
                mDataCount = 0
                mFileNum = 1
            Else
                ' NotEverytime
                If mFileTitle = "" Then CreateFileTitle(mFileTitle)
            End If

            ' This sets mFileName, which WriteData writes to: the file of the current number, so a
            ' continued log goes on in its last -N file.
            mLogStartFlag = CheckFileName(NumberedFileTitle(), mLogSettings.SaveFolder, mFileExt, mFileName)

            ' The title line is appended only when the file is ready, and it does not count toward
            ' mDataCount or the 60000-row limit.
            If _title <> "" Then
                If mLogStartFlag = True Then
                    Using sw As StreamWriter = New StreamWriter(mFileName, True, mEncoding)
                        sw.WriteLine(_title)
                    End Using
                End If
            End If

            ' 計測開始時刻を取得
            mStartDateTime = System.DateTime.Now

        Catch ex As Exception
            MessageBox.Show(ex.Message, mMyName & " Err:clsDataLog.LogStart", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        LogStart = mLogStartFlag
    End Function

    Public Function WriteData(ByVal _dataCsv As String) As String
        Dim mDate As String = ""
        Dim mTime As String = ""

        WriteData = ""

        Try
            ' Needs an earlier LogStart that set mFileName; the same date and time strings go into
            ' the row and into the returned "date time" text.
            GetTimeStamp(mDate, mTime)

            WriteData = mDate & " " & mTime

            Using sw As StreamWriter = New StreamWriter(mFileName, True, mEncoding)
                ' Incremented before writing, so the first row after a reset is numbered 1, e.g.
                ' "1,<date>,<time>,<data>".
                mDataCount += 1
                sw.WriteLine(mDataCount.ToString & "," & mDate & "," & mTime & "," & _dataCsv)
            End Using

            ' Checked after the write, so row 60000 is the last row of its file; the next file is
            ' created now, and the following call writes there.
            If (mDataCount Mod MAX_DATA_COUNT = 0) Then
                mFileNum += 1
                CheckFileName(NumberedFileTitle(), mLogSettings.SaveFolder, mFileExt, mFileName)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, mMyName & " Err:clsDataLog.WriteData", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    Public Sub GetTimeStamp(ByRef _date As String, ByRef _time As String)
        Dim mDateTime As System.DateTime = System.DateTime.Now
        Dim mTimeSpan As TimeSpan

        ' Any value other than TIMESTAMP_ZEROSTART gives the wall-clock time.
        Select Case mLogSettings.TimeStamp
            Case clsDataLog.TIMESTAMP_ZEROSTART
                Dim mHour As Integer
                Dim mMin As Integer
                Dim mSec As Integer

                ' In .NET format strings "/" becomes the current culture's date separator, and ":"
                ' in the HH:mm:ss format below becomes its time separator; the elapsed time uses
                ' literal colons.
                _date = mDateTime.ToString("yyyy/MM/dd")
                ' The hours count whole days too: 25 hours after LogStart prints 25:00:00. The date
                ' is still today's date, not an elapsed one.
                mTimeSpan = mDateTime.Subtract(mStartDateTime)

                ' Minutes and seconds come from the span's components and fractions of a second
                ' are dropped, e.g. 1 day 2 h 3 min 4.9 s gives 26:03:04.
                mHour = mTimeSpan.Days * 24 + mTimeSpan.Hours
                mMin = mTimeSpan.Minutes
                mSec = mTimeSpan.Seconds

                _time = mHour.ToString("00") & ":" & mMin.ToString("00") & ":" & mSec.ToString("00")

            Case Else 'clsDataLog.TIMESTAMP_SYNCHRONOUS
                _date = mDateTime.ToString("yyyy/MM/dd")
                _time = mDateTime.ToString("HH:mm:ss")
        End Select

    End Sub
#End Region

#Region "Property Definitions"
    Public Property Name() As String
        Get
            ' The name prefixes the next file title made by LogStart and every error caption; the
            ' settings file name uses the index, not the name.
            Name = mMyName
        End Get
        Set(ByVal value As String)
            mMyName = value
        End Set
    End Property

    ''' <summary>ログフォルダ</summary>
    Public Property SaveFolder() As String
        Get
            SaveFolder = mLogSettings.SaveFolder
        End Get
        Set(ByVal value As String)
            ' Setters change only the in-memory settings; SaveSettings persists them, and a new
            ' folder is created on the next LogStart through CheckFolder.
            mLogSettings.SaveFolder = value
        End Set
    End Property

    ''' <summary>{SAVEMETHOD_CONTINUANCE(暫定1):ログPC再起動後の継続記録}, {SAVEMETHOD_EVERYTIME(暫定0):毎回新規ログファイル作成}</summary>
    Public Property SaveMethod() As Integer
        Get
            SaveMethod = mLogSettings.SaveMethod
        End Get
        Set(ByVal value As Integer)
            ' Read by LogStart, so a change applies from the next LogStart.
            mLogSettings.SaveMethod = value
        End Set
    End Property

    ''' <summary>{TIMESTAMP_SYNCHRONOUS(暫定0):0秒起点}, {TIMESTAMP_ZEROSTART(暫定1):各周の00秒起点}</summary>
    Public Property TimeStamp() As Integer
        Get
            TimeStamp = mLogSettings.TimeStamp
        End Get
        Set(ByVal value As Integer)
            ' Read on each GetTimeStamp call, so a change applies from the next row.
            mLogSettings.TimeStamp = value
        End Set
    End Property

    ''' <summary>{False}:非周期, {True}:周期</summary>
    Public Property Synchronous() As Boolean
        Get
            Synchronous = mLogSettings.Synchronous
        End Get
        Set(ByVal value As Boolean)
            mLogSettings.Synchronous = value
        End Set
    End Property

    ''' <summary>{LOGTIMING_SYNC(暫定0):同期},{LOGTIMING_FREE(暫定1):非同期}</summary>
    Public Property LogTiming() As Integer
        Get
            LogTiming = mLogSettings.LogTiming
        End Get
        Set(ByVal value As Integer)
            mLogSettings.LogTiming = value
        End Set
    End Property

    ''' <summary>{1:周期(回数),2:...}, {ログ間隔 [c/s]}</summary>
    Public Property LogInterval() As Integer
        Get
            LogInterval = mLogSettings.LogInterval
        End Get
        Set(ByVal value As Integer)
            ' A non-numeric line in the settings file loads as 1.
            mLogSettings.LogInterval = value
        End Set
    End Property

    ''' <summary>{GRAPHSYNC_GET(暫定0):取得元の周期},{GRAPHSYNC_LOG(暫定1):ログ周期}</summary>
    Public Property GraphSync() As Integer
        Get
            GraphSync = mLogSettings.GraphSync
        End Get
        Set(ByVal value As Integer)
            mLogSettings.GraphSync = value
        End Set
    End Property
#End Region

End Class
