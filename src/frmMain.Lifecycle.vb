' Sets up and tears down the per-device state of the main form. On load it picks an icon and
' settings subfolder, then gathers the numbered designer controls into zero-based arrays. It then
' creates the serial, log and graph objects for each device, applies defaults and saved settings
' per device, and attaches receive handlers. The order matters: the arrays must exist before
' CreateInstance reads the device name boxes, and mGraphic must exist before LoadSettings writes
' graph scales. On closing, each enabled device saves its log and port settings, closes its port
' and writes its form settings.
Option Strict On
Option Explicit On

Imports System.IO.Ports
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole startup sequence once; mSubPath must be set before the loop below, because
    ''' LoadSettings builds each settings path from it.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception stops the remaining startup steps at that point and is only reported in a
        ' message box, so the form can open partly initialised.
        Try
            '--- Init reserve
            If APP_INDEX = APP_INDEX_GARVIRIX Then
                ' for GARVIRIX
                mSubPath = FILEPATH_GARVIRIX
                Me.Icon = My.Resources.icon_garvirix
            Else
                ' for BELRIZO
                mSubPath = FILEPATH_BELRIZO
                Me.Icon = My.Resources.icon_belrizo
            End If

            ' create control arrays
            Call CreateControlArray()

            ' create serial, graphic, data log instance
            Call CreateInstance()

            ' init form items
            Call InitFormItems()

            '--- Init all ports
            Dim i As Integer
            ' Covers every device index, including those InitFormItems has hidden, so hidden
            ' devices still get defaults and saved values.
            For i = 0 To MAX_DEVICE_INDEX
                ' default settings
                Call InitSettings(i)

                ' load device settings
                Call LoadSettings(i)

                ' init labels
                mLabelPortName(i).Text = mSerialPort(i).PortName
                ' Every button starts with the open caption, because no port has been opened yet
                ' at this point.
                mButtonPortOpen(i).Text = CAPTION_BUTTON_OPEN

                ' enable or disable sync checkbox
                Call EnableSyncCheckBox(i, mCheckSynchronous(i).Checked)
            Next i

            ' enable master
            For i = 1 To MAX_DEVICE_INDEX
                ' Device 0's request checkbox acts as master: the other devices' sync checkboxes
                ' are usable only while it is checked. When it is unchecked they are also cleared,
                ' overriding any sync flag loaded from their files. The loop starts at 1, so
                ' device 0's own sync box is not touched here.
                mCheckSynchronous(i).Enabled = mCheckRequest(0).Checked
                If mCheckRequest(0).Checked = False Then mCheckSynchronous(i).Checked = False
            Next i

            '--- create callback
            For i = 0 To mSerialPort.Length - 1
                ' Receive handlers are attached only after settings are loaded, so each port
                ' wrapper already carries its saved configuration.
                Call SetSerialPortCyc(i) ' set data received event using buffer array
            Next i

            ' The window title comes from the assembly's product name and version.
            Me.Text = System.Windows.Forms.Application.ProductName & " [v." & System.Windows.Forms.Application.ProductVersion & "]"

        Catch ex As Exception
            ' The caption names the failing method, which separates startup errors from the
            ' per-step handlers called above.
            System.Windows.Forms.MessageBox.Show(ex.Message, "Err:frmMain.frmMain_Load", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows only the first ENABLE_DEVICE_NUMBER devices. The group's Enabled flag set here is what
    ''' FormClosing later checks to decide which devices to save.
    ''' </summary>
    Private Sub InitFormItems()
        '--- disable and invisible
        Dim ena As Boolean

        '--- Init all ports
        Dim i As Integer
        For i = 0 To MAX_DEVICE_INDEX
            ' For example, with ENABLE_DEVICE_NUMBER = 4, indexes 0 to 3 are enabled and visible
            ' and indexes 4 to 7 are disabled and hidden.
            If i < ENABLE_DEVICE_NUMBER Then
                ena = True
            Else
                ena = False
            End If
            ' Device Tab
            mGroupDevice(i).Enabled = ena
            mGroupDevice(i).Visible = ena
            ' Setting Menu
            mMenuPortSettings(i).Enabled = ena
            mMenuPortSettings(i).Visible = ena
            mMenuLogSettings(i).Enabled = ena
            mMenuLogSettings(i).Visible = ena
        Next i

        '--- monitor tab
        tabMain.TabPages.RemoveAt(TABPAGE_MONITOR2)
    End Sub

    ''' <summary>
    ''' Saves and closes only the devices whose group InitFormItems enabled; hidden devices are
    ''' neither saved nor closed.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim i As Integer
            For i = 0 To mSerialPort.Length - 1
                ' Within each device, the log and port settings are saved before PortClose and the
                ' form settings after it. An exception skips all remaining devices.
                If mGroupDevice(i).Enabled Then
                    '--- save serial, data log settings
                    ' save log status
                    mDataLog(i).SaveSettings()
                    ' save serial port
                    mSerialPort(i).SaveSettings()
                    ' flush port
                    mSerialPort(i).PortClose()
                    ' save user settings
                    SaveSettings(i)
                End If
            Next i
        Catch ex As Exception
            ' Reported but not rethrown, and e.Cancel is never set, so the form still closes after
            ' a save error.
            System.Windows.Forms.MessageBox.Show(ex.Message, "Err:frmMain.frmMain_FormClosing", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Maps designer controls numbered 1 to 8 onto indexes 0 to 7, so the rest of the form can
    ''' address each device by index. Indexes 0 to 7 are written directly, so every array needs at
    ''' least eight elements.
    ''' </summary>
    Private Sub CreateControlArray()
        ' create serial port control array
        Try
            ' The one-element param array carries the device index as the argument for the named
            ' tick handler.
            Dim param(0) As Object

            For i As Integer = 0 To MAX_DEVICE_INDEX
                param(0) = i
                ' Each device gets its own pair of timers, but all of them call the same two
                ' handlers, which are named by string and told the device apart by the index in
                ' param.
                mTimerMonitoring(i) = New clsThreadTimer(Me, "timMonitoringN_Tick", param)
                mTimerSendPeriod(i) = New clsThreadTimer(Me, "timSendPeriodN_Tick", param)
            Next i

            '--- Create GroupDevice() array
            mGroupDevice(0) = grpDevice1
            mGroupDevice(1) = grpDevice2
            mGroupDevice(2) = grpDevice3
            mGroupDevice(3) = grpDevice4
            mGroupDevice(4) = grpDevice5
            mGroupDevice(5) = grpDevice6
            mGroupDevice(6) = grpDevice7
            mGroupDevice(7) = grpDevice8
            '--- Create mMenuPortSetting() array
            mMenuPortSettings(0) = mnuPortSettings1
            mMenuPortSettings(1) = mnuPortSettings2
            mMenuPortSettings(2) = mnuPortSettings3
            mMenuPortSettings(3) = mnuPortSettings4
            mMenuPortSettings(4) = mnuPortSettings5
            mMenuPortSettings(5) = mnuPortSettings6
            mMenuPortSettings(6) = mnuPortSettings7
            mMenuPortSettings(7) = mnuPortSettings8
            '--- Create mMenuLogSetting() array
            mMenuLogSettings(0) = mnuLogSettings1
            mMenuLogSettings(1) = mnuLogSettings2
            mMenuLogSettings(2) = mnuLogSettings3
            mMenuLogSettings(3) = mnuLogSettings4
            mMenuLogSettings(4) = mnuLogSettings5
            mMenuLogSettings(5) = mnuLogSettings6
            mMenuLogSettings(6) = mnuLogSettings7
            mMenuLogSettings(7) = mnuLogSettings8
            '--- Create mTextDeviceName() array
            mTextDeviceName(0) = txtDeviceName1
            mTextDeviceName(1) = txtDeviceName2
            mTextDeviceName(2) = txtDeviceName3
            mTextDeviceName(3) = txtDeviceName4
            mTextDeviceName(4) = txtDeviceName5
            mTextDeviceName(5) = txtDeviceName6
            mTextDeviceName(6) = txtDeviceName7
            mTextDeviceName(7) = txtDeviceName8
            '--- Create mTextDisp1Name() array
            mTextDisp1Name(0) = txtDsp1Caption1
            mTextDisp1Name(1) = txtDsp1Caption2
            mTextDisp1Name(2) = txtDsp1Caption3
            mTextDisp1Name(3) = txtDsp1Caption4
            mTextDisp1Name(4) = txtDsp1Caption5
            mTextDisp1Name(5) = txtDsp1Caption6
            mTextDisp1Name(6) = txtDsp1Caption7
            mTextDisp1Name(7) = txtDsp1Caption8
            '--- Create mTextDisp2Name() array
            mTextDisp2Name(0) = txtDsp2Caption1
            mTextDisp2Name(1) = txtDsp2Caption2
            mTextDisp2Name(2) = txtDsp2Caption3
            mTextDisp2Name(3) = txtDsp2Caption4
            mTextDisp2Name(4) = txtDsp2Caption5
            mTextDisp2Name(5) = txtDsp2Caption6
            mTextDisp2Name(6) = txtDsp2Caption7
            mTextDisp2Name(7) = txtDsp2Caption8
            '--- Create mLabelDisplay1[] array
            mLabelDisplay1(0) = lblDsp1Value1
            mLabelDisplay1(1) = lblDsp1Value2
            mLabelDisplay1(2) = lblDsp1Value3
            mLabelDisplay1(3) = lblDsp1Value4
            mLabelDisplay1(4) = lblDsp1Value5
            mLabelDisplay1(5) = lblDsp1Value6
            mLabelDisplay1(6) = lblDsp1Value7
            mLabelDisplay1(7) = lblDsp1Value8
            '--- Create mLabelDisplay2[] array
            mLabelDisplay2(0) = lblDsp2Value1
            mLabelDisplay2(1) = lblDsp2Value2
            mLabelDisplay2(2) = lblDsp2Value3
            mLabelDisplay2(3) = lblDsp2Value4
            mLabelDisplay2(4) = lblDsp2Value5
            mLabelDisplay2(5) = lblDsp2Value6
            mLabelDisplay2(6) = lblDsp2Value7
            mLabelDisplay2(7) = lblDsp2Value8
            '--- Create mLabelPortName() array
            mLabelPortName(0) = lblPortName1
            mLabelPortName(1) = lblPortName2
            mLabelPortName(2) = lblPortName3
            mLabelPortName(3) = lblPortName4
            mLabelPortName(4) = lblPortName5
            mLabelPortName(5) = lblPortName6
            mLabelPortName(6) = lblPortName7
            mLabelPortName(7) = lblPortName8
            '--- Create mLabelStatus() array
            mLabelStatus(0) = lblPortStatus1
            mLabelStatus(1) = lblPortStatus2
            mLabelStatus(2) = lblPortStatus3
            mLabelStatus(3) = lblPortStatus4
            mLabelStatus(4) = lblPortStatus5
            mLabelStatus(5) = lblPortStatus6
            mLabelStatus(6) = lblPortStatus7
            mLabelStatus(7) = lblPortStatus8
            '--- Create mNudMonitoring() array
            mNudMonitoring(0) = nudMonitoring1
            mNudMonitoring(1) = nudMonitoring2
            mNudMonitoring(2) = nudMonitoring3
            mNudMonitoring(3) = nudMonitoring4
            mNudMonitoring(4) = nudMonitoring5
            mNudMonitoring(5) = nudMonitoring6
            mNudMonitoring(6) = nudMonitoring7
            mNudMonitoring(7) = nudMonitoring8
            '--- Create mNudSendPeriod() array
            mNudSendPeriod(0) = nudSendPeriod1
            mNudSendPeriod(1) = nudSendPeriod2
            mNudSendPeriod(2) = nudSendPeriod3
            mNudSendPeriod(3) = nudSendPeriod4
            mNudSendPeriod(4) = nudSendPeriod5
            mNudSendPeriod(5) = nudSendPeriod6
            mNudSendPeriod(6) = nudSendPeriod7
            mNudSendPeriod(7) = nudSendPeriod8
            '--- Create mCheckDataLog() array
            mCheckDataLog(0) = chkDataLog1
            mCheckDataLog(1) = chkDataLog2
            mCheckDataLog(2) = chkDataLog3
            mCheckDataLog(3) = chkDataLog4
            mCheckDataLog(4) = chkDataLog5
            mCheckDataLog(5) = chkDataLog6
            mCheckDataLog(6) = chkDataLog7
            mCheckDataLog(7) = chkDataLog8
            '--- Create mCheckSynchronous() array
            mCheckSynchronous(0) = chkSynchronous1
            mCheckSynchronous(1) = chkSynchronous2
            mCheckSynchronous(2) = chkSynchronous3
            mCheckSynchronous(3) = chkSynchronous4
            mCheckSynchronous(4) = chkSynchronous5
            mCheckSynchronous(5) = chkSynchronous6
            mCheckSynchronous(6) = chkSynchronous7
            mCheckSynchronous(7) = chkSynchronous8
            '--- Create mButtonPortOpen() array
            mButtonPortOpen(0) = btnPortOpen1
            mButtonPortOpen(1) = btnPortOpen2
            mButtonPortOpen(2) = btnPortOpen3
            mButtonPortOpen(3) = btnPortOpen4
            mButtonPortOpen(4) = btnPortOpen5
            mButtonPortOpen(5) = btnPortOpen6
            mButtonPortOpen(6) = btnPortOpen7
            mButtonPortOpen(7) = btnPortOpen8
            '--- Create mCheckRequest() array
            mCheckRequest(0) = chkRequest1
            mCheckRequest(1) = chkRequest2
            mCheckRequest(2) = chkRequest3
            mCheckRequest(3) = chkRequest4
            mCheckRequest(4) = chkRequest5
            mCheckRequest(5) = chkRequest6
            mCheckRequest(6) = chkRequest7
            mCheckRequest(7) = chkRequest8
            '--- Create mSerialPortCyc() array
            mSerialPortCyc(0) = SerialPort1
            mSerialPortCyc(1) = SerialPort2
            mSerialPortCyc(2) = SerialPort3
            mSerialPortCyc(3) = SerialPort4
            mSerialPortCyc(4) = SerialPort5
            mSerialPortCyc(5) = SerialPort6
            mSerialPortCyc(6) = SerialPort7
            mSerialPortCyc(7) = SerialPort8

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Err:frmMain.CreateControlArray", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The instances receive the device name text as it stands before InitSettings and LoadSettings
    ''' run. Later name changes in the text boxes are not passed to them here.
    ''' </summary>
    Private Sub CreateInstance()
        ' create serial port, data log, graphic instance
        Try
            For i As Integer = 0 To MAX_DEVICE_INDEX
                mSerialPort(i) = New clsSerialPort(i, mTextDeviceName(i).Text)
                mDataLog(i) = New clsDataLog(i, mTextDeviceName(i).Text)
                ' The graph size is fixed from picGraph's dimensions at load time.
                mGraphic(i) = New clsGraphic(picGraph.Height, picGraph.Width, i, mTextDeviceName(i).Text)
            Next i
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Err:frmMain.CreateInstance", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Resets one device's inputs to the built-in defaults, which LoadSettings then overwrites
    ''' field by field. The name is shown one-based: index 0 becomes INIT_FORM_DEVICENAME &amp; "1".
    ''' </summary>
    Private Sub InitSettings(ByVal _index As Integer)
        '--- Init all  input form items
        mTextDeviceName(_index).Text = INIT_FORM_DEVICENAME & CStr(_index + 1)   ' display number + 1 to start from 1
        mTextDisp1Name(_index).Text = INIT_FORM_DISP1NAME
        mTextDisp2Name(_index).Text = INIT_FORM_DISP2NAME
        mNudMonitoring(_index).Value = INIT_FORM_MONITORING
        mNudSendPeriod(_index).Value = INIT_FORM_SENDPERIOD
        mCheckDataLog(_index).Checked = INIT_FORM_DATALOG
        mCheckSynchronous(_index).Checked = INIT_FORM_SYNCHRONOUS
    End Sub

    ''' <summary>
    ''' Returns True only when the file exists and every field present was applied without error. A
    ''' missing file returns False and leaves the defaults in place.
    ''' </summary>
    Private Function LoadSettings(ByVal _index As Integer) As Boolean
        LoadSettings = False
        ' The file name uses the zero-based index, for example FILETITLE_SETTINGS & "0" &
        ' FILEEXT_SETTINGS for the device displayed as number 1.
        Dim filename As String = FILETITLE_SETTINGS & CStr(_index) & FILEEXT_SETTINGS

        Dim fullpath As String = ""

        Dim all As String
        Try
            '--- set file path
            fullpath = mMainPath
            ' update file path
            If Strings.Right(fullpath, 1) <> Chr(92) Then fullpath = fullpath & Chr(92)
            ' A backslash is added to mMainPath only if it lacks one. mSubPath and the file name
            ' are then appended as they are.
            fullpath = fullpath & mSubPath & filename

            ' A missing file is not an error, so a first run simply keeps the defaults.
            If IO.File.Exists(fullpath) Then
                '--- read settings
                'Open file
                all = ""
                ' The whole file is read at once. CRLF is then reduced to CR and the text is split
                ' on CR, giving one value per line in a fixed order: name, two captions,
                ' monitoring, send period, log flag, sync flag, Y max, Y min and request flag.
                Using sr As IO.StreamReader = New IO.StreamReader(fullpath, mEncoding)
                    '----read to end of file
                    all = sr.ReadToEnd()
                End Using
                ' delete CR + LF -> CR
                all = all.Replace(ControlChars.CrLf, ControlChars.Cr)
                ' split by CR
                Dim result() As String = all.Split(ControlChars.Cr)
                '--- Set all form items from setting file
                If 0 < result.Length Then
                    ' Device Name
                    mTextDeviceName(_index).Text = result(0).ToString
                    ' The saved device name is also used as the caption of both settings menu
                    ' entries for this device.
                    mMenuPortSettings(_index).Text = result(0).ToString
                    ' The sync checkbox caption is then built from device 0's name, the master
                    ' device whose request box gates syncing.
                    mMenuLogSettings(_index).Text = result(0).ToString
                    ' Check box title
                    mCheckSynchronous(_index).Text = mTextDeviceName(0).Text & CAPTION_CHECK_SYNC
                End If
                ' Caption name
                If 1 < result.Length Then mTextDisp1Name(_index).Text = result(1).ToString ' Caption name
                ' Each field is applied only if its line exists, so a three-line file sets just
                ' the name and the two captions.
                If 2 < result.Length Then mTextDisp2Name(_index).Text = result(2).ToString ' Caption name
                If 3 < result.Length Then
                    ' IsNumeric skips text that is not a number, and CInt rounds, so "2.6" becomes
                    ' 3. A value outside the NumericUpDown's Minimum and Maximum throws; the Catch
                    ' below then skips all later fields and the function returns False.
                    If IsNumeric(result(3)) Then mNudMonitoring(_index).Value = CInt(result(3))
                End If
                If 4 < result.Length Then
                    If IsNumeric(result(4)) Then mNudSendPeriod(_index).Value = CInt(result(4))
                End If
                ' The boolean fields have no guard, so text CBool cannot convert throws, and the
                ' rest of the file is skipped as described above.
                If 5 < result.Length Then mCheckDataLog(_index).Checked = CBool(result(5))
                If 6 < result.Length Then mCheckSynchronous(_index).Checked = CBool(result(6))
                If 7 < result.Length Then
                    ' The Y-scale limits go straight to the graph object, which is why
                    ' CreateInstance must run before this.
                    If IsNumeric(result(7)) Then mGraphic(_index).ScaleYMax = CDbl(result(7))
                End If
                If 8 < result.Length Then
                    If IsNumeric(result(8)) Then mGraphic(_index).ScaleYMin = CDbl(result(8))
                End If
                ' For device 0 this flag is the master switch that frmMain_Load reads to enable or
                ' clear the other devices' sync checkboxes.
                If 9 < result.Length Then mCheckRequest(_index).Checked = CBool(result(9))

                LoadSettings = True
            End If
        Catch ex As Exception
            ' The file name in the caption shows which device's settings file failed.
            System.Windows.Forms.MessageBox.Show(ex.Message, filename & " Err:frmMain.LoadSettings", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

End Class
