' Exports the custom screen layout held in Cells to a connected instrument over whichever link
' overall_status names: RS-232, Ethernet socket, GPIB or the USB HID-UART. send_export_command
' first sends *IDN? and goes on only if the reply starts with one of two accepted identification
' prefixes. It then sends CLRCUSTOM, one CUSTOM line per initialized cell, and finally SAVECUSTOM.
' Each branch that reaches the instrument ends in disconnect(), whether it succeeds, gets a wrong
' reply or throws. send_rs232_line and send_usb_line are the line writers for serial and USB,
' while the Ethernet and GPIB branches write directly.
Imports System.IO.Ports
Imports System.Net.Sockets
Imports NationalInstruments.NI4882

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub send_export_command()
        Dim receivedLine, transmitString As String, TempCell As PA900ScreenCell
        receivedLine = ""
        transmitString = "*IDN?"

        ' When not connected, only the error box is shown. A status that matches no branch does
        ' nothing at all.
        If overall_status = NOT_CONNECTED_STATUS Then
            MessageBox.Show("Not Connected", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf overall_status = RS232_CONNECTED_STATUS Then
            send_rs232_line(transmitString)
            Try
                ' A read timeout throws, and the Catch below reports it and disconnects.
                receivedLine = SerialPort1.ReadLine()
                ' Or evaluates both sides, so a reply shorter than 8 characters raises an
                ' exception even if it starts with the 7-character prefix. The Catch then handles
                ' it as a failure.
                If receivedLine.Substring(0, 8) = "DORLETIX" Or receivedLine.Substring(0, 7) = "TORBEVO" Then
                    ' The body also increments n, so this loop makes 51 passes (n = 0, 2, ...,
                    ' 100) and has no other effect.
                    For n As Integer = 0 To 100
                        n += 1
                    Next
                    send_rs232_line("CLRCUSTOM")
                    For Each TempCell In Cells
                        For n As Integer = 0 To 100
                            n += 1
                        Next
                        If TempCell.ContainedObject.isInitialized Then
                            ' Fields are comma-separated without escaping: row, column, ObjectSize
                            ' + 1, justification as an integer, colour as R:G:B, ReadData,
                            ' ShowUnits, Text. For example, row 2, column 3, ObjectSize 0,
                            ' justification 1 and pure red give "CUSTOM,2,3,1,1,255:0:0,...". Any
                            ' control characters in Text are dropped by send_rs232_line.
                            send_rs232_line("CUSTOM," & TempCell.Row.ToString & "," & TempCell.Column.ToString & "," & (TempCell.ContainedObject.ObjectSize + 1).ToString & "," & CInt(TempCell.ContainedObject.TextJustification).ToString & "," & TempCell.ContainedObject.Color.R.ToString & ":" & TempCell.ContainedObject.Color.G.ToString & ":" & TempCell.ContainedObject.Color.B.ToString & "," & TempCell.ContainedObject.ReadData & "," & TempCell.ContainedObject.ShowUnits.ToString & "," & TempCell.ContainedObject.Text)
                        End If
                    Next
                    For n As Integer = 0 To 100
                        n += 1
                    Next
                    send_rs232_line("SAVECUSTOM")
                    ' Only the serial branch pauses, here 100 ms, between SAVECUSTOM and
                    ' disconnect().
                    Threading.Thread.Sleep(100)
                    disconnect()
                    MessageBox.Show("Custom Screen Successfully Exported")
                Else
                    MessageBox.Show("Communications failed. Please check connections and settings.")
                    disconnect()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                disconnect()
            End Try
        ElseIf overall_status = ENET_CONNECTED_STATUS Then
            Dim sendBuffer() As Byte
            Dim recBuffer() As Byte
            Dim BuffLen As Integer
            BuffLen = transmitString.Length
            ' A nonzero Integer counts as True here. "*IDN?" is never empty, so this branch always
            ' proceeds.
            If BuffLen Then
                ' ASCII gives one byte per character, so BuffLen + 1 covers the string plus the
                ' appended LF. Non-ASCII characters become '?'.
                sendBuffer = System.Text.ASCIIEncoding.ASCII.GetBytes(transmitString & vbLf)
                Try
                    enet_socket.GetStream.Write(sendBuffer, 0, BuffLen + 1)

                    ' Available is checked only once, after 10 ms. If no reply has arrived by
                    ' then, receivedLine stays empty and the Substring below throws into the
                    ' Catch.
                    Threading.Thread.Sleep(10)

                    If enet_socket.Client.Available Then
                        ' ReDim (5000) allocates 5001 bytes. Bytes that Receive does not fill stay
                        ' zero and become NUL characters, but only the prefix is compared.
                        ReDim recBuffer(5000)
                        enet_socket.Client.Receive(recBuffer)
                        receivedLine = New String(System.Text.ASCIIEncoding.ASCII.GetChars(recBuffer))
                    End If

                    If receivedLine.Substring(0, 8) = "DORLETIX" Or receivedLine.Substring(0, 7) = "TORBEVO" Then
                        sendBuffer = System.Text.ASCIIEncoding.ASCII.GetBytes("CLRCUSTOM" & vbLf)
                        ' Because ASCII maps one character to one byte, the string length equals
                        ' the byte count written.
                        BuffLen = ("CLRCUSTOM" & vbLf).Length
                        enet_socket.GetStream.Write(sendBuffer, 0, BuffLen)
                        For Each TempCell In Cells
                            If TempCell.ContainedObject.isInitialized Then
                                sendBuffer = System.Text.ASCIIEncoding.ASCII.GetBytes("CUSTOM," & TempCell.Row.ToString & "," & TempCell.Column.ToString & "," & (TempCell.ContainedObject.ObjectSize + 1).ToString & "," & CInt(TempCell.ContainedObject.TextJustification).ToString & "," & TempCell.ContainedObject.Color.R.ToString & ":" & TempCell.ContainedObject.Color.G.ToString & ":" & TempCell.ContainedObject.Color.B.ToString & "," & TempCell.ContainedObject.ReadData & "," & TempCell.ContainedObject.ShowUnits.ToString & "," & TempCell.ContainedObject.Text & vbLf)
                                ' The CUSTOM text is built a second time only to get its length,
                                ' so both expressions must stay identical or the Write length will
                                ' not match sendBuffer.
                                BuffLen = ("CUSTOM," & TempCell.Row.ToString & "," & TempCell.Column.ToString & "," & (TempCell.ContainedObject.ObjectSize + 1).ToString & "," & CInt(TempCell.ContainedObject.TextJustification).ToString & "," & TempCell.ContainedObject.Color.R.ToString & ":" & TempCell.ContainedObject.Color.G.ToString & ":" & TempCell.ContainedObject.Color.B.ToString & "," & TempCell.ContainedObject.ReadData & "," & TempCell.ContainedObject.ShowUnits.ToString & "," & TempCell.ContainedObject.Text & vbLf).Length
                                enet_socket.GetStream.Write(sendBuffer, 0, BuffLen)
                            End If
                        Next
                        sendBuffer = System.Text.ASCIIEncoding.ASCII.GetBytes("SAVECUSTOM" & vbLf)
                        BuffLen = ("SAVECUSTOM" & vbLf).Length
                        enet_socket.GetStream.Write(sendBuffer, 0, BuffLen)
                        disconnect()
                        MessageBox.Show("Custom Screen Successfully Exported")
                    Else
                        MessageBox.Show("Communications failed. Please check connections and settings.")
                        disconnect()
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    disconnect()
                End Try
            End If
        ElseIf overall_status = GPIB_CONNECTED_STATUS Then
            If transmitString.Length Then
                Try
                    gpib_device.Write(transmitString)
                    ' ReadString reads at most 20000 bytes of the identification reply.
                    receivedLine = gpib_device.ReadString(20000)
                    If receivedLine.Substring(0, 8) = "DORLETIX" Or receivedLine.Substring(0, 7) = "TORBEVO" Then
                        ' GPIB commands after *IDN? carry an explicit LF, while the query at 94 is
                        ' written without one.
                        gpib_device.Write("CLRCUSTOM" & vbLf)
                        For Each TempCell In Cells
                            If TempCell.ContainedObject.isInitialized Then
                                gpib_device.Write("CUSTOM," & TempCell.Row.ToString & "," & TempCell.Column.ToString & "," & (TempCell.ContainedObject.ObjectSize + 1).ToString & "," & CInt(TempCell.ContainedObject.TextJustification).ToString & "," & TempCell.ContainedObject.Color.R.ToString & ":" & TempCell.ContainedObject.Color.G.ToString & ":" & TempCell.ContainedObject.Color.B.ToString & "," & TempCell.ContainedObject.ReadData & "," & TempCell.ContainedObject.ShowUnits.ToString & "," & TempCell.ContainedObject.Text & vbLf)
                            End If
                        Next
                        gpib_device.Write("SAVECUSTOM" & vbLf)
                        disconnect()
                        MessageBox.Show("Custom Screen Successfully Exported")
                    Else
                        MessageBox.Show("Communications failed. Please check connections and settings.")
                        disconnect()
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    disconnect()
                End Try
            End If

        ElseIf overall_status = USB_CONNECTED_STATUS Then

            Dim receivedBytes As Integer, noMoreData As Boolean
            receivedLine = ""
            ' The LF must be added here because send_usb_line sends the string exactly as given.
            send_usb_line(transmitString & vbLf)
            Try
                noMoreData = False
                ' Reads repeat until one returns zero bytes. Each pass converts the whole
                ' 10001-byte buffer, including unfilled zeros, then appends SerialPort1.NewLine.
                ' The prefix test therefore sees only the start of the first chunk.
                Do Until noMoreData
                    Dim ReturnBuf() As Byte
                    ReDim ReturnBuf(10000)
                    SLAB_CP2110.HidUart_Read(usbdevice, ReturnBuf, 10000, receivedBytes)
                    If receivedBytes > 0 Then
                        receivedLine += (System.Text.ASCIIEncoding.ASCII.GetChars(ReturnBuf)) & SerialPort1.NewLine
                    Else
                        noMoreData = True
                    End If
                Loop
                If receivedLine.Substring(0, 8) = "DORLETIX" Or receivedLine.Substring(0, 7) = "TORBEVO" Then
                    send_usb_line("CLRCUSTOM" & vbLf)
                    For Each TempCell In Cells
                        If TempCell.ContainedObject.isInitialized Then
                            send_usb_line("CUSTOM," & TempCell.Row.ToString & "," & TempCell.Column.ToString & "," & (TempCell.ContainedObject.ObjectSize + 1).ToString & "," & CInt(TempCell.ContainedObject.TextJustification).ToString & "," & TempCell.ContainedObject.Color.R.ToString & ":" & TempCell.ContainedObject.Color.G.ToString & ":" & TempCell.ContainedObject.Color.B.ToString & "," & TempCell.ContainedObject.ReadData & "," & TempCell.ContainedObject.ShowUnits.ToString & "," & TempCell.ContainedObject.Text & vbLf)
                        End If
                    Next
                    send_usb_line("SAVECUSTOM" & vbLf)
                    disconnect()
                    MessageBox.Show("Custom Screen Successfully Exported")
                Else
                    MessageBox.Show("Communications failed. Please check connections and settings.")
                    disconnect()
                End If
            Catch ex As Exception
                ' USB failures show this fixed warning instead of the exception text.
                MessageBox.Show("An error occured while connecting. Please check your connections.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                disconnect()
            End Try
        End If
    End Sub

    Private Sub send_usb_line(ByVal cmd_string As String)
        Dim SendBuffer() As Byte, SentBytes As Integer
        Dim cmdStrLength As Integer = cmd_string.Length
        ' An empty string sends nothing. Any nonzero length is treated as True.
        If cmdStrLength Then
            SendBuffer = System.Text.ASCIIEncoding.ASCII.GetBytes(cmd_string)
            Try
                ' A thrown write is reported here and disconnects, but the exception does not
                ' reach the caller. send_export_command therefore carries on with its next
                ' command.
                SLAB_CP2110.HidUart_Write(usbdevice, SendBuffer, SendBuffer.Length, SentBytes)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                disconnect()
            End Try
        End If
    End Sub

    Private Sub send_rs232_line(ByVal cmd_string As String)
        Try
            ' Characters are written one at a time and control characters are skipped, so CR or LF
            ' inside cmd_string never reach the port. "CLRCUSTOM", for example, becomes nine
            ' single-character writes followed by the LF below.
            For n As Integer = 0 To cmd_string.Length - 1
                Dim msgChar = cmd_string(n)
                If Not Char.IsControl(msgChar) Then
                    ' The whole string is converted to a Char array on each pass, but only the
                    ' single character at index n is written.
                    SerialPort1.Write(CType(cmd_string, Char()), n, 1)
                End If
            Next
            ' A single LF byte (10) ends every serial line and is written straight to BaseStream.
            SerialPort1.BaseStream.WriteByte(10)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            disconnect()
        End Try

    End Sub

End Class
