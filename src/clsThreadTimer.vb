' Wraps a thread-pool timer that repeatedly calls a method, named by string, on a given object
' using late binding and stored arguments. The constructor copies the arguments and creates the
' timer disabled; TTRun then starts it and TTStop halts it.
Imports System.Threading

Public Class clsThreadTimer
    Private mCallBackObject As Object = New Object
    Private mCallBackMethod As String = ""
    Private mCallBackParam() As Object
    Private mTimer As Timer

    Public Sub New(_callBackObject As Object, _callBackMethod As String, Optional _callBackParam() As Object = Nothing)
        Try
            Me.mCallBackObject = _callBackObject
            Me.mCallBackMethod = _callBackMethod
            If _callBackParam Is Nothing Then
            Else
                ' The copy goes into a new array, so later writes to the caller's array slots do
                ' not change the arguments used.
                ReDim Me.mCallBackParam(_callBackParam.Length - 1)
                For cntr As Integer = 0 To _callBackParam.Length - 1
                    Me.mCallBackParam(cntr) = _callBackParam(cntr)
                Next
            End If

            Dim timerCallBack As New TimerCallback(AddressOf CallBack)
            ' Due time and period of -1 mean the timer stays idle until TTRun is called.
            Me.mTimer = New Timer(timerCallBack, Nothing, -1, -1)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:clsThreadTimer.New", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub TTRun(_dueTime As Integer, _period As Integer)
        ' For example, TTRun(0, 1000) calls at once and then every second; a period of 0 or -1
        ' calls only once.
        Me.mTimer.Change(_dueTime, _period)
    End Sub
    Public Sub TTStop()
        Me.mTimer.Change(-1, -1)
    End Sub
    Public Sub CallBack()
        Try
            ' Runs on a thread-pool thread, so the target method must tolerate being called off
            ' the UI thread.
            CallByName(Me.mCallBackObject, Me.mCallBackMethod, CallType.Method, Me.mCallBackParam)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:clsThreadTimer.CallBack", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
