Imports System.Net.Sockets
Imports System.Runtime.Remoting
Imports Xunit

Public Class RoundTripTest
    ''' <summary>
    ''' xUnit creates a fresh instance per test, so this counter starts at zero.
    ''' </summary>
    Private Calls As Integer

    <Fact>
    Public Sub AlertReachesEveryHelperEvenWhenOneHandlerFails()
        Dim server As Process = Process.Start(New ProcessStartInfo(IO.Path.GetFullPath("RemoteObject.exe")) With {.UseShellExecute = False})
        Try
            ' Polls port 8085 up to 50 times, 200 ms apart (about 10 seconds); if the server never
            ' answers, the test goes on anyway.
            For i As Integer = 1 To 50
                Try
                    Using New TcpClient("localhost", 8085) : End Using
                    Exit For
                Catch ex As SocketException
                    Threading.Thread.Sleep(200)
                End Try
            Next
            Dim failing As New EventHelper.EventHelper()
            ' This handler throws so the test shows that one failing subscriber doesn't stop
            ' delivery to the others.
            AddHandler failing.MyEvent, Sub() Throw New InvalidOperationException()
            Dim recording As New EventHelper.EventHelper()
            AddHandler recording.MyEvent, Sub() Calls += 1

            EventHelper.Factory.Create().RaiseAlert()

            Assert.Equal(1, Calls)
            Assert.Equal("Client", RemotingConfiguration.ApplicationName)
        Finally
            ' Killing in Finally stops the server even when an assertion fails.
            server.Kill()
        End Try
    End Sub
End Class
