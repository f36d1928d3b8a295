Imports EventHelper

Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Blocks until this form closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private WithEvents Helper As EventHelper.EventHelper

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Factory.Create().RaiseAlert()
    End Sub

    ''' <summary>
    ''' Runs for the EventHelper that Form1_Load keeps in the Helper field.
    ''' </summary>
    Private Sub Helper_MyEvent() Handles Helper.MyEvent
        MsgBox("Helper Event Raised")
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Helper = New EventHelper.EventHelper()
    End Sub
End Class
