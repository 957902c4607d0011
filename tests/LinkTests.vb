Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports PA900_Screen_Editor

''' <summary>
''' Test, Export To PA900 and Import From PA900 over each link, against the instrument stand-in
''' on 127.0.0.1:10733 (tests/run.sh starts it, the serial bridge and the modem-line library).
''' </summary>
Public Class LinkTests

    ''' <summary>
    ''' Five cells with sizes 1 to 3, justifications 0 to 2, several colours, data and text cells
    ''' and both units settings, so the round trip compares varied values; C,0,0 lands in cell 0.
    ''' </summary>
    Private Shared ReadOnly Layout As String() = {
        "C,0,0,3,1,255:0:0,,0,Title here",
        "C,2,1,2,2,0:255:0,VOLTS:CH1:H3:7,1,Volts",
        "C,5,0,1,0,10:20:30,AMPS:VPA2:pA:P5,0,Amps",
        "C,7,2,3,0,0:0:255,,0,Big",
        "C,14,3,1,1,255:255:255,WATTS,1,Last"}

    Private Shared Function Snapshot(main As Form1) As String()
        ' One string per cell, empty ones included, joining every stored property, so two
        ' snapshots compare the entire screen and not just the filled cells.
        Return main.Cells.Select(Function(c) String.Join("|", c.ContainedObject.isInitialized, c.ContainedObject.DataType, c.ContainedObject.ObjectSize, c.ContainedObject.TextJustification, c.ContainedObject.Color.ToArgb(), c.ContainedObject.ReadData, c.ContainedObject.ShowUnits, c.ContainedObject.Text)).ToArray()
    End Function

    Private Shared Function Options(main As Form1, choose As Action(Of PA900_Communications)) As PA900_Communications
        main.ButtonCommsOptions.PerformClick()
        ' Single fails the test unless exactly one communications dialog is open; choose then sets
        ' the link on it.
        Dim dialog As PA900_Communications = Application.OpenForms.OfType(Of PA900_Communications)().Single()
        choose(dialog)
        Return dialog
    End Function

    ''' <summary>
    ''' Tests the chosen link, exports a screen of several cells, clears the screen and imports it
    ''' back. settle gives the serial bridge time to open again after the program closes the port.
    ''' </summary>
    Private Shared Sub TestExportAndImport(choose As Action(Of PA900_Communications), Optional settle As Integer = 0)
        Dim main As Form1 = EditorJobTests.Loaded(StartProgram(), Layout)
        Dim dialog As PA900_Communications = Options(main, choose)
        ' The link must pass its Test before anything is sent.
        Assert.Equal({"Communications passed."}, Answering(Sub() dialog.ButtonTest.PerformClick(), Button("OK")))
        dialog.ButtonOK.PerformClick()
        Pump(settle)

        Dim exported As String() = Snapshot(main)
        Assert.Equal(5, main.Cells.Where(Function(c) c.ContainedObject.isInitialized).Count())
        ' The screen is cleared before the import, so only the import can refill it.
        Assert.Equal({"Custom Screen Successfully Exported"}, Answering(Sub() main.ButtonExportToPA900.PerformClick(), Button("OK")))
        main.ButtonClearScreen.PerformClick()
        Pump(settle)
        Dim said As List(Of String) = Answering(Sub() main.ButtonImportFromPA900.PerformClick(), Button("OK"))

        ' StartsWith, since the import message may go on after this text.
        Assert.StartsWith("Custom Screen Successfully Imported", said.Single())
        Assert.Equal(exported, Snapshot(main))
        ' The title in cell 0 must also reach the cell's shown text, not only its stored object.
        Assert.Equal("Title here", main.Cells(0).CellText.Text)
    End Sub

    <Fact>
    Sub Rs232_TestExportAndImport()
        TestExportAndImport(Sub(dialog)
                                dialog.RS232RadioButton.Checked = True
                                ' Setting SelectedItem to a value missing from the list leaves the
                                ' selection unchanged, so the check below shows that the program
                                ' listed this port.
                                dialog.RS232PortBox.SelectedItem = "/dev/ttyUSB0"
                                dialog.RS232BaudBox.SelectedItem = "115200baud"
                                Assert.Equal("/dev/ttyUSB0", dialog.RS232PortBox.SelectedItem)
                            End Sub, settle:=1000)
    End Sub

    <Fact>
    Sub Ethernet_TestExportAndImport()
        TestExportAndImport(Sub(dialog)
                                dialog.EnetRadioButton.Checked = True
                                dialog.EnetIPAddrBox.Text = "127.0.0.1"
                            End Sub)
    End Sub

    <Fact>
    Sub Gpib_TestExportAndImport()
        TestExportAndImport(Sub(dialog)
                                dialog.GPIBRadioButton.Checked = True
                                ' GPIB is reached through address 5.
                                dialog.GPIBAddrBox.Value = 5
                            End Sub)
    End Sub

    <Fact>
    Sub Usb_TestExportAndImport()
        TestExportAndImport(Sub(dialog)
                                dialog.RadioButtonUSB.Checked = True
                                ' Exactly one USB device must be listed, and the test relies on
                                ' that one being chosen.
                                Assert.Equal(1, dialog.ComboBoxUSB.Items.Count)
                            End Sub)
    End Sub

    <Fact>
    Sub Ethernet_WithNothingListening_ReportsTheFailureAndKeepsTheScreen()
        Dim main As Form1 = EditorJobTests.Loaded(StartProgram(), Layout)
        Dim screen As String() = Snapshot(main)
        Dim dialog As PA900_Communications = Options(main, Sub(d)
                                                               d.EnetRadioButton.Checked = True
                                                               d.EnetIPAddrBox.Text = "127.0.0.2"
                                                           End Sub)
        Assert.Contains("refused", Answering(Sub() dialog.ButtonTest.PerformClick(), Button("OK")).Single())
        dialog.ButtonOK.PerformClick()
        ' Export and import each report the refusal in one message, and the status stays not
        ' connected.
        Assert.Contains("refused", Answering(Sub() main.ButtonExportToPA900.PerformClick(), Button("OK")).Single())
        Assert.Contains("refused", Answering(Sub() main.ButtonImportFromPA900.PerformClick(), Button("OK")).Single())
        Assert.Equal(Form1.NOT_CONNECTED_STATUS, main.overall_status)
        ' An unchanged snapshot shows that the failed import did not clear the screen.
        Assert.Equal(screen, Snapshot(main))
    End Sub

    <Fact>
    Sub Rs232_OnAMissingPortOrALoopback_ReportsTheFailureAndClosesTheLink()
        Dim main As Form1 = EditorJobTests.Loaded(StartProgram(), Layout)
        Dim screen As String() = Snapshot(main)
        ' A loopback plug: each command comes back as the reply, too short to name an instrument.
        Dim loopback As System.Diagnostics.Process = System.Diagnostics.Process.Start("socat", "pty,link=/dev/ttyUSB1,raw,echo=0,ignoreeof exec:cat")
        Try
            ' /dev/ttyUSB7 is never created, so it is the missing-port case; /dev/ttyUSB1 is the
            ' socat link, and the loop waits until socat has made it.
            For Each port As String In {"/dev/ttyUSB7", "/dev/ttyUSB1"}
                Do Until port = "/dev/ttyUSB7" OrElse File.Exists(port)
                    Pump(50)
                Loop
                Dim dialog As PA900_Communications = Options(main, Sub(d)
                                                                       d.RS232RadioButton.Checked = True
                                                                       ' Neither port is in the dialog's list, so each is
                                                                       ' added first or SelectedItem would not take it.
                                                                       d.RS232PortBox.Items.Add(port)
                                                                       d.RS232PortBox.SelectedItem = port
                                                                   End Sub)
                ' Test, export and import each give exactly one message and leave the status not
                ' connected, and the screen is never touched.
                Assert.Single(Answering(Sub() dialog.ButtonTest.PerformClick(), Button("OK")))
                Assert.Equal(Form1.NOT_CONNECTED_STATUS, main.overall_status)
                dialog.ButtonOK.PerformClick()
                Assert.Single(Answering(Sub() main.ButtonExportToPA900.PerformClick(), Button("OK")))
                Assert.Equal(Form1.NOT_CONNECTED_STATUS, main.overall_status)
                Assert.Single(Answering(Sub() main.ButtonImportFromPA900.PerformClick(), Button("OK")))
                Assert.Equal(Form1.NOT_CONNECTED_STATUS, main.overall_status)
                Assert.Equal(screen, Snapshot(main))
            Next
        Finally
            ' Killing socat in Finally stops it outliving the test, even after a failed assertion.
            loopback.Kill()
        End Try
    End Sub

    <Fact>
    Sub AnotherInstrument_FailsTheIdentityCheckAndGetsNoScreen()
        Dim heard As New List(Of String)
        Dim other As New TcpListener(IPAddress.Parse("127.0.0.3"), 10733)
        other.Start()
        ' Accepts one connection after another and records each line; once the listener stops,
        ' AcceptTcpClient throws and the empty Catch ends the thread, while IsBackground keeps it
        ' from holding the process open.
        Dim serve As New Threading.Thread(
            Sub()
                Try
                    Do
                        Using client As TcpClient = other.AcceptTcpClient()
                            Dim reader As New StreamReader(client.GetStream())
                            Dim line As String = reader.ReadLine()
                            Do While line IsNot Nothing
                                ' The test thread reads heard too, so both sides lock it.
                                SyncLock heard
                                    heard.Add(line)
                                End SyncLock
                                ' Any query gets a fixed identity line; 19 is the 17-character
                                ' reply plus CR and LF.
                                If line.EndsWith("?") Then client.GetStream().Write(Text.Encoding.ASCII.GetBytes("OTHERCO,MODEL 2,1" & vbCrLf), 0, 19)
                                line = reader.ReadLine()
                            Loop
                        End Using
                    Loop
                Catch ex As Exception
                End Try
            End Sub) With {.IsBackground = True}
        serve.Start()
        Try
            Dim main As Form1 = EditorJobTests.Loaded(StartProgram(), Layout)
            Dim screen As String() = Snapshot(main)
            Dim dialog As PA900_Communications = Options(main, Sub(d)
                                                                   d.EnetRadioButton.Checked = True
                                                                   d.EnetIPAddrBox.Text = "127.0.0.3"
                                                               End Sub)
            Const failed As String = "Communications failed. Please check connections and settings."
            Assert.Equal({failed}, Answering(Sub() dialog.ButtonTest.PerformClick(), Button("OK")))
            dialog.ButtonOK.PerformClick()
            Assert.Equal({failed}, Answering(Sub() main.ButtonExportToPA900.PerformClick(), Button("OK")))
            Assert.Equal({failed}, Answering(Sub() main.ButtonImportFromPA900.PerformClick(), Button("OK")))
            ' Gives the server time to record the last line before the check.
            Pump(200)
            SyncLock heard
                ' Three *IDN? queries, one each for test, export and import, and nothing else:
                ' once the reply fails the identity check, no screen data is sent or asked for.
                Assert.Equal({"*IDN?", "*IDN?", "*IDN?"}, heard)
            End SyncLock
            Assert.Equal(screen, Snapshot(main))
        Finally
            ' Stopping the listener also ends the serve thread through its Catch.
            other.Stop()
        End Try
    End Sub

End Class
