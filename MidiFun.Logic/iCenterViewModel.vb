' Drives a page that lists app entries and shows a message panel. The constructor wires a back
' command whose handler closes the panel first, and a command that sets the message and its
' visibility. It also fills Apps from an inline XML literal. IsMsgVisible and Msg raise
' PropertyChanged on every set, so bindings follow the panel. Apps and the command properties
' raise nothing when set.
Imports System
Imports System.ComponentModel
Imports System.Windows.Input
Imports Xamarin.Forms

Public Class iCenterViewModel
    Implements INotifyPropertyChanged
    Public Sub New()
        ' DynamicInvoke calls the delegate late-bound with no arguments, so DoBack must stay
        ' parameterless. The Boolean it returns is ignored here.
        BackCommand = New Command(Sub()
                                      DoBack.DynamicInvoke()
                                  End Sub)
        ' A back press closes a visible panel and returns True to mark the press as handled. With
        ' the panel hidden it returns False and changes nothing.
        DoBack = Function()
                     If IsMsgVisible Then
                         IsMsgVisible = False
                         Return True
                     End If
                     Return False
                 End Function
        ' One command shows a message, also over one that is showing, and without one (the close
        ' button) toggles the panel; Msg is overwritten with the parameter even when hiding.
        ShowHideMsgCommand = New Command(Sub(p As String)
                                             Msg = p
                                             IsMsgVisible = p IsNot Nothing OrElse Not IsMsgVisible
                                         End Sub)
        ' Each app element becomes one myApp in document order, so reordering elements reorders
        ' Apps. An attribute left out of an element yields Nothing for that field through the @
        ' axis.
        Dim Dom As XElement = <apps>
                                  <app Title="知识库"
                                       Logo="nav_zhishi"
                                       Tag="操作说明、语法、音色表..."
                                       Url="Browser://http://www.music-site.example/apps/yybc/intro.html"
                                       Msg="">
                                  </app>
                                  <app Title="课程"
                                       Logo="nav_kecheng"
                                       Tag="课程示例、视频、直播答疑"
                                       Url="Browser://http://www.music-site.example/apps/yybc/kecheng.html"
                                       Msg="">
                                  </app>
                                  <app Title="交流"
                                       Logo="empty"
                                       Tag="反馈交流QQ群：123456789"
                                       Url="Copy:123456789"
                                       Msg="">
                                  </app>
                                  <app Title="关于"
                                       Logo="empty"
                                       Tag="软件协议和隐私政策"
                                       Url="About"
                                       Msg="">
                                  </app>
                              </apps>

        ' ToList builds the list once, in the constructor. Adding an entry means adding an element
        ' above whose attributes match the myApp property names.
        Apps = (From i In Dom.Descendants("app")
                Select New myApp With {
                    .Title = i.@Title,
                    .Logo = i.@Logo,
                    .Tag = i.@Tag,
                    .Url = i.@Url,
                    .Msg = i.@Msg
                    }).ToList

    End Sub

    Dim _BackCommand As ICommand
    Public Property BackCommand() As ICommand
        Get
            Return _BackCommand
        End Get
        Set(ByVal value As ICommand)
            _BackCommand = value
        End Set
    End Property
    Public Property DoBack As [Delegate]

    Dim _PageNavCommand As ICommand

    Public Property PageNavCommand() As ICommand
        Get
            Return _PageNavCommand
        End Get
        Set(ByVal value As ICommand)
            _PageNavCommand = value
        End Set
    End Property

    Dim _PageBackCommand As ICommand

    Public Property PageBackCommand() As ICommand
        Get
            Return _PageBackCommand
        End Get
        Set(ByVal value As ICommand)
            _PageBackCommand = value
        End Set
    End Property

    ''' <summary>
    ''' The panel starts hidden, so until a message is shown DoBack returns False.
    ''' </summary>
    Dim _IsMsgVisible As Boolean = False
    Public Property IsMsgVisible As Boolean
        Get
            Return _IsMsgVisible
        End Get
        Set(value As Boolean)
            _IsMsgVisible = value
            ' The field is stored before raising, so handlers that read IsMsgVisible see the new
            ' value. The event fires even when the value is unchanged.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("IsMsgVisible"))
        End Set
    End Property

    Dim _Msg As String
    Public Property Msg As String
        Get
            Return _Msg
        End Get
        Set(value As String)
            _Msg = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Msg"))
        End Set
    End Property

    Dim _ShowHideMsgCommand As ICommand
    ''' <summary>
    ''' Each read returns the shared App.GlobalNotifyStates, so every view model exposing it binds
    ''' to the same object. The property raises no change of its own.
    ''' </summary>
    Public ReadOnly Property GlobalNotifyStates As GlobalNotifyStates
        Get
            Return App.GlobalNotifyStates
        End Get
    End Property
    Public Property ShowHideMsgCommand() As ICommand
        Get
            Return _ShowHideMsgCommand
        End Get
        Set(ByVal value As ICommand)
            _ShowHideMsgCommand = value
        End Set
    End Property
    ''' <summary>
    ''' Holds one app entry, filled from the XML attributes of the same names. It raises no change
    ''' notifications, so edits made after binding are not pushed to the view.
    ''' </summary>
    Public Class myApp
        Public Property Title As String
        Public Property Logo As String
        Public Property Tag As String
        Public Property Url As String
        Public Property Msg As String

    End Class
    Dim _Apps As List(Of myApp)
    Public Property Apps As List(Of myApp)
        Get
            Return _Apps
        End Get
        Set(value As List(Of myApp))
            _Apps = value
        End Set
    End Property

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

End Class
