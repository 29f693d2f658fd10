''' <summary>
''' A settings dialog that edits a clsDataLog object handed in by the caller. On Load,
''' ReflectSettings copies the log's values into the controls. Each stored value is matched against
''' the Tag of a pair of radio buttons, and the interval is clamped into the numeric control's
''' range. OK writes the control states back through the same Tags and closes the dialog, while
''' Cancel closes without writing. The synchronize checkbox is visible only when the index is above
''' zero, and checking it disables the five option groups.
''' </summary>
Public Class frmLogSettings
    Private mDataLog As clsDataLog
    ''' <summary>
    ''' Appended to the window title on Load; empty when no caption is passed.
    ''' </summary>
    Private mDeviceName As String = ""
    ''' <summary>
    ''' Device1<->Device2で指示計2以降のとき保存方法, FilePathは同期させる
    ''' </summary>
    ''' <remarks></remarks>
    Private mDevice1 As Boolean = False

    ''' <summary>
    ''' コンストラクタ.ログ設定Form
    ''' </summary>
    ''' <param name="_datalog"></param>
    ''' <param name="_index"></param>
    ''' <param name="_caption"></param>
    ''' <remarks></remarks>
    Public Sub New(ByRef _datalog As clsDataLog, _
                   ByVal _index As Integer, Optional ByVal _caption As String = "")
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Try
            Me.Icon = frmMain.Icon
            ' Keeps the caller's object itself, so OK writes straight into it; nothing is staged
            ' or copied back later.
            mDataLog = _datalog
            mDeviceName = _caption

            '指示計１じゃない場合、同期フラグは有効
            If 0 < _index Then
                chkSynchronous.Visible = True
                lblSynchronous.Visible = True
            Else
                chkSynchronous.Checked = True
                chkSynchronous.Visible = False
                lblSynchronous.Visible = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:frmPortSettings.New", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Form 初期化
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmSaveSettings_Load(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) Handles Me.Load
        Try
            ReflectSettings()
            ' Runs after ReflectSettings, so the title gains the device name even when reflecting
            ' fails partway, because that method catches its own errors.
            Me.Text += " " & mDeviceName

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:frmPortSettings.frmSaveSettings_Load", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 保存フォルダ選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnBrowse_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            Using fd As New FolderBrowserDialog
                ' Only a confirmed selection replaces the text; cancelling the folder dialog
                ' leaves the previous folder in place.
                If DialogResult.OK = fd.ShowDialog Then
                    Me.txtSaveFolder.Text = fd.SelectedPath

                    '最後に'\'が無ければ付加する
                    If Not "\" = Strings.Right(Me.txtSaveFolder.Text, 1) Then
                        Me.txtSaveFolder.Text += "\"
                    End If

                End If
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:frmPortSettings.btnBrowse_Click", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' OK処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnOK_Click(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            '設定値を反映する
            mDataLog.SaveFolder = Me.txtSaveFolder.Text

            ' Each option pair is read as "first button checked, otherwise the second", so when
            ' neither button is checked, the second button's Tag is stored.
            If Me.rdoSaveMethodEvery.Checked Then
                mDataLog.SaveMethod = Me.rdoSaveMethodEvery.Tag
            Else
                mDataLog.SaveMethod = Me.rdoSaveMethodContinuance.Tag
            End If

            If Me.rdoTimeStampPC.Checked Then
                mDataLog.TimeStamp = Me.rdoTimeStampPC.Tag
            Else
                mDataLog.TimeStamp = Me.rdoTimeStampZero.Tag
            End If

            ' Stored as-is. The values of the disabled groups are still written below.
            mDataLog.Synchronous = Me.chkSynchronous.Checked

            If Me.rdoLogIntervalSync.Checked Then
                mDataLog.LogTiming = Me.rdoLogIntervalSync.Tag
            Else
                mDataLog.LogTiming = Me.rdoLogIntervalFree.Tag
            End If

            ' The numeric control's Decimal value is converted to Integer. Convert.ToInt32 rounds
            ' halves to the nearest even number, so 2.5 becomes 2.
            mDataLog.LogInterval = Convert.ToInt32(Me.nudLogInterval.Value)

            If Me.rdoGraphSyncGet.Checked Then
                mDataLog.GraphSync = Me.rdoGraphSyncGet.Tag
            Else
                mDataLog.GraphSync = Me.rdoGraphSyncLog.Tag
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:frmPortSettings.btnOK_Click", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Placed outside the Try, so the dialog closes even when an assignment throws, and any
        ' assignments made before the error stay applied to mDataLog.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' CheckBox状態に応じて各設定の有効/無効を切り替える
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkSynchronous_CheckedChanged(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) Handles chkSynchronous.CheckedChanged
        ' Checked means the settings follow another device, so the groups are disabled. Unchecking
        ' enables them again.
        Dim enabled As Boolean = Not DirectCast(sender, CheckBox).Checked
        Me.GroupBox1.Enabled = enabled
        Me.GroupBox2.Enabled = enabled
        Me.GroupBox3.Enabled = enabled
        Me.GroupBox4.Enabled = enabled
        Me.GroupBox5.Enabled = enabled
    End Sub

    ''' <summary>
    ''' データログの設定値をコントロールに反映する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReflectSettings()
        Try
            Me.txtSaveFolder.Text = mDataLog.SaveFolder

            ' Compares the stored value with each button's Tag as Object. If no Tag matches,
            ' neither button is changed and the designer's default selection remains.
            Select Case mDataLog.SaveMethod
                Case Me.rdoSaveMethodEvery.Tag
                    Me.rdoSaveMethodEvery.Checked = True

                Case Me.rdoSaveMethodContinuance.Tag
                    Me.rdoSaveMethodContinuance.Checked = True
            End Select

            Select Case mDataLog.TimeStamp
                Case Me.rdoTimeStampPC.Tag
                    Me.rdoTimeStampPC.Checked = True

                Case Me.rdoTimeStampZero.Tag
                    Me.rdoTimeStampZero.Checked = True
            End Select

            Me.chkSynchronous.Checked = mDataLog.Synchronous

            Select Case mDataLog.LogTiming
                Case Me.rdoLogIntervalSync.Tag
                    Me.rdoLogIntervalSync.Checked = True

                Case Me.rdoLogIntervalFree.Tag
                    Me.rdoLogIntervalFree.Checked = True
            End Select

            ' Setting a NumericUpDown Value outside Minimum..Maximum throws, so the value is
            ' clamped first. The clamp is written into mDataLog immediately, so it sticks even if
            ' the user cancels. For example, with Minimum 1, a stored 0 becomes 1.
            If mDataLog.LogInterval < Me.nudLogInterval.Minimum Then
                mDataLog.LogInterval = Convert.ToInt32(Me.nudLogInterval.Minimum)

            ElseIf mDataLog.LogInterval > Me.nudLogInterval.Maximum Then
                mDataLog.LogInterval = Convert.ToInt32(Me.nudLogInterval.Maximum)
            End If
            Me.nudLogInterval.Value = mDataLog.LogInterval

            Select Case mDataLog.GraphSync
                Case Me.rdoGraphSyncGet.Tag
                    Me.rdoGraphSyncGet.Checked = True

                Case Me.rdoGraphSyncLog.Tag
                    Me.rdoGraphSyncLog.Checked = True
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:frmPortSettings.ReflectSettings", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
