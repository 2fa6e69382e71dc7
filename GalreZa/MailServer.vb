Imports System.Net.Sockets

''' <summary>
''' Tells whether the mail server can be reached, so Morning Goals can warn before it reads the
''' public folders.
''' </summary>
Public Class MailServer

    Private Const SmtpPort As Integer = 25
    Private Const TimeoutMilliseconds As Integer = 3000

    ''' <summary>
    ''' True when a TCP connection to the SMTP port (25) of serverName opens within three seconds.
    ''' A name that does not resolve, a refused connection or no answer in time give False.
    ''' </summary>
    Public Shared Function TestConnection(ByVal serverName As String) As Boolean
        Dim client As New TcpClient()
        Try
            Dim result As IAsyncResult = client.BeginConnect(serverName, SmtpPort, Nothing, Nothing)
            If Not result.AsyncWaitHandle.WaitOne(TimeoutMilliseconds, False) Then
                Return False
            End If
            client.EndConnect(result)
            Return True
        Catch ex As SocketException
            Return False
        Catch ex As ArgumentException
            Return False
        Finally
            client.Close()
        End Try
    End Function
End Class
