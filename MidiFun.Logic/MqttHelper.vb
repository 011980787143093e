' Wraps an MQTTnet client: StartMqtt stores the topics to subscribe and connects, and the client
' is created once with its connected, message and disconnected events wired. On each connect the
' stored topics are subscribed before MqttConnectedHandler runs, so subscriptions are restored
' after reconnects, and incoming messages go to MessageReceivedHandler. On disconnect the
' lost-connection handler runs, then one reconnect with the saved options is tried after ten
' seconds. The options set a will message on topic midifunuseroffline with the client id as
' payload.
Imports MQTTnet
Imports MQTTnet.Packets
Imports MQTTnet.Protocol
Imports Xamarin.Forms

Public Class MqttHelper
    ''' <summary>
    ''' Created on the first ConnectMqttServer call and reused after that; event handlers are
    ''' attached only at creation, so later connects do not attach them twice.
    ''' </summary>
    Dim mqttClient As IMqttClient = Nothing
    ''' <summary>
    ''' Kept so the disconnect handler can reconnect with the same settings.
    ''' </summary>
    Dim options As MqttClientOptions

    Public ReadOnly Property IsConnected As Boolean
        Get
            ' False before any connect attempt, while there is no client yet.
            Return If(mqttClient?.IsConnected, False)
        End Get
    End Property
    Public Async Function ConnectMqttServer(server As String, port As String, user As String, passWord As String, clientId As String) As Task(Of MqttClientConnectResult)
        If mqttClient Is Nothing Then
            Dim factory = New MqttClientFactory()
            mqttClient = factory.CreateMqttClient()
            AddHandler mqttClient.ConnectedAsync, AddressOf MqttClient_Connected
            AddHandler mqttClient.ApplicationMessageReceivedAsync, AddressOf MqttClient_ApplicationMessageReceived
            AddHandler mqttClient.DisconnectedAsync, AddressOf MqttClient_Disconnected

        End If

        ' When already connected this returns Nothing instead of a result, and the stored options
        ' stay unchanged.
        If mqttClient.IsConnected Then
            Return Nothing
        End If
        options = New MqttClientOptionsBuilder() _
            .WithClientId(clientId) _
            .WithTcpServer(server, port) _
            .WithCredentials(user, passWord) _
            .WithWillTopic("midifunuseroffline") _
            .WithWillPayload(clientId) _
            .WithCleanSession _
            .Build()

        Return Await mqttClient.ConnectAsync(options)
    End Function
    ''' <summary>
    ''' Default no-op delegates let the event handlers invoke them without a null check; callers
    ''' replace them.
    ''' </summary>
    Public MqttConnectedHandler As MqttConnectedDelegate = Sub(e As EventArgs)
                                                           End Sub
    Public MqttLostConnectedHandler As MqttLostConnectedDelegate = Sub(e As EventArgs)
                                                               End Sub

    Public Delegate Sub MqttConnectedDelegate(e As EventArgs)
    Public Delegate Sub MqttLostConnectedDelegate(e As EventArgs)

    Private Async Function MqttClient_Connected(e As MqttClientConnectedEventArgs) As Task
        ' Relies on ToSubscribes having been set by StartMqtt before the connect.
        For Each t In ToSubscribes
            Await Subscribe(t)
        Next
        MqttConnectedHandler.Invoke(e)
    End Function
    Private Async Function MqttClient_Disconnected(e As MqttClientDisconnectedEventArgs) As Task
        MqttLostConnectedHandler.Invoke(e)
        ' A failure of this single retry is caught and ignored.
        Try
            Await Task.Delay(TimeSpan.FromSeconds(10))
            Await mqttClient.ConnectAsync(options)
        Catch ex As Exception

        End Try
    End Function

    Public Async Sub Publish(topic As String, msg As String)

        If String.IsNullOrEmpty(topic) Then
            Return
        End If
        ' While offline the message is dropped; QoS 0 with no retain flag means the broker keeps
        ' nothing for later.
        If Not mqttClient.IsConnected Then Return
        Dim message = New MqttApplicationMessageBuilder() _
                    .WithTopic(topic) _
                    .WithPayload(msg) _
                    .WithQualityOfServiceLevel(MqttQualityOfServiceLevel.AtMostOnce) _
                    .WithRetainFlag(False) _
                    .Build()
        Await mqttClient.PublishAsync(message)
    End Sub

    Public Async Function Subscribe(topic As String) As Task


        If String.IsNullOrEmpty(topic) Then
            Return
        End If
        If Not mqttClient.IsConnected Then Return

        Dim options As MqttTopicFilter = New MqttTopicFilterBuilder() _
                .WithTopic(topic) _
                .WithAtMostOnceQoS() _
                .Build()
        Await mqttClient.SubscribeAsync(options)

    End Function

    Private Async Function MqttClient_ApplicationMessageReceived(e As MqttApplicationMessageReceivedEventArgs) As Task
        ' Messages are dropped when no handler is set, unlike the connect handlers, which have
        ' defaults.
        MessageReceivedHandler?.Invoke(e)
    End Function
    Public MessageReceivedHandler As MessageReceivedDelegate
    Private ToSubscribes As IEnumerable(Of String)
    Public Async Sub StartMqtt(address As String, port As Integer, user As String, passWord As String, clientId As String, Subscribes As IEnumerable(Of String))

        ' Stored before connecting because the Connected handler reads it.
        ToSubscribes = Subscribes
        ' Connection errors are caught so this Async Sub does not raise them.
        Try
            Await ConnectMqttServer(address, port, user, passWord, clientId)
        Catch ex As Exception

        End Try
    End Sub

End Class
