' Backs a Xamarin.Forms editor page for music scripts. It holds the script being edited and its
' title, font size, a debug log and a message overlay, and exposes commands that compile, play,
' share, save and publish that script. Compiling goes through the shared
' MidiHelperWithLua.Current, so each compile first calls JoinHelper to point that helper's debug
' and message commands at this instance. The compiled result is a file path, which is passed
' either to the player page through App.NavParameter or to the system share sheet. Saving and
' publishing both ask for a name and need a name and contact in the uinfo config node before they
' write.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Windows.Input
Imports MidiFun.Logic.DataHelper
Imports Xamarin.Essentials
Imports Xamarin.Forms

Public Class EditorViewModel
    Implements INotifyPropertyChanged
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' Because this field is Shared, every EditorViewModel reads and writes the same item, so an
    ''' edit made through one instance shows up in all of them. Only the instance that made the
    ''' change raises PropertyChanged. The starting value is a demo Lua script that loops over a
    ''' number table and calls DoQupu for each entry, with a title and publisher already filled in.
    ''' </summary>
    Private Shared _CurCodeItem As New DataHelper.CodeItem With {.code = <![CDATA[for i, tone in pairs({11,24,26,32,33,46,88,99}) do
    DoQupu(tone,4,[[
553-5'5'3'-35513-3-1332126.-6.216.116.-000
]])
end
--这是一段演示旋律，请不要直接用于投稿，可以查阅帮助文档了解如何修改创作或者进Q群（123456789）与大家交流咨询
--提交作品后，我们会在每晚9点B站“示例作者”直播间直播审核作品，指出更正问题，讲解音乐编程知识，欢迎关注
]]>.Value, .title = "未命名", .publisher = "示例作者"}

    '将曲谱代码部分也整理成“代码项”，使得
    'CodeItem里的title,publisher,code可以在导航时传递值，这样在更名字导航时respubuid就有值了，就可以修改原来的作品而不是保存新作品了
    Public Property CurCodeItem As DataHelper.CodeItem
        Set(value As DataHelper.CodeItem)
            ' Views bound to Title or CurCode are told too, as both read from the item.
            _CurCodeItem = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(CurCodeItem)))
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(Title)))
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(CurCode)))
        End Set
        Get
            Return _CurCodeItem
        End Get
    End Property

    ''' <summary>
    ''' Title reads and writes straight through to the current item, so a rename changes the shared
    ''' CodeItem in place.
    ''' </summary>
    Public Property Title As String
        Get
            Return CurCodeItem.title
        End Get
        Set(value As String)
            CurCodeItem.title = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(Title)))
        End Set
    End Property

    ''' <summary>
    ''' CurCode is also a pass-through to the current item. Setting it leaves that item's title and
    ''' publisher as they were.
    ''' </summary>
    Public Property CurCode As String
        Get
            Return CurCodeItem.code
        End Get
        Set(value As String)
            CurCodeItem.code = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(CurCode)))
        End Set
    End Property

    ''' <summary>
    ''' FontSize is Shared, so every editor instance starts from the last size chosen anywhere.
    ''' FontSizeCommand keeps it within 8 to 24.
    ''' </summary>
    Private Shared _FontSize As Double = 14
    Public Property FontSize As Double
        Get
            Return _FontSize
        End Get
        Set(value As Double)
            _FontSize = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(FontSize)))
        End Set
    End Property

    ''' <summary>
    ''' DebugText starts empty, so the first append leaves a leading line break. For example,
    ''' appending "a" gives vbCrLf &amp; "a".
    ''' </summary>
    Private _DebugText As String = ""
    Public Property DebugText As String
        Get
            Return _DebugText
        End Get
        Set(value As String)
            _DebugText = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(DebugText)))
        End Set
    End Property

    Public Property FontSizeCommand As ICommand = New Command(Sub(s As String)
                                                                 Select Case s
                                                                     Case "+"
                                                                         ' The size changes in steps of one and is clamped.
                                                                         ' Starting from 14, ten "+" presses reach 24 and
                                                                         ' further presses stay at 24. Six "-" presses reach
                                                                         ' 8, the floor. Any other parameter is ignored.
                                                                         FontSize = If(FontSize < 24, FontSize + 1, 24)
                                                                     Case "-"
                                                                         FontSize = If(FontSize > 8, FontSize - 1, 8)
                                                                 End Select
                                                             End Sub)

    ''' <summary>
    ''' This appends one line per call to the log shown on the page. It matches the command that
    ''' JoinHelper installs on the helper.
    ''' </summary>
    Public Property DebugWriteLineCommand As ICommand = New Command(Sub(s As String)
                                                                       DebugText += vbCrLf & s
                                                                   End Sub)

    ''' <summary>
    ''' This plays an existing MIDI item. The item goes to the player through App.NavParameter
    ''' before navigating to "iPlayer". A blank url does nothing. If the item is Nothing, reading
    ''' item.url throws, and the exception text is shown in the message overlay.
    ''' </summary>
    Public Property GoPlayMidCommand As ICommand = New Command(Async Sub(item As MidItem)
                                                                  Try
                                                                      If Not String.IsNullOrWhiteSpace(item.url) Then
                                                                          App.NavParameter = item
                                                                          PageNavCommand.Execute("iPlayer")
                                                                      End If
                                                                  Catch ex As Exception
                                                                      ShowHideMsgCommand.Execute(ex.Message)
                                                                  End Try
                                                              End Sub)

    ''' <summary>
    ''' Unlike GoPlayMidCommand, this goes to the player route without setting App.NavParameter, and
    ''' passes Nothing as its parameter.
    ''' </summary>
    Public Property GoPlayerCommand As ICommand = New Command(Sub()
                                                                 Try
                                                                     App.RouteNav("//iplayer", Nothing)
                                                                 Catch ex As Exception
                                                                     ShowHideMsgCommand.Execute(ex.Message)
                                                                 End Try
                                                             End Sub)

    ''' <summary>
    ''' CodeCommand, like the three commands near the end of the class, has no initializer and stays
    ''' Nothing until something assigns it.
    ''' </summary>
    Public Property CodeCommand As ICommand

    ''' <summary>
    ''' This compiles the given source and plays the result. CompileToMid returns a file path. An
    ''' empty or whitespace path means no file was made, so nothing happens; compiler messages have
    ''' already gone out through the commands that JoinHelper bound.
    ''' </summary>
    Public Property GoPlayCommand As ICommand = New Command(Async Sub(code As String)
                                                               Try
                                                                   ' The helper is shared, and another instance may
                                                                   ' have rebound its commands since this one was
                                                                   ' built. Rejoining here makes sure this compile's
                                                                   ' log and messages land in this page.
                                                                   JoinHelper()
                                                                   Dim mf = Await MidiHelper.CompileToMid(code)
                                                                   If Not String.IsNullOrWhiteSpace(mf) Then
                                                                       App.NavParameter = New MidItem With {.url = mf}
                                                                       PageNavCommand.Execute("iPlayer")
                                                                   End If
                                                               Catch ex As Exception
                                                                   ShowHideMsgCommand.Execute(ex.Message)
                                                               End Try
                                                           End Sub)

    ''' <summary>
    ''' This compiles and then hands the resulting .mid file to the platform share sheet. No player
    ''' page is involved.
    ''' </summary>
    Public Property ShareMidCommand As ICommand = New Command(Async Sub(code As String)
                                                                 '分享作品，先保存到本地再分享给第三方
                                                                 Try
                                                                     JoinHelper()
                                                                     Dim midf = Await MidiHelper.CompileToMid(code)
                                                                     If Not String.IsNullOrWhiteSpace(midf) Then
                                                                         ' The feature flag is turned on just before the
                                                                         ' ShareFileRequest is built, each time the command
                                                                         ' runs. The file is offered with MIME type
                                                                         ' audio/mid.
                                                                         ExperimentalFeatures.Enable("ShareFileRequest_Experimental")
                                                                         Await Share.RequestAsync(New ShareFileRequest("分享我的作品", New ShareFile(midf, "audio/mid")))
                                                                     End If
                                                                 Catch ex As Exception
                                                                     ' Any failure ends in one fixed alert, without the
                                                                     ' exception text. Unlike the other commands, it does
                                                                     ' not use the message overlay.
                                                                     View.DisplayAlert("投稿失败", "未知错误！", "确认")
                                                                 End Try
                                                             End Sub)

    ''' <summary>
    ''' Saving stores the source text as it is, without compiling it first. It does not change
    ''' CurCodeItem or Title.
    ''' </summary>
    Public Property SaveCodeCommand As ICommand = New Command(Async Sub(code As String)
                                                                 '保存作品信息到本地库，
                                                                 Try
                                                                     ' The prompt is filled in with the current Title,
                                                                     ' and -1 places no length limit. If the user
                                                                     ' cancels, the result is Nothing, which the
                                                                     ' whitespace check treats like an empty name.
                                                                     Dim saveTitle = Await View.DisplayPromptAsync("保存", "填写保存名称", "确认", "取消", Nothing, -1, Nothing, Title)
                                                                     If String.IsNullOrWhiteSpace(saveTitle) Then
                                                                         ShowToastCommand.Execute("保存错误：名称不能为空")
                                                                         Exit Sub
                                                                     End If
                                                                     ' The @name and @contact axis properties on this
                                                                     ' sequence read the first uinfo element's
                                                                     ' attributes. If there is no such node they give
                                                                     ' Nothing, which counts as incomplete signature
                                                                     ' info.
                                                                     Dim infonode = DataHelper.GetConfig.Elements("uinfo")
                                                                     If String.IsNullOrWhiteSpace(infonode.@name) Or
                                                                     String.IsNullOrWhiteSpace(infonode.@contact) Then
                                                                         '—未完善签名信息，将前往设置(弹窗强制跳转到签名页面)
                                                                         Await View.DisplayAlert("保存出问题了", "未完善签名信息，将前往设置", "确认")
                                                                         PageNavCommand.Execute("Uinfo")
                                                                         '弹窗确认必须填写信息之后才能保存
                                                                     Else
                                                                         ' AddMineList reports success as a Boolean, and
                                                                         ' False shows a message. pubtime is a 14-digit
                                                                         ' local-time stamp with the year first, so sorting
                                                                         ' it as text matches time order.
                                                                         If Not Await AddMineList(New CodeItem With {.code = code, .title = saveTitle,
                                                                             .publisher = infonode.@name,
                                                                             .pubtime = DateTime.Now.ToString("yyyyMMddHHmmss")}) Then ShowHideMsgCommand.Execute("保存失败！")
                                                                     End If
                                                                 Catch ex As Exception
                                                                     ShowHideMsgCommand.Execute("保存失败:" & ex.Message)
                                                                 End Try
                                                             End Sub)

    ''' <summary>
    ''' The order is confirm, compile, ask for a name, check the signature, then upload. Cancelling
    ''' at any dialog ends the command before anything is sent.
    ''' </summary>
    Public Property PubCodeCommand As ICommand = New Command(Async Sub(code As String)
                                                                Try
                                                                    '投稿作品
                                                                    If Await View.DisplayAlert("确认提示",
                                                                    "确认不要直接提交示例和别人的原稿作品哦，提交作品后，我们会在每晚9点B站【示例作者】直播间直播审核作品，" &
                                                                    "指出更正问题，讲解音乐编程知识，欢迎关注！", "确认提交", "暂不提交") Then
                                                                        JoinHelper()
                                                                        ' Compiling here only checks that the script yields
                                                                        ' a file. PubCodeAsync is sent the source text, not
                                                                        ' the .mid path.
                                                                        Dim midf = Await MidiHelper.CompileToMid(code)
                                                                        '先编译生成midi文件
                                                                        If String.IsNullOrWhiteSpace(midf) Then
                                                                            Await View.DisplayAlert("投稿错误", "提交的内容有错误！请检查...", "了解")
                                                                        Else
                                                                            '1编写或更改曲谱后和大家分享你的作品，你可以：
                                                                            '长按编辑面板中央运行区，运行曲谱，试听效果
                                                                            '停止，继续创作
                                                                            '投稿作品：

                                                                            Dim pubTitle = Await View.DisplayPromptAsync("投稿", "填写名称", "确认", "取消", Nothing, -1, Nothing, Title)
                                                                            '点击投稿按钮，弹窗确定(默认沿用当前名称，也可以输入新的值更改)
                                                                            '2弹窗填写作品名称，确认提交
                                                                            If String.IsNullOrWhiteSpace(pubTitle) Then
                                                                                ' The toast command must be assigned by this point.
                                                                                ' If it is Nothing, the call throws and the generic
                                                                                ' failure message appears instead.
                                                                                ShowToastCommand.Execute("投稿错误：名称不能为空")
                                                                                Exit Sub
                                                                            End If

                                                                            ' This is the same uinfo check as in saving. The
                                                                            ' contact read here is also passed along with the
                                                                            ' publication.
                                                                            Dim infonode = DataHelper.GetConfig.Elements("uinfo")
                                                                            If String.IsNullOrWhiteSpace(infonode.@name) Or
                                                                            String.IsNullOrWhiteSpace(infonode.@contact) Then
                                                                                '—未完善签名信息，将前往设置(弹窗强制跳转到签名页面)
                                                                                Await View.DisplayAlert("投稿错误", "未完善签名信息，将前往设置", "确认")
                                                                                PageNavCommand.Execute("Uinfo")
                                                                                '弹窗确认必须填写信息之后才能投稿
                                                                            Else
                                                                                ' A True result means the upload was accepted. Any
                                                                                ' False is reported as a network error.
                                                                                If Await PubCodeAsync(pubTitle, code, infonode.@name, infonode.@contact) Then
                                                                                    Await View.DisplayAlert("投稿成功", "您的作品将在审核通过后出现在电圈动态中！", "确认")
                                                                                    '3弹窗确定(作品投稿成功，将用于登记)
                                                                                Else
                                                                                    Await View.DisplayAlert("投稿失败", "网络错误！", "确认")
                                                                                End If
                                                                            End If
                                                                        End If '能否生成midi文件
                                                                    End If '弹窗确定暂不投稿
                                                                Catch ex As Exception
                                                                    ' Exceptions from any step, including the dialogs
                                                                    ' and compilation, end up in this one fixed overlay
                                                                    ' message.
                                                                    ShowHideMsgCommand.Execute("投稿失败:未知错误！")
                                                                End Try
                                                            End Sub)

    ''' <summary>
    ''' These auto-properties start as Nothing. Several commands above call ShowToastCommand and
    ''' PageNavCommand, so both must be set before those commands run.
    ''' </summary>
    Public Property ShowToastCommand As ICommand
    Public Property PageNavCommand As ICommand
    Public Property PageBackCommand As ICommand

    ''' <summary>
    ''' This is the shared MidiHelperWithLua.Current instance, whose output the player page also
    ''' takes, so the editor joins it to itself again before each compile.
    ''' </summary>
    Private MidiHelper As MidiHelperWithLua = MidiHelperWithLua.Current
    ''' <summary>
    ''' 页面初始化，初始化相关事件运行自定义命令
    ''' </summary>
    Public Sub New()
        ' Joining at construction sends helper output to the newest editor instance even before
        ' its first compile.
        JoinHelper()
    End Sub
    ''' <summary>
    ''' Connects the helper's output to this page.
    ''' </summary>
    Private Sub JoinHelper()
        ' These assignments replace whatever commands the shared helper held, so only the most
        ' recently joined instance gets its output.
        With MidiHelper
            .DebugWriteLineCommand = New Command(Sub(s As String)
                                                     DebugText += vbCrLf & s
                                                 End Sub)
            .ShowHideMsgCommand = New Command(Sub(p As String)
                                                  Msg = p
                                                  ' A message makes the overlay visible. Nothing flips
                                                  ' the visibility, so calling it twice with Nothing
                                                  ' restores the original state.
                                                  IsMsgVisible = p IsNot Nothing OrElse Not IsMsgVisible
                                              End Sub)
        End With
    End Sub
    ''' <summary>
    ''' Only the code text is copied into the current shared item; its title and publisher stay as
    ''' they are.
    ''' </summary>
    Public Property GoEditCommand As ICommand = New Command(Sub(item As DataHelper.CodeItem)
                                                               ' 编辑
                                                               CurCode = item.code
                                                           End Sub)

    ''' <summary>
    ''' View is needed for the prompts and alerts in the save, share and publish commands. An
    ''' instance made with the parameterless constructor leaves View as Nothing.
    ''' </summary>
    Public Sub New(_view As Page)
        Me.New()
        View = _view
    End Sub
    Public Property View As Page
    Private _IsMsgVisible As Boolean = False
    Public Property IsMsgVisible As Boolean
        Get
            Return _IsMsgVisible
        End Get
        Set(value As Boolean)
            _IsMsgVisible = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(IsMsgVisible)))
        End Set
    End Property
    Private _Msg As String
    Public Property Msg As String
        Get
            Return _Msg
        End Get
        Set(value As String)
            _Msg = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(Msg)))
        End Set
    End Property
    ''' <summary>
    ''' A message shows, also over one that is showing; a call without one (the close button)
    ''' toggles visibility, so the same command shows or hides the message.
    ''' </summary>
    Public Property ShowHideMsgCommand As ICommand = New Command(Sub(p As String)
                                                                    Msg = p
                                                                    ' For example, "err" sets Msg to "err" and shows the
                                                                    ' overlay. A later call with Nothing clears Msg and
                                                                    ' hides it. A call with Nothing while the overlay is
                                                                    ' hidden shows an empty overlay.
                                                                    IsMsgVisible = p IsNot Nothing OrElse Not IsMsgVisible
                                                                End Sub)
End Class
