Imports System.Collections.ObjectModel
Imports Xamarin.Forms

''' <summary>
''' What the pages and view models share: the hand-off between pages, the shell routes, the
''' announcement, and the chat (its messages, settings and connection).
''' </summary>
Public Class App
    ''' <summary>
    ''' Set by a page before it opens another one, which reads it once.
    ''' </summary>
    Public Shared Property NavParameter As Object
    Public Shared Property GlobalAlert As String
    ''' <summary>
    ''' Each gets the topic and payload of every chat message received.
    ''' </summary>
    Public Shared Property MqMsgHandlers As New List(Of Action(Of String, String))
    Public Shared Property GlobalNotifyStates As New GlobalNotifyStates
    Public Shared Property FrameModel As FrameViewModel
    Public Shared Property IndexModel As IndexViewModel

    ''' <summary>
    ''' Hands the parameter to the page that the route opens.
    ''' </summary>
    Public Shared Sub RouteNav(route As String, parameter As Object)
        NavParameter = parameter
        Shell.Current.GoToAsync(route)
    End Sub

    Public Shared ReadOnly Property Current As New App

    Public Property Msgs As New ObservableCollection(Of Msg)
    Public Property Config As XElement
    Public Property Mqtt As New MqttHelper
    Private _ReadedMsgCount As Integer
    Public Property ReadedMsgCount As Integer
        Get
            Return _ReadedMsgCount
        End Get
        Set(value As Integer)
            _ReadedMsgCount = value
            GlobalNotifyStates.NewMsgCount = Msgs.Count - value
        End Set
    End Property
End Class
