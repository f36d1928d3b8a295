Imports Xunit

Public Class RemoteObjectTest
    <Fact>
    Public Sub RaiseAlertWithNoHandlerReturnsQuietly()
        ' Passes only if RaiseAlert returns without throwing when no handler is attached.
        Call New RemoteObject.RemoteObject().RaiseAlert()
    End Sub

    <Fact>
    Public Sub LeaseIsUnlimited()
        ' In .NET Remoting, a null lease means the object's lifetime never expires.
        Assert.Null(New RemoteObject.RemoteObject().InitializeLifetimeService())
    End Sub
End Class
