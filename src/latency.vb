Imports System.Net.NetworkInformation
Module latency
    Public Function getLatency(host As String) As String
        Using ping As New Ping()
            Dim reply As PingReply = ping.Send(host)
            ' RoundtripTime is 0 when no reply arrives, so a failure shows its status instead.
            If reply.Status <> IPStatus.Success Then Return reply.Status.ToString()
            Return CStr(reply.RoundtripTime) & "ms"
        End Using
    End Function
End Module
