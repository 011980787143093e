' Backs a page that lists the user's code items from DataHelper in pages of 20 and shows errors in
' a message overlay. The constructor, RefreshCommand and MoreCommand all load through loaddata,
' which reads and adjusts the shared curindex and pagecount and appends to List. DropCommand
' removes items one at a time. The back handler closes the message before anything else handles
' the back press.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Windows.Input
Imports DataHelper
Imports Xamarin.Forms


Public Class MineViewModel

    Implements INotifyPropertyChanged
    ' INotifyPropertyChanged interface,Notify that a property value has changed.
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

#Region "Commond"
    Public Property PageNavCommand As System.Windows.Input.ICommand
    Public Property PageBackCommand As System.Windows.Input.ICommand
#End Region

#Region "Back Control"
    Public Property BackCommand As ICommand = New Command(Sub() DoBack.DynamicInvoke())
    ''' <summary>
    ''' Returns True when the back press was used to close the message, False otherwise; BackCommand
    ''' discards that result.
    ''' </summary>
    Public Property DoBack As [Delegate] = Function() As Boolean
                                               If (IsMsgVisible) Then
                                                   IsMsgVisible = False
                                                   Return True
                                               End If
                                               Return False
                                           End Function
#End Region

#Region "Message"
    Private _IsMsgVisible As Boolean = False
    Public Property IsMsgVisible As Boolean
        Get
            Return _IsMsgVisible
        End Get
        Set(value As Boolean)
            _IsMsgVisible = value
            ' Raised on every set, even when the value does not change.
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

    Public Property ShowHideMsgCommand As ICommand = New Command(
        Sub(p As String)
            Msg = p
            ' A message shows, also over one that is visible; a call without one (the close
            ' button) toggles.
            IsMsgVisible = p IsNot Nothing OrElse Not IsMsgVisible
        End Sub
        )
#End Region

    ''' <summary>
    ''' Exposes the app-wide state so the page can bind to it through this view model.
    ''' </summary>
    Public ReadOnly Property GlobalNotifyStates As GlobalNotifyStates
        Get
            Return App.GlobalNotifyStates
        End Get
    End Property

    Public Sub New()
        ' Starts loading the first page without waiting for it; the error handler passed here is
        ' empty, so a failure in this first load shows no message.
        loaddata().SafeFireAndForget(False, Sub(ex)
                                            End Sub)
    End Sub

#Region "Data"
    Public Property RefreshCommand As ICommand = New Command(
            Async Sub()
                ' Back to the first page and an empty list, so the reload rebuilds the list from
                ' scratch instead of appending to stale items.
                curindex = 0
                List.Clear()
                Try
                    Await loaddata()
                Catch ex As Exception
                    ShowHideMsgCommand.Execute(ex.Message)
                End Try
            End Sub)


    Private _IsRefreshing As Boolean = False
    Public Property IsRefreshing As Boolean
        Get
            Return _IsRefreshing
        End Get
        Set(value As Boolean)
            _IsRefreshing = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("IsRefreshing"))
        End Set
    End Property

    Private _HasMore As Boolean = False
    Public Property HasMore As Boolean
        Get
            Return _HasMore
        End Get
        Set(value As Boolean)
            _HasMore = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("HasMore"))
        End Set
    End Property

    Public Property MoreCommand As ICommand = New Command(
        Async Sub()
            curindex += 1
            Try
                Await loaddata()
            Catch ex As Exception
                ' The page that failed is asked for again next time.
                curindex -= 1
                ShowHideMsgCommand.Execute(ex.Message)
            End Try
        End Sub
    )

    Public Property DropCommand As ICommand = New Command(
        Async Sub(item As CodeItem)
            Try
                ' A result above zero is taken as success, and only then is the item removed from
                ' the local list.
                If (Await DataHelper.DropMineCode(item)) > 0 Then
                    List.Remove(item)
                Else
                    ShowHideMsgCommand.Execute("删除失败！")
                End If
            Catch ex As Exception
                ShowHideMsgCommand.Execute(ex.Message)
            End Try
        End Sub
    )

    Public Property List As New ObservableCollection(Of CodeItem)
    Private pagecount As Integer = 0
    Private curindex As Integer = 0
    Public Async Function loaddata() As Task
        Try
            ' get pagecount
            pagecount = Math.Ceiling(Await DataHelper.GetMineCount() / 20)
            ' curindex is zero-based and clamped to the last page. With 3 pages and curindex 2,
            ' HasMore turns False. With a count of 0, pagecount is 0, curindex becomes -1 and page
            ' 0 is requested.
            If (curindex >= pagecount - 1) Then
                HasMore = False
                curindex = pagecount - 1
            Else
                HasMore = True
            End If
            ' GetMineList is given a one-based page number, hence curindex + 1.
            For Each item In Await DataHelper.GetMineList(curindex + 1, 20)
                List.Add(item)
            Next
        Finally
            ' Also after a failure, so the refresh indicator always stops.
            IsRefreshing = False
        End Try
    End Function

#End Region
End Class
