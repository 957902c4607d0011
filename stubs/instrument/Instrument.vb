' Stand-in for the PA900 instrument, which is not here. It listens on this machine's loopback port
' 10733 (the program's Ethernet port; the GPIB, USB and RS232 stand-ins reach it there too) and
' answers the custom-screen commands as the program uses them. Every connection shares the one
' stored screen. Commands end with LF, replies with CR LF; only *IDN? and CUSTOM? are answered.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Instrument

    Private ReadOnly Screen As New Dictionary(Of String, String)

    Sub Main()
        Dim listener As New TcpListener(IPAddress.Loopback, 10733)
        listener.Start()
        Console.WriteLine("Instrument stand-in listening on 127.0.0.1:10733")
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim session As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            session.Start()
        Loop
    End Sub

    Private Sub Serve(client As TcpClient)
        Try
            client.NoDelay = True
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim command As String = reader.ReadLine()
            Do While command IsNot Nothing
                Dim reply As String = Answer(command)
                If reply IsNot Nothing Then
                    Dim bytes As Byte() = Encoding.ASCII.GetBytes(reply & vbCrLf)
                    stream.Write(bytes, 0, bytes.Length)
                End If
                command = reader.ReadLine()
            Loop
        Catch ex As IOException
        Finally
            client.Close()
        End Try
    End Sub

    ' CUSTOM,row,col,size,just,R:G:B,data,units,text stores a cell; CUSTOM?,row,col reads it back.
    Private Function Answer(command As String) As String
        Dim fields As String() = command.Split(","c)
        Dim place As String = If(fields.Length > 2, fields(1).Trim() & "," & fields(2).Trim(), "")
        SyncLock Screen
            Select Case fields(0).Trim().ToUpperInvariant()
                Case "*IDN?"
                    Return "DORLETIX,PA900,0,instrument stand-in"
                Case "CLRCUSTOM"
                    Screen.Clear()
                Case "CUSTOM"
                    If fields.Length > 3 Then Screen(place) = String.Join(",", fields, 3, fields.Length - 3)
                Case "CUSTOM?"
                    If Screen.ContainsKey(place) Then Return "CUSTOM," & place & "," & Screen(place)
                    Return "CUSTOM," & place
            End Select
        End SyncLock
        Return Nothing
    End Function

End Module
