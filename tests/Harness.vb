Imports System.Diagnostics
Imports System.Globalization
Imports System.Reflection
Imports System.Text
Imports System.Threading

''' <summary>Shows frmMain as the program does and reaches its private parts by name.</summary>
Public Module Harness
    Public ReadOnly SettingsDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "MellaTia", "LoggerLite")
    Public ReadOnly LogDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "MellaTia", "LoggerLite")
    Public ReadOnly ShiftJis As Encoding = Encoding.GetEncoding(932)
    Private Const ALL As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Drops the shown form, the settings and the logs of the test before.</summary>
    Public Sub Reset()
        Dim frm = CType(Member(MyForms(), "m_frmMain"), frmMain)
        ' closing closes the ports; a device that no longer answers shows its boxes
        If frm IsNot Nothing AndAlso Not frm.IsDisposed Then
            Using OnShown.MessageBoxes()
                frm.Close()
            End Using
        End If
        SetMyForm(Nothing)
        If Directory.Exists(SettingsDir) Then Directory.Delete(SettingsDir, True)
        If Directory.Exists(LogDir) Then Directory.Delete(LogDir, True)
    End Sub

    Private Function MyForms() As Object
        Dim myProject = GetType(frmMain).Assembly.GetType("LoggerLite.My.MyProject")
        Return myProject.GetProperty("Forms", ALL).GetValue(Nothing)
    End Function

    Private Sub SetMyForm(value As frmMain)
        Dim forms = MyForms()
        forms.GetType().GetProperty("frmMain", ALL).SetValue(forms, value)
    End Sub

    ''' <summary>The default instance (My.Forms.frmMain), shown: its Load reads the settings.</summary>
    Public Function ShowMain() As frmMain
        SetMyForm(Nothing)
        Dim forms = MyForms()
        Dim frm = CType(forms.GetType().GetProperty("frmMain", ALL).GetValue(forms), frmMain)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>A settings file as the program keeps it: Shift-JIS, one value a line, CR LF.</summary>
    Public Sub WriteSettings(name As String, ParamArray lines() As String)
        Directory.CreateDirectory(SettingsDir)
        File.WriteAllText(Path.Combine(SettingsDir, name), String.Join(vbCrLf, lines) & vbCrLf, ShiftJis)
    End Sub

    Public Sub WritePort(index As Integer, port As String)
        WriteSettings("PortSettings" & index & ".dat", port, "9600", "8", "なし", "1", "なし")
    End Sub

    Public Function ReadSettings(name As String) As String
        Return File.ReadAllText(Path.Combine(SettingsDir, name), ShiftJis)
    End Function

    ''' <summary>The lines of every log file, oldest file first.</summary>
    Public Function LogFiles() As String()
        If Not Directory.Exists(LogDir) Then Return New String() {}
        Return Directory.GetFiles(LogDir, "*.csv").OrderBy(Function(f) f).ToArray()
    End Function

    Public Function LogLines(file As String) As String()
        Return IO.File.ReadAllLines(file, ShiftJis)
    End Function

    ''' <summary>A field or property of any access.</summary>
    Public Function Member(obj As Object, name As String) As Object
        Dim t = If(TypeOf obj Is Type, CType(obj, Type), obj.GetType())
        Dim target = If(TypeOf obj Is Type, Nothing, obj)
        Dim f = t.GetField(name, ALL)
        If f IsNot Nothing Then Return f.GetValue(target)
        Return t.GetProperty(name, ALL).GetValue(target)
    End Function

    Public Sub SetMember(obj As Object, name As String, value As Object)
        obj.GetType().GetField(name, ALL).SetValue(obj, value)
    End Sub

    ''' <summary>Calls a method of any access, as its event or timer would.</summary>
    Public Function Run(obj As Object, name As String, ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(name, ALL).Invoke(obj, args)
    End Function

    ''' <summary>A button's Click, a menu item's Click.</summary>
    Public Sub Click(frm As Form, handler As String, sender As String)
        Run(frm, handler, Member(frm, sender), EventArgs.Empty)
    End Sub

    ''' <summary>Text typed into a box and Enter pressed.</summary>
    Public Sub Enter(frm As Form, box As String, text As String)
        Member(frm, box).Text = text
        Run(frm, box & "_KeyDown", Member(frm, box), New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Pumps the form's messages until the condition holds or the time is up.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 10) As Boolean
        Dim limit = DateTime.Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(20)
        Loop While DateTime.Now < limit
        Return condition()
    End Function

    Public Sub Pump(seconds As Double)
        WaitFor(Function() False, seconds)
    End Sub

    ''' <summary>
    ''' Acts on each form of the given type as soon as it is shown (a dialog, a message box), as a
    ''' user would; the captions of the forms met are kept.
    ''' </summary>
    Public Class OnShown
        Implements IDisposable
        Public ReadOnly Captions As New List(Of String)
        Private ReadOnly mTimer As New System.Windows.Forms.Timer With {.Interval = 100}
        Private ReadOnly mSeen As New HashSet(Of Form)

        Public Sub New(typeName As String, action As Action(Of Form))
            AddHandler mTimer.Tick, Sub()
                                        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                            If f.GetType().Name <> typeName OrElse Not f.Visible OrElse f.IsDisposed Then Continue For
                                            ' acts a tick after the form is first seen, once it has loaded
                                            If mSeen.Add(f) Then Continue For
                                            Captions.Add(f.Text)
                                            action(f)
                                        Next
                                    End Sub
            mTimer.Start()
        End Sub

        ''' <summary>Closes every message box, as a click on OK would.</summary>
        Public Shared Function MessageBoxes() As OnShown
            Return New OnShown("MessageBoxForm", Sub(f) f.Close())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            mTimer.Dispose()
        End Sub
    End Class

    ''' <summary>The stand-in indicator from stubs/ on a port, answering with the readings given.</summary>
    Public Class Indicator
        Implements IDisposable
        Public ReadOnly Commands As New List(Of String)
        Private ReadOnly mProcess As Process

        Public Sub New(port As String, readings As String, Optional cyclicSeconds As Double = 0)
            Dim file = Path.GetTempFileName()
            IO.File.WriteAllText(file, readings)
            Dim stubs = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"))
            Dim args = String.Format("""{0}/indicator.py"" {1} ""{2}""", stubs, port, file)
            If cyclicSeconds > 0 Then args &= " --cyclic " & cyclicSeconds.ToString(CultureInfo.InvariantCulture)
            mProcess = Process.Start(New ProcessStartInfo("python3", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            AddHandler mProcess.OutputDataReceived, Sub(s, e)
                                                        If e.Data Is Nothing Then Return
                                                        SyncLock Commands
                                                            Commands.Add(e.Data)
                                                        End SyncLock
                                                    End Sub
            mProcess.BeginOutputReadLine()
            WaitFor(Function() Count("indicator on") > 0)
        End Sub

        Public Function Count(text As String) As Integer
            SyncLock Commands
                Return Commands.Where(Function(c) c.StartsWith(text)).Count()
            End SyncLock
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' SIGTERM, so the stand-in removes its link
            Process.Start("kill", mProcess.Id.ToString()).WaitForExit()
            mProcess.WaitForExit()
        End Sub
    End Class
End Module
