Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Net.Sockets

Module mod_SCPI
    ''' <summary>
    ''' TCP port of the analyzer's SCPI socket.
    ''' </summary>
    Friend Const SCPI_PORT As Integer = 9001

    ''' <summary>
    ''' Sends one command on a new connection and, for a query (the command holds "?"), returns
    ''' the reply line. Any failure (empty host, refused, timeout) returns "".
    ''' </summary>
    Friend Function SendSCPI(ByVal strCommand As String, ByVal strHost As String, ByVal iTimeoutMs As Integer) As String
        Try
            Using objClient As New TcpClient()
                If Not objClient.ConnectAsync(strHost, SCPI_PORT).Wait(iTimeoutMs) Then Return ""
                objClient.SendTimeout = iTimeoutMs
                objClient.ReceiveTimeout = iTimeoutMs
                Dim objWriter As New StreamWriter(objClient.GetStream()) With {.NewLine = vbLf, .AutoFlush = True}
                objWriter.WriteLine(strCommand)
                If strCommand.Contains("?") Then
                    Dim strReply As String = New StreamReader(objClient.GetStream()).ReadLine()
                    If strReply IsNot Nothing Then Return strReply
                End If
            End Using
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Round trip to the host in ms, or -1 for no reply or an empty host.
    ''' </summary>
    Friend Function Ping(ByVal strHost As String, ByVal iTimeoutMs As Integer) As Long
        Try
            Dim objReply As PingReply = New System.Net.NetworkInformation.Ping().Send(strHost, iTimeoutMs)
            If objReply.Status = IPStatus.Success Then Return objReply.RoundtripTime
        Catch ex As Exception
        End Try
        Return -1
    End Function
End Module
