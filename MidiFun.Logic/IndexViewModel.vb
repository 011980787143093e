' Backs a page that shows a list loaded ten items per page from DataHelper, with refresh and
' load-more commands and a message popup for errors and pushed alerts. loaddata is the one loader:
' callers set the zero-based page index curindex first, and it appends that page to List, updates
' HasMore, keeps curindex on the last page and stops the refresh indicator. Refresh resets the
' index and clears the list, and More moves the index forward. The constructor starts the first
' load and registers a handler that turns JSON "alert" messages into the popup. Back closes an
' open popup first.
Imports System.ComponentModel
Imports System.Windows.Input
Imports MidiFun
Imports Xamarin.Forms

Public Class IndexViewModel
    Implements INotifyPropertyChanged

#Region "mvvm"

    Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Property PageNavCommand As ICommand

    Public Property PageBackCommand As ICommand

    ''' <summary>
    ''' The Boolean that DoBack returns is dropped here, so this command only closes the popup.
    ''' </summary>
    Public Property BackCommand As ICommand = New Command(Sub()
                                                              DoBack.DynamicInvoke()
                                                          End Sub)

    ''' <summary>
    ''' Returns True when it had a popup to close, so a caller can tell the back press was handled,
    ''' and False otherwise.
    ''' </summary>
    Public Property DoBack As [Delegate] = Function()

                                               If IsMsgVisible Then
                                                   IsMsgVisible = False
                                                   Return True
                                               Else
                                                   Return False
                                               End If

                                           End Function

    Dim _IsMsgVisible As Boolean = False
    Public Property IsMsgVisible As Boolean
        Get
            Return _IsMsgVisible
        End Get
        Set(ByVal p As Boolean)
            _IsMsgVisible = p
            ' Raised on every set, even when the value does not change.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(IsMsgVisible)))
        End Set
    End Property

    Public Property Msg As String
        Get
            Return m_Msg
        End Get
        Set(value As String)
            m_Msg = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(Msg)))
        End Set
    End Property
    Private m_Msg As String

    Public Property ShowHideMsgCommand As ICommand = New Command(Sub(ByVal p As Object)

                                                                     Msg = p
                                                                     ' A message opens the popup, also over one that is
                                                                     ' open; without one (the close button) it toggles.
                                                                     IsMsgVisible = p IsNot Nothing OrElse Not IsMsgVisible

                                                                 End Sub)

    Dim _IsRefreshing As Boolean = False
    Public Property IsRefreshing As Boolean
        Get
            Return _IsRefreshing
        End Get
        Set(ByVal p As Boolean)
            _IsRefreshing = p
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(IsRefreshing)))
        End Set
    End Property
    Dim _HasMore As Boolean = False
    Public Property HasMore As Boolean
        Get
            Return _HasMore
        End Get
        Set(ByVal p As Boolean)
            _HasMore = p
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(HasMore)))
        End Set
    End Property

    Public Property RefreshCommand As ICommand = New Command(Async Sub()
                                                                 Try
                                                                     ' Page 0 is loaded again into an empty list, so the
                                                                     ' refresh shows the first page and not pages added
                                                                     ' before it.
                                                                     curindex = 0
                                                                     List.Clear()
                                                                     Await loaddata()
                                                                 Catch ex As Exception

                                                                     ShowHideMsgCommand.Execute(ex.Message)

                                                                 End Try

                                                             End Sub)

    Public Property MoreCommand As ICommand = New Command(Async Sub()

                                                              Try
                                                                  ' loaddata reads this index, so it must be moved
                                                                  ' before the call.
                                                                  curindex = curindex + 1
                                                                  Await loaddata()

                                                              Catch ex As Exception
                                                                  ' The page that failed is asked for again next time.
                                                                  curindex = curindex - 1

                                                                  ShowHideMsgCommand.Execute(ex.Message)

                                                              End Try

                                                          End Sub)

    ''' <summary>
    ''' Items are added to and cleared from this same collection and never replaced, so bindings to
    ''' it stay valid.
    ''' </summary>
    Public Property List As New ObjectModel.ObservableCollection(Of DataHelper.CodeItem)

    Public Property MsgReceivedAction As Action(Of String, String)

#End Region

    Public Sub New()

        ' Starts loading page 0 without waiting for it; the handler passed here does nothing with
        ' an error.
        TaskExtensions.SafeFireAndForget(loaddata(), False, Sub(ex As Exception)
                                                            End Sub)

        MsgReceivedAction = Sub(ByVal t As String, ByVal s As String)

                                Try
                                    ' A message that is not valid JSON or has no "Type" or "Msg"
                                    ' key throws, and the empty Catch below drops it.
                                    Dim fjo As Dictionary(Of String, Object) = fastJSON.JSON.Parse(s)
                                    If fjo("Type").ToString = "alert" Then

                                        App.GlobalAlert = fjo("Msg").ToString

                                        ' Blank alerts are stored but never show the popup.
                                        If Not String.IsNullOrWhiteSpace(App.GlobalAlert) Then
                                            ShowHideMsgCommand.Execute(App.GlobalAlert)
                                        End If

                                    End If
                                Catch ex As Exception

                                End Try

                            End Sub

        ' The handler reads MsgReceivedAction on each message, so assigning a new action later
        ' changes what handles messages without registering again.
        App.MqMsgHandlers.Add(Sub(ByVal p1, ByVal p2)

                                  If MsgReceivedAction IsNot Nothing Then

                                      MsgReceivedAction.Invoke(p1, p2)

                                  End If

                              End Sub)

    End Sub

    ''' <summary>
    ''' Paging state shared by loaddata, RefreshCommand and MoreCommand; curindex is the zero-based
    ''' page index.
    ''' </summary>
    Private pagecount As Integer = 0
    Private curindex As Integer = 0
    Private total As Integer = 0

    Public Async Function loaddata() As Task

        Try
            ' Always asks for pages of 10, the same size used to count the pages below.
            Dim lst = Await DataHelper.GetList(curindex, 10)

            total = lst.Capacity
            ' For example, a total of 25 gives Ceiling(2.5) = 3 pages. A total of 0 gives 0 pages.
            pagecount = Math.Ceiling(total / 10)
            ' With 3 pages, index 2 is the last page, so HasMore turns False. With 0 pages,
            ' curindex becomes -1, and the next MoreCommand asks for page 0 again.
            If curindex >= pagecount - 1 Then
                HasMore = False
                curindex = pagecount - 1
            Else
                HasMore = True
            End If

            ' Items are appended and never replace earlier ones, so each More adds a page below
            ' those already shown.
            For Each innr In lst

                List.Add(innr)

            Next
        Finally
            ' Runs after both success and a failure, so the refresh indicator always stops; a
            ' failure goes on to the command that loaded, which shows it.
            IsRefreshing = False
        End Try

    End Function

End Class
