<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPortSettings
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
        Me.btnPortSettingsOK = New System.Windows.Forms.Button()
        Me.lblHandShake = New System.Windows.Forms.Label()
        Me.lblParity = New System.Windows.Forms.Label()
        Me.lblBaudRate = New System.Windows.Forms.Label()
        Me.lblDataBit = New System.Windows.Forms.Label()
        Me.lblStopBit = New System.Windows.Forms.Label()
        Me.lblComPort = New System.Windows.Forms.Label()
        Me.cmbComPort = New System.Windows.Forms.ComboBox()
        Me.cmbHandShake = New System.Windows.Forms.ComboBox()
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox()
        Me.cmbStopBits = New System.Windows.Forms.ComboBox()
        Me.cmbDataBits = New System.Windows.Forms.ComboBox()
        Me.cmbParity = New System.Windows.Forms.ComboBox()
        Me.btnPortSettingsCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnPortSettingsOK
        '
        Me.btnPortSettingsOK.Location = New System.Drawing.Point(20, 206)
        Me.btnPortSettingsOK.Name = "btnPortSettingsOK"
        Me.btnPortSettingsOK.Size = New System.Drawing.Size(96, 32)
        Me.btnPortSettingsOK.TabIndex = 2
        Me.btnPortSettingsOK.Text = "OK"
        Me.btnPortSettingsOK.UseVisualStyleBackColor = True
        '
        'lblHandShake
        '
        Me.lblHandShake.Location = New System.Drawing.Point(22, 157)
        Me.lblHandShake.Name = "lblHandShake"
        Me.lblHandShake.Size = New System.Drawing.Size(70, 20)
        Me.lblHandShake.TabIndex = 1
        Me.lblHandShake.Text = "フロー制御"
        Me.lblHandShake.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblHandShake.Visible = False
        '
        'lblParity
        '
        Me.lblParity.Location = New System.Drawing.Point(22, 98)
        Me.lblParity.Name = "lblParity"
        Me.lblParity.Size = New System.Drawing.Size(70, 20)
        Me.lblParity.TabIndex = 1
        Me.lblParity.Text = "パリティ"
        Me.lblParity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBaudRate
        '
        Me.lblBaudRate.Location = New System.Drawing.Point(22, 38)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(70, 20)
        Me.lblBaudRate.TabIndex = 1
        Me.lblBaudRate.Text = "ボーレート"
        Me.lblBaudRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDataBit
        '
        Me.lblDataBit.Location = New System.Drawing.Point(22, 68)
        Me.lblDataBit.Name = "lblDataBit"
        Me.lblDataBit.Size = New System.Drawing.Size(70, 20)
        Me.lblDataBit.TabIndex = 1
        Me.lblDataBit.Text = "データ ビット"
        Me.lblDataBit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStopBit
        '
        Me.lblStopBit.Location = New System.Drawing.Point(22, 128)
        Me.lblStopBit.Name = "lblStopBit"
        Me.lblStopBit.Size = New System.Drawing.Size(70, 20)
        Me.lblStopBit.TabIndex = 1
        Me.lblStopBit.Text = "ストップ ビット"
        Me.lblStopBit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblComPort
        '
        Me.lblComPort.Location = New System.Drawing.Point(22, 9)
        Me.lblComPort.Name = "lblComPort"
        Me.lblComPort.Size = New System.Drawing.Size(70, 20)
        Me.lblComPort.TabIndex = 1
        Me.lblComPort.Text = "COMポート"
        Me.lblComPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbComPort
        '
        Me.cmbComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbComPort.FormattingEnabled = True
        Me.cmbComPort.Location = New System.Drawing.Point(98, 9)
        Me.cmbComPort.Name = "cmbComPort"
        Me.cmbComPort.Size = New System.Drawing.Size(120, 20)
        Me.cmbComPort.TabIndex = 0
        '
        'cmbHandShake
        '
        Me.cmbHandShake.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHandShake.FormattingEnabled = True
        Me.cmbHandShake.Items.AddRange(New Object() {"Xon/Xoff", "RTS/CTS", "なし"})
        Me.cmbHandShake.Location = New System.Drawing.Point(98, 158)
        Me.cmbHandShake.Name = "cmbHandShake"
        Me.cmbHandShake.Size = New System.Drawing.Size(120, 20)
        Me.cmbHandShake.TabIndex = 0
        Me.cmbHandShake.Visible = False
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Items.AddRange(New Object() {"2400", "4800", "9600", "19200"})
        Me.cmbBaudRate.Location = New System.Drawing.Point(98, 38)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(120, 20)
        Me.cmbBaudRate.TabIndex = 0
        '
        'cmbStopBits
        '
        Me.cmbStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStopBits.FormattingEnabled = True
        Me.cmbStopBits.Items.AddRange(New Object() {"1", "1.5", "2"})
        Me.cmbStopBits.Location = New System.Drawing.Point(98, 128)
        Me.cmbStopBits.Name = "cmbStopBits"
        Me.cmbStopBits.Size = New System.Drawing.Size(120, 20)
        Me.cmbStopBits.TabIndex = 0
        '
        'cmbDataBits
        '
        Me.cmbDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDataBits.FormattingEnabled = True
        Me.cmbDataBits.Items.AddRange(New Object() {"7", "8"})
        Me.cmbDataBits.Location = New System.Drawing.Point(98, 68)
        Me.cmbDataBits.Name = "cmbDataBits"
        Me.cmbDataBits.Size = New System.Drawing.Size(120, 20)
        Me.cmbDataBits.TabIndex = 0
        '
        'cmbParity
        '
        Me.cmbParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParity.FormattingEnabled = True
        Me.cmbParity.Items.AddRange(New Object() {"偶数", "奇数", "なし"})
        Me.cmbParity.Location = New System.Drawing.Point(98, 98)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.Size = New System.Drawing.Size(120, 20)
        Me.cmbParity.TabIndex = 0
        '
        'btnPortSettingsCancel
        '
        Me.btnPortSettingsCancel.Location = New System.Drawing.Point(122, 206)
        Me.btnPortSettingsCancel.Name = "btnPortSettingsCancel"
        Me.btnPortSettingsCancel.Size = New System.Drawing.Size(96, 32)
        Me.btnPortSettingsCancel.TabIndex = 2
        Me.btnPortSettingsCancel.Text = "キャンセル"
        Me.btnPortSettingsCancel.UseVisualStyleBackColor = True
        '
        'frmPortSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(240, 250)
        Me.Controls.Add(Me.btnPortSettingsCancel)
        Me.Controls.Add(Me.btnPortSettingsOK)
        Me.Controls.Add(Me.lblHandShake)
        Me.Controls.Add(Me.cmbHandShake)
        Me.Controls.Add(Me.lblParity)
        Me.Controls.Add(Me.cmbParity)
        Me.Controls.Add(Me.lblBaudRate)
        Me.Controls.Add(Me.cmbDataBits)
        Me.Controls.Add(Me.lblDataBit)
        Me.Controls.Add(Me.cmbStopBits)
        Me.Controls.Add(Me.lblStopBit)
        Me.Controls.Add(Me.cmbBaudRate)
        Me.Controls.Add(Me.lblComPort)
        Me.Controls.Add(Me.cmbComPort)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPortSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ポート設定"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPortSettingsOK As System.Windows.Forms.Button
    Friend WithEvents lblHandShake As System.Windows.Forms.Label
    Friend WithEvents lblParity As System.Windows.Forms.Label
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents lblDataBit As System.Windows.Forms.Label
    Friend WithEvents lblStopBit As System.Windows.Forms.Label
    Friend WithEvents lblComPort As System.Windows.Forms.Label
    Friend WithEvents cmbComPort As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHandShake As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDataBits As System.Windows.Forms.ComboBox
    Friend WithEvents cmbParity As System.Windows.Forms.ComboBox
    Friend WithEvents btnPortSettingsCancel As System.Windows.Forms.Button
End Class
