<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogSettings
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fbdSaveFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rdoSaveMethodContinuance = New System.Windows.Forms.RadioButton()
        Me.rdoSaveMethodEvery = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSaveFolder = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rdoTimeStampZero = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rdoTimeStampPC = New System.Windows.Forms.RadioButton()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.chkSynchronous = New System.Windows.Forms.CheckBox()
        Me.lblSynchronous = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudLogInterval = New System.Windows.Forms.NumericUpDown()
        Me.rdoLogIntervalFree = New System.Windows.Forms.RadioButton()
        Me.rdoLogIntervalSync = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rdoGraphSyncLog = New System.Windows.Forms.RadioButton()
        Me.rdoGraphSyncGet = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudLogInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(338, 18)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(96, 32)
        Me.btnBrowse.TabIndex = 0
        Me.btnBrowse.Text = "フォルダ"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.rdoSaveMethodContinuance)
        Me.GroupBox1.Controls.Add(Me.rdoSaveMethodEvery)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 168)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 104)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "保存方法"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(48, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(376, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "※3　最大件数を超えた場合は新規にファイルを自動生成して記録を続けます。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(48, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(255, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "※2　1 ファイルに保存する最大件数は60000件です。"
        '
        'rdoSaveMethodContinuance
        '
        Me.rdoSaveMethodContinuance.AutoSize = True
        Me.rdoSaveMethodContinuance.Location = New System.Drawing.Point(18, 40)
        Me.rdoSaveMethodContinuance.Name = "rdoSaveMethodContinuance"
        Me.rdoSaveMethodContinuance.Size = New System.Drawing.Size(328, 16)
        Me.rdoSaveMethodContinuance.TabIndex = 0
        Me.rdoSaveMethodContinuance.Tag = "1"
        Me.rdoSaveMethodContinuance.Text = "連続保存　（1 ファイルに最大件数になるまでデータを保存します）"
        Me.rdoSaveMethodContinuance.UseVisualStyleBackColor = True
        '
        'rdoSaveMethodEvery
        '
        Me.rdoSaveMethodEvery.AutoSize = True
        Me.rdoSaveMethodEvery.Checked = True
        Me.rdoSaveMethodEvery.Location = New System.Drawing.Point(18, 18)
        Me.rdoSaveMethodEvery.Name = "rdoSaveMethodEvery"
        Me.rdoSaveMethodEvery.Size = New System.Drawing.Size(324, 16)
        Me.rdoSaveMethodEvery.TabIndex = 0
        Me.rdoSaveMethodEvery.TabStop = True
        Me.rdoSaveMethodEvery.Tag = "0"
        Me.rdoSaveMethodEvery.Text = "1 計測毎に保存　（開始から停止までを1計測として保存します）"
        Me.rdoSaveMethodEvery.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSaveFolder)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.btnBrowse)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(440, 74)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "保存先"
        '
        'txtSaveFolder
        '
        Me.txtSaveFolder.Location = New System.Drawing.Point(18, 18)
        Me.txtSaveFolder.Multiline = True
        Me.txtSaveFolder.Name = "txtSaveFolder"
        Me.txtSaveFolder.ReadOnly = True
        Me.txtSaveFolder.Size = New System.Drawing.Size(314, 30)
        Me.txtSaveFolder.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(306, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "※1　ファイル名は指示計名 + 年月日時分秒 . csv となります。"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdoTimeStampZero)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.rdoTimeStampPC)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 278)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(440, 104)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "記録時間の書き出し"
        '
        'rdoTimeStampZero
        '
        Me.rdoTimeStampZero.AutoSize = True
        Me.rdoTimeStampZero.Location = New System.Drawing.Point(18, 40)
        Me.rdoTimeStampZero.Name = "rdoTimeStampZero"
        Me.rdoTimeStampZero.Size = New System.Drawing.Size(181, 16)
        Me.rdoTimeStampZero.TabIndex = 0
        Me.rdoTimeStampZero.Tag = "1"
        Me.rdoTimeStampZero.Text = "モニタ開始時点を 00:00:00 とする"
        Me.rdoTimeStampZero.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(48, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(260, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "※4　時間の書き出しは 時：分：秒 の形式となります。"
        '
        'rdoTimeStampPC
        '
        Me.rdoTimeStampPC.AutoSize = True
        Me.rdoTimeStampPC.Checked = True
        Me.rdoTimeStampPC.Location = New System.Drawing.Point(18, 18)
        Me.rdoTimeStampPC.Name = "rdoTimeStampPC"
        Me.rdoTimeStampPC.Size = New System.Drawing.Size(151, 16)
        Me.rdoTimeStampPC.TabIndex = 0
        Me.rdoTimeStampPC.TabStop = True
        Me.rdoTimeStampPC.Tag = "0"
        Me.rdoTimeStampPC.Text = "コンピューターの時間と同期"
        Me.rdoTimeStampPC.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(350, 406)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 32)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(248, 406)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 32)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'chkSynchronous
        '
        Me.chkSynchronous.AutoSize = True
        Me.chkSynchronous.Location = New System.Drawing.Point(12, 397)
        Me.chkSynchronous.Name = "chkSynchronous"
        Me.chkSynchronous.Size = New System.Drawing.Size(147, 16)
        Me.chkSynchronous.TabIndex = 4
        Me.chkSynchronous.Text = "指示計1 のファイルに出力"
        Me.chkSynchronous.UseVisualStyleBackColor = True
        '
        'lblSynchronous
        '
        Me.lblSynchronous.AutoSize = True
        Me.lblSynchronous.Location = New System.Drawing.Point(10, 416)
        Me.lblSynchronous.Name = "lblSynchronous"
        Me.lblSynchronous.Size = New System.Drawing.Size(230, 12)
        Me.lblSynchronous.TabIndex = 1
        Me.lblSynchronous.Text = "※5　書き出しは指示計1のタイミングとなります。"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.nudLogInterval)
        Me.GroupBox4.Controls.Add(Me.rdoLogIntervalFree)
        Me.GroupBox4.Controls.Add(Me.rdoLogIntervalSync)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 92)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(237, 70)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "データログタイミング"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(190, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "分間隔"
        '
        'nudLogInterval
        '
        Me.nudLogInterval.Location = New System.Drawing.Point(140, 39)
        Me.nudLogInterval.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudLogInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLogInterval.Name = "nudLogInterval"
        Me.nudLogInterval.Size = New System.Drawing.Size(46, 19)
        Me.nudLogInterval.TabIndex = 1
        Me.nudLogInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudLogInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'rdoLogIntervalFree
        '
        Me.rdoLogIntervalFree.AutoSize = True
        Me.rdoLogIntervalFree.Location = New System.Drawing.Point(18, 40)
        Me.rdoLogIntervalFree.Name = "rdoLogIntervalFree"
        Me.rdoLogIntervalFree.Size = New System.Drawing.Size(121, 16)
        Me.rdoLogIntervalFree.TabIndex = 0
        Me.rdoLogIntervalFree.Tag = "1"
        Me.rdoLogIntervalFree.Text = "設定時間ごとに記録"
        Me.rdoLogIntervalFree.UseVisualStyleBackColor = True
        '
        'rdoLogIntervalSync
        '
        Me.rdoLogIntervalSync.AutoSize = True
        Me.rdoLogIntervalSync.Checked = True
        Me.rdoLogIntervalSync.Location = New System.Drawing.Point(18, 18)
        Me.rdoLogIntervalSync.Name = "rdoLogIntervalSync"
        Me.rdoLogIntervalSync.Size = New System.Drawing.Size(120, 16)
        Me.rdoLogIntervalSync.TabIndex = 0
        Me.rdoLogIntervalSync.TabStop = True
        Me.rdoLogIntervalSync.Tag = "0"
        Me.rdoLogIntervalSync.Text = "データ取得時に記録"
        Me.rdoLogIntervalSync.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdoGraphSyncLog)
        Me.GroupBox5.Controls.Add(Me.rdoGraphSyncGet)
        Me.GroupBox5.Location = New System.Drawing.Point(255, 92)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(196, 70)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "グラフ描画タイミング"
        '
        'rdoGraphSyncLog
        '
        Me.rdoGraphSyncLog.AutoSize = True
        Me.rdoGraphSyncLog.Checked = True
        Me.rdoGraphSyncLog.Location = New System.Drawing.Point(18, 40)
        Me.rdoGraphSyncLog.Name = "rdoGraphSyncLog"
        Me.rdoGraphSyncLog.Size = New System.Drawing.Size(143, 16)
        Me.rdoGraphSyncLog.TabIndex = 0
        Me.rdoGraphSyncLog.TabStop = True
        Me.rdoGraphSyncLog.Tag = "1"
        Me.rdoGraphSyncLog.Text = "データログタイミングと同期"
        Me.rdoGraphSyncLog.UseVisualStyleBackColor = True
        '
        'rdoGraphSyncGet
        '
        Me.rdoGraphSyncGet.AutoSize = True
        Me.rdoGraphSyncGet.Location = New System.Drawing.Point(18, 18)
        Me.rdoGraphSyncGet.Name = "rdoGraphSyncGet"
        Me.rdoGraphSyncGet.Size = New System.Drawing.Size(120, 16)
        Me.rdoGraphSyncGet.TabIndex = 0
        Me.rdoGraphSyncGet.Tag = "0"
        Me.rdoGraphSyncGet.Text = "データ取得時に描画"
        Me.rdoGraphSyncGet.UseVisualStyleBackColor = True
        '
        'frmLogSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(463, 448)
        Me.Controls.Add(Me.chkSynchronous)
        Me.Controls.Add(Me.lblSynchronous)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmLogSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ログ設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudLogInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fbdSaveFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rdoSaveMethodContinuance As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSaveMethodEvery As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoTimeStampZero As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdoTimeStampPC As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkSynchronous As System.Windows.Forms.CheckBox
    Friend WithEvents txtSaveFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblSynchronous As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoLogIntervalFree As System.Windows.Forms.RadioButton
    Friend WithEvents rdoLogIntervalSync As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudLogInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoGraphSyncLog As System.Windows.Forms.RadioButton
    Friend WithEvents rdoGraphSyncGet As System.Windows.Forms.RadioButton
End Class
