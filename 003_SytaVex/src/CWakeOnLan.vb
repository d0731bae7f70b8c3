Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Sends the Wake-on-LAN magic packet: six bytes 0xFF, then the MAC address 16 times, over UDP
''' to endPoint. Until endPoint is set it goes to the broadcast address on the port given to New.
''' </summary>
Public Class CWakeOnLan
    ''' <summary>The MAC address, its bytes separated by "-", for example 00-11-22-33-44-55.</summary>
    Public macAddress As String = ""
    Public endPoint As IPEndPoint

    Public Sub New(port As Integer)
        endPoint = New IPEndPoint(IPAddress.Broadcast, port)
    End Sub

    Public Sub wakeIt()
        Dim macBytes() As Byte = macAddress.Split("-"c).Select(Function(teil) Convert.ToByte(teil, 16)).ToArray()
        Dim paket(6 + 16 * 6 - 1) As Byte
        For i As Integer = 0 To 5
            paket(i) = &HFF
        Next
        For i As Integer = 0 To 15
            Array.Copy(macBytes, 0, paket, 6 + i * 6, 6)
        Next
        Using client As New UdpClient()
            client.EnableBroadcast = True
            Try
                client.Send(paket, paket.Length, endPoint)
            Catch ex As SocketException
                ' A destination that the socket refuses (such as port 0) leaves the caller's other sends to go out.
            End Try
        End Using
    End Sub
End Class
