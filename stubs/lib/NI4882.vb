' Stand-in for National Instruments' NI-488.2 library (GPIB), which no package serves here.
' A Device is a link to the instrument stand-in on this machine's loopback port 10733: Write
' sends one whole message and ReadString returns the next reply line.
Imports System.Net.Sockets
Imports System.Text

Namespace Global.NationalInstruments.NI4882

    Public Class Device
        Implements IDisposable

        Private ReadOnly link As TcpClient

        Public Sub New(boardNumber As Integer, primaryAddress As Byte)
            link = New TcpClient("127.0.0.1", 10733)
            link.ReceiveTimeout = 10000
        End Sub

        ' A GPIB write is one whole message, so the message ends with LF.
        Public Sub Write(data As String)
            If Not data.EndsWith(vbLf) Then data &= vbLf
            Dim bytes As Byte() = Encoding.ASCII.GetBytes(data)
            link.GetStream().Write(bytes, 0, bytes.Length)
        End Sub

        ' Reads up to and including the reply's LF, at most count characters.
        Public Function ReadString(count As Integer) As String
            Dim reply As New StringBuilder()
            Do While reply.Length < count
                Dim b As Integer = link.GetStream().ReadByte()
                If b < 0 Then Exit Do
                reply.Append(ChrW(b))
                If b = 10 Then Exit Do
            Loop
            Return reply.ToString()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            link.Close()
        End Sub

    End Class

End Namespace
