''' <summary>
''' A connection dialog that lets the user choose an RS232, Ethernet, GPIB or USB link to the
''' instrument, test it, and save the choice into Form1's fields and My.Settings.
''' Form1.overall_status is the shared state: it records which link is open, and Form1 owns the
''' serial port, TCP socket, GPIB device and USB handle that the link uses. The Test button opens
''' the chosen link, sets the status and calls send_command. send_command then sends "*IDN?", reads
''' the reply, checks its prefix, reports the result and disconnects. Ethernet replies are not read
''' there; EnetTimer polls the socket and finishes the check in its Tick handler. Changing any
''' setting, and closing the dialog, both go through disconnect, so a stale link never stays open.
''' </summary>
Public Class PA900_Communications
    ''' <summary>
    ''' Only the branch that matches the current status runs, so calling this when nothing is open
    ''' does nothing except set the status again. Repeated calls from the change handlers below are
    ''' therefore harmless.
    ''' </summary>
    Private Sub disconnect()
        If Form1.overall_status = Form1.RS232_CONNECTED_STATUS Then
            Form1.SerialPort1.Close()
        ElseIf Form1.overall_status = Form1.ENET_CONNECTED_STATUS Then
            ' The timer is stopped before the socket closes, so EnetTimer_Tick cannot poll a
            ' closed socket.
            EnetTimer.Enabled = False

            Form1.enet_socket.Close()
        ElseIf Form1.overall_status = Form1.GPIB_CONNECTED_STATUS Then
            Form1.gpib_device.Dispose()
        ElseIf Form1.overall_status = Form1.USB_CONNECTED_STATUS Then
            SLAB_CP2110.HidUart_Close(Form1.usbdevice)
        End If

        ' The status is reset even when no branch matched, so afterwards every path through this
        ' form treats the link as closed.
        Form1.overall_status = Form1.NOT_CONNECTED_STATUS
    End Sub

    ''' <summary>
    ''' OK, Cancel and the window's close box all end in FormClosing, so this one handler closes any
    ''' test link and hands control back to Form1.
    ''' </summary>
    Private Sub ReEnableForm1FromComms() Handles MyBase.FormClosing

        disconnect()

        Form1.Enabled = True
        Form1.Focus()
    End Sub


    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' OK only copies the selected settings into Form1 and My.Settings; it does not test them,
        ' and closing the form afterwards still runs disconnect.
        If RS232RadioButton.Checked = True Then
            Form1.ConnectionType = Form1.ConnectionTypes.RS232
            My.Settings.ConnectionType = Form1.ConnectionTypes.RS232
            Form1.rs232_portname = RS232PortBox.SelectedItem
            My.Settings.RS232_Port = Form1.rs232_portname
            ' Baud items end in "baud". For "9600baud", InStr finds "baud" at position 5, so Mid
            ' takes 4 characters from position 1 and Int32.Parse gets "9600".
            Form1.rs232_baud = Int32.Parse(Mid(RS232BaudBox.SelectedItem, 1, InStr(RS232BaudBox.SelectedItem, "baud") - 1))
            My.Settings.RS232_Baud = Form1.rs232_baud
        ElseIf EnetRadioButton.Checked = True Then
            Form1.ConnectionType = Form1.ConnectionTypes.ENET
            My.Settings.ConnectionType = Form1.ConnectionTypes.ENET
            Form1.enet_address = EnetIPAddrBox.Text
            My.Settings.ENET_Address = Form1.enet_address
        ElseIf GPIBRadioButton.Checked = True Then
            Form1.ConnectionType = Form1.ConnectionTypes.GPIB
            My.Settings.ConnectionType = Form1.ConnectionTypes.GPIB
            Form1.gpib_address = GPIBAddrBox.Value
            My.Settings.GPIB_Address = Form1.gpib_address
        Else
            Form1.ConnectionType = Form1.ConnectionTypes.USB
            My.Settings.ConnectionType = Form1.ConnectionTypes.USB
            Form1.usb_dev_str = ComboBoxUSB.SelectedItem
            My.Settings.USB_DevStr = Form1.usb_dev_str
            ' The device string and its list index are both kept. The index is what opening a USB
            ' device uses, and it follows the enumeration order from
            ' RadioButtonUSB_CheckedChanged.
            Form1.usb_index = ComboBoxUSB.SelectedIndex
            My.Settings.USB_Index = Form1.usb_index
        End If

        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends one command line on the open serial port. On any write failure it shows the error and
    ''' drops the link, so the caller's following ReadLine fails and is reported in turn.
    ''' </summary>
    Private Sub send_rs232_line(ByVal cmd_string As String)
        Dim i As Integer

        Try
            'SerialPort.Write(string)/WriteLine(string) have been causing timeouts.
            'So, send each character in the string one at a time, then send EOL.

            For i = 0 To (cmd_string.Length - 1)
                ' Control characters in the command are dropped, so a caller's own CR or LF is
                ' never sent; the line is ended only by the LF below.
                If (Char.IsControl(cmd_string.Chars(i)) = False) Then
                    Form1.SerialPort1.Write(cmd_string, i, 1)
                End If
            Next
            ' The line ending goes through BaseStream as the single byte 10, so it does not depend
            ' on the port's NewLine setting.
            Form1.SerialPort1.BaseStream.WriteByte(10) 'send <EOL>

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            disconnect()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the command as ASCII bytes to the USB device. It adds no line ending, so the caller
    ''' must append LF itself, and an empty string sends nothing.
    ''' </summary>
    Private Sub send_usb_line(ByVal cmd_string As String)
        Dim byte_count As Integer = cmd_string.Length
        Dim byte_array As Byte()
        Dim actual As Integer

        If byte_count = 0 Then
            Exit Sub
        End If
        byte_array = System.Text.Encoding.ASCII.GetBytes(cmd_string)

        Try
            SLAB_CP2110.HidUart_Write(Form1.usbdevice, byte_array, byte_array.Length, actual)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Sends the fixed identify query over whichever link overall_status names. For RS232, GPIB and
    ''' USB it waits for the reply here, and every outcome ends in disconnect; for Ethernet it only
    ''' writes and leaves the reply to EnetTimer_Tick.
    ''' </summary>
    Private Sub send_command()
        Dim cmd_string As String
        Dim response As String = ""

        cmd_string = "*IDN?"

        If Form1.overall_status = Form1.NOT_CONNECTED_STATUS Then
            MessageBox.Show("Not Connected", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        ElseIf Form1.overall_status = Form1.RS232_CONNECTED_STATUS Then
            send_rs232_line(cmd_string)
            Try
                ' ReadLine waits up to the 1000 ms ReadTimeout set in ButtonTest_Click, then
                ' throws into the Catch below, which reports the error and disconnects.
                response = Form1.SerialPort1.ReadLine()
                ' Or evaluates both Substring calls, so a reply shorter than 8 characters throws
                ' here and is reported through the Catch instead of the failure message.
                If response.Substring(0, 8) = "DORLETIX" Or response.Substring(0, 7) = "TORBEVO" Then
                    MessageBox.Show("Communications passed.")
                    disconnect()
                Else
                    MessageBox.Show("Communications failed. Please check connections and settings.")
                    disconnect()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                disconnect()
            End Try
        ElseIf Form1.overall_status = Form1.ENET_CONNECTED_STATUS Then
            Dim WriteBuffer As Byte()

            ' The reply is not read in this branch. The timer keeps ticking until bytes arrive on
            ' the socket or disconnect stops it.
            EnetTimer.Start()

            Dim Count As Integer = cmd_string.Length

            If Count <> 0 Then
                WriteBuffer = System.Text.Encoding.ASCII.GetBytes(cmd_string + Chr(10))
                Try
                    ' ASCII gives one byte per character, so "*IDN?" plus LF is 5 + 1 = 6 bytes,
                    ' which equals Count + 1.
                    Form1.enet_socket.GetStream.Write(WriteBuffer, 0, Count + 1)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    disconnect()
                End Try
            End If

        ElseIf Form1.overall_status = Form1.GPIB_CONNECTED_STATUS Then
            If cmd_string.Length <> 0 Then
                Try
                    Form1.gpib_device.Write(cmd_string)
                    response = Form1.gpib_device.ReadString(20000)
                    If response.Substring(0, 8) = "DORLETIX" Or response.Substring(0, 7) = "TORBEVO" Then
                        MessageBox.Show("Communications passed.")
                        disconnect()
                    Else
                        MessageBox.Show("Communications failed. Please check connections and settings.")
                        disconnect()
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    disconnect()
                End Try
            End If
        ElseIf Form1.overall_status = Form1.USB_CONNECTED_STATUS Then
            Dim noMoreData As Boolean
            Dim byte_array As Byte()
            Dim actual As Integer

            response = ""

            send_usb_line(cmd_string + Chr(10))
            Try
                noMoreData = False
                ' noMoreData turns True on the first read that returns no bytes, which ends
                ' the loop. A reply split across several reads is joined until one read timeout
                ' passes with nothing.
                While noMoreData = False

                    ' A new 10001-byte buffer is made on each pass. GetChars below converts the
                    ' whole buffer, unfilled zero bytes included, not just the actual count.
                    byte_array = New Byte(10000) {}

                    SLAB_CP2110.HidUart_Read(Form1.usbdevice, byte_array, 10000, actual)

                    If actual > 0 Then
                        ' SerialPort1.NewLine is placed after each chunk, even though that port is
                        ' not used on this link.
                        response += New String(System.Text.Encoding.ASCII.GetChars(byte_array)) + Form1.SerialPort1.NewLine
                    Else
                        noMoreData = True
                    End If
                End While


                If response.Substring(0, 8) = "DORLETIX" Or response.Substring(0, 7) = "TORBEVO" Then
                    MessageBox.Show("Communications passed.")
                    disconnect()
                Else
                    MessageBox.Show("Communications failed. Please check connections and settings.")
                    disconnect()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                disconnect()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Fills the port list, restores the saved link type, addresses and selections into the
    ''' controls, and falls back to defaults when a saved value is not among the items.
    ''' </summary>
    Private Sub PA900_Communications_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim baud As String
        Dim ports As String() = IO.Ports.SerialPort.GetPortNames()

        For Each port As String In ports
            RS232PortBox.Items.Add(port)
        Next

        If Form1.ConnectionType = Form1.ConnectionTypes.RS232 Then
            RS232RadioButton.Select()
        ElseIf Form1.ConnectionType = Form1.ConnectionTypes.ENET Then
            EnetRadioButton.Select()
        ElseIf Form1.ConnectionType = Form1.ConnectionTypes.GPIB Then
            GPIBRadioButton.Select()
        ElseIf Form1.ConnectionType = Form1.ConnectionTypes.USB Then
            RadioButtonUSB.Select()
        Else
            RS232RadioButton.Select()
            RS232BaudBox.SelectedIndex = 3
            If (RS232PortBox.Items.Count > 0) Then
                RS232PortBox.SelectedIndex = 0
            End If
        End If

        EnetIPAddrBox.Text = Form1.enet_address
        GPIBAddrBox.Value = Form1.gpib_address
        ' This builds the same "<rate>baud" text that ButtonOK_Click parses, so a saved 9600 finds
        ' the "9600baud" item.
        baud = Form1.rs232_baud.ToString + "baud"

        If RS232BaudBox.Items.Contains(baud) Then
            RS232BaudBox.SelectedIndex = RS232BaudBox.Items.IndexOf(baud)
        Else
            RS232BaudBox.SelectedIndex = 3
        End If

        If RS232PortBox.Items.Contains(Form1.rs232_portname) Then
            RS232PortBox.SelectedIndex = RS232PortBox.Items.IndexOf(Form1.rs232_portname)
        ElseIf (RS232PortBox.Items.Count > 0) Then
            RS232PortBox.SelectedIndex = 0
        End If

        If ComboBoxUSB.Items.Contains(Form1.usb_dev_str) Then
            ComboBoxUSB.SelectedIndex = ComboBoxUSB.Items.IndexOf(Form1.usb_dev_str)
        ElseIf (ComboBoxUSB.Items.Count > 0) Then
            ComboBoxUSB.SelectedIndex = 0
        End If

        ' The dialog starts as not connected, so the first Test click opens a link instead of
        ' closing one.
        Form1.overall_status = Form1.NOT_CONNECTED_STATUS
    End Sub

    ''' <summary>
    ''' This handler and the change handlers below all call disconnect, so editing any setting drops
    ''' a link that was opened with the old values.
    ''' </summary>
    Private Sub RS232RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RS232RadioButton.CheckedChanged
        disconnect()
    End Sub

    Private Sub RS232PortBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RS232PortBox.SelectedIndexChanged
        disconnect()
    End Sub

    Private Sub RS232BaudBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RS232BaudBox.SelectedIndexChanged
        disconnect()
    End Sub

    Private Sub EnetIPAddrBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnetIPAddrBox.TextChanged
        disconnect()
    End Sub

    Private Sub GPIBAddrBox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPIBAddrBox.ValueChanged
        disconnect()
    End Sub

    Private Sub EnetRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnetRadioButton.CheckedChanged
        disconnect()
    End Sub

    Private Sub GPIBRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPIBRadioButton.CheckedChanged
        disconnect()
    End Sub

    Private Sub ButtonTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTest.Click

        ' The button toggles: when a link is marked open, a click only disconnects it.
        If Form1.overall_status = Form1.NOT_CONNECTED_STATUS Then

            If RS232RadioButton.Checked = True Then
                ' The status is set before the port opens so that send_command takes the RS232
                ' branch; if Open throws, the Catch sets it back.
                Form1.overall_status = Form1.RS232_CONNECTED_STATUS
                Form1.SerialPort1.BaudRate = Int32.Parse(Mid(RS232BaudBox.SelectedItem, 1, InStr(RS232BaudBox.SelectedItem, "baud") - 1))
                Form1.SerialPort1.PortName = RS232PortBox.SelectedItem
                Form1.SerialPort1.Handshake = IO.Ports.Handshake.RequestToSend
                Form1.SerialPort1.ReadTimeout = 1000
                Form1.SerialPort1.WriteTimeout = 1000
                Form1.SerialPort1.DtrEnable = True
                ' A port that is missing or in use fails to open, and no link is made.
                Try
                    Form1.SerialPort1.Open()

                    send_command()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Form1.overall_status = Form1.NOT_CONNECTED_STATUS
                End Try

            ElseIf EnetRadioButton.Checked = True Then
                Dim temp_cursor As Cursor = Cursor.Current
                Try
                    Cursor.Current = Cursors.WaitCursor
                    Form1.enet_socket = New Net.Sockets.TcpClient()
                    ' IPAddress.Parse throws on text that is not an address. Like a refused
                    ' connection, that lands in the Catch below, which closes the new client and
                    ' resets the status.
                    Form1.enet_socket.Connect(System.Net.IPAddress.Parse(EnetIPAddrBox.Text), 10733)
                    Form1.overall_status = Form1.ENET_CONNECTED_STATUS

                    EnetTimer.Enabled = True

                    send_command()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Form1.enet_socket.Close()
                    Form1.overall_status = Form1.NOT_CONNECTED_STATUS
                End Try
                Cursor.Current = temp_cursor
            ElseIf GPIBRadioButton.Checked = True Then
                Dim temp_cursor As Cursor = Cursor.Current
                Try
                    ' The GPIB value is converted to a Byte, so a value above 255 throws and is
                    ' reported by the Catch.
                    Form1.gpib_device = New NationalInstruments.NI4882.Device(0, Convert.ToByte(GPIBAddrBox.Value))
                    Form1.overall_status = Form1.GPIB_CONNECTED_STATUS
                    send_command()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Form1.overall_status = Form1.NOT_CONNECTED_STATUS
                End Try
                Cursor.Current = temp_cursor

            ElseIf RadioButtonUSB.Checked = True Then
                If Not (ComboBoxUSB.SelectedItem = "") Then
                    ' As in the RS232 case, the status is set first so that send_command picks the
                    ' USB branch.
                    Form1.overall_status = Form1.USB_CONNECTED_STATUS
                    SLAB_CP2110.HidUart_Open(Form1.usbdevice, ComboBoxUSB.SelectedIndex, &H10C4, &H8835)
                    SLAB_CP2110.HidUart_SetUartConfig(Form1.usbdevice, 115200, HID_UART_DATA_BITS.HID_UART_EIGHT_DATA_BITS, HID_UART_PARITY.HID_UART_NO_PARITY, HID_UART_STOP_BITS.HID_UART_SHORT_STOP_BIT, HID_UART_FLOW_CONTROL.HID_UART_RTS_CTS_FLOW_CONTROL)
                    SLAB_CP2110.HidUart_SetTimeouts(Form1.usbdevice, 100, 1000)
                    send_command()
                Else
                    MessageBox.Show("No USB Device Available/Selected")
                End If
            End If

        Else
            disconnect()
        End If
    End Sub

    ''' <summary>
    ''' Fires repeatedly while the timer runs and does nothing until the socket has bytes. The first
    ''' batch received is checked once, and disconnect then stops the timer.
    ''' </summary>
    Private Sub EnetTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnetTimer.Tick
        Dim response As String
        If (Form1.overall_status = Form1.ENET_CONNECTED_STATUS) And Form1.enet_socket.Client.Available Then
            ' The array holds 5001 bytes and all of them are converted, so response is always 5001
            ' characters long and the Substring calls cannot run past its end.
            Dim Byte_Array(5000) As Byte

            Form1.enet_socket.Client.Receive(Byte_Array)
            response = System.Text.Encoding.ASCII.GetChars(Byte_Array)
            If response.Substring(0, 8) = "DORLETIX" Or response.Substring(0, 7) = "TORBEVO" Then
                MessageBox.Show("Communications passed.")
                disconnect()
            Else
                MessageBox.Show("Communications failed. Please check connections and settings.")
                disconnect()
            End If

        End If
    End Sub

    ''' <summary>
    ''' The device list is rebuilt whenever this button is checked or unchecked, and the first
    ''' device is selected when any are found.
    ''' </summary>
    Private Sub RadioButtonUSB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonUSB.CheckedChanged
        Dim deviceString As System.Text.StringBuilder
        Dim i As Integer
        Dim numdevs As Integer = Nothing

        ComboBoxUSB.Items.Clear()
        SLAB_CP2110.HidUart_GetNumDevices(numdevs, &H10C4, &H8835)
        If numdevs > 0 Then
            For i = 1 To numdevs
                deviceString = New System.Text.StringBuilder(300)
                ' Enumeration is zero-based, so loop counter i maps to device i - 1; list
                ' positions therefore match the index used to open the device.
                SLAB_CP2110.HidUart_GetString(i - 1, &H10C4, &H8835, deviceString, 4)
                ComboBoxUSB.Items.Add(deviceString.ToString)
            Next
            ComboBoxUSB.SelectedIndex = 0
        End If
    End Sub


End Class
