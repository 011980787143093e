' Backs a page that views, runs, saves, shares and publishes a melody script held in a CodeItem.
' Title and CurCode read and write through one shared CodeItem, and replacing CurCodeItem notifies
' all three bindings. The play, share and publish commands first compile the script to a MIDI file
' through the helper. Play passes the result to the player page through App.NavParameter before
' navigating. Errors appear through the Msg/IsMsgVisible pair or as dialogs on View, so View and
' PageNavCommand must be assigned before those commands run.
Imports System.ComponentModel
Imports System.Windows.Input
Imports Xamarin.Forms

''' <summary>
''' 详情展示页面。
''' 本类有两个实现，用于分别处理编辑状态和作品发布状态下的页面
''' </summary>
Public Class DetailViewModel : Implements INotifyPropertyChanged

    'notify base begin
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    'page command
    Public Property PageNavCommand As ICommand
    ''' <summary>
    ''' Like PageNavCommand, these are never assigned in this class, so the page must supply them.
    ''' Executing one while it is Nothing throws, and the surrounding Try blocks turn that into a
    ''' message.
    ''' </summary>
    Public Property PageBackCommand As ICommand
    Public Property ShowToastCommand As ICommand

    ''' <summary>
    ''' Each constructor reassigns two commands on this helper. If Current returns the same helper
    ''' every time, the most recently built view model receives its debug and message output.
    ''' </summary>
    Private MidiHelper As MidiHelperWithLua = MidiHelperWithLua.Current
    Public Sub New()
        '作品调用lua输出一般用作调试，绑定到debugwrite上
        MidiHelper.DebugWriteLineCommand = New Command(
            Sub(s As String)
                ' Each line gets a CRLF in front of it, so the text starts with a line break: from
                ' "" and "a" it becomes CRLF followed by "a".
                DebugText = DebugText & vbCrLf & s
            End Sub)
        MidiHelper.ShowHideMsgCommand = New Command(Sub(p As String)
                                                        Msg = p
                                                        ' A message shows, also right after another one.
                                                        IsMsgVisible = p IsNot Nothing OrElse Not IsMsgVisible
                                                    End Sub)
    End Sub

    '公共属性
    '页面引导
    Private _GoEditCommand As ICommand = New Command(
            Sub(item As CodeItem)
                ' Writes into the current item instead of replacing it, so the title is kept and
                ' only the CurCode binding is notified.
                CurCode = item.code
            End Sub)
    Public Property GoEditCommand() As ICommand
        Get
            Return _GoEditCommand
        End Get
        Set(ByVal Value As ICommand)
            _GoEditCommand = Value
        End Set
    End Property
    ''' <summary>
    ''' Shared, so every instance starts from and edits the same item, a demo script with a default
    ''' title. A change made through one view model is seen by all the others.
    ''' </summary>
    Private Shared _CurCodeItem As New CodeItem With {.code = <![CDATA[for i, tone in pairs({11,24,26,32,33,46,88,99}) do
    DoQupu(tone,4,[[
553-5'5'3'-35513-3-1332126.-6.216.116.-000
]])
end
--这是一段演示旋律，请不要直接用于投稿，可以查阅帮助文档了解如何修改创作或者进Q群（123456789）与大家交流咨询
]]>.Value, .title = "未命名", .publisher = "lanvaro"}

    Public Property CurCodeItem As CodeItem
        Get
            Return _CurCodeItem
        End Get
        Set(value As CodeItem)
            ' Replaces the item for every instance, but only this instance raises the change
            ' events.
            _CurCodeItem = value
            ' Title and CurCode read from the item, so their bindings are refreshed too.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("CurCodeItem"))
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Title"))
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("CurCode"))
        End Set
    End Property

    Public Property Title As String
        Get
            ' Title and CurCode read straight from CurCodeItem, so setting it to Nothing makes
            ' these getters throw.
            Return CurCodeItem.title
        End Get
        Set(value As String)
            CurCodeItem.title = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Title"))
        End Set
    End Property

    Public Property CurCode As String
        Get
            Return CurCodeItem.code
        End Get
        Set(value As String)
            CurCodeItem.code = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("CurCode"))
        End Set
    End Property

    Private _DebugText As String = ""
    Public Property DebugText As String
        Get
            Return _DebugText
        End Get
        Set(value As String)
            _DebugText = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("DebugText"))
        End Set
    End Property

    ''' <summary>
    ''' Builds up DebugText the same way as the helper binding in the constructor.
    ''' </summary>
    Public Property DebugWriteLineCommand As ICommand = New Command(
            Sub(s As String)
                DebugText = DebugText & vbCrLf & s
            End Sub)


    Public Property GoPlayMidCommand As ICommand = New Command(
        Async Sub(item As MidItem)
                  Try
                      ' A blank url is ignored with no message.
                      If String.IsNullOrWhiteSpace(item.url) Then

                      Else
                          ' The item is stored before navigating so that the player page can read
                          ' it.
                          App.NavParameter = item
                          PageNavCommand.Execute("iPlayer")
                      End If
                  Catch ex As Exception
                      ShowHideMsgCommand.Execute(ex.Message)
                  End Try
              End Sub)

    Public Property GoPlayerCommand As ICommand = New Command(
        Sub()
            Try
                App.RouteNav("//iplayer", Nothing)
            Catch ex As Exception
                ShowHideMsgCommand.Execute(ex.Message)
            End Try
        End Sub)

    Public Property GoPlayCommand As ICommand = New Command(
        Async Sub(code As String)
            Dim url As String
            Try
                ' A blank result means no file was produced; nothing happens then.
                url = Await MidiHelper.CompileToMid(code)
                If String.IsNullOrWhiteSpace(url) Then
                Else
                    App.NavParameter = New MidItem With {.url = url}
                    PageNavCommand.Execute("iPlayer")
                End If
            Catch ex As Exception
                ShowHideMsgCommand.Execute(ex.Message)
            End Try
        End Sub)

    Public Property ShareMidCommand As ICommand = New Command(
        Async Sub(code As String)
            Try
                Dim url = Await MidiHelper.CompileToMid(code)
                If String.IsNullOrWhiteSpace(url) Then
                Else
                    ' In Xamarin.Essentials, ShareFileRequest sits behind this experimental flag,
                    ' so the flag is turned on first. The compiled file is then shared with the
                    ' audio/mid MIME type.
                    Xamarin.Essentials.ExperimentalFeatures.Enable("ShareFileRequest_Experimental")
                    Await Xamarin.Essentials.Share.RequestAsync(New Xamarin.Essentials.ShareFileRequest("分享我的作品",
                                                                     New Xamarin.Essentials.ShareFile(url, "audio/mid")))
                End If
            Catch ex As Exception
                ' Every failure here gets the same generic alert, and that alert is not awaited.
                View.DisplayAlert("投稿失败", "未知错误！", "确认")
            End Try
        End Sub)

    Public Property SaveCodeCommand As ICommand = New Command(
        Async Sub(code As String)
            Try
                ' The prompt is pre-filled with the current Title. Cancelling returns Nothing,
                ' which is treated like an empty name.
                Dim name = Await View.DisplayPromptAsync("保存", "填写保存名称", "确认", "取消", Nothing, -1, Nothing, Me.Title)
                If String.IsNullOrWhiteSpace(name) Then
                    ShowToastCommand.Execute("保存错误：名称不能为空")
                Else
                    ' This is a sequence of uinfo elements, and .@name reads the attribute of the
                    ' first one. If there is no uinfo element or no attribute, the result is
                    ' Nothing, so the user is sent to the settings page.
                    Dim xconfig = GetConfig().Elements("uinfo")
                    If String.IsNullOrWhiteSpace(xconfig.@name) Or String.IsNullOrWhiteSpace(xconfig.@contact) Then
                        Await View.DisplayAlert("保存出问题了", "未完善签名信息，将前往设置", "确认")
                        PageNavCommand.Execute("Uinfo")
                    Else
                        ' pubtime is a 14-digit stamp made of year, month, day, hour, minute and
                        ' second. AddMineList returns False on failure, and that case shows a
                        ' message.
                        If Not Await AddMineList(New CodeItem With {
                            .code = code,
                            .title = name,
                            .publisher = xconfig.@name,
                            .pubtime = Now.ToString("yyyyMMddHHmmss")
                                      }) Then ShowHideMsgCommand.Execute("保存失败！")
                    End If
                End If
            Catch ex As Exception
                ShowHideMsgCommand.Execute("保存失败:" & ex.Message)
            End Try
        End Sub)

    Public Property PubCodeCommand As ICommand = New Command(
        Async Sub(code As String)
            Try
                ' Compiling works as validation here: the name prompt and the signature check only
                ' run if the script produces a file.
                Dim url = Await MidiHelper.CompileToMid(code)
                If String.IsNullOrWhiteSpace(url) Then
                    Await View.DisplayAlert("投稿错误", "提交的内容有错误！请检查...", "了解")
                Else
                    Dim name = Await View.DisplayPromptAsync("投稿", "填写名称", "确认", "取消", Nothing, -1, Nothing, Me.Title)
                    If String.IsNullOrWhiteSpace(name) Then
                        ShowToastCommand.Execute("投稿错误：名称不能为空")
                    Else
                        Dim xconfig = GetConfig().Elements("uinfo")
                        If String.IsNullOrWhiteSpace(xconfig.@name) Or String.IsNullOrWhiteSpace(xconfig.@contact) Then
                            Await View.DisplayAlert("投稿错误", "未完善签名信息，将前往设置", "确认")
                            PageNavCommand.Execute("Uinfo")
                        Else
                            ' The name, the script and the signature name and contact are sent. A
                            ' False result is reported as a network error.
                            Dim result = Await PubCodeAsync(name, code, xconfig.@name, xconfig.@contact)
                            If result Then
                                Await View.DisplayAlert("投稿成功", "您的作品将在审核通过后出现在电圈动态中！", "确认")
                            Else
                                Await View.DisplayAlert("投稿失败", "网络错误！", "确认")
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                ShowHideMsgCommand.Execute("投稿失败:未知错误！")
            End Try
        End Sub)


    Private _PageView As Page
    ''' <summary>
    ''' The page that hosts the alert and prompt dialogs. It is set only through the constructor
    ''' that takes a page, or directly, and the save, share and publish commands need it.
    ''' </summary>
    Public Property View As Page
        Get
            Return _PageView
        End Get
        Set(value As Page)
            _PageView = value
        End Set
    End Property

    ''' <summary>
    ''' Like the parameterless one, it connects the helper's debug and message output to this page.
    ''' </summary>
    Public Sub New(_view As Page)
        Me.New()
        Me.View = _view
    End Sub

    ''' <summary>
    ''' Toggled through ShowHideMsgCommand, either the one below or the copy bound to the helper.
    ''' </summary>
    Private _IsMsgVisible As Boolean = False
    Public Property IsMsgVisible As Boolean
        Get
            Return _IsMsgVisible
        End Get
        Set(value As Boolean)
            _IsMsgVisible = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("IsMsgVisible"))
        End Set
    End Property

    Private _Msg As String
    Public Property Msg As String
        Get
            Return _Msg
        End Get
        Set(value As String)
            _Msg = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Msg"))
        End Set
    End Property
    ''' <summary>
    ''' This command repeats the logic given to the helper in the constructor, so messages from the
    ''' helper and from this class land in the same Msg and IsMsgVisible.
    ''' </summary>
    Public Property ShowHideMsgCommand As ICommand = New Command(
        Sub(p As String)
            Msg = p
            ' A message shows, also over one that is showing; a call without one (the close
            ' button) flips visibility, so the same command both shows and hides the message.
            IsMsgVisible = p IsNot Nothing OrElse Not IsMsgVisible
        End Sub)

End Class
