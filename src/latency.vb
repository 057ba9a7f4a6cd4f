Imports System.Net.NetworkInformation
Module latency
    Public Function getLatency(host As String) As String
        Dim ping As New Ping()
        Dim reply As PingReply = ping.Send(host)
        ' RoundtripTime is 0 when no reply arrives, so failures also read 0ms.
        Return CStr(reply.RoundtripTime) & "ms"
    End Function
End Module
