Imports System.Drawing

''' <summary>One test a job of ../shared/JOBS.md, through frmMain as the program shows it.</summary>
<Collection("frmMain")>
Public Class JobTests
    ''' <summary>
    ''' xUnit makes a new instance for every test, so Reset runs before each one: the form left
    ''' shown, the settings folder and the log folder are dropped, and each test starts from a fresh
    ''' default form with no settings files unless it writes them first. The Collection attribute
    ''' keeps these tests from running in parallel, since they share one default form and the same
    ''' two folders.
    ''' </summary>
    Public Sub New()
        Reset()
    End Sub

    <Fact>
    Public Sub Start_FillsGroupsFromSettingsFilesOrDefaults()
        ' Values in the order these asserts bear out: device name, display 1 caption, display 2
        ' caption, monitoring, send period, data log, synchronous, graph Y max, graph Y min,
        ' request. File index 0 belongs to device 1, so group 1 and mGraphic(0) take them.
        WriteSettings("FormSettings0.dat", "炉A", "温度", "圧力", "5", "1000", "True", "False", "150", "-50", "True")
        Dim frm = ShowMain()
        Assert.StartsWith("LoggerLite [v.", frm.Text)
        Assert.NotNull(frm.Icon)
        Assert.Equal("炉A", Member(frm, "txtDeviceName1").Text)
        Assert.Equal("温度", Member(frm, "txtDsp1Caption1").Text)
        Assert.Equal("圧力", Member(frm, "txtDsp2Caption1").Text)
        Assert.Equal(5D, Member(frm, "nudMonitoring1").Value)
        Assert.Equal(1000D, Member(frm, "nudSendPeriod1").Value)
        Assert.True(Member(frm, "chkDataLog1").Checked)
        Assert.True(Member(frm, "chkRequest1").Checked)
        Assert.Equal(150.0, Member(frm, "mGraphic")(0).ScaleYMax)
        Assert.Equal(-50.0, Member(frm, "mGraphic")(0).ScaleYMin)
        ' device 2 has no file: the defaults
        Assert.Equal("指示計2", Member(frm, "txtDeviceName2").Text)
        Assert.Equal("表示1", Member(frm, "txtDsp1Caption2").Text)
        Assert.Equal("表示2", Member(frm, "txtDsp2Caption2").Text)
        Assert.Equal(0D, Member(frm, "nudMonitoring2").Value)
        Assert.Equal(500D, Member(frm, "nudSendPeriod2").Value)
        Assert.False(Member(frm, "chkDataLog2").Checked)
        ' Groups 1 to 4 are expected visible and group 5 hidden, matching the four names the
        ' graph's device list holds in the graph test.
        Assert.True(Member(frm, "grpDevice4").Visible)
        Assert.False(Member(frm, "grpDevice5").Visible)
    End Sub

    <Fact>
    Public Sub PortSettings_OkSetsDeviceAndCyclicPort_CancelChangesNothing()
        ' Indicator's constructor returns once the process reports it is on (or after ten
        ' seconds), so the port can be listed when the dialog opens.
        Using dev As New Indicator("/dev/ttyUSB7", "1,2")
            Dim frm = ShowMain()
            Dim listed As New List(Of Object)
            ' The action runs on the OnShown timer while the menu handler is still waiting on the
            ' dialog; pressing OK closes it so Click returns, and only then does the Using block
            ' stop the timer.
            Using ok As New OnShown("frmPortSettings", Sub(f)
                                                             listed.AddRange(CType(Member(f, "cmbComPort"), ComboBox).Items.Cast(Of Object)())
                                                             Member(f, "cmbComPort").SelectedItem = "/dev/ttyUSB7"
                                                             Member(f, "cmbBaudRate").SelectedItem = "19200"
                                                             Member(f, "cmbDataBits").SelectedItem = "7"
                                                             Member(f, "cmbParity").SelectedItem = "偶数"
                                                             Member(f, "cmbStopBits").SelectedItem = "2"
                                                             Member(f, "btnPortSettingsOK").PerformClick()
                                                         End Sub)
                ' The shared handler works out the device from the sender, so the second menu item
                ' must change device index 1 (mSerialPort(1), SerialPort2) and leave device 1
                ' alone.
                Click(frm, "mnuPortSettingsDeviceN_Click", "mnuPortSettings2")
            End Using
            Assert.Contains("/dev/ttyUSB7", listed)
            ' mSerialPort keeps the settings as the dialog's texts (baud rate, parity and stop
            ' bits as strings), while SerialPort2 holds them converted: 19200 as a number, 偶数 as
            ' Parity.Even, 2 as StopBits.Two.
            Dim port = Member(frm, "mSerialPort")(1)
            Assert.Equal("/dev/ttyUSB7", port.PortName)
            Assert.Equal("19200", port.BaudRate)
            Assert.Equal("偶数", port.ParityName)
            Assert.Equal("2", port.StopBitsName)
            Dim cyc As IO.Ports.SerialPort = Member(frm, "SerialPort2")
            Assert.Equal("/dev/ttyUSB7", cyc.PortName)
            Assert.Equal(19200, cyc.BaudRate)
            Assert.Equal(7, cyc.DataBits)
            Assert.Equal(IO.Ports.Parity.Even, cyc.Parity)
            Assert.Equal(IO.Ports.StopBits.Two, cyc.StopBits)
            Assert.Equal("/dev/ttyUSB7", Member(frm, "lblPortName2").Text)

            Dim shown As String = Nothing
            ' Cancel must leave both the stored texts and the live port untouched even though the
            ' baud rate was switched to 2400 first; the dialog must also open showing the 19200
            ' that OK set.
            Using cancel As New OnShown("frmPortSettings", Sub(f)
                                                                 shown = Member(f, "cmbBaudRate").Text
                                                                 Member(f, "cmbBaudRate").SelectedItem = "2400"
                                                                 Member(f, "btnPortSettingsCancel").PerformClick()
                                                             End Sub)
                Click(frm, "mnuPortSettingsDeviceN_Click", "mnuPortSettings2")
            End Using
            Assert.Equal("19200", shown)
            Assert.Equal("19200", port.BaudRate)
            Assert.Equal(19200, cyc.BaudRate)
        End Using
    End Sub

    <Fact>
    Public Sub LogSettings_ShowsAndSetsTheDeviceLogSettings()
        Dim frm = ShowMain()
        Dim folder As String = Nothing, syncShown As Boolean
        Using dlg As New OnShown("frmLogSettings", Sub(f)
                                                         ' The default save folder is the log folder with a
                                                         ' trailing separator; backslashes are turned into
                                                         ' slashes so the comparison holds for either path
                                                         ' style.
                                                         folder = Member(f, "txtSaveFolder").Text
                                                         syncShown = Member(f, "chkSynchronous").Visible
                                                         Member(f, "rdoLogIntervalFree").Checked = True
                                                         Member(f, "nudLogInterval").Value = 5D
                                                         Member(f, "rdoGraphSyncGet").Checked = True
                                                         Member(f, "rdoSaveMethodContinuance").Checked = True
                                                         Member(f, "rdoTimeStampZero").Checked = True
                                                         Member(f, "chkSynchronous").Checked = True
                                                         Member(f, "btnOK").PerformClick()
                                                     End Sub)
            Click(frm, "mnuLogSettingsN_Click", "mnuLogSettings2")
        End Using
        Assert.Equal(LogDir & "/", folder.Replace("\"c, "/"c))
        Assert.True(syncShown)
        Dim log As clsDataLog = Member(frm, "mDataLog")(1)
        Assert.Equal(clsDataLog.LOGTIMING_FREE, log.LogTiming)
        Assert.Equal(5, log.LogInterval)
        Assert.Equal(clsDataLog.GRAPHSYNC_GET, log.GraphSync)
        ' SaveMethod has no named constant here; 1 is what choosing rdoSaveMethodContinuance is
        ' expected to store.
        Assert.Equal(1, log.SaveMethod)
        Assert.Equal(clsDataLog.TIMESTAMP_ZEROSTART, log.TimeStamp)
        Assert.True(log.Synchronous)

        Using dlg As New OnShown("frmLogSettings", Sub(f)
                                                         ' The synchronous option is shown for device 2 but
                                                         ' expected hidden for device 1, the device the
                                                         ' others follow.
                                                         syncShown = Member(f, "chkSynchronous").Visible
                                                         Member(f, "btnCancel").PerformClick()
                                                     End Sub)
            Click(frm, "mnuLogSettingsN_Click", "mnuLogSettings1")
        End Using
        Assert.False(syncShown)
    End Sub

    <Fact>
    Public Sub RequestMonitoring_ShowsTheReadingsInTurnUntilClosed()
        Using dev As New Indicator("/dev/ttyUSB6", "1.5,2.5" & vbLf & "3.25,4.75" & vbLf)
            WritePort(0, "/dev/ttyUSB6")
            WriteSettings("FormSettings0.dat", "指示計1", "表示1", "表示2", "0", "100", "False", "False", "2000", "0", "True")
            Dim frm = ShowMain()
            ' The last settings value True selects request mode, and the send period of 100 ms
            ' sets how often the device is asked for a reading.
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            Assert.True(Member(frm, "mSerialPort")(0).IsOpen)
            Assert.Equal("通信中", Member(frm, "lblPortStatus1").Text)
            Assert.Equal(Color.Red, Member(frm, "lblPortStatus1").BackColor)
            Assert.Equal("停止/クローズ", Member(frm, "btnPortOpen1").Text)
            ' WaitFor pumps messages so the form's timer can fire; seeing the first line and then
            ' the second shows the readings are taken in turn.
            Assert.True(WaitFor(Function() Member(frm, "lblDsp1Value1").Text = "1.5" AndAlso Member(frm, "lblDsp2Value1").Text = "2.5"))
            Assert.True(WaitFor(Function() Member(frm, "lblDsp1Value1").Text = "3.25" AndAlso Member(frm, "lblDsp2Value1").Text = "4.75"))
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            Assert.False(Member(frm, "mSerialPort")(0).IsOpen)
            Assert.Equal("クローズ", Member(frm, "lblPortStatus1").Text)
            Assert.True(WaitFor(Function() dev.Count("command b'E'") = 3)) ' once at open, twice at close
            ' Each reading shown takes one request, so two readings mean at least two requests.
            Assert.True(dev.Count("command b'\x05'") >= 2)
        End Using
    End Sub

    <Fact>
    Public Sub CyclicMonitoring_ShowsLogsAndPlotsEachLineTheDeviceSends()
        Using dev As New Indicator("/dev/ttyUSB5", "7.5,8.5" & vbLf, 0.5)
            WritePort(0, "/dev/ttyUSB5")
            ' The last value False selects cyclic mode: the device sends a line every half second
            ' without being asked.
            WriteSettings("FormSettings0.dat", "指示計1", "表示1", "表示2", "0", "500", "True", "False", "2000", "0", "False")
            Dim frm = ShowMain()
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            Dim port As IO.Ports.SerialPort = Member(frm, "SerialPort1")
            Assert.True(port.IsOpen)
            Assert.Equal("通信中", Member(frm, "lblPortStatus1").Text)
            ' Waits for a whole line, the seven characters plus a two-character line ending (9
            ' bytes), then calls the handler directly with no EventArgs so its work happens on the
            ' test thread and the labels, log and graph can be checked right after it.
            Assert.True(WaitFor(Function() port.BytesToRead >= "7.5,8.5".Length + 2))
            Run(frm, "SerialPort1_DataReceived", port, Nothing)
            Assert.Equal("7.5", Member(frm, "lblDsp1Value1").Text)
            Assert.Equal("8.5", Member(frm, "lblDsp2Value1").Text)
            Assert.EndsWith(",7.5,8.5", LogLines(LogFiles().Single()).Last())
            Dim graph = Member(frm, "mGraphic")(0)
            ' Index 1 and a first drawn value of 7.5 show exactly one reading entered into graph
            ' 0.
            Assert.Equal(1, Member(graph, "mEntryIndex"))
            Assert.Equal(7.5, Member(graph, "mDrawData1")(0))
            ' a read that ends inside the next line keeps that part for the next read
            Run(frm, "DataReceivedSub", 0, "1,2" & vbCrLf & "3.")
            ' The first call sees 1,2 and a line end and keeps 3.; this call adds 25,4 and a line
            ' end, completing 3.25,4, whose first value 3.25 is shown.
            Run(frm, "DataReceivedSub", 0, "25,4" & vbCrLf)
            Assert.Equal("3.25", Member(frm, "lblDsp1Value1").Text)
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            Assert.False(port.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub SynchronisedDevices_FollowDevice1AndJoinItsLog()
        Using dev1 As New Indicator("/dev/ttyUSB4", "1,2" & vbLf), dev2 As New Indicator("/dev/ttyUSB3", "30,40" & vbLf)
            WritePort(0, "/dev/ttyUSB4")
            WritePort(1, "/dev/ttyUSB3")
            ' Device 2 follows device 1 (seventh value True), and its log settings name the same
            ' log folder, so one file holds both devices.
            WriteSettings("FormSettings0.dat", "主", "a", "b", "0", "100", "True", "False", "2000", "0", "True")
            WriteSettings("FormSettings1.dat", "従", "c", "d", "0", "500", "True", "True", "2000", "0", "True")
            WriteSettings("LogSettings1.dat", LogDir & "/", "0", "0", "True", "0", "1", "1")
            Dim frm = ShowMain()
            Assert.True(Member(frm, "chkSynchronous2").Checked)
            Assert.Equal("主と同期", Member(frm, "chkSynchronous2").Text)
            ' A synchronised device cannot open its own port: opening device 1 opens device 2 as
            ' well, and chkSynchronous3 is locked while communication runs.
            Assert.False(Member(frm, "btnPortOpen2").Enabled)
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            Assert.True(Member(frm, "mSerialPort")(1).IsOpen)
            Assert.Equal("通信中", Member(frm, "lblPortStatus2").Text)
            Assert.False(Member(frm, "chkSynchronous3").Enabled)
            Assert.True(WaitFor(Function() Member(frm, "lblDsp1Value1").Text = "1" AndAlso Member(frm, "lblDsp1Value2").Text = "30"))
            ' Pumping a little longer lets a second row be written; that row must hold device 1's
            ' 1,2 then device 2's 30,40, and the header joins each device name to its captions
            ' with a space.
            Pump(0.3)
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            Assert.False(Member(frm, "mSerialPort")(0).IsOpen)
            Assert.False(Member(frm, "mSerialPort")(1).IsOpen)
            Dim lines = LogLines(LogFiles().Single())
            Assert.Equal("No,日付,時間,主 a,主 b,従 c,従 d", lines(0))
            Assert.Matches("^2,\d{4}/\d\d/\d\d,\d\d:\d\d:\d\d,1,2,30,40$", lines(2))
        End Using
    End Sub

    <Fact>
    Public Sub DataLog_WritesHeaderAndARowForEachReading()
        Using dev As New Indicator("/dev/ttyUSB2", "11,12" & vbLf & "13,14" & vbLf)
            WritePort(0, "/dev/ttyUSB2")
            WriteSettings("FormSettings0.dat", "炉", "上", "下", "0", "100", "True", "False", "2000", "0", "True")
            Dim frm = ShowMain()
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            ' The device answers its two lines in turn and then starts over, so three requests
            ' give rows with 11,12, then 13,14, then 11,12 again.
            Assert.True(WaitFor(Function() dev.Count("command b'\x05'") >= 3))
            Pump(0.2)
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            Dim file = LogFiles().Single()
            ' The file is named after the device, an underscore and fourteen digits.
            Assert.Matches("/炉_\d{14}\.csv$", file)
            Dim lines = LogLines(file)
            Assert.Equal("No,日付,時間,炉 上,炉 下", lines(0))
            Assert.Matches("^1,\d{4}/\d\d/\d\d,\d\d:\d\d:\d\d,11,12$", lines(1))
            Assert.Matches("^2,.*,13,14$", lines(2))
            Assert.Matches("^3,.*,11,12$", lines(3))
        End Using
    End Sub

    <Fact>
    Public Sub Graph_ShowsTheChosenDeviceAndTakesItsRangeAndAlarms()
        ' Device 2's graph range is 100 at the top and 10 at the bottom; nothing is opened,
        ' readings go straight into the graph.
        WriteSettings("FormSettings1.dat", "指示計2", "表示1", "表示2", "0", "500", "False", "False", "100", "10", "False")
        Dim frm = ShowMain()
        Dim graph = Member(frm, "mGraphic")(1)
        graph.EntryData("20", "30", "")
        graph.EntryData("40", "50", "")
        Member(frm, "tabMain").SelectedIndex = 1
        Application.DoEvents()
        ' One name for each of the four visible groups; choosing index 1 loads graph 1's range
        ' into the boxes.
        Assert.Equal(4, Member(frm, "cmbDeviceName").Items.Count)
        Member(frm, "cmbDeviceName").SelectedIndex = 1
        Assert.Equal("100", Member(frm, "txtGrAreaH").Text)
        Assert.Equal("10", Member(frm, "txtGrAreaL").Text)
        ' Each Enter is expected to redraw into a new Bitmap, so the old image and the new one
        ' must differ as objects.
        Dim before As Bitmap = Member(frm, "picGraph").Image
        Enter(frm, "txtGrAreaH", "60")
        Enter(frm, "txtGrAlarm1", "55")
        Enter(frm, "txtGrAlarm2", "20")
        Assert.Equal(60.0, graph.ScaleYMax)
        Assert.Equal(55.0, graph.Comparator1)
        Assert.Equal(20.0, graph.Comparator2)
        Dim image As Bitmap = Member(frm, "picGraph").Image
        Assert.NotSame(before, image)
        ' the second reading (40) is drawn at 60 - 40 = 20 of 50 units from the top
        Dim y = CInt(image.Height * 20 / 50)
        ' Column 1 is checked within two pixels of the expected row; with an image 250 pixels
        ' high, for example, the row is 250 * 20 / 50 = 100, so 98 to 102 are tried.
        Assert.True(Enumerable.Range(y - 2, 5).Any(Function(py) image.GetPixel(1, py).ToArgb() = Color.DarkOrange.ToArgb()))
        ' past the 10000 kept readings the newest still fill the width
        For i = 1 To 10000
            graph.EntryData("40", "50", "")
        Next
        ' Entering the same top value again forces a redraw after the extra readings; all are 40,
        ' so the middle column must still show orange at the same row.
        Enter(frm, "txtGrAreaH", "60")
        image = Member(frm, "picGraph").Image
        Assert.True(Enumerable.Range(y - 2, 5).Any(Function(py) image.GetPixel(image.Width \ 2, py).ToArgb() = Color.DarkOrange.ToArgb()))
    End Sub

    <Fact>
    Public Sub MeasuringTime_ClosesThePortAfterThatTime()
        Using dev As New Indicator("/dev/ttyUSB1", "1,2" & vbLf)
            WritePort(0, "/dev/ttyUSB1")
            ' The monitoring value 1 is the measuring time, which the asserts below expect to be
            ' one minute.
            WriteSettings("FormSettings0.dat", "指示計1", "表示1", "表示2", "1", "100", "False", "False", "2000", "0", "True")
            Dim frm = ShowMain()
            Dim opened = DateTime.Now
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            Assert.True(Member(frm, "mSerialPort")(0).IsOpen)
            Assert.True(WaitFor(Function() Not Member(frm, "mSerialPort")(0).IsOpen, 75)) ' one minute
            ' The range allows the close to come a second early or some seconds late, as the timer
            ' and the pumping loop run in steps.
            Assert.InRange((DateTime.Now - opened).TotalSeconds, 59, 75)
            Assert.Equal("クローズ", Member(frm, "lblPortStatus1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Names_RenameMenusAndSyncCaptions()
        Dim frm = ShowMain()
        ' Setting Text raises TextChanged at once, so the menus, the data log name and the
        ' captions of the synchronous boxes are expected to follow without pumping.
        Member(frm, "txtDeviceName1").Text = "炉B"
        Member(frm, "txtDeviceName3").Text = "炉C"
        Assert.Equal("炉B", Member(frm, "mnuPortSettings1").Text)
        Assert.Equal("炉B", Member(frm, "mnuLogSettings1").Text)
        Assert.Equal("炉C", Member(frm, "mnuLogSettings3").Text)
        Assert.Equal("炉B", Member(frm, "mDataLog")(0).Name)
        Assert.Equal("炉Bと同期", Member(frm, "chkSynchronous2").Text)
        Assert.Equal("炉Bと同期", Member(frm, "chkSynchronous4").Text)
    End Sub

    <Fact>
    Public Sub Saving_OnExitWritesEveryDeviceAndTheNextStartReadsItBack()
        Dim frm = ShowMain()
        Member(frm, "txtDeviceName2").Text = "炉D"
        Member(frm, "txtDsp1Caption2").Text = "温"
        Member(frm, "txtDsp2Caption2").Text = "湿"
        Member(frm, "chkRequest2").Checked = True
        Member(frm, "nudMonitoring2").Value = 15D
        Member(frm, "nudSendPeriod2").Value = 2000D
        Member(frm, "chkDataLog2").Checked = True
        Member(frm, "mGraphic")(1).ScaleYMax = 300.0
        Member(frm, "mSerialPort")(1).PortName = "/dev/ttyUSB9"
        Member(frm, "mSerialPort")(1).BaudRate = "4800"
        Member(frm, "mSerialPort")(1).ParityName = "奇数"
        Member(frm, "mDataLog")(1).LogInterval = 7
        Member(frm, "mDataLog")(1).TimeStamp = 1
        ' Exit must save every device and dispose the form: FormSettings1 ends with Y max 300, Y
        ' min 0 and request True, LogSettings3 exists for the fourth device, and no file is
        ' written for a fifth.
        Click(frm, "mnuFileExit_Click", "mnuFileExit")
        Assert.True(frm.IsDisposed)
        Assert.EndsWith("300" & vbCrLf & "0" & vbCrLf & "True" & vbCrLf, ReadSettings("FormSettings1.dat"))
        Assert.True(File.Exists(Path.Combine(SettingsDir, "LogSettings3.dat")))
        Assert.False(File.Exists(Path.Combine(SettingsDir, "FormSettings4.dat")))

        ' A fresh default instance reads the files back in its Load, so each changed value must
        ' survive; the parity text 奇数 comes back on SerialPort2 as Parity.Odd.
        frm = ShowMain()
        Assert.Equal("炉D", Member(frm, "txtDeviceName2").Text)
        Assert.Equal("温", Member(frm, "txtDsp1Caption2").Text)
        Assert.Equal("湿", Member(frm, "txtDsp2Caption2").Text)
        Assert.True(Member(frm, "chkRequest2").Checked)
        Assert.Equal(15D, Member(frm, "nudMonitoring2").Value)
        Assert.Equal(2000D, Member(frm, "nudSendPeriod2").Value)
        Assert.True(Member(frm, "chkDataLog2").Checked)
        Assert.Equal(300.0, Member(frm, "mGraphic")(1).ScaleYMax)
        Assert.Equal("/dev/ttyUSB9", Member(frm, "lblPortName2").Text)
        Assert.Equal("4800", Member(frm, "mSerialPort")(1).BaudRate)
        Assert.Equal(IO.Ports.Parity.Odd, CType(Member(frm, "SerialPort2"), IO.Ports.SerialPort).Parity)
        Assert.Equal(7, Member(frm, "mDataLog")(1).LogInterval)
        Assert.Equal(1, Member(frm, "mDataLog")(1).TimeStamp)
    End Sub
End Class
