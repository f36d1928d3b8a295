' Builds a remoting proxy from app settings and relays its alerts into a local event.
' Factory.Create loads remoting configuration once per application name and returns an
' IRemoteObject proxy. Each new EventHelper passes SendAlert to that proxy, so a server call
' raises MyEvent locally.
Imports System
Imports System.Runtime.Remoting
Imports System.Configuration

Public Class Factory
    Public Shared Function Create() As IRemoteObject
        Dim helperUri As String = ConfigurationSettings.AppSettings("HELPER")
        Dim servername As String = ConfigurationSettings.AppSettings("SERVERNAME")
        Dim appname As String
        Dim uriParts() As String

        Dim uri As String
        ' Split runs outside Try, so a missing HELPER setting fails unwrapped.
        uriParts = helperUri.Split("$"c)

        Try
            appname = ConfigurationSettings.AppSettings("APPNAME")

            ' Read local configuration file (.config) for WellKnown TYPES
            ' registered ONLY if we weren't ALREADY registered before
            If Not appname = RemotingConfiguration.ApplicationName Then
                RemotingConfiguration.Configure( _
                    AppDomain.CurrentDomain.FriendlyName & ".config")

            End If

            uri = uriParts(0) & servername & uriParts(1)

            ' Get our hold on remoted object
            Return CType(Activator.GetObject(GetType(IRemoteObject), uri), IRemoteObject)

        Catch e As Exception
            Throw (New ApplicationException(e.ToString()))
        End Try

    End Function
End Class


<Serializable()> _
Public Class EventHelper
   Inherits MarshalByRefObject

   Public Delegate Sub MyEventEventHandler()

   Public Event MyEvent As MyEventEventHandler


   Public Delegate Sub MyHandler()


   ''' <summary>
   ''' Nothing means an infinite lease, so the registered callback stays reachable.
   ''' </summary>
   Public Overrides Function InitializeLifetimeService() As Object
     Return Nothing
   End Function


   Public Sub New()
     Factory.Create().RegisterHandler(AddressOf SendAlert)

   End Sub

   Public Sub SendAlert()
      RaiseEvent MyEvent()
   End Sub

End Class


Public Interface IRemoteObject

     Sub RegisterHandler(ByVal _Handler As EventHelper.MyHandler)
     Sub RaiseAlert()

End Interface
