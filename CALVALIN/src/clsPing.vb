Imports System.Net.NetworkInformation

Namespace Global.PingUtility
    ''' <summary>
    ''' One echo request to Host; Ping gives the round-trip time in ms, or -1 and GetLastError.
    ''' </summary>
    Public Class clsPing
        Public Host As String
        ''' <summary>
        ''' Milliseconds that Send waits for the reply.
        ''' </summary>
        Public TimeOut As Integer = 5000
        ''' <summary>
        ''' Payload size in bytes; the buffer sent is all zero bytes.
        ''' </summary>
        Public DataSize As Integer = 32
        ''' <summary>
        ''' One shared error object; each failure overwrites Description and a later success leaves
        ''' it unchanged.
        ''' </summary>
        Dim mError As New PingError

        Public Function Ping() As Long
            Try
                ' A DataSize of 32 gives New Byte(31), which is 32 bytes.
                Dim reply As PingReply = New System.Net.NetworkInformation.Ping().Send(Host, TimeOut, New Byte(DataSize - 1) {})
                ' Any status other than Success is stored by name, and -1 is returned.
                If reply.Status = IPStatus.Success Then Return reply.RoundtripTime
                mError.Description = reply.Status.ToString
            Catch ex As Exception
                ' Exceptions from Send, such as a host name that cannot be resolved, are caught
                ' and their message stored.
                mError.Description = ex.Message
            End Try
            Return -1
        End Function

        Public Function GetLastError() As PingError
            Return mError
        End Function

        Public Class PingError
            Public Description As String
        End Class
    End Class
End Namespace
