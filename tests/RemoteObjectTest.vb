Imports Xunit

Public Class RemoteObjectTest
    <Fact>
    Public Sub RaiseAlertWithNoHandlerReturnsQuietly()
        Call New RemoteObject.RemoteObject().RaiseAlert()
    End Sub
End Class
