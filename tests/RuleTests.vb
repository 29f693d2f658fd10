Imports System.Threading

''' <summary>The rules, branches and error paths the jobs rest on.</summary>
<Collection("frmMain")>
Public Class RuleTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so Reset runs before every test. The collection
    ''' attribute keeps these tests from running at the same time as other tests in the "frmMain"
    ''' collection.
    ''' </summary>
    Public Sub New()
        Reset()
    End Sub

    <Fact>
    Public Sub SettingsFiles_BadNumbersAndMissingFieldsKeepTheDefaults()
        ' The fourth field is not a number and the fifth is out of range. The short file for
        ' device 2 and the letters at the end of the log file are meant to fail quietly.
        WriteSettings("FormSettings0.dat", "X", "p", "q", "abc", "99999", "True")
        WriteSettings("FormSettings1.dat", "Y", "c", "d")
        WriteSettings("LogSettings0.dat", LogDir & "/", "1", "1", "False", "x", "y", "z")
        Dim frm As frmMain
        Using boxes = OnShown.MessageBoxes()
            frm = ShowMain()
            ' Only FormSettings0.dat raises a message box. The missing fields in FormSettings1.dat
            ' and the letters in LogSettings0.dat produce none, so Captions holds exactly one
            ' entry.
            Assert.Equal({"FormSettings0.dat Err:frmMain.LoadSettings"}, boxes.Captions)
        End Using
        Assert.Equal("p", Member(frm, "txtDsp1Caption1").Text)
        Assert.Equal(0D, Member(frm, "nudMonitoring1").Value)   ' not a number
        Assert.Equal(500D, Member(frm, "nudSendPeriod1").Value) ' out of range: the rest is not read
        ' The saved "True" is ignored because reading stopped at the bad send period.
        Assert.False(Member(frm, "chkDataLog1").Checked)
        Assert.Equal("d", Member(frm, "txtDsp2Caption2").Text)
        Assert.Equal(0D, Member(frm, "nudMonitoring2").Value)
        Assert.Equal(500D, Member(frm, "nudSendPeriod2").Value)
        Assert.False(Member(frm, "chkDataLog2").Checked)
        ' FormSettings1.dat has no scale field, so the second graph keeps 2000.
        Assert.Equal(2000.0, Member(frm, "mGraphic")(1).ScaleYMax)
        Dim log As clsDataLog = Member(frm, "mDataLog")(0)
        ' Despite the three letters in LogSettings0.dat, the log object ends up with these
        ' constants and an interval of 1.
        Assert.Equal(clsDataLog.TIMESTAMP_ZEROSTART, log.TimeStamp)
        Assert.Equal(clsDataLog.LOGTIMING_SYNC, log.LogTiming)
        Assert.Equal(1, log.LogInterval)
        Assert.Equal(clsDataLog.GRAPHSYNC_LOG, log.GraphSync)
    End Sub

    <Fact>
    Public Sub SettingsFiles_BlankNamesAreSavedAsTheStartDefaults()
        Dim frm = ShowMain()
        Member(frm, "txtDeviceName1").Text = ""
        Member(frm, "txtDsp1Caption1").Text = ""
        Member(frm, "txtDsp2Caption1").Text = ""
        Click(frm, "mnuFileExit_Click", "mnuFileExit")
        ' On exit, blank boxes are replaced by the start names before saving. Entries are joined
        ' with CRLF.
        Assert.StartsWith("指示計1" & vbCrLf & "表示1" & vbCrLf & "表示2" & vbCrLf, ReadSettings("FormSettings0.dat"))
    End Sub

    ''' <summary>
    ''' Per these cases, the received text is split at the comma between the two displays. A
    ''' trailing point and inner spaces are dropped, a non-number shows 0.00, and a missing second
    ''' value also shows 0.00.
    ''' </summary>
    <Theory>
    <InlineData("12.,- 3.2", "12", "-3.2")>
    <InlineData("abc,-x", "0.00", "0.00")>
    <InlineData("7", "7", "0.00")>
    Public Sub Display_ReadingsAreCleanedForTheLabels(received As String, shown1 As String, shown2 As String)
        Dim frm = ShowMain()
        Run(frm, "ReflectDatatoLabel", 0, received)
        Assert.Equal(shown1, Member(frm, "lblDsp1Value1").Text)
        Assert.Equal(shown2, Member(frm, "lblDsp2Value1").Text)
    End Sub

    <Fact>
    Public Sub DataLog_EachRunGetsANewFileOrContinuesOne()
        ' two runs of device 1's log, a second apart, with the save method given
        Dim twoRuns = Function(saveMethod As Integer) As String()
                          ' Reset runs inside the lambda so that the second call starts with no
                          ' log files from the first.
                          Reset()
                          Dim log As clsDataLog = Member(ShowMain(), "mDataLog")(0)
                          log.SaveMethod = saveMethod
                          log.LogStart("h")
                          log.WriteData("1,2")
                          ' Keeps the two LogStart calls more than a second apart.
                          Thread.Sleep(1100)
                          log.LogStart("h")
                          log.WriteData("3,4")
                          Return LogFiles()
                      End Function
        Dim files = twoRuns(0)
        Assert.Equal(2, files.Length)
        Assert.Matches("^1,.*,3,4$", LogLines(files(1))(1))

        Dim lines = LogLines(twoRuns(1).Single())
        Assert.Equal(4, lines.Length)
        Assert.Equal("h", lines(2))
        Assert.Matches("^2,.*,3,4$", lines(3))
    End Sub

    <Fact>
    Public Sub DataLog_ANewFileFollowsEvery60000Rows()
        Dim frm = ShowMain()
        Dim log As clsDataLog = Member(frm, "mDataLog")(0)
        log.LogStart("h")
        ' With the count set to 59999, the next row is number 60000, which is the last one the
        ' first file takes.
        SetMember(log, "mDataCount", 59999L)
        log.WriteData("a")
        log.WriteData("b")
        Dim files = LogFiles()
        Assert.Equal(2, files.Length)
        Assert.Matches("^60000,.*,a$", LogLines(files(0)).Last())
        ' The continuation file gets a "-2" suffix. Single() shows that it holds only row 60001,
        ' with no header line.
        Assert.EndsWith("-2.csv", files(1))
        Assert.Matches("^60001,.*,b$", LogLines(files(1)).Single())
    End Sub

    <Fact>
    Public Sub DataLog_TimeFromTheStartCountsWholeDaysInHours()
        Dim frm = ShowMain()
        Dim log As clsDataLog = Member(frm, "mDataLog")(0)
        log.TimeStamp = clsDataLog.TIMESTAMP_ZEROSTART
        log.LogStart("h")
        ' Moving the start back 25 hours shows how elapsed time is printed. The hour reads 25
        ' rather than rolling over into a day; only the seconds vary with run time.
        SetMember(log, "mStartDateTime", DateTime.Now.AddHours(-25))
        Assert.Matches("^\d{4}/\d\d/\d\d 25:00:0\d$", log.WriteData("1,2"))
    End Sub

    <Fact>
    Public Sub DataLog_EveryNMinutesLogsOnceAnInterval()
        ' Same layout as the default settings.
        WriteSettings("FormSettings0.dat", "指示計1", "表示1", "表示2", "0", "500", "True", "False", "2000", "0", "False")
        ' Different log choices, with 1 for each of the last three fields.
        WriteSettings("LogSettings0.dat", LogDir & "/", "0", "0", "False", "1", "1", "1")
        Dim frm = ShowMain()
        Run(frm, "ReadyDataLog", 0)
        ' Arrays are reference types, so this is the form's own array, and writing due(0) changes
        ' the form's next due time. Setting it to Now makes the next reading due at once.
        Dim due As DateTime() = Member(frm, "mLogDateTime")
        due(0) = DateTime.Now
        For Each reading In {"1,2", "3,4", "5,6"}
            Run(frm, "DataRequestSub", 0, reading)
        Next
        ' Three readings in a row still log once: header plus one row. The due time has moved past
        ' them after the first was logged.
        Assert.Equal(2, LogLines(LogFiles().Single()).Length)
        ' The graph took one point, the same one that was logged.
        Assert.Equal(1, Member(Member(frm, "mGraphic")(0), "mEntryIndex")) ' plotted with the log
        due(0) = DateTime.Now
        Run(frm, "DataRequestSub", 0, "7,8")
        ' Once the time is due again, the next reading is logged as row 2.
        Assert.Matches("^2,.*,7,8$", LogLines(LogFiles().Single()).Last())
    End Sub

    <Fact>
    Public Sub Graph_RangeAndAlarmsStayInsideTheRangeAndBadInputKeepsTheOldValue()
        WriteSettings("FormSettings0.dat", "指示計1", "表示1", "表示2", "0", "500", "False", "False", "100", "0", "False")
        Dim frm = ShowMain()
        Member(frm, "tabMain").SelectedIndex = 1
        Dim graph = Member(frm, "mGraphic")(0)
        ' Alarms are clamped into the scale 0..100: 150 becomes 100 and -10 becomes 0.
        Enter(frm, "txtGrAlarm1", "150")
        Assert.Equal(100.0, graph.Comparator1)
        Enter(frm, "txtGrAlarm2", "-10")
        Assert.Equal(0.0, graph.Comparator2)
        Enter(frm, "txtGrAlarm2", "abc")
        Assert.Equal(0.0, graph.Comparator2)
        ' Text that is not a number is rejected, and the box is rewritten with the value still in
        ' force.
        Assert.Equal("0", Member(frm, "txtGrAlarm2").Text)
        ' A top below the bottom (0) is refused and the old 100 stays. A bottom above the top is
        ' refused in the same way.
        Enter(frm, "txtGrAreaH", "-5")
        Assert.Equal(100.0, graph.ScaleYMax)
        Enter(frm, "txtGrAreaH", "x")
        Assert.Equal(100.0, graph.ScaleYMax)
        Enter(frm, "txtGrAreaL", "200")
        Assert.Equal(0.0, graph.ScaleYMin)
        Enter(frm, "txtGrAreaL", "y")
        Assert.Equal(0.0, graph.ScaleYMin)
        ' Once the range becomes 0..50, alarm 1 at 100 is clamped to 50. Raising the bottom to 20
        ' then lifts alarm 2 from 0 to 20.
        Enter(frm, "txtGrAreaH", "50") ' pulls the alarm at 100 down
        Assert.Equal(50.0, graph.Comparator1)
        Enter(frm, "txtGrAreaL", "20") ' and the one at 0 up
        Assert.Equal(20.0, graph.Comparator2)
    End Sub

    <Fact>
    Public Sub Graph_ClearAtStartClearsThePlotsWhenAPortOpens()
        ' The fake device on this path answers "1,2" with a line feed. Each second click on the
        ' button closes the port again.
        Using dev As New Indicator("/dev/ttyUSB8", "1,2" & vbLf)
            WritePort(0, "/dev/ttyUSB8")
            WriteSettings("FormSettings0.dat", "指示計1", "表示1", "表示2", "0", "500", "False", "False", "2000", "0", "True")
            Dim frm = ShowMain()
            Dim graph = Member(frm, "mGraphic")(0)
            graph.EntryData("5", "6", "")
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            ' With chkGraphClear unchecked, opening keeps the point entered beforehand, so the
            ' index stays at 1.
            Assert.Equal(1, Member(graph, "mEntryIndex"))
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            ' ClearData and one new entry bring the index back to 1, so the drop to 0 below can
            ' only come from opening with the box checked.
            graph.ClearData()
            graph.EntryData("5", "6", "")
            Member(frm, "chkGraphClear").Checked = True
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            Assert.Equal(0, Member(graph, "mEntryIndex"))
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
        End Using
    End Sub

    <Fact>
    Public Sub Sync_Device1sRequestBoxDecidesWhichBoxesAreOpen()
        WriteSettings("FormSettings1.dat", "指示計2", "表示1", "表示2", "0", "500", "False", "True")
        Dim frm = ShowMain()
        ' device 1 not in request mode: no device syncs
        Assert.False(Member(frm, "chkSynchronous2").Checked)
        Assert.False(Member(frm, "chkSynchronous2").Enabled)
        Member(frm, "chkRequest1").Checked = True
        Assert.True(Member(frm, "chkSynchronous4").Enabled)
        ' A synced device gives up its own open button and send period.
        Member(frm, "chkSynchronous2").Checked = True
        Assert.False(Member(frm, "btnPortOpen2").Enabled)
        Assert.False(Member(frm, "nudSendPeriod2").Enabled)
        Member(frm, "chkSynchronous2").Checked = False
        Assert.True(Member(frm, "btnPortOpen2").Enabled)
        ' Unchecking sync brings the open button back. The send period stays off until device 2's
        ' own request box is checked.
        Assert.False(Member(frm, "nudSendPeriod2").Enabled) ' device 2 is not in request mode
        Member(frm, "chkRequest2").Checked = True
        Assert.True(Member(frm, "nudSendPeriod2").Enabled)
        Member(frm, "chkSynchronous3").Checked = True
        ' Leaving request mode on device 1 clears and disables every sync box it had allowed, as
        ' seen with box 3.
        Member(frm, "chkRequest1").Checked = False
        Assert.False(Member(frm, "chkSynchronous3").Checked)
        Assert.False(Member(frm, "chkSynchronous3").Enabled)
    End Sub

    <Fact>
    Public Sub Ports_AMissingPortWarnsAndStaysClosed()
        WritePort(0, "/dev/ttyUSB_none")
        WritePort(1, "/dev/ttyUSB_none")
        WriteSettings("FormSettings0.dat", "指示計1", "表示1", "表示2", "0", "500", "False", "False", "2000", "0", "True")
        Dim frm = ShowMain()
        Using boxes = OnShown.MessageBoxes()
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1") ' request mode
            Click(frm, "btnPortOpenN_Click", "btnPortOpen2") ' cyclic mode
            ' Device 1's port sits in the mSerialPort array and device 2's in the SerialPort2
            ' field. Both fail to open, and each shows one error box.
            Assert.Equal({"ポートオープンエラー", "ポートオープンエラー"}, boxes.Captions)
        End Using
        Assert.False(Member(frm, "mSerialPort")(0).IsOpen)
        Assert.False(Member(frm, "SerialPort2").IsOpen)
        Assert.Equal("クローズ", Member(frm, "lblPortStatus1").Text)
        Assert.Equal("オープン/開始", Member(frm, "btnPortOpen2").Text)
    End Sub

    <Fact>
    Public Sub Ports_ThreeUnansweredRequestsCloseThePort()
        ' Here the device answers only a line feed, so every request at the 100 ms period goes
        ' unanswered.
        Using dev As New Indicator("/dev/ttyUSB9", vbLf)
            WritePort(0, "/dev/ttyUSB9")
            WriteSettings("FormSettings0.dat", "指示計1", "表示1", "表示2", "0", "100", "False", "False", "2000", "0", "True")
            Dim frm = ShowMain()
            Using boxes = OnShown.MessageBoxes()
                Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
                Assert.True(Member(frm, "mSerialPort")(0).IsOpen)
                ' The port closes by itself, after three error boxes, one for each unanswered
                ' request.
                Assert.True(WaitFor(Function() Not Member(frm, "mSerialPort")(0).IsOpen, 30))
                Assert.Equal(3, boxes.Captions.Count)
            End Using
            Assert.Equal("クローズ", Member(frm, "lblPortStatus1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Ports_ADeviceThatGoesAwayStillHasItsPortClosed()
        ' Not in a Using block, because the test disposes the device halfway through to make it
        ' vanish.
        Dim dev As New Indicator("/dev/ttyUSB4", "1,2" & vbLf)
        WritePort(0, "/dev/ttyUSB4")
        WriteSettings("FormSettings0.dat", "指示計1", "表示1", "表示2", "0", "100", "False", "False", "2000", "0", "True")
        Dim frm = ShowMain()
        Using boxes = OnShown.MessageBoxes()
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            Assert.True(WaitFor(Function() Member(frm, "lblDsp1Value1").Text = "1"))
            dev.Dispose()
            ' The loss shows up as an error from the request timer's tick handler. The next click
            ' must still leave the port closed.
            Assert.True(WaitFor(Function() boxes.Captions.Contains("Err:frmMain.timSendPeriodN_Tick"), 20))
            Click(frm, "btnPortOpenN_Click", "btnPortOpen1")
            Assert.False(Member(frm, "mSerialPort")(0).IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub RequestPeriod_TheWholeSpanCountsUpTo60000ms()
        Dim frm = ShowMain()
        Member(frm, "nudSendPeriod1").Value = 60000D
        Dim last As DateTime() = Member(frm, "mRequestDateTime")
        ' With a 60000 ms period, a request 59 s ago is not yet due.
        Dim start = DateTime.Now.AddSeconds(-59)
        last(0) = start
        Assert.False(Run(frm, "CheckRequestPeriod", 0))
        ' At 61 s it is due. The stamp moves on by one period from its old value, not to Now:
        ' start-2 s + 60 s = start+58 s, which is about Now-1 s.
        last(0) = start.AddSeconds(-2)
        Assert.True(Run(frm, "CheckRequestPeriod", 0))
        Assert.Equal(start.AddSeconds(58), last(0))
    End Sub
End Class
