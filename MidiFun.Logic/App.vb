Imports System.Collections.ObjectModel
Imports MQTTnet
Imports Xamarin.Forms

''' <summary>
''' What the pages and view models share: the hand-off between pages, the shell routes, the
''' announcement, and the chat (its messages, settings and connection), which starts with it.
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

    ''' <summary>
    ''' Loads the chat's settings and starts it; the mqtt id is this client's, new at each start.
    ''' </summary>
    Private Sub New()
        Config = XElement.Load(GetType(App).Assembly.GetManifestResourceStream("MidiFun.Logic.mqtt.xml"))
        Dim mqtt = Config.<mqtt>.First
        mqtt.@id = Guid.NewGuid.ToString("N")
        AddHandler Msgs.CollectionChanged, Sub() GlobalNotifyStates.NewMsgCount = Msgs.Count - ReadedMsgCount
        GlobalNotifyStates.MqConnectedState = "聊天服务已断开"
        Me.Mqtt.MqttConnectedHandler = Sub(e) GlobalNotifyStates.MqConnectedState = "聊天服务已连接"
        Me.Mqtt.MqttLostConnectedHandler = Sub(e) GlobalNotifyStates.MqConnectedState = "聊天服务已断开"
        Me.Mqtt.MessageReceivedHandler = AddressOf Received
        Me.Mqtt.StartMqtt(mqtt.@server, CInt(mqtt.@port), mqtt.@user, mqtt.@password, mqtt.@id, mqtt.<topics>.<topic>.Select(Function(t) t.Value).ToList())
    End Sub

    ''' <summary>
    ''' A chat Msg from another client joins Msgs as incoming; every message goes to each handler.
    ''' </summary>
    Private Sub Received(e As MqttApplicationMessageReceivedEventArgs)
        Dim topic = e.ApplicationMessage.Topic
        Dim payload = e.ApplicationMessage.ConvertPayloadToString()
        Device.BeginInvokeOnMainThread(
            Sub()
                Try
                    Dim fields As Dictionary(Of String, Object) = fastJSON.JSON.Parse(payload)
                    If fields("Type") = "msg" AndAlso fields("Id") <> Config.<mqtt>.@id Then
                        Msgs.Add(New Msg With {.Id = fields("Id"), .Aim = fields("Aim"), .SenderId = fields("SenderId"),
                                 .SenderName = fields("SenderName"), .SenderHead = fields("SenderHead"), .vh = fields("vh"),
                                 .Type = fields("Type"), .Time = fields("Time"), .InOutType = "incoming"})
                    End If
                Catch ex As Exception
                End Try
                For Each handler In MqMsgHandlers.ToList()
                    handler(topic, payload)
                Next
            End Sub)
    End Sub
End Class
