' Pulls a custom screen layout from a connected instrument into the form's grid of cells, and lets
' the user restyle the cells that are selected. ButtonImportFromPA900_Click opens a link of the
' configured kind (serial port, TCP socket, GPIB device or USB HID UART), sets overall_status to
' match, and then calls send_import_command, which branches on that status. Each branch sends an
' identity query and checks the start of the reply against two accepted prefixes. It then calls
' NewCells, sends one CUSTOM? query per cell and parses each reply into that cell's
' ContainedObject, and finally runs CheckObject on every cell it filled. The three radio-button
' handlers write size, justification or data type into every activated, initialized cell unless
' UpdateInProgress is set.
Imports System.Net.Sockets
Imports System.IO.Ports
Imports System.Text
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four transport branches repeat the same reply parser with small differences in
    ''' line-ending handling and failure handling, so a change to the reply format must be made in
    ''' each branch. Errors inside a branch are caught, shown to the user and followed by
    ''' disconnect().
    ''' </summary>
    Private Sub send_import_command()
        Dim transmitString As String
        Dim receivedLine As String
        ' start_position is the read cursor into receivedLine that the Extract helpers share.
        ' Every field read starts where the previous read stopped.
        Dim i, start_position As Integer
        Dim row, column, cellSize, justification As Integer
        Dim name, colorString, dataPath, cellText, showUnits As String
        Dim Cell As PA900ScreenCell
        Dim result As Boolean
        Dim wr_buf() As Byte
        Dim rd_buf() As Byte
        Dim numchars As Integer

        ' Runs across the whole import so that the final message can report the total time in
        ' seconds.
        Dim timer As New Stopwatch
        timer.Start()
        receivedLine = ""
        ' The standard identification query. Only its reply prefix is used, to decide whether the
        ' import may go on.
        transmitString = "*IDN?"

        ' A status of NOT_CONNECTED means no transport was set up, so only an error box is shown
        ' and nothing is sent.
        If overall_status = NOT_CONNECTED_STATUS Then
            MessageBox.Show("Not Connected", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf overall_status = RS232_CONNECTED_STATUS Then
            send_rs232_line(transmitString)
            Try
                ' ReadLine blocks for up to the 1000 ms ReadTimeout set in the click handler. A
                ' timeout throws into the Catch below, which disconnects.
                receivedLine = SerialPort1.ReadLine
                ' Or does not short-circuit, so both Substring calls always run. Any reply shorter
                ' than 8 characters therefore throws into the Catch, even one that starts with the
                ' 7-character prefix.
                If receivedLine.Substring(0, 8) = "DORLETIX" Or receivedLine.Substring(0, 7) = "TORBEVO" Then
                    ''Recognized instrument. Send Command
                    NewCells()

                    ' One query-and-reply round trip per cell, in the order Cells enumerates them.
                    ' The row and column in each query come from the cell itself, so each reply is
                    ' applied to the cell that asked for it.
                    For Each Cell In Cells

                        receivedLine = ""
                        send_rs232_line("CUSTOM?," + Cell.Row.ToString + "," + Cell.Column.ToString)
                        ' A 10 ms pause after the write, before the blocking ReadLine.
                        Thread.Sleep(10)
                        receivedLine = SerialPort1.ReadLine
                        ' Removes any CR LF pairs and then any lone CR, so the last field (the
                        ' cell text) carries no line-ending characters.
                        receivedLine = receivedLine.Replace(vbNewLine, "")
                        receivedLine = receivedLine.Replace(vbCr, "")

                        ' An empty reply skips the parse and leaves this cell uninitialized.
                        result = receivedLine.Length > 0
                        start_position = 0
                        ' The body runs at most once. It either fills the cell and leaves through
                        ' Exit While, or result turns False and the loop condition ends it.
                        While result
                            start_position = 0

                            name = "CUSTOM"
                            colorString = ""
                            dataPath = ""
                            cellText = ""
                            showUnits = ""

                            ' The first field must equal "CUSTOM". Each Extract call moves
                            ' start_position past the field it reads, so these calls must stay in
                            ' wire order. row and column are read only to move the cursor forward;
                            ' their values don't choose the cell.
                            If result Then result = String.Equals(name, ExtractString(receivedLine, start_position))
                            If result Then result = ExtractNR1(receivedLine, start_position, row)
                            If result Then result = ExtractNR1(receivedLine, start_position, column)
                            ' A reply that ends right after the column field clears result, so a
                            ' cell reported with no further fields stays uninitialized.
                            If start_position.Equals(receivedLine.Length) Then result = False
                            If result Then result = ExtractNR1(receivedLine, start_position, cellSize)
                            If result Then result = ExtractNR1(receivedLine, start_position, justification)
                            ' The three string fields don't change result. Only the "CUSTOM" match
                            ' and the four number reads can fail the parse.
                            If result Then colorString = ExtractString(receivedLine, start_position)
                            If result Then dataPath = ExtractString(receivedLine, start_position)
                            ' The units field comes before the text on the wire.
                            If result Then showUnits = ExtractString(receivedLine, start_position)
                            If result Then
                                ' If the cursor already sits at the end of the line, the text is
                                ' empty. Otherwise the rest is read without trimming, so leading
                                ' and trailing spaces in the cell text are kept.
                                If start_position.Equals(receivedLine.Length) Then
                                    cellText = ""
                                Else
                                    cellText = ExtractStringNoTrim(receivedLine, start_position)
                                End If
                            End If

                            If result Then
                                ' The size on the wire is one higher than the DataTypeObject.Size
                                ' value: a cellSize of 1 becomes Size value 0, and 4 becomes 3.
                                ' Justification is cast without any offset.
                                Cell.ContainedObject.ObjectSize = CType(cellSize - 1, DataTypeObject.Size)
                                Cell.ContainedObject.TextJustification = CType(justification, DataTypeObject.Justification)

                                Dim colorPosition, red, green, blue As Integer
                                colorPosition = 0
                                red = 0
                                green = 0
                                blue = 0

                                ' Red, green and blue are read in that order from colorString
                                ' through the shared colorPosition. Each call overwrites result,
                                ' so these reads don't stop the cell from being filled.
                                result = ExtractNR1Colon(colorString, colorPosition, red)
                                result = ExtractNR1Colon(colorString, colorPosition, green)
                                result = ExtractNR1Colon(colorString, colorPosition, blue)
                                ' The three-argument FromArgb gives an opaque color and throws for
                                ' any component outside 0 to 255; that exception lands in the
                                ' Catch.
                                Cell.ContainedObject.Color = Color.FromArgb(red, green, blue)

                                ' A non-empty path makes this a Data cell that reads that path
                                ' with showUnits; a showUnits field that isn't numeric makes CType
                                ' throw into the Catch. An empty path makes a Text cell and leaves
                                ' ReadData and ShowUnits unchanged. Text is set in both cases.
                                If Not String.IsNullOrEmpty(dataPath) Then
                                    Cell.ContainedObject.DataType = DataTypeObject.DataTypes.Data
                                    Cell.ContainedObject.ReadData = dataPath
                                    Cell.ContainedObject.ShowUnits = CType(showUnits, Integer)
                                Else
                                    Cell.ContainedObject.DataType = DataTypeObject.DataTypes.Text
                                End If
                                Cell.ContainedObject.Text = cellText
                                ' Marks the cell as filled by this import. The pass after the loop
                                ' checks this flag.
                                Cell.ContainedObject.isInitialized = True

                                Exit While
                            End If

                        End While
                    Next

                    ' CheckObject runs only after every reply has been parsed, and only for cells
                    ' whose reply was accepted.
                    For i = 0 To NumOfCells - 1
                        If Cells(i).ContainedObject.isInitialized Then Cells(i).CheckObject()
                    Next

                    ' The time is shown in seconds, for example 2345 ms becomes 2.345.
                    MessageBox.Show("Custom Screen Successfully Imported" + Environment.NewLine + (CDbl(timer.ElapsedMilliseconds) / 1000).ToString + "Elapsed Seconds.")
                Else
                    ' The identity reply was long enough but started with neither accepted prefix.
                    MessageBox.Show("Communications failed. Please check connections and settings.")
                    disconnect()
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                disconnect()
            End Try

        ElseIf overall_status = ENET_CONNECTED_STATUS Then
            numchars = transmitString.Length
            If numchars = 0 Then
                Exit Sub
            End If
            ' ASCII encoding gives one byte per character, so numchars + 1 bytes covers the query
            ' and its line feed.
            wr_buf = Encoding.ASCII.GetBytes(transmitString + vbLf)
            Try
                enet_socket.GetStream().Write(wr_buf, 0, numchars + 1)
                Thread.Sleep(10)
                ' If nothing has arrived after 10 ms, receivedLine stays empty. The Substring below
                ' then throws, and the Catch reports it and disconnects.
                If enet_socket.Client.Available Then
                    ' ReDim to 5000 gives 5001 bytes. One Receive takes whatever is pending, up to
                    ' that size, and the whole buffer is decoded, so only the start of the string
                    ' matters to the prefix test.
                    ReDim rd_buf(5000)
                    enet_socket.Client.Receive(rd_buf)
                    receivedLine = New String(System.Text.Encoding.ASCII.GetChars(rd_buf))
                End If

                ' As in the serial branch, both Substring calls run, so a reply shorter than 8
                ' characters throws into the Catch.
                If receivedLine.Substring(0, 8) = "DORLETIX" Or receivedLine.Substring(0, 7) = "TORBEVO" Then
                    ''Recognized instrument. Send Command
                    NewCells()

                    For Each Cell In Cells

                        receivedLine = ""
                        wr_buf = Encoding.ASCII.GetBytes("CUSTOM?," + Cell.Row.ToString + "," + Cell.Column.ToString + vbLf)
                        ' The length of the same ASCII string equals its byte count, so the whole
                        ' command, line feed included, is written.
                        enet_socket.GetStream().Write(wr_buf, 0, ("CUSTOM?," + Cell.Row.ToString + "," + Cell.Column.ToString + vbLf).Length)

                        Thread.Sleep(10)

                        ' The two sleeps give 20 ms before Available is checked. With nothing
                        ' pending, receivedLine stays empty and the cell is skipped.
                        Thread.Sleep(10)
                        If enet_socket.Client.Available Then
                            ReDim rd_buf(10000)
                            numchars = 0
                            ' Receive returns the number of bytes it actually copied, and only
                            ' those bytes are decoded. No further read is made for this cell.
                            numchars = enet_socket.Client.Receive(rd_buf)
                            receivedLine = New String(System.Text.Encoding.ASCII.GetChars(rd_buf, 0, numchars))
                        End If

                        ' Only CR LF pairs are removed here, unlike the serial branch, which also
                        ' strips a lone CR.
                        receivedLine = receivedLine.Replace(vbNewLine, "")

                        result = receivedLine.Length > 0
                        start_position = 0
                        While result
                            start_position = 0

                            name = "CUSTOM"
                            colorString = ""
                            dataPath = ""
                            cellText = ""
                            showUnits = ""

                            If result Then result = String.Equals(name, ExtractString(receivedLine, start_position))
                            If result Then result = ExtractNR1(receivedLine, start_position, row)
                            If result Then result = ExtractNR1(receivedLine, start_position, column)
                            ' Same early stop as in the serial branch: a reply that ends after the
                            ' column leaves the cell uninitialized and moves on to the next cell.
                            If start_position.Equals(receivedLine.Length) Then result = False
                            If result Then result = ExtractNR1(receivedLine, start_position, cellSize)
                            If result Then result = ExtractNR1(receivedLine, start_position, justification)
                            If result Then colorString = ExtractString(receivedLine, start_position)
                            If result Then dataPath = ExtractString(receivedLine, start_position)
                            If result Then showUnits = ExtractString(receivedLine, start_position)
                            If result Then
                                If start_position.Equals(receivedLine.Length) Then
                                    cellText = ""
                                Else
                                    cellText = ExtractStringNoTrim(receivedLine, start_position)
                                End If
                            End If

                            If result Then
                                ' Same one-based wire size as in the serial branch: a cellSize of
                                ' 2 gives Size value 1.
                                Cell.ContainedObject.ObjectSize = CType(cellSize - 1, DataTypeObject.Size)
                                Cell.ContainedObject.TextJustification = CType(justification, DataTypeObject.Justification)

                                Dim colorPosition, red, green, blue As Integer
                                colorPosition = 0
                                red = 0
                                green = 0
                                blue = 0

                                result = ExtractNR1Colon(colorString, colorPosition, red)
                                result = ExtractNR1Colon(colorString, colorPosition, green)
                                result = ExtractNR1Colon(colorString, colorPosition, blue)
                                Cell.ContainedObject.Color = Color.FromArgb(red, green, blue)

                                If Not String.IsNullOrEmpty(dataPath) Then
                                    Cell.ContainedObject.DataType = DataTypeObject.DataTypes.Data
                                    Cell.ContainedObject.ReadData = dataPath
                                    Cell.ContainedObject.ShowUnits = CType(showUnits, Integer)
                                Else
                                    Cell.ContainedObject.DataType = DataTypeObject.DataTypes.Text
                                End If
                                Cell.ContainedObject.Text = cellText
                                Cell.ContainedObject.isInitialized = True

                                Exit While
                            End If

                        End While
                    Next

                    For i = 0 To NumOfCells - 1
                        If Cells(i).ContainedObject.isInitialized Then Cells(i).CheckObject()
                    Next

                    MessageBox.Show("Custom Screen Successfully Imported" + Environment.NewLine + (CDbl(timer.ElapsedMilliseconds) / 1000).ToString + "Elapsed Seconds.")
                Else
                    MessageBox.Show("Communications failed. Please check connections and settings.")
                    disconnect()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                disconnect()
            End Try

        ElseIf overall_status = GPIB_CONNECTED_STATUS Then
            If transmitString.Length = 0 Then
                Exit Sub
            End If

            Try
                ' The identity query is written without a terminator here. ReadString reads up to
                ' 20000 bytes, and any error the device raises lands in the Catch.
                gpib_device.Write(transmitString)
                receivedLine = gpib_device.ReadString(20000)

                If receivedLine.Substring(0, 8) = "DORLETIX" Or receivedLine.Substring(0, 7) = "TORBEVO" Then
                    ''Recognized instrument. Send Command
                    NewCells()

                    For Each Cell In Cells

                        receivedLine = ""
                        ' Unlike the identity query, each cell query ends with a line feed.
                        gpib_device.Write("CUSTOM?," + Cell.Row.ToString + "," + Cell.Column.ToString + vbLf)
                        Thread.Sleep(10)

                        receivedLine = gpib_device.ReadString(20000)
                        ' Only CR LF pairs are stripped from the GPIB reply.
                        receivedLine = receivedLine.Replace(vbNewLine, "")

                        result = receivedLine.Length > 0
                        start_position = 0
                        While result
                            start_position = 0

                            name = "CUSTOM"
                            colorString = ""
                            dataPath = ""
                            cellText = ""
                            showUnits = ""

                            If result Then result = String.Equals(name, ExtractString(receivedLine, start_position))
                            If result Then result = ExtractNR1(receivedLine, start_position, row)
                            If result Then result = ExtractNR1(receivedLine, start_position, column)
                            If start_position.Equals(receivedLine.Length) Then result = False
                            If result Then result = ExtractNR1(receivedLine, start_position, cellSize)
                            If result Then result = ExtractNR1(receivedLine, start_position, justification)
                            If result Then colorString = ExtractString(receivedLine, start_position)
                            If result Then dataPath = ExtractString(receivedLine, start_position)
                            If result Then showUnits = ExtractString(receivedLine, start_position)
                            If result Then
                                If start_position.Equals(receivedLine.Length) Then
                                    cellText = ""
                                Else
                                    cellText = ExtractStringNoTrim(receivedLine, start_position)
                                End If
                            End If

                            If result Then
                                Cell.ContainedObject.ObjectSize = CType(cellSize - 1, DataTypeObject.Size)
                                Cell.ContainedObject.TextJustification = CType(justification, DataTypeObject.Justification)

                                Dim colorPosition, red, green, blue As Integer
                                colorPosition = 0
                                red = 0
                                green = 0
                                blue = 0

                                result = ExtractNR1Colon(colorString, colorPosition, red)
                                result = ExtractNR1Colon(colorString, colorPosition, green)
                                result = ExtractNR1Colon(colorString, colorPosition, blue)
                                Cell.ContainedObject.Color = Color.FromArgb(red, green, blue)

                                If Not String.IsNullOrEmpty(dataPath) Then
                                    Cell.ContainedObject.DataType = DataTypeObject.DataTypes.Data
                                    Cell.ContainedObject.ReadData = dataPath
                                    Cell.ContainedObject.ShowUnits = CType(showUnits, Integer)
                                Else
                                    Cell.ContainedObject.DataType = DataTypeObject.DataTypes.Text
                                End If
                                Cell.ContainedObject.Text = cellText
                                Cell.ContainedObject.isInitialized = True

                                Exit While
                            End If

                        End While
                    Next

                    For i = 0 To NumOfCells - 1
                        If Cells(i).ContainedObject.isInitialized Then Cells(i).CheckObject()
                    Next

                    MessageBox.Show("Custom Screen Successfully Imported" + Environment.NewLine + (CDbl(timer.ElapsedMilliseconds) / 1000).ToString + "Elapsed Seconds.")
                Else
                    MessageBox.Show("Communications failed. Please check connections and settings.")
                    disconnect()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                disconnect()
            End Try

        ElseIf overall_status = USB_CONNECTED_STATUS Then
            receivedLine = ""
            ' Identity reply chunks are gathered until a read returns no bytes. That happens after
            ' the 100 ms read timeout set in ButtonImportFromPA900_Click.
            send_usb_line(transmitString + vbLf)
            Try
                Dim noMoreData As Boolean
                noMoreData = False
                While noMoreData = False
                    ' New Byte(10000) gives 10001 bytes, of which each read asks for at most
                    ' 10000.
                    Dim rdbuf As Byte() = New Byte(10000) {}
                    ' HidUart_Read sets numchars to the number of bytes read.
                    SLAB_CP2110.HidUart_Read(usbdevice, rdbuf, 10000, numchars)
                    If numchars > 0 Then
                        ' Each chunk is decoded from the whole buffer and followed by
                        ' SerialPort1.NewLine. Only the start of the gathered text is tested
                        ' against the prefixes.
                        receivedLine = receivedLine + New String(System.Text.Encoding.ASCII.GetChars(rdbuf)) + SerialPort1.NewLine
                    Else
                        noMoreData = True
                    End If
                End While

                If receivedLine.Substring(0, 8) = "DORLETIX" Or receivedLine.Substring(0, 7) = "TORBEVO" Then
                    ''Recognized instrument. Send Command
                    NewCells()

                    For Each Cell In Cells

                        receivedLine = ""
                        send_usb_line("CUSTOM?," + Cell.Row.ToString + "," + Cell.Column.ToString + vbLf)

                        Thread.Sleep(10)
                        noMoreData = False

                        ' The cell reply is read one byte at a time into line_buf, so the read
                        ' stops at the end of the line instead of pulling in more data.
                        If usbdevice <> IntPtr.Zero Then
                            Dim rdbuf As Byte() = New Byte(1) {}
                            Dim line_buf As Byte() = New Byte(1000) {}
                            Dim bytes_read As Integer = 0
                            Dim line_index As Integer = 0
                            ' The loop ends on a line feed (byte 10), on a read that returns
                            ' nothing within the 100 ms read timeout, or when the 1001-byte
                            ' line_buf is full.
                            Do
                                SLAB_CP2110.HidUart_Read(usbdevice, rdbuf, 1, numchars)
                                If numchars <> 0 Then
                                    line_buf(line_index) = rdbuf(0)
                                    line_index += 1
                                End If
                                ' bytes_read counts every read attempt, including a final one that
                                ' returned nothing. It then sets the decode length below.
                                bytes_read += 1
                            Loop While rdbuf(0) <> 10 And numchars <> 0 And line_index < line_buf.Length
                            receivedLine = New String(System.Text.Encoding.ASCII.GetChars(line_buf, 0, bytes_read))
                        Else
                            receivedLine = Nothing
                        End If

                        ' Only CR LF pairs are stripped from the USB cell reply.
                        receivedLine = receivedLine.Replace(vbNewLine, "")

                        ' Unlike the other branches, an empty reply here leaves result False,
                        ' which ends the whole import at BAILOUT.
                        result = receivedLine.Length > 0
                        start_position = 0
                        While result
                            start_position = 0

                            name = "CUSTOM"
                            colorString = ""
                            dataPath = ""
                            cellText = ""
                            showUnits = ""

                            If result Then result = String.Equals(name, ExtractString(receivedLine, start_position))
                            If result Then result = ExtractNR1(receivedLine, start_position, row)
                            If result Then result = ExtractNR1(receivedLine, start_position, column)
                            ' A reply that ends after the column jumps past the parse with result
                            ' still True. The cell stays uninitialized and the import continues
                            ' with the next cell.
                            If start_position.Equals(receivedLine.Length) Then GoTo BAILOUT
                            If result Then result = ExtractNR1(receivedLine, start_position, cellSize)
                            If result Then result = ExtractNR1(receivedLine, start_position, justification)
                            If result Then colorString = ExtractString(receivedLine, start_position)
                            If result Then dataPath = ExtractString(receivedLine, start_position)
                            If result Then showUnits = ExtractString(receivedLine, start_position)
                            If result Then
                                If start_position.Equals(receivedLine.Length) Then
                                    cellText = ""
                                Else
                                    cellText = ExtractStringNoTrim(receivedLine, start_position)
                                End If
                            End If

                            If result Then
                                Cell.ContainedObject.ObjectSize = CType(cellSize - 1, DataTypeObject.Size)
                                Cell.ContainedObject.TextJustification = CType(justification, DataTypeObject.Justification)

                                Dim colorPosition, red, green, blue As Integer
                                colorPosition = 0
                                red = 0
                                green = 0
                                blue = 0

                                result = ExtractNR1Colon(colorString, colorPosition, red)
                                result = ExtractNR1Colon(colorString, colorPosition, green)
                                result = ExtractNR1Colon(colorString, colorPosition, blue)
                                Cell.ContainedObject.Color = Color.FromArgb(red, green, blue)

                                If Not String.IsNullOrEmpty(dataPath) Then
                                    Cell.ContainedObject.DataType = DataTypeObject.DataTypes.Data
                                    Cell.ContainedObject.ReadData = dataPath
                                    Cell.ContainedObject.ShowUnits = CType(showUnits, Integer)
                                Else
                                    Cell.ContainedObject.DataType = DataTypeObject.DataTypes.Text
                                End If
                                Cell.ContainedObject.Text = cellText
                                Cell.ContainedObject.isInitialized = True

                                Exit While
                            End If

                        End While
BAILOUT:

                        ' Any other failed parse, or an empty reply, stops the import for all
                        ' remaining cells with a failure message and a disconnect. Cells filled
                        ' earlier keep their values, but CheckObject is not run on them.
                        If result = False Then
                            MessageBox.Show("Custom Screen Import Failed." + Environment.NewLine + (CDbl(timer.ElapsedMilliseconds) / 1000).ToString + "Elapsed Seconds.")
                            disconnect()
                            Exit Sub
                        End If
                    Next

                    For i = 0 To NumOfCells - 1
                        If Cells(i).ContainedObject.isInitialized Then Cells(i).CheckObject()
                    Next

                    MessageBox.Show("Custom Screen Successfully Imported" + Environment.NewLine + (CDbl(timer.ElapsedMilliseconds) / 1000).ToString + "Elapsed Seconds.")
                Else
                    MessageBox.Show("Communications failed. Please check connections and settings.")
                    disconnect()
                End If
            Catch ex As Exception
                ' This Catch shows a fixed connection message instead of ex.Message.
                MessageBox.Show("An error occured while connecting. Please check your connections.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                disconnect()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Sets up the link for the configured ConnectionType and runs the import over it.
    ''' overall_status must match the transport before send_import_command is called, because that
    ''' method branches on it.
    ''' </summary>
    Private Sub ButtonImportFromPA900_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImportFromPA900.Click
        ' disconnect runs before any new link is set up.
        disconnect()

        If ConnectionType = ConnectionTypes.RS232 Then
            ' The status is set before Open so that the import takes the serial branch.
            ' send_import_command handles its own errors, so this Catch mainly sees Open and setup
            ' failures, and it resets the status.
            overall_status = RS232_CONNECTED_STATUS
            SerialPort1.BaudRate = rs232_baud
            SerialPort1.PortName = rs232_portname
            SerialPort1.Handshake = Handshake.RequestToSend
            ' These 1000 ms limits bound each ReadLine and write made during the serial import.
            SerialPort1.ReadTimeout = 1000
            SerialPort1.WriteTimeout = 1000
            SerialPort1.DtrEnable = True

            ' A port that is missing or in use fails to open, and no link is made.
            Try
                SerialPort1.Open()

                send_import_command()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                overall_status = NOT_CONNECTED_STATUS
            End Try
        ElseIf ConnectionType = ConnectionTypes.ENET Then
            ' The current cursor is saved so that it can be restored after the wait cursor,
            ' whether the import succeeds or throws.
            Dim previous As Cursor = Cursor.Current

            Try
                Cursor.Current = Cursors.WaitCursor
                enet_socket = New TcpClient

                ' The status is set only after Connect succeeds. A malformed enet_address makes
                ' Parse throw, and the Catch then closes the new TcpClient.
                enet_socket.Connect(System.Net.IPAddress.Parse(enet_address), 10733)
                overall_status = ENET_CONNECTED_STATUS

                send_import_command()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                enet_socket.Close()
                overall_status = NOT_CONNECTED_STATUS
            End Try

            Cursor.Current = previous

        ElseIf ConnectionType = ConnectionTypes.GPIB Then
            Dim previous As Cursor = Cursor.Current
            Try
                ' Board 0 at the primary address gpib_address. A value that doesn't fit in a Byte
                ' makes CType throw into the Catch.
                gpib_device = New NationalInstruments.NI4882.Device(0, CType(gpib_address, Byte))
                overall_status = GPIB_CONNECTED_STATUS

                send_import_command()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                overall_status = NOT_CONNECTED_STATUS
            End Try
            Cursor.Current = previous
        ElseIf ConnectionType = ConnectionTypes.USB Then
            ' A non-empty usb_dev_str is required; usb_index selects which device to open into
            ' usbdevice.
            If usb_dev_str <> "" Then
                overall_status = USB_CONNECTED_STATUS
                SLAB_CP2110.HidUart_Open(usbdevice, usb_index, &H10C4, &H8835)
                ' 115200 baud, eight data bits, no parity, a short stop bit and RTS/CTS flow
                ' control.
                SLAB_CP2110.HidUart_SetUartConfig(usbdevice, 115200, HID_UART_DATA_BITS.HID_UART_EIGHT_DATA_BITS, HID_UART_PARITY.HID_UART_NO_PARITY, HID_UART_STOP_BITS.HID_UART_SHORT_STOP_BIT, HID_UART_FLOW_CONTROL.HID_UART_RTS_CTS_FLOW_CONTROL)
                ' The 100 ms read timeout is what ends both USB read loops in send_import_command;
                ' writes get 1000 ms.
                SLAB_CP2110.HidUart_SetTimeouts(usbdevice, 100, 1000)

                send_import_command()
            Else
                MessageBox.Show("No USB Device Available/Selected")
            End If
        Else
            ' Reached only when ConnectionType matches none of the four transports.
            MessageBox.Show("Something Broke?")
        End If
    End Sub

    ''' <summary>
    ''' Wired to all four size buttons, so switching the size raises it once for the button being
    ''' cleared and once for the button being set. Each call applies whichever button is checked at
    ''' that moment.
    ''' </summary>
    Private Sub RadioButtonTextSize_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonTextSizeLg.CheckedChanged, RadioButtonTextSizeMedLg.CheckedChanged, RadioButtonTextSizeMedSml.CheckedChanged, RadioButtonTextSizeSml.CheckedChanged
        ' While UpdateInProgress is set, radio changes are not written to any cell.
        If UpdateInProgress Then Exit Sub

        For Each Cell In Cells
            If Cell.isActivated Then
                If Cell.ContainedObject.isInitialized Then
                    ' Select Case True takes the first checked button in the order listed. If none
                    ' is checked, no size is written, but CheckObject still runs.
                    Select Case True
                        Case RadioButtonTextSizeSml.Checked
                            Cell.ContainedObject.ObjectSize = DataTypeObject.Size.Sml
                        Case RadioButtonTextSizeMedSml.Checked
                            Cell.ContainedObject.ObjectSize = DataTypeObject.Size.MedSml
                        Case RadioButtonTextSizeMedLg.Checked
                            Cell.ContainedObject.ObjectSize = DataTypeObject.Size.MedLg
                        Case RadioButtonTextSizeLg.Checked
                            Cell.ContainedObject.ObjectSize = DataTypeObject.Size.Lg
                    End Select
                    Cell.CheckObject()
                End If
            End If
        Next
    End Sub

    Private Sub RadioButtonTextJustification_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonTextJustificationLeft.CheckedChanged, RadioButtonTextJustificationCenter.CheckedChanged, RadioButtonTextJustificationRight.CheckedChanged

        ' Same UpdateInProgress guard as the size handler.
        If UpdateInProgress Then Exit Sub

        For Each Cell In Cells
            If Cell.isActivated Then
                If Cell.ContainedObject.isInitialized Then
                    ' The first checked justification button wins. If none is checked, only
                    ' CheckObject runs.
                    Select Case True
                        Case RadioButtonTextJustificationLeft.Checked
                            Cell.ContainedObject.TextJustification = DataTypeObject.Justification.Left
                        Case RadioButtonTextJustificationCenter.Checked
                            Cell.ContainedObject.TextJustification = DataTypeObject.Justification.Center
                        Case RadioButtonTextJustificationRight.Checked
                            Cell.ContainedObject.TextJustification = DataTypeObject.Justification.Right
                    End Select
                    Cell.CheckObject()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Switches every activated, initialized cell between showing read data and showing plain text.
    ''' </summary>
    Private Sub RadioButtonDataTextData_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonDataTextData.CheckedChanged, RadioButtonDataTextText.CheckedChanged

        If UpdateInProgress Then Exit Sub

        For Each Cell In Cells
            If Cell.isActivated Then
                If Cell.ContainedObject.isInitialized Then
                    Select Case True
                        Case RadioButtonDataTextData.Checked
                            ' Switching to Data doesn't set ReadData here, so the cell keeps
                            ' whatever path it already had, such as one from an import.
                            Cell.ContainedObject.DataType = DataTypeObject.DataTypes.Data
                        Case RadioButtonDataTextText.Checked
                            Cell.ContainedObject.DataType = DataTypeObject.DataTypes.Text
                    End Select
                    Cell.CheckObject()
                End If
            End If
        Next
    End Sub

End Class
