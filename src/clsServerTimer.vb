' Calls a named method on a given object each time a System.Timers.Timer interval elapses, passing
' stored arguments, until TTStop is called. CallBack uses CallByName late binding, so the target
' method must be public and accept the stored argument list. Timers.Timer raises Elapsed on a
' thread-pool thread, so the target runs off the UI thread.
Imports System.Timers

Public Class clsServerTimer

    'コールバック関連
    Private mCallBackObject As Object = New Object
    Private mCallBackMethod As String = ""
    Private mCallBackParam() As Object

    'タイマー
    Private mTimer As Timers.Timer


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="_callBackObject">コールバック先オブジェクト</param>
    ''' <param name="_callBackMethod">コールバックメソッド名</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal _callBackObject As Object, ByVal _callBackMethod As String, Optional ByVal _callBackParam() As Object = Nothing)

        Try

            mCallBackObject = _callBackObject
            mCallBackMethod = _callBackMethod

            If IsNothing(_callBackParam) Then
            Else
                ' Copies the elements, so later changes to the caller's array do not change the
                ' arguments sent on each tick. The objects themselves are shared, not cloned.
                ReDim mCallBackParam(_callBackParam.Length - 1)
                For i As Integer = 0 To _callBackParam.Length - 1
                    mCallBackParam(i) = _callBackParam(i)
                Next
            End If

            mTimer = New Timers.Timer()
            AddHandler mTimer.Elapsed, AddressOf CallBack
            ' AutoReset keeps the timer firing every interval until TTStop turns it off.
            mTimer.AutoReset = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:clsTimersTimer.New", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' タイマー開始
    ''' </summary>
    ''' <param name="_period">実行間隔</param>
    ''' <remarks></remarks>
    Public Sub TTRun(ByVal _period As Integer)
        ' Interval is in milliseconds and must be greater than zero, or Timers.Timer throws.
        mTimer.Interval = _period
        mTimer.Enabled = True

    End Sub

    ''' <summary>
    ''' タイマー停止
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TTStop()
        ' An Elapsed event already queued on a pool thread can still run after this call.
        mTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' コールバック
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CallBack()
        Try
            ' Any exception from the target method is caught here and shown in a message box
            ' raised from the timer's thread.
            CallByName(mCallBackObject, mCallBackMethod, CallType.Method, mCallBackParam)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:clsTimersTimer.CallBack", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


End Class
