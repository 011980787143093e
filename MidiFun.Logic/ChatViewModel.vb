' Backs the chat page by exposing the app-wide message list, sending typed text over MQTT, and
' driving a popup message panel and a groups toggle through notifying properties. Sending reads
' the user's name and contact from DataHelper.GetConfig, and the topic and id from
' App.Current.Config. It then publishes a JSON Msg and adds a local "outgoing" copy, which the
' template selector draws as the user's own bubble. Send problems are reported by adding local
' "sys" messages instead of raising errors. Incoming MQTT traffic reaches the page only through
' MsgReceivedAction, which the constructor hooks into App.MqMsgHandlers.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Windows.Input
Imports fastJSON
Imports Xamarin.Forms

Public Class ChatViewModel : Implements INotifyPropertyChanged

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Bound views observe the app-wide collection, so messages added by SendCommand show up
    ''' without any notification from this view model.
    ''' </summary>
    Public ReadOnly Property Msgs As ObservableCollection(Of Msg)
        Get
            Return App.Current.Msgs
        End Get
    End Property

    ''' <summary>
    ''' Pass-through of shared state; no PropertyChanged is ever raised for this property.
    ''' </summary>
    Public ReadOnly Property GlobalNotifyStates As GlobalNotifyStates
        Get
            Return App.GlobalNotifyStates
        End Get
    End Property

    Dim _IsGroupsVisible As Boolean = False
    ''' <summary>
    ''' Like IsMsgVisible and Msg below, the setter raises PropertyChanged on every assignment, even
    ''' when the value does not change.
    ''' </summary>
    Public Property IsGroupsVisible As Boolean
        Set(value As Boolean)
            _IsGroupsVisible = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(IsGroupsVisible)))
        End Set
        Get
            Return _IsGroupsVisible
        End Get
    End Property

    ''' <summary>
    ''' The command parameter is the element to toggle and must be a VisualElement; each execution
    ''' flips its IsVisible without touching any view model state.
    ''' </summary>
    Public Property ShowHideCommand As ICommand = New Command(Sub(ele As VisualElement)
                                                                  ele.IsVisible = Not ele.IsVisible
                                                              End Sub)

    ''' <summary>
    ''' The parameter must be a Grid whose name scope holds an Editor named "sendTxb". The checks
    ''' run in order: missing profile, then a dropped MQTT connection, then blank text, which is
    ''' silently ignored.
    ''' </summary>
    Public Property SendCommand As ICommand = New Command(Sub(ele As Grid)
                                                              Dim userElements = DataHelper.GetConfig.Elements("uinfo")
                                                              ' @name and @contact read the attributes of the
                                                              ' first uinfo element and give Nothing when there is
                                                              ' none, so a missing element counts as unsigned, the
                                                              ' same as blank attributes.
                                                              If (String.IsNullOrWhiteSpace(userElements.@name) Or String.IsNullOrWhiteSpace(userElements.@contact)) Then
                                                                  App.Current.Msgs.Add(New Msg With {.SenderId = "sys",
                                                                                   .SenderName = "系统提示",
                                                                                   .SenderHead = "sys",
                                                                                   .InOutType = "incoming",
                                                                                   .vh = "签名信息未完善，不能参与发言，请先登录！（此消息仅你自己可见）",
                                                                                   .Time = Date.Now.ToString})
                                                              Else
                                                                  If App.Current.Mqtt.IsConnected Then
                                                                      Dim txb As Editor = ele.FindByName(Of Editor)("sendTxb")
                                                                      If Not String.IsNullOrWhiteSpace(txb.Text) Then
                                                                          ' The first topic element under mqtt/topics is the
                                                                          ' destination; First throws if the config has no
                                                                          ' such element.
                                                                          Dim lastTopic As XElement =
                                                                          App.Current.Config.Elements(XName.Get("mqtt", "")) _
                                                                          .Elements(XName.Get("topics", "")) _
                                                                          .Elements(XName.Get("topic", "")).First
                                                                          Dim topic = lastTopic.Value

                                                                          ' The published copy carries the mqtt element's id,
                                                                          ' Type "msg" and the topic in Aim, but leaves
                                                                          ' InOutType unset, while the local copy below is
                                                                          ' marked "outgoing".
                                                                          App.Current.Mqtt.Publish(topic,
                                                                           JSON.ToJSON(New Msg With {.Id = App.Current.Config.Elements(XName.Get("mqtt", "")).@id,
                                                                                       .Type = "msg",
                                                                                       .vh = txb.Text.Trim,
                                                                                       .Time = Date.Now.ToString,
                                                                                       .Aim = topic,
                                                                                       .SenderId = userElements.@contact,
                                                                                       .SenderName = userElements.@name,
                                                                                       .SenderHead = "user"}, New JSONParameters With {.EnableAnonymousTypes = True}))
                                                                          ' Adding a local copy lets the selector draw it with
                                                                          ' MyMsgDataTemplate straight away.
                                                                          App.Current.Msgs.Add(New Msg With {.SenderId = userElements.@contact,
                                                                                           .SenderName = userElements.@name,
                                                                                           .SenderHead = "user",
                                                                                           .InOutType = "outgoing",
                                                                                           .vh = txb.Text.Trim,
                                                                                           .Time = Date.Now.ToString})

                                                                          ' Cleared only after both copies have read txb.Text,
                                                                          ' since each takes its own trimmed text from it.
                                                                          txb.Text = String.Empty
                                                                      End If
                                                                  Else
                                                                      App.Current.Msgs.Add(New Msg With {.SenderId = "sys",
                                                                                       .SenderName = "系统提示",
                                                                                       .SenderHead = "sys",
                                                                                       .InOutType = "incoming",
                                                                                       .vh = "聊天服务已断开，请检查网络！（此消息仅你自己可见）",
                                                                                       .Time = Date.Now.ToString})
                                                                  End If
                                                              End If
                                                          End Sub)

    ''' <summary>
    ''' Routes through ShowHideMsgCommand, which shows the announcement, also in place of a message
    ''' that is showing.
    ''' </summary>
    Public Property ShowGongGaoCommand As ICommand = New Command(Sub()
                                                                     ' ShowHideMsgCommand is read when this command runs,
                                                                     ' not when the initializer runs, so its later
                                                                     ' declaration does not matter; a non-null text
                                                                     ' always shows the panel.
                                                                     If String.IsNullOrWhiteSpace(App.GlobalAlert) Then
                                                                         ShowHideMsgCommand.Execute("暂无公告！")
                                                                     Else
                                                                         ShowHideMsgCommand.Execute(App.GlobalAlert)
                                                                     End If
                                                                 End Sub)

    ''' <summary>
    ''' Set by the consumer to handle incoming MQTT messages; it receives both strings exactly as
    ''' App.MqMsgHandlers passes them.
    ''' </summary>
    Public Property MsgReceivedAction As Action(Of String, String)
    Public Sub New()
        ' The registered lambda reads MsgReceivedAction at call time, so the action can be
        ' assigned after construction; every new instance adds one more handler to the shared
        ' list.
        App.MqMsgHandlers.Add(Sub(t, s)
                                  If Me.MsgReceivedAction IsNot Nothing Then
                                      Me.MsgReceivedAction.Invoke(t, s)
                                  End If
                              End Sub)
    End Sub

    Dim _IsMsgVisible As Boolean = False
    Public Property IsMsgVisible As Boolean
        Set(value As Boolean)
            _IsMsgVisible = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(IsMsgVisible)))
        End Set
        Get
            Return _IsMsgVisible
        End Get
    End Property

    Dim _Msg As String
    Public Property Msg As String
        Set(value As String)
            _Msg = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(Msg)))
        End Set
        Get
            Return _Msg
        End Get
    End Property

    ''' <summary>
    ''' Sets the text first. A message shows, also over one that is showing; without one (the close
    ''' button) visibility flips, so the same command both shows and hides.
    ''' </summary>
    Public Property ShowHideMsgCommand As ICommand = New Command(Sub(p As String)
                                                                     Me.Msg = p
                                                                     ' Example: Execute("x") shows the panel whatever its
                                                                     ' state. Execute(Nothing) while it is shown hides it
                                                                     ' and clears Msg, and while it is hidden shows it
                                                                     ' with no text.
                                                                     Me.IsMsgVisible = p IsNot Nothing OrElse Not Me.IsMsgVisible
                                                                 End Sub)
End Class
