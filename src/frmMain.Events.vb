' Keeps up to eight serial device slots on the main form, where slot 0 is the master and other
' slots can follow it through their synchronous check boxes. A port button goes through PortOpen,
' which either toggles the plain cyclic port or opens and closes the request-mode port together
' with the synced slots. PortOpenAfter, PortOpenReady and PortCloseEnd then call
' EnableRequestStart, which starts the log, clears graphs, arms the per-slot timers and locks the
' settings controls. Timer callbacks check the send period and a per-slot busy flag, then poll
' devices on the UI thread; each reply is shown, logged and graphed. The graph tab edits each
' slot's Y range and two alarm levels, keeping the alarms inside the range. Per-slot settings are
' saved to text files in a fixed line order.
Option Explicit On
Imports System
Imports System.IO
Imports System.Threading
Imports System.Threading.Timer


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Save Settings"
    ''' <summary>
    ''' Writes ten lines in a fixed order: device name, two display names, monitoring value, send
    ''' period, data log flag, sync flag, graph Y max, Y min and request flag. Any reader must use
    ''' the same order. The file title is FILETITLE_SETTINGS, then the slot index, then
    ''' FILEEXT_SETTINGS; slot 2 gives FILETITLE_SETTINGS &amp; "2" &amp; FILEEXT_SETTINGS.
    ''' </summary>
    Public Sub SaveSettings(ByVal _index As Integer)
        Dim fileExist As Boolean = False
        Dim filePath As String = ""
        Dim fileTitle As String = FILETITLE_SETTINGS & _index & FILEEXT_SETTINGS
        Try
            filePath = mMainPath
            ' Adds the separator only when it is missing, so the sub path is neither doubled nor
            ' glued onto the last folder name.
            If Strings.Right(filePath, 1) <> "\" Then
                filePath = filePath & "\"
            End If
            filePath = filePath & SubFilePath
            fileExist = File.Exists(filePath & fileTitle)
            ' If the file cannot be created, fileExist stays False and nothing is written;
            ' CreateFile has already shown its own error message.
            If fileExist = False Then fileExist = CreateFile(filePath, fileTitle)
            If fileExist Then
                ' Append is False, so each save replaces the whole file.
                Using writer As New System.IO.StreamWriter(filePath & fileTitle, False, mEncoding)
                    With writer
                        .NewLine = ControlChars.CrLf
                        ' Empty name fields get their defaults written back into the form as well.
                        ' The device default uses index + 1, so slot 0 becomes
                        ' INIT_FORM_DEVICENAME & "1".
                        If mTextDeviceName(_index).Text = "" Then mTextDeviceName(_index).Text = INIT_FORM_DEVICENAME & (_index + 1)
                        .WriteLine(mTextDeviceName(_index).Text)
                        If mTextDisp1Name(_index).Text = "" Then mTextDisp1Name(_index).Text = INIT_FORM_DISP1NAME
                        .WriteLine(mTextDisp1Name(_index).Text)
                        If mTextDisp2Name(_index).Text = "" Then mTextDisp2Name(_index).Text = INIT_FORM_DISP2NAME
                        .WriteLine(mTextDisp2Name(_index).Text)
                        ' Numeric and Boolean values go out through their default string forms;
                        ' for example, a checked box is written as True.
                        .WriteLine(mNudMonitoring(_index).Value)
                        .WriteLine(mNudSendPeriod(_index).Value)
                        .WriteLine(mCheckDataLog(_index).Checked)
                        .WriteLine(mCheckSynchronous(_index).Checked)
                        .WriteLine(mGraphic(_index).ScaleYMax)
                        .WriteLine(mGraphic(_index).ScaleYMin)
                        .WriteLine(mCheckRequest(_index).Checked)
                    End With
                End Using
            End If
        Catch ex As Exception
            ' Errors are reported but not rethrown, so the caller cannot tell that a save failed.
            Call MessageBox.Show(ex.Message, fileTitle & " Err:frmMain.SaveSettings", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


#Region "File open/create"
    ''' <summary>
    ''' Creates the folder chain and an empty file only when the file is absent. The result is
    ''' re-read from disk, so it is also True when the file already existed, and False after any
    ''' failure.
    ''' </summary>
    Private Function CreateFile(ByVal _filePath As String, ByVal _fileTitle As String) As Boolean
        Dim _stream As System.IO.FileStream = Nothing
        Try
            If File.Exists(_filePath & _fileTitle) = False Then
                Try
                    Directory.CreateDirectory(_filePath)
                    _stream = File.Create(_filePath & _fileTitle)
                Finally
                    ' Closes the new handle right away so that the StreamWriter in SaveSettings
                    ' can open the same file.
                    If _stream IsNot Nothing Then _stream.Close()
                End Try
            End If
        Catch ex As Exception
            Call MessageBox.Show(ex.Message, _fileTitle & " Err:frmMain.CreateFile", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If _stream IsNot Nothing Then _stream.Dispose()
        End Try
        ' Checking the disk again makes the result match what actually exists, whether or not an
        ' exception was shown.
        Return File.Exists(_filePath & _fileTitle)
    End Function

#End Region


#Region "Menu Click"

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Call Me.Close()
    End Sub

    ''' <summary>
    ''' Serves all eight port menu items; each item's Tag holds its slot index. After the dialog
    ''' closes, the cyclic port copy and the port label are refreshed whatever the dialog returned.
    ''' </summary>
    Private Sub mnuPortSettingsDeviceN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            mnuPortSettings1.Click, mnuPortSettings2.Click, mnuPortSettings3.Click, mnuPortSettings4.Click, _
            mnuPortSettings5.Click, mnuPortSettings6.Click, mnuPortSettings7.Click, mnuPortSettings8.Click
        Dim index As Integer
        Try
            index = CInt(CType(sender, ToolStripItem).Tag)
            Using frm As New frmPortSettings(mSerialPort(index), CType(sender, ToolStripItem).Text)
                Call frm.ShowDialog()
            End Using
            ' The dialog receives mSerialPort(index); this step mirrors its parameters into
            ' mSerialPortCyc(index), so both port objects hold the same name and line settings.
            Call SetSerialPortCyc(index)
            mLabelPortName(index).Text = mSerialPort(index).PortName
        Catch ex As Exception
            Call MessageBox.Show(ex.Message, "Err:frmMain.mnuPortSettingsDeviceN_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the port name, baud rate, data bits, stop bits, parity and handshake. CInt and CType
    ''' convert each value into the types the cyclic port takes.
    ''' </summary>
    Private Sub SetSerialPortCyc(ByVal _index As Integer)
        mSerialPortCyc(_index).PortName = mSerialPort(_index).PortName
        mSerialPortCyc(_index).BaudRate = CInt(mSerialPort(_index).BaudRate)
        mSerialPortCyc(_index).DataBits = CInt(mSerialPort(_index).DataBits)
        mSerialPortCyc(_index).StopBits = CType(mSerialPort(_index).StopBits, System.IO.Ports.StopBits)
        mSerialPortCyc(_index).Parity = CType(mSerialPort(_index).Parity, System.IO.Ports.Parity)
        mSerialPortCyc(_index).Handshake = CType(mSerialPort(_index).Handshake, System.IO.Ports.Handshake)
    End Sub

    ''' <summary>
    ''' Serves all eight log menu items. It passes the slot's log object, its index and the menu
    ''' caption to the log settings dialog.
    ''' </summary>
    Private Sub mnuLogSettingsN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            mnuLogSettings1.Click, mnuLogSettings2.Click, mnuLogSettings3.Click, mnuLogSettings4.Click, _
            mnuLogSettings5.Click, mnuLogSettings6.Click, mnuLogSettings7.Click, mnuLogSettings8.Click
        Dim index As Integer
        Try
            index = CInt(CType(sender, ToolStripItem).Tag)
            Using frm As New frmLogSettings(mDataLog(index), index, CType(sender, ToolStripItem).Text)
                Call frm.ShowDialog()
            End Using
        Catch ex As Exception
            Call MessageBox.Show(ex.Message, "Err:frmMain.mnuLogSettingsN_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


#Region "chkSynchronous CheckedChanged event"

    ''' <summary>
    ''' Slot 0 is ignored because the master's own sync box does not lock the master's controls;
    ''' only follower slots react.
    ''' </summary>
    Private Sub chkSynchronousN_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            chkSynchronous1.CheckedChanged, chkSynchronous4.CheckedChanged, chkSynchronous3.CheckedChanged, chkSynchronous2.CheckedChanged, _
            chkSynchronous7.CheckedChanged, chkSynchronous6.CheckedChanged, chkSynchronous8.CheckedChanged, chkSynchronous5.CheckedChanged
        Dim index As Integer = CInt(CType(sender, CheckBox).Tag)
        If index <> 0 Then
            Call EnableSyncCheckBox(index, CType(sender, CheckBox).Checked)
        End If
    End Sub

    ''' <summary>
    ''' A synced slot loses its monitoring, send period and open button, because its port is driven
    ''' by slot 0. On uncheck, the open button always comes back, but the two period controls return
    ''' only when the slot's request box is checked.
    ''' </summary>
    Private Sub EnableSyncCheckBox(ByVal _index As Integer, ByVal _checked As Boolean)
        If _checked Then
            mNudMonitoring(_index).Enabled = False
            mNudSendPeriod(_index).Enabled = False
            mButtonPortOpen(_index).Enabled = False
        Else
            mButtonPortOpen(_index).Enabled = True
            If mCheckRequest(_index).Checked Then
                mNudMonitoring(_index).Enabled = True
                mNudSendPeriod(_index).Enabled = True
            End If
        End If
    End Sub

#End Region


#Region "Port Open/Close"

    ''' <summary>
    ''' Every open button shares this handler, and the button's Tag gives the slot.
    ''' </summary>
    Private Sub btnPortOpenN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            btnPortOpen1.Click, btnPortOpen4.Click, btnPortOpen3.Click, btnPortOpen2.Click, _
            btnPortOpen7.Click, btnPortOpen6.Click, btnPortOpen8.Click, btnPortOpen5.Click
        Dim index As Integer = CInt(CType(sender, Button).Tag)
        Call PortOpen(index)
    End Sub

    ''' <summary>
    ''' With neither request nor sync checked, the cyclic port is used; otherwise the request-mode
    ''' port is used. _close reaches only PortOpenEnq, while PortOpenCyc always toggles by the
    ''' port's current state.
    ''' </summary>
    Private Sub PortOpen(ByVal _index As Integer, Optional ByVal _close As Boolean = False)
        If mCheckRequest(_index).Checked = False And mCheckSynchronous(_index).Checked = False Then
            Call PortOpenCyc(_index)
        Else
            Call PortOpenEnq(_index, _close)
        End If
    End Sub

    ''' <summary>
    ''' Opens the slot's port when it is closed and not forced shut; otherwise closes it. For the
    ''' master, each synced slot then follows the master's resulting state. The returned value is
    ''' the result of the last open or close performed. Example: master opens, slots 2 and 5 synced,
    ''' slot 2 already open: only slot 5 is opened, ret is its result, and slots 0, 2 and 5 are
    ''' refreshed.
    ''' </summary>
    Private Function PortOpenEnq(ByVal _index As Integer, Optional ByVal _close As Boolean = False) As Boolean
        ' A VB array bound is inclusive, so this holds MAX_DEVICE_INDEX + 1 flags, one per slot,
        ' marking which slots need a UI refresh.
        Dim syncChecked(MAX_DEVICE_INDEX) As Boolean
        Dim i As Integer
        Dim ret As Boolean = False
        If mSerialPort(_index).IsOpen = False And _close = False Then
            'port open
            ret = mSerialPort(_index).PortOpen()
        Else
            'port close
            ret = mSerialPort(_index).PortClose()
        End If
        syncChecked(_index) = True
        If _index = 0 Then
            For i = 1 To MAX_DEVICE_INDEX
                If mCheckSynchronous(i).Checked Then
                    ' Tests the master's actual state after its open or close, not the requested
                    ' action, so a failed master open closes the synced slots instead of opening
                    ' them.
                    If mSerialPort(_index).IsOpen Then
                        If mSerialPort(i).IsOpen Then
                            'no action
                        Else
                            ret = mSerialPort(i).PortOpen()
                        End If
                    Else
                        If mSerialPort(i).IsOpen Then
                            ret = mSerialPort(i).PortClose()
                        Else
                            'no action
                        End If
                    End If
                    syncChecked(i) = True
                Else
                    syncChecked(i) = False
                End If
            Next i
        End If
        ' The UI refresh runs only after every port has changed, because EnableRequestStart reads
        ' other slots' IsOpen when it re-enables sync boxes.
        For i = 0 To MAX_DEVICE_INDEX
            If syncChecked(i) Then Call PortOpenAfter(i)
        Next i
        Return ret
    End Function

    ''' <summary>
    ''' Opens or closes the cyclic port after first checking that its name is in the system port
    ''' list. Both directions discard the buffers and drain any leftover bytes. The return value is
    ''' the port's IsOpen after the attempt.
    ''' </summary>
    Private Function PortOpenCyc(ByVal _index As Integer) As Boolean
        Dim s As String
        Dim PortNames() As String
        Dim ret As Boolean = False
        PortNames = System.IO.Ports.SerialPort.GetPortNames()
        Try
            ' With no ports present, ret stays False and the missing-port warning is shown.
            If 0 < PortNames.Count Then
                For i As Integer = 0 To PortNames.Count - 1
                    If PortNames(i) = mSerialPortCyc(_index).PortName Then
                        ret = True
                        Exit For
                    End If
                Next i
            End If
            If ret = False Then
                Call MessageBox.Show(mSerialPortCyc(_index).PortName & "が存在しません。", _
                                 "ポートオープンエラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Leaving the Try skips the open and close, but the function still returns the
                ' port's current IsOpen.
                Exit Try
            End If
            If mSerialPortCyc(_index).IsOpen = False Then
                'port open
                mSerialPortCyc(_index).Open()
                mSerialPortCyc(_index).DiscardOutBuffer()
                mSerialPortCyc(_index).DiscardInBuffer()
                ' Reads whatever arrived after the discard, so the first poll starts from an empty
                ' input buffer.
                s = If(0 < mSerialPortCyc(_index).BytesToRead, mSerialPortCyc(_index).ReadExisting(), "")
                Call PortOpenReady(_index)
            Else
                'port close
                mSerialPortCyc(_index).DiscardOutBuffer()
                mSerialPortCyc(_index).DiscardInBuffer()
                s = If(0 < mSerialPortCyc(_index).BytesToRead, mSerialPortCyc(_index).ReadExisting(), "")
                ' The port is closed only after draining, and PortCloseEnd then stops the slot's
                ' timers and unlocks its controls.
                mSerialPortCyc(_index).Close()
                Call PortCloseEnd(_index)
            End If
        Catch ex As Exception
            Call MessageBox.Show(ex.Message, "Err:frmMain.PortOpenCyc", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return mSerialPortCyc(_index).IsOpen
    End Function

    ''' <summary>
    ''' Picks the start or stop UI path from mSerialPort's real state rather than from what was
    ''' requested. The return value stays False.
    ''' </summary>
    Private Function PortOpenAfter(ByVal _index As Integer) As Boolean
        Dim ret As Boolean = False
        Try
            If mSerialPort(_index).IsOpen Then
                'port open
                Call PortOpenReady(_index)
            Else
                'port close
                Call PortCloseEnd(_index)
            End If
        Catch ex As Exception
            Call MessageBox.Show(ex.Message, "Err:frmMain.PortOpen", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ret
    End Function

#End Region


#Region "Port Open/close方法 共通部"

    ''' <summary>
    ''' Shared by both port paths, so a cyclic port also arms the timers and starts logging. The
    ''' button caption flips to the close text and the status shows running.
    ''' </summary>
    Private Sub PortOpenReady(ByVal _index As Integer)
        Call EnableRequestStart(_index, True)
        mButtonPortOpen(_index).Text = CAPTION_BUTTON_CLOSE
        Call ReflectComStatus(_index, COMSTAT_RUNNING)
    End Sub

    ''' <summary>
    ''' Reverses PortOpenReady: stops the timers, unlocks the settings and shows the open caption
    ''' and the closed status.
    ''' </summary>
    Private Sub PortCloseEnd(ByVal _index As Integer)
        Call EnableRequestStart(_index, False)
        mButtonPortOpen(_index).Text = CAPTION_BUTTON_OPEN
        Call ReflectComStatus(_index, COMSTAT_CLOSE)
    End Sub

#End Region


#Region "TextBox Change"

    ''' <summary>
    ''' Passes a device name change on to that slot's menu items, port name and log name. For slot
    ''' 0, every sync box caption becomes the master's name plus CAPTION_CHECK_SYNC; the loop starts
    ''' at 0, so the master's own box is included.
    ''' </summary>
    Private Sub txtDeviceNameN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            txtDeviceName1.TextChanged, txtDeviceName2.TextChanged, txtDeviceName3.TextChanged, txtDeviceName4.TextChanged, _
            txtDeviceName5.TextChanged, txtDeviceName6.TextChanged, txtDeviceName7.TextChanged, txtDeviceName8.TextChanged
        Dim box As TextBox
        Dim index, i As Integer
        Try
            box = CType(sender, TextBox)
            index = CInt(box.Tag)
            If index = 0 Then
                For i = index To mCheckSynchronous.Length - 1
                    If mCheckSynchronous(i) IsNot Nothing Then
                        mCheckSynchronous(i).Text = box.Text & CAPTION_CHECK_SYNC
                    End If
                Next i
            End If
            ' The IsNot Nothing checks skip slots whose array entries are not set.
            If mMenuPortSettings(index) IsNot Nothing Then mMenuPortSettings(index).Text = box.Text
            If mMenuLogSettings(index) IsNot Nothing Then mMenuLogSettings(index).Text = box.Text
            If mSerialPort(index) IsNot Nothing Then mSerialPort(index).Name = box.Text
            If mDataLog(index) IsNot Nothing Then mDataLog(index).Name = box.Text
        Catch ex As Exception
            Call MessageBox.Show(ex.Message, "Err:frmMain.txtDeviceNameN_TextChanged", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


#Region "Timer Tick"

    ''' <summary>
    ''' Timer callback; _arg carries the slot index. A tick first has to pass CheckRequestPeriod and
    ''' the mFlagRequest busy guard. The master polls itself and every synced open slot. A synced
    ''' follower polls nothing on its own tick, because the master's tick serves it. InvokeRequired
    ''' decides whether DataRequest is marshalled to the UI thread.
    ''' </summary>
    Public Sub timSendPeriodN_Tick(ByVal _arg As Object)
        Dim i As Integer
        Dim openchk As String = "ポート" & mSerialPort(i).PortName & "がオープンされていません。" & vbCrLf & _
                                "接続を確認してください。"
        Dim md As MethodDelegate0
        Dim index As Integer
        Try
            md = New MethodDelegate0(AddressOf DataRequest)
            index = CInt(_arg)
            If CheckRequestPeriod(index) = False Then Exit Sub
            ' A tick that arrives while the previous one for this slot is still running is
            ' dropped, not queued.
            If mFlagRequest(index) Then Exit Sub
            mFlagRequest(index) = True
            If index = 0 Then
                ' Runs from the highest slot down, so the master itself is polled last.
                For i = MAX_DEVICE_INDEX To 0 Step -1
                    If mCheckSynchronous(i).Checked Or i = index Then
                        If mSerialPort(i).IsOpen Then
                            If Me.InvokeRequired Then
                                ' Invoke waits for DataRequest to finish, so the busy flag stays
                                ' set until every poll of this tick is done.
                                Call Me.Invoke(md, New Object() {i})
                            Else
                                Call DataRequest(i)
                            End If
                        End If
                    End If
                Next i
            Else
                If mCheckSynchronous(index).Checked = False Then
                    If mSerialPort(index).IsOpen Then
                        If Me.InvokeRequired Then
                            Call Me.Invoke(md, New Object() {index})
                        Else
                            Call DataRequest(index)
                        End If
                    End If
                End If
            End If
            mFlagRequest(index) = False
        Catch ex As Exception
            Call MessageBox.Show(ex.Message, "Err:frmMain.timSendPeriodN_Tick", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stops its own timer first, so it fires once per start, then shuts the port through PortOpen
    ''' with _close True on the UI thread. EnableRequestStart arms it with the monitoring delay only
    ''' when request mode is on.
    ''' </summary>
    Public Sub timMonitoringN_Tick(ByVal _arg As Object)
        Dim mdo As MethodDelegate2
        Dim index As Integer
        Try
            mdo = New MethodDelegate2(AddressOf PortOpen)
            index = CInt(_arg)
            mTimerMonitoring(index).TTStop()
            If Me.InvokeRequired Then
                Call Me.Invoke(mdo, New Object() {index, True})
            Else
                Call PortOpen(index, True)
            End If
        Catch ex As Exception
            Call MessageBox.Show(ex.Message, "Err:frmMain.timMonitoringN_Tick", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region


#Region "Graph TabControl"

    ''' <summary>
    ''' Runs when the tab whose Tag is TABPAGE_GRAPHIC_TAG is shown. It rebuilds the device list
    ''' from the enabled groups and keeps the previous position, or uses 0 if nothing was selected.
    ''' Other handlers use a combo position directly as the mGraphic index.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        Dim selectedIndex, i As Integer
        If tabMain.TabPages(tabMain.SelectedIndex).Tag = TABPAGE_GRAPHIC_TAG Then
            ' Saved before clearing, because removing every item resets SelectedIndex to -1.
            selectedIndex = cmbDeviceName.SelectedIndex
            While 0 < cmbDeviceName.Items.Count
                cmbDeviceName.Items.RemoveAt(0)
            End While
            For i = 0 To mGroupDevice.Length - 1
                If mGroupDevice(i).Enabled Then
                    cmbDeviceName.Items.Add(mTextDeviceName(i).Text)
                End If
            Next i
            If selectedIndex = -1 AndAlso 0 < cmbDeviceName.Items.Count Then
                selectedIndex = 0
            End If
            ' After clearing, the index is -1, so any real position fires
            ' cmbDeviceName_SelectedIndexChanged, which fills the fields and draws the graph.
            cmbDeviceName.SelectedIndex = selectedIndex
        End If
    End Sub

    Private Sub cmbDeviceName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDeviceName.SelectedIndexChanged
        Dim selectedIndex As Integer
        selectedIndex = CType(sender, ComboBox).SelectedIndex
        If -1 < selectedIndex Then Call ReflectGraphArea(selectedIndex)
    End Sub

    ''' <summary>
    ''' Copies the slot's Y range and alarm levels into the edit boxes and redraws the picture from
    ''' that slot's graph.
    ''' </summary>
    Private Sub ReflectGraphArea(ByVal _selectedIndex As Integer)
        If -1 < _selectedIndex Then
            txtGrAreaH.Text = CStr(mGraphic(_selectedIndex).ScaleYMax)
            txtGrAreaL.Text = CStr(mGraphic(_selectedIndex).ScaleYMin)
            txtGrAlarm1.Text = mGraphic(_selectedIndex).Comparator1.ToString()
            txtGrAlarm2.Text = mGraphic(_selectedIndex).Comparator2.ToString()
            picGraph.Image = mGraphic(_selectedIndex).DrawGraph()
        End If
    End Sub

    ''' <summary>
    ''' Enter commits the upper limit; the alarms are re-clamped and the graph is redrawn.
    ''' </summary>
    Private Sub txtGrAreaH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGrAreaH.KeyDown
        If e.KeyCode = Keys.Enter Then
            If -1 < cmbDeviceName.SelectedIndex Then
                Dim selectedIndex As Integer = cmbDeviceName.SelectedIndex
                Call ChangeGrAreaH(selectedIndex)
                picGraph.Image = mGraphic(cmbDeviceName.SelectedIndex).DrawGraph()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Non-numeric text, or a value below the current minimum, keeps the old maximum; a value equal
    ''' to the minimum is accepted. Both alarm boxes are then clamped into the new range. Example:
    ''' range 0 to 100 with alarm 1 at 80: entering 50 sets max 50 and alarm 1 50; entering -5 keeps
    ''' 100.
    ''' </summary>
    Private Sub ChangeGrAreaH(ByVal _index As Integer)
        Dim areaH As Double
        If IsNumeric(txtGrAreaH.Text) Then
            areaH = CDbl(txtGrAreaH.Text)
            If areaH < mGraphic(_index).ScaleYMin Then areaH = mGraphic(_index).ScaleYMax
        Else
            areaH = mGraphic(_index).ScaleYMax
        End If
        mGraphic(_index).ScaleYMax = areaH
        txtGrAreaH.Text = CStr(areaH)
        ChangeGrAlarm1(_index)
        ChangeGrAlarm2(_index)
    End Sub

    Private Sub txtGrAreaL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGrAreaL.KeyDown
        If e.KeyCode = Keys.Enter Then
            If -1 < cmbDeviceName.SelectedIndex Then
                Dim selectedIndex As Integer = cmbDeviceName.SelectedIndex
                Call ChangeGrAreaL(selectedIndex)
                picGraph.Image = mGraphic(cmbDeviceName.SelectedIndex).DrawGraph()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of ChangeGrAreaH: non-numeric text, or a value above the maximum, keeps the old
    ''' minimum. Example: range 0 to 100, entering 150 keeps 0, and entering 20 raises any alarm
    ''' below 20 to 20.
    ''' </summary>
    Private Sub ChangeGrAreaL(ByVal _index As Integer)
        Dim areaL As Double
        If IsNumeric(txtGrAreaL.Text) Then
            areaL = CDbl(txtGrAreaL.Text)
            If mGraphic(_index).ScaleYMax < areaL Then areaL = mGraphic(_index).ScaleYMin
        Else
            areaL = mGraphic(_index).ScaleYMin
        End If
        mGraphic(_index).ScaleYMin = areaL
        txtGrAreaL.Text = CStr(areaL)
        ChangeGrAlarm1(_index)
        ChangeGrAlarm2(_index)
    End Sub

    Private Sub txtGrAlarm1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGrAlarm1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If -1 < cmbDeviceName.SelectedIndex Then
                Dim selectedIndex As Integer = cmbDeviceName.SelectedIndex
                Call ChangeGrAlarm1(selectedIndex)
                picGraph.Image = mGraphic(selectedIndex).DrawGraph()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates the alarm 1 text, stores the clamped value and writes the normalized number back
    ''' into the box.
    ''' </summary>
    Private Sub ChangeGrAlarm1(ByVal _index As Integer)
        Dim alarm As Double = CheckGrAlarm(txtGrAlarm1.Text, mGraphic(_index).Comparator1, _index)
        mGraphic(_index).Comparator1 = alarm
        txtGrAlarm1.Text = CStr(alarm)
    End Sub

    Private Sub txtGrAlarm2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGrAlarm2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If -1 < cmbDeviceName.SelectedIndex Then
                Dim selectedIndex As Integer = cmbDeviceName.SelectedIndex
                Call ChangeGrAlarm2(selectedIndex)
                picGraph.Image = mGraphic(selectedIndex).DrawGraph()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as ChangeGrAlarm1, for the second alarm level.
    ''' </summary>
    Private Sub ChangeGrAlarm2(ByVal _index As Integer)
        Dim alarm As Double = CheckGrAlarm(txtGrAlarm2.Text, mGraphic(_index).Comparator2, _index)
        mGraphic(_index).Comparator2 = alarm
        txtGrAlarm2.Text = CStr(alarm)
    End Sub

    ''' <summary>
    ''' Non-numeric text keeps the present value; numbers are clamped to ScaleYMin..ScaleYMax. The
    ''' range is read from the combo-selected slot, which is the slot every caller passes. Example:
    ''' range 0 to 100: "120" gives 100, "-3" gives 0, "abc" gives the old level.
    ''' </summary>
    Private Function CheckGrAlarm(ByVal _alarmNew As String, ByVal _present As Double, ByVal _index As Integer) As Double
        Dim selectedIndex As Integer = cmbDeviceName.SelectedIndex
        Dim newVal As Double
        If Not IsNumeric(_alarmNew) Then
            newVal = _present
        Else
            newVal = CDbl(_alarmNew)
            If mGraphic(selectedIndex).ScaleYMax < newVal Then
                newVal = mGraphic(selectedIndex).ScaleYMax
            ElseIf newVal < mGraphic(selectedIndex).ScaleYMin Then
                newVal = mGraphic(selectedIndex).ScaleYMin
            End If
        End If
        Return newVal
    End Function

#End Region


#Region "Enable Request"

    ''' <summary>
    ''' With _start True and _sync False, it starts the log, may clear the graphs, arms the
    ''' monitoring timer (once, when request mode is on and its value is above 0), resets the busy
    ''' flag, starts the send timer and resets both time baselines. With _start False, it stops both
    ''' timers. Either way, the slot's settings controls are disabled while running and enabled when
    ''' stopped.
    ''' </summary>
    Private Sub EnableRequestStart(ByVal _index As Integer, Optional ByVal _start As Boolean = False, Optional ByVal _sync As Boolean = False)
        Dim endStart = Not _start
        Try
            If _start Then
                Call ReadyDataLog(_index)
                Call ReadyGraphDraw()
                If _sync = False Then
                    If mCheckRequest(_index).Checked AndAlso 0 < mNudMonitoring(_index).Value Then
                        ' The monitoring value is converted to milliseconds with RATE_MINTOSEC;
                        ' the second argument is -1.
                        mTimerMonitoring(_index).TTRun(CInt(mNudMonitoring(_index).Value * 1000 * RATE_MINTOSEC), -1)
                    Else
                        mTimerMonitoring(_index).TTStop()
                    End If
                    mFlagRequest(_index) = False
                    If mCheckRequest(_index).Checked Then
                        ' First due time 0 with TIME_SEND_PERIOD as the interval. The real send
                        ' spacing is enforced by CheckRequestPeriod against mNudSendPeriod.
                        mTimerSendPeriod(_index).TTRun(0, TIME_SEND_PERIOD)
                    End If
                    ' Both baselines start at the open time, so the first request is measured from
                    ' here, and the first reply is due for logging immediately.
                    mRequestDateTime(_index) = System.DateTime.Now
                    mLogDateTime(_index) = System.DateTime.Now
                End If
            Else
                mTimerSendPeriod(_index).TTStop()
                mTimerMonitoring(_index).TTStop()
            End If

            mMenuPortSettings(_index).Enabled = endStart
            mMenuLogSettings(_index).Enabled = endStart
            Call EnableRequestCheckBox(_index, endStart)
            mCheckRequest(_index).Enabled = endStart
            mCheckDataLog(_index).Enabled = endStart

            ' Opening the master locks every sync box; opening a follower locks only its own.
            If _start Then
                If _index = 0 Then
                    For i As Integer = 0 To MAX_DEVICE_INDEX
                        mCheckSynchronous(i).Enabled = endStart
                    Next i
                Else
                    mCheckSynchronous(_index).Enabled = endStart
                End If
            Else
                ' On master close, its own box is unlocked. A follower's box is re-enabled only
                ' when both of its ports are closed, and only if the master is in request mode. On
                ' follower close, its box returns only while the master's port is closed.
                If _index = 0 Then
                    mCheckSynchronous(_index).Enabled = endStart
                    For i As Integer = 1 To MAX_DEVICE_INDEX
                        If mSerialPort(i).IsOpen = False AndAlso _
                           mSerialPortCyc(i).IsOpen = False Then
                            mCheckSynchronous(i).Enabled = mCheckRequest(0).Checked
                        End If
                    Next i
                Else
                    If mSerialPort(0).IsOpen = False Then
                        mCheckSynchronous(_index).Enabled = mCheckRequest(0).Checked
                    End If
                End If
            End If

            mTextDeviceName(_index).Enabled = endStart

        Catch ex As Exception
            Call MessageBox.Show(ex.Message, "Err:frmMain.EnableRequestStart", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the CSV header: CAPTION_LOGTITLE, then "name disp1" and "name disp2" for the slot.
    ''' Example: master A with displays X and Y plus a synced logging slot B with P and Q gives
    ''' CAPTION_LOGTITLE,A X,A Y,B P,B Q. A synchronous follower starts no log of its own; its
    ''' columns appear in the master's header.
    ''' </summary>
    Private Sub ReadyDataLog(ByVal _index As Integer)
        Dim t As String = CAPTION_LOGTITLE & "," & mTextDeviceName(_index).Text & " " & mTextDisp1Name(_index).Text & _
                          "," & mTextDeviceName(_index).Text & " " & mTextDisp2Name(_index).Text
        Dim i As Integer
        Try
            If mCheckDataLog(_index).Checked Then
                If _index = 0 Then
                    For i = 1 To MAX_DEVICE_INDEX
                        If mDataLog(i).Synchronous AndAlso mCheckDataLog(i).Checked Then
                            t = t & "," & mTextDeviceName(i).Text & " " & mTextDisp1Name(i).Text & "," & mTextDeviceName(i).Text & " " & mTextDisp2Name(i).Text
                        End If
                    Next i
                    mDataLog(0).LogStart(t)
                Else
                    If mDataLog(_index).Synchronous = False Then
                        mDataLog(_index).LogStart(t)
                    End If
                End If
            End If
        Catch ex As Exception
            Call MessageBox.Show(ex.Message, "Err:frmMain.ReadyDataLog", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' When chkGraphClear is ticked, opening any one port clears the data of every enabled slot's
    ''' graph, not just that slot's.
    ''' </summary>
    Private Sub ReadyGraphDraw()
        Dim i As Integer
        Try
            If chkGraphClear.Checked Then
                For i = 0 To mGroupDevice.Length - 1
                    If mGroupDevice(i).Enabled Then
                        mGraphic(i).ClearData()
                    End If
                Next i
            End If
        Catch ex As Exception
            Call MessageBox.Show(ex.Message, "Err:frmMain.ReadyGraphDraw", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' True once at least mNudSendPeriod milliseconds have passed since the baseline. The baseline
    ''' then moves forward by exactly one period rather than to now, so timing does not drift, and
    ''' late ticks catch up. Example: period 1000: a tick at +1030 gives True and the baseline
    ''' +1000; a tick at +1500 gives False.
    ''' </summary>
    Private Function CheckRequestPeriod(ByVal _index As Integer) As Boolean
        Dim nowTime As DateTime
        Dim spanTime As TimeSpan
        Dim spanTimeMS As Integer
        Dim ret As Boolean = False
        Try
            nowTime = System.DateTime.Now
            'SPAN
            spanTime = nowTime.Subtract(mRequestDateTime(_index))
            ' CInt throws once the elapsed time exceeds Integer milliseconds; the handler shows
            ' the error and returns False.
            spanTimeMS = CInt(spanTime.TotalMilliseconds)
            If CInt(mNudSendPeriod(_index).Value) <= spanTimeMS Then
                mRequestDateTime(_index) = mRequestDateTime(_index).AddMilliseconds(CDbl(mNudSendPeriod(_index).Value))
                ret = True
            End If
        Catch ex As Exception
            Call MessageBox.Show(ex.Message, "Err:frmMain.CheckRequestPeriod", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Polls only while the count below ERR_NO_RESPONSE holds. A failed poll that reaches the
    ''' limit, or a port already at the limit, is shut through PortOpen with _close True.
    ''' </summary>
    Private Sub DataRequest(ByVal _index As Integer)
        Dim ret As Boolean = False
        Dim recvStr As String = ""
        If _index < 0 Then Exit Sub
        If mSerialPort(_index).IsOpen Then
            If mSerialPort(_index).NoResponse < ERR_NO_RESPONSE Then
                ret = mSerialPort(_index).RequestData(recvStr, -1)
                If ret Then
                    ' Only a successful request hands the received text on for display, logging
                    ' and graphing.
                    Call DataRequestSub(_index, recvStr)
                Else
                    If ERR_NO_RESPONSE <= mSerialPort(_index).NoResponse Then
                        'response check
                        Call PortOpen(_index, True)
                    End If
                End If
            Else
                Call PortOpen(_index, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the reply on the slot's labels. In LOGTIMING_FREE mode, a row is logged only when the
    ''' due time has passed, and the due time then advances by LogInterval minutes; in other modes,
    ''' every reply is logged. GRAPHSYNC_GET draws every reply; otherwise a point is drawn only when
    ''' a row was logged. Example: interval 5 with 10:00 due: a reply at 10:00:02 logs and sets
    ''' 10:05, and a reply at 10:01 does not log.
    ''' </summary>
    Private Sub DataRequestSub(ByVal _index As Integer, ByVal _recv As String)
        Dim writeTime As DateTime = System.DateTime.Now
        ' The clock label used for the graph point; it is replaced by WriteLog's returned value
        ' whenever a row is written.
        Dim timeNow As String = writeTime.ToString("HH:mm:ss")
        Dim ret As Boolean = False
        Call ReflectDatatoLabel(_index, _recv)
        If mDataLog(_index).LogTiming = clsDataLog.LOGTIMING_FREE Then
            If mLogDateTime(_index) <= System.DateTime.Now Then
                mLogDateTime(_index) = mLogDateTime(_index).AddMinutes(CDbl(mDataLog(_index).LogInterval))
                timeNow = WriteLog(_index) 'Data Log
                ret = True
            End If
        Else
            timeNow = WriteLog(_index) 'Data Log
            ret = True
        End If
        If mDataLog(_index).GraphSync = clsDataLog.GRAPHSYNC_GET Then
            Call DrawGraph(_index, timeNow) 'Graph Draw
        Else
            If ret = True Then
                Call DrawGraph(_index, timeNow) 'Graph Draw
            End If
        End If
    End Sub

#End Region

End Class
