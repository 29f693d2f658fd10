' Turns text arriving on up to eight serial ports into values on the form's display labels, plus
' the log, graph and status helpers that work on those labels. Each port's handler reads what has
' arrived and passes it with its device index to DataReceivedSub. That method gathers the text in
' a per-index buffer until a CRLF arrives, then hands the complete lines to DataRequestSub on the
' UI thread. Index 0 is the sending side: devices marked synchronous are logged and graphed
' together with index 0's values rather than on their own arrivals.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Delegate Sub MethodDelegate0(ByVal _index As Integer)
    ''' <summary>
    ''' Matches the signature of DataRequestSub, so DataReceivedSub can pass it to Me.Invoke with an
    ''' index and a received line.
    ''' </summary>
    Private Delegate Sub MethodDelegate1(ByVal _index As Integer, ByVal _recv As String)
    Private Delegate Sub MethodDelegate2(ByVal _index As Integer, ByVal _close As Boolean)

    ''' <summary>受信したテキストデータをラベルにセット</summary>
    Private Sub ReflectDatatoLabel(ByVal _index As Integer, ByVal _recv As String)

        ' Only the first two comma-separated fields are used and any further fields are ignored.
        ' For example, "1.5,abc" shows "1.5" in the first label and "0.00" in the second, because
        ' "abc" is not numeric.
        Dim _datas() As String = _recv.Split(","c)      '文字列を分割
        Dim _str As String = ""

        Try
            '受信データからラベルにセットするものを生成
            If 1 < _datas.Length Then
                '2個以上の要素
                If Not IsNumeric(_datas(0)) Then
                    ' A non-numeric field is not shown raw: it is replaced by a signed value or by
                    ' "0.00".
                    _datas(0) = ReflectDatatoLabelSub(_datas(0))
                End If
                If Not IsNumeric(_datas(1)) Then
                    _datas(1) = ReflectDatatoLabelSub(_datas(1))
                End If
            ElseIf 0 < _datas.Length Then
                '1個の要素
                If Not IsNumeric(_datas(0)) Then
                    _datas(0) = ReflectDatatoLabelSub(_datas(0))
                End If
                ' With a single field, the array is grown to two elements so that the second label
                ' always gets "0.00".
                ReDim Preserve _datas(0 To 1)
                _datas(1) = "0.00"
            Else
                '要素なし
                ReDim _datas(0 To 1)
                _datas(0) = "0.00"
                _datas(1) = "0.00"
            End If
            ' A trailing decimal point is dropped before display, so "12." is shown as "12".
            If Strings.Right(_datas(0), 1) = "." Then
                _datas(0) = Strings.Left(_datas(0), _datas(0).Length - 1)
            End If
            mLabelDisplay1(_index).Text = _datas(0)
            If Strings.Right(_datas(1), 1) = "." Then
                _datas(1) = Strings.Left(_datas(1), _datas(1).Length - 1)
            End If
            mLabelDisplay2(_index).Text = _datas(1)

        Catch ex As Exception
            ' Any failure is reported in a dialog, and the labels keep whatever was set before the
            ' error.
            MessageBox.Show(ex.Message, "Err:frmMain.ReflectDatatoLabel", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Recovers a negative value whose minus sign is separated from the digits. For example, "-
    ''' 2.5" becomes "2.5" after dropping the first character and trimming, and is returned as
    ''' "-2.5". Any other non-numeric text gives "0.00".
    ''' </summary>
    Private Function ReflectDatatoLabelSub(ByVal _str As String) As String

        Dim _tmp As String = ""
        Dim _val As String = "0.00"

        If Strings.Left(_str, 1) = "-" Then
            '正負の符号をラベルに渡す
            _tmp = Mid(_str, 2)
            _tmp = Trim(_tmp)
            If IsNumeric(_tmp) = True Then
                _val = "-" & _tmp
            End If
        End If
        Return _val

    End Function

    ''' <summary>
    ''' Returns the time part of the log timestamp so the caller can label graph points. WriteData
    ''' and GetTimeStamp are expected to give "date time" separated by a space, and element 1 of the
    ''' split is taken. If an exception occurs, whatever _str held at that point is returned.
    ''' </summary>
    Private Function WriteLog(ByVal _index As Integer) As String

        Dim _i As Integer
        Dim _str As String = ""
        Dim _write As String = ""
        Dim _date As String = ""
        Dim _time As String = ""
        Dim _tmp() As String

        Try
            If mCheckDataLog(_index).Checked Then
                If _index = 0 Then
                    '送信側のログから出力処理
                    '送信側の値をセット
                    _write = mLabelDisplay1(_index).Text & "," & mLabelDisplay2(_index).Text
                    ' A single log row for index 0 holds its two values, followed by two values
                    ' for each synchronous device whose log box is checked, in index order.
                    For _i = 1 To MAX_DEVICE_INDEX
                        If mDataLog(_i).Synchronous Then
                            If mCheckDataLog(_i).Checked Then
                                '対象モジュールの値をセット
                                '同期測定を行っている場合、ログ値を連結
                                _write = _write & "," & mLabelDisplay1(_i).Text & "," & mLabelDisplay2(_i).Text
                            End If
                        End If
                    Next
                    _str = mDataLog(_index).WriteData(_write)
                Else
                    ' A synchronous device writes nothing here. Its values reach the log only
                    ' through the index 0 row, so it just reports the current time.
                    If mDataLog(_index).Synchronous Then
                        '同期測定モジュールは送信側のログ出力時に同時に行う
                        mDataLog(_index).GetTimeStamp(_date, _time)
                        _str = _date & " " & _time
                    Else
                        _write = mLabelDisplay1(_index).Text & "," & mLabelDisplay2(_index).Text
                        _str = mDataLog(_index).WriteData(_write)
                    End If
                End If
                _tmp = _str.Split(" "c)
                _str = _tmp(1)
            Else
                '時刻だけでも返す
                mDataLog(_index).GetTimeStamp(_date, _str)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:frmMain.WriteLog", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return _str

    End Function

    ''' <summary>
    ''' Adds the current label values as a point to the index's graph, then redraws the picture if
    ''' it is the one being viewed.
    ''' </summary>
    Private Sub DrawGraph(ByVal _index As Integer, Optional ByVal _time As String = "")

        Dim _i As Integer

        Try
            If _index = 0 Then
                '送信データに関する処理
                mGraphic(_index).EntryData(mLabelDisplay1(_index).Text, mLabelDisplay2(_index).Text, _time)
                ' Synchronous devices get their points here, stamped with index 0's time, so their
                ' series stay aligned with the sending side.
                For _i = 1 To MAX_DEVICE_INDEX
                    If mDataLog(_i).Synchronous Then
                        mGraphic(_i).EntryData(mLabelDisplay1(_i).Text, mLabelDisplay2(_i).Text, _time)
                    End If
                Next

            Else
                ' The empty branch stops a synchronous device from adding a second point when its
                ' own data arrives.
                If mDataLog(_index).Synchronous Then
                Else
                    mGraphic(_index).EntryData(mLabelDisplay1(_index).Text, mLabelDisplay2(_index).Text, _time)
                End If
            End If
            ' The picture is redrawn only while the graph tab is selected and the device combo's
            ' selected index equals _index. Otherwise the data is still stored but not drawn.
            If Me.tabMain.TabPages(Me.tabMain.SelectedIndex).Tag = TABPAGE_GRAPHIC_TAG Then
                'グラフ表示タブが表示中の場合
                If Me.cmbDeviceName.SelectedIndex = _index Then
                    '選択中の送信元のデータの場合、表示中のデバイスと比較してみて一致したら
                    Me.picGraph.Image = mGraphic(_index).DrawGraph
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:frmMain.DrawGraph", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub ReflectComStatus(ByVal _index As Integer, ByVal _status As String)

        Try
            ' Only the closed and running statuses change the label. Any other status text leaves
            ' the text and color as they were.
            Select Case _status
                Case COMSTAT_CLOSE
                    mLabelStatus(_index).Text = _status
                    mLabelStatus(_index).BackColor = COLOR_COMSTAT_UNCONNECTED
                Case COMSTAT_RUNNING
                    mLabelStatus(_index).Text = _status
                    mLabelStatus(_index).BackColor = COLOR_COMSTAT_RUNNING
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:frmMain.ReflectComStatus", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub chkRequest_CheckedChanged(ByVal sender As System.Object,
                                          ByVal e As System.EventArgs) Handles chkRequest1.CheckedChanged,
                                                                               chkRequest2.CheckedChanged,
                                                                               chkRequest3.CheckedChanged,
                                                                               chkRequest4.CheckedChanged,
                                                                               chkRequest5.CheckedChanged,
                                                                               chkRequest6.CheckedChanged,
                                                                               chkRequest7.CheckedChanged,
                                                                               chkRequest8.CheckedChanged

        ' Every request checkbox shares this handler. Its Tag holds the device index that selects
        ' the matching controls in the arrays.
        Dim _checkbox As CheckBox = DirectCast(sender, CheckBox)
        Dim _index As Integer = CInt(_checkbox.Tag)
        Dim _i As Integer

        '要求周期関連のバリューとチェックボックスの設定
        Call Me.EnableRequestCheckBox(_index, _checkbox.Checked)

        If _index = 0 Then
            'チェックマークが外されたときのみ、同期測定も無効する
            For _i = 1 To MAX_DEVICE_INDEX
                ' Synchronous checkboxes are changed only for devices whose port is closed, so an
                ' open port keeps its current setting.
                If Not mSerialPort(_i).IsOpen Then
                    mCheckSynchronous(_i).Enabled = _checkbox.Checked
                    If Not _checkbox.Checked Then mCheckSynchronous(_i).Checked = False
                End If
            Next _i
        End If

    End Sub

    ''' <summary>
    ''' A device in synchronous measurement always has its monitoring and send-period inputs
    ''' disabled, whatever the request checkbox says. Otherwise the inputs follow the request
    ''' checkbox.
    ''' </summary>
    Private Sub EnableRequestCheckBox(ByVal _index As Integer, ByVal _checked As Boolean)

        If mCheckSynchronous(_index).Checked Then
            'チェックされている場合、同期測定にチェックが入っているので
            '（このとき、TAG=0のchkRequestEnabledも可能状態になっている）
            mNudMonitoring(_index).Enabled = False
            mNudSendPeriod(_index).Enabled = False
        Else
            mNudMonitoring(_index).Enabled = _checked
            mNudSendPeriod(_index).Enabled = _checked
        End If

    End Sub

    Private Sub SerialPort1_DataReceived(ByVal sender As Object,
                                         ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        ' Runs on the port's event thread rather than the UI thread. The device index passed on is
        ' the port number minus one, as in the handlers below.
        Dim _recv As String = SerialPort1.ReadExisting
        DataReceivedSub(0, _recv)

    End Sub

    Private Sub SerialPort2_DataReceived(ByVal sender As Object,
                                         ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort2.DataReceived

        Dim _recv As String = SerialPort2.ReadExisting
        DataReceivedSub(1, _recv)

    End Sub

    Private Sub SerialPort3_DataReceived(ByVal sender As Object,
                                         ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort3.DataReceived

        Dim _recv As String = SerialPort3.ReadExisting
        DataReceivedSub(2, _recv)

    End Sub

    Private Sub SerialPort4_DataReceived(ByVal sender As Object,
                                         ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort4.DataReceived

        Dim _recv As String = SerialPort4.ReadExisting
        DataReceivedSub(3, _recv)

    End Sub

    Private Sub SerialPort5_DataReceived(ByVal sender As Object,
                                         ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort5.DataReceived

        Dim _recv As String = SerialPort5.ReadExisting
        DataReceivedSub(4, _recv)

    End Sub

    Private Sub SerialPort6_DataReceived(ByVal sender As Object,
                                         ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort6.DataReceived

        Dim _recv As String = SerialPort6.ReadExisting
        DataReceivedSub(5, _recv)

    End Sub

    Private Sub SerialPort7_DataReceived(ByVal sender As Object,
                                         ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort7.DataReceived

        Dim _recv As String = SerialPort7.ReadExisting
        DataReceivedSub(6, _recv)

    End Sub

    Private Sub SerialPort8_DataReceived(ByVal sender As Object,
                                         ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort8.DataReceived

        Dim _recv As String = SerialPort8.ReadExisting
        DataReceivedSub(7, _recv)

    End Sub

    Private Sub DataReceivedSub(ByVal _index As Integer, ByVal _recv As String)

        Dim _cr As Integer
        Dim _data As String
        Dim _deleg0 As MethodDelegate1

        ' Text is appended first because a single read may end partway through a line.
        mRecvBuff(_index) = mRecvBuff(_index) & _recv
        ' InStrRev finds the last CRLF, so several complete lines that arrived together are passed
        ' on as one string still joined by CRLF. For example, a buffer of "1.23,4.56" & vbCrLf
        ' gives _cr = 10 and _data = "1.23,4.56". What follows the last CRLF stays in the buffer
        ' for the next read.
        _cr = InStrRev(mRecvBuff(_index), vbCrLf)
        If 0 < _cr Then
            '文字列が1行分相当そろったかどうか
            _data = Mid(mRecvBuff(_index), 1, _cr - 1)
            ' The DataReceived event is raised off the UI thread, so the call is marshalled.
            ' Invoke waits for DataRequestSub to finish before the buffer is trimmed.
            If Me.InvokeRequired Then
                '委任で呼び出すメソッドの指定
                _deleg0 = AddressOf DataRequestSub
                Me.Invoke(_deleg0, _index, _data)
            Else
                Call DataRequestSub(_index, _data)
            End If
            ' Keeps only what follows the CRLF: _cr + 2 skips both the CR and the LF. When the
            ' CRLF ends the buffer, Mid returns an empty string.
            mRecvBuff(_index) = Mid(mRecvBuff(_index), _cr + 2)
        End If

    End Sub

    ''' <summary>subフォルダのパスを取り出す</summary>
    Public ReadOnly Property SubFilePath() As String
        Get
            ' Returns the stored subfolder path from mSubPath without checking it.
            Return mSubPath
        End Get
    End Property

End Class
