' Stand-in for Silicon Labs' CP2110 HID-to-UART library (USB), which no package serves here.
' The one device it lists is the instrument stand-in on this machine's loopback port 10733: a
' device handle is an open link to it, and reads and writes pass the UART's bytes through it.
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Global.PA900_Datalogging

    Public Enum HID_UART_DATA_BITS As Byte
        HID_UART_EIGHT_DATA_BITS = 3
    End Enum

    Public Enum HID_UART_PARITY As Byte
        HID_UART_NO_PARITY = 0
    End Enum

    Public Enum HID_UART_STOP_BITS As Byte
        HID_UART_SHORT_STOP_BIT = 0
    End Enum

    Public Enum HID_UART_FLOW_CONTROL As Byte
        HID_UART_RTS_CTS_FLOW_CONTROL = 1
    End Enum

    Public Class SLAB_CP2110

        Private Const HID_UART_SUCCESS As Integer = 0
        Private Const HID_UART_DEVICE_NOT_FOUND As Integer = 1
        Private Const InstrumentPort As Integer = 10733

        Private Shared readTimeouts As New Dictionary(Of IntPtr, UInteger)

        Private Shared Function Connect() As Socket
            Dim link As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            Try
                link.Connect("127.0.0.1", InstrumentPort)
                Return link
            Catch ex As SocketException
                link.Close()
                Return Nothing
            End Try
        End Function

        Private Shared Function Link(device As IntPtr) As Socket
            If device = IntPtr.Zero Then Return Nothing
            Return CType(GCHandle.FromIntPtr(device).Target, Socket)
        End Function

        ''' <summary>
        ''' The CP2110 library counts attached devices that match vid and pid, but this stub ignores
        ''' both IDs and reports one device whenever loopback port 10733 accepts a connection.
        ''' </summary>
        Public Shared Function HidUart_GetNumDevices(ByRef numDevices As Integer, vid As UShort, pid As UShort) As Integer
            Dim probe As Socket = Connect()
            numDevices = If(probe Is Nothing, 0, 1)
            If probe IsNot Nothing Then probe.Close()
            Return HID_UART_SUCCESS
        End Function

        ''' <summary>
        ''' The library returns the serial, product or other string that options selects, but this
        ''' stub ignores options and gives every string kind the same text.
        ''' </summary>
        Public Shared Function HidUart_GetString(deviceNum As Integer, vid As UShort, pid As UShort, deviceString As StringBuilder, options As Integer) As Integer
            deviceString.Append("CP2110 at 127.0.0.1:" & InstrumentPort & " #" & deviceNum)
            Return HID_UART_SUCCESS
        End Function

        Public Shared Function HidUart_Open(ByRef device As IntPtr, deviceNum As UInteger, vid As UShort, pid As UShort) As Integer
            device = IntPtr.Zero
            Dim opened As Socket = Connect()
            If opened Is Nothing Then Return HID_UART_DEVICE_NOT_FOUND
            device = GCHandle.ToIntPtr(GCHandle.Alloc(opened))
            readTimeouts(device) = 1000
            Return HID_UART_SUCCESS
        End Function

        Public Shared Function HidUart_Close(device As IntPtr) As Integer
            Dim opened As Socket = Link(device)
            If opened Is Nothing Then Return HID_UART_DEVICE_NOT_FOUND
            opened.Close()
            GCHandle.FromIntPtr(device).Free()
            readTimeouts.Remove(device)
            Return HID_UART_SUCCESS
        End Function

        ''' <summary>
        ''' The library applies the baud rate and framing to the device's UART, but this stub
        ''' ignores them and only checks the handle.
        ''' </summary>
        Public Shared Function HidUart_SetUartConfig(device As IntPtr, baudRate As UInteger, dataBits As HID_UART_DATA_BITS, parity As HID_UART_PARITY, stopBits As HID_UART_STOP_BITS, flowControl As HID_UART_FLOW_CONTROL) As Integer
            Return If(Link(device) Is Nothing, HID_UART_DEVICE_NOT_FOUND, HID_UART_SUCCESS)
        End Function

        Public Shared Function HidUart_SetTimeouts(device As IntPtr, readTimeout As UInteger, writeTimeout As UInteger) As Integer
            If Link(device) Is Nothing Then Return HID_UART_DEVICE_NOT_FOUND
            readTimeouts(device) = readTimeout
            Return HID_UART_SUCCESS
        End Function

        ' Returns what arrives within the read timeout, at most numBytesToRead bytes; 0 bytes when
        ' nothing comes.
        Public Shared Function HidUart_Read(device As IntPtr, buffer As Byte(), numBytesToRead As UInteger, ByRef numBytesRead As UInteger) As Integer
            numBytesRead = 0
            Dim opened As Socket = Link(device)
            If opened Is Nothing Then Return HID_UART_DEVICE_NOT_FOUND
            If opened.Poll(CInt(readTimeouts(device)) * 1000, SelectMode.SelectRead) Then
                numBytesRead = CUInt(opened.Receive(buffer, 0, CInt(Math.Min(numBytesToRead, CUInt(buffer.Length))), SocketFlags.None))
            End If
            Return HID_UART_SUCCESS
        End Function

        Public Shared Function HidUart_Write(device As IntPtr, buffer As Byte(), numBytesToWrite As UInteger, ByRef numBytesWritten As UInteger) As Integer
            numBytesWritten = 0
            Dim opened As Socket = Link(device)
            If opened Is Nothing Then Return HID_UART_DEVICE_NOT_FOUND
            numBytesWritten = CUInt(opened.Send(buffer, 0, CInt(numBytesToWrite), SocketFlags.None))
            Return HID_UART_SUCCESS
        End Function

    End Class

End Namespace
