' Edits the settings of a caller-supplied clsSerialPort through a dialog. On load it lists the
' serial ports currently present, then selects in each combo box the item whose text equals the
' port's current value. OK writes each box's text back to the port and closes; Cancel closes
' without writing anything. Every handler catches its own exceptions and shows them in a message
' box whose title names the failing method.
Imports System.IO.Ports
Public Class frmPortSettings
    Dim mSerialPort As clsSerialPort
    Dim mDeviceName As String = ""

    Public Sub New(ByRef _port As clsSerialPort, Optional ByVal _caption As String = "")
        InitializeComponent()
        Me.Icon = frmMain.Icon
        ' The form keeps this reference and OK writes straight into the caller's port object;
        ' nothing is copied.
        mSerialPort = _port
        mDeviceName = _caption
    End Sub

    Private Sub frmPortSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The port list must be filled before ReflectSettings runs, or the current port name
            ' has no item to match.
            EntryComPort()
            ReflectSettings()
            ' The caption passed to the constructor is appended to the designer's title after a
            ' space.
            Me.Text = Me.Text & " " & mDeviceName
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:frmPortSettings.frmPortSettings_Load", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub EntryComPort()
        Dim i As Integer
        Dim sPortNames As String() = SerialPort.GetPortNames()
        Dim sComPort As String
        Try
            ' Removing from the last index down keeps every remaining index valid while items are
            ' deleted.
            For i = cmbComPort.Items.Count - 1 To 0 Step -1
                cmbComPort.Items.RemoveAt(i)
            Next

            If 0 < sPortNames.Length Then
                For Each sComPort In sPortNames
                    cmbComPort.Items.Add(sComPort)
                Next
            Else
                ' This placeholder is a real item, but OK writes only a listed port to PortName.
                cmbComPort.Items.Add("Port not found")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:frmPortSettings.EntryComPort", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ReflectSettings()
        Dim i As Integer
        Try
            'Set for combo box COMPort
            For i = 0 To cmbComPort.Items.Count - 1
                ' Each box stays unselected when no item matches, and OK then writes that box's
                ' empty Text back; an empty port box keeps the port name.
                If cmbComPort.Items.Item(i).ToString = mSerialPort.PortName Then
                    cmbComPort.SelectedIndex = i
                    Exit For
                End If
            Next

            'Set for combo box BaudRate
            For i = 0 To cmbBaudRate.Items.Count - 1
                If cmbBaudRate.Items.Item(i).ToString = mSerialPort.BaudRate Then
                    cmbBaudRate.SelectedIndex = i
                    Exit For
                End If
            Next

            'Set for combo box DataBits
            For i = 0 To cmbDataBits.Items.Count - 1
                If cmbDataBits.Items.Item(i).ToString = mSerialPort.DataBits Then
                    cmbDataBits.SelectedIndex = i
                    Exit For
                End If
            Next

            'Set for combo box Parity
            For i = 0 To cmbParity.Items.Count - 1
                ' Parity, stop bits and handshake are matched by name, so the item texts must
                ' spell names exactly as the port returns them.
                If cmbParity.Items.Item(i).ToString = mSerialPort.ParityName Then
                    cmbParity.SelectedIndex = i
                    Exit For
                End If
            Next

            'Set for combo box StopBits
            For i = 0 To cmbStopBits.Items.Count - 1
                If cmbStopBits.Items.Item(i).ToString = mSerialPort.StopBitsName Then
                    cmbStopBits.SelectedIndex = i
                    Exit For
                End If
            Next

            'Set for combo box Handshake
            For i = 0 To cmbHandShake.Items.Count - 1
                If cmbHandShake.Items.Item(i).ToString = mSerialPort.HandshakeName Then
                    cmbHandShake.SelectedIndex = i
                    Exit For
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:frmPortSettings.ReflectSettings", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnPortSettingsOK_Click(sender As Object, e As EventArgs) Handles btnPortSettingsOK.Click
        Try
            ' The text is checked against a fresh port list, so a port unplugged after the dialog
            ' opened also leaves PortName unchanged.
            If SerialPort.GetPortNames().Contains(cmbComPort.Text) Then mSerialPort.PortName = cmbComPort.Text
            ' These setters run in order; if one throws, the ones after it are skipped, the values
            ' already written stay, and the form still closes.
            mSerialPort.BaudRate = cmbBaudRate.Text
            mSerialPort.DataBits = cmbDataBits.Text
            mSerialPort.ParityName = cmbParity.Text
            mSerialPort.StopBitsName = cmbStopBits.Text
            mSerialPort.HandshakeName = cmbHandShake.Text

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Err:frmPortSettings.btnPortSettingsOK_Click", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Close sits outside the Try, so the dialog closes even after an error has been shown.
        Me.Close()
    End Sub

    Private Sub btnPortSettingsCancel_Click(sender As Object, e As EventArgs) Handles btnPortSettingsCancel.Click
        Me.Close()
    End Sub
End Class
