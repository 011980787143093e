' Drives a paged list of code items, fetched ten at a time from DataHelper.GetTopList, along with
' a message overlay and a back action for the page bound to it. The constructor starts the first
' load without waiting for it. RefreshCommand restarts from page zero on an emptied list, while
' MoreCommand advances the page index and appends. Both run loaddata, which works out the page
' count, clamps the index and sets HasMore. It lets errors pass up so the calling command can show
' them through ShowHideMsgCommand. Property setters raise PropertyChanged with the property's
' name.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Windows.Input
Imports Xamarin.Forms

Public Class TopViewModel
    Implements INotifyPropertyChanged
    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) _
   Implements INotifyPropertyChanged.PropertyChanged
    Public Property PageNavCommand As ICommand
    Public Property PageBackCommand As ICommand
    ''' <summary>
    ''' Runs DoBack late-bound, so whichever delegate is assigned to DoBack at that moment is the
    ''' one that runs, and its return value is dropped here.
    ''' </summary>
    Public Property BackCommand As ICommand = New Command(Sub()
                                                              DoBack.DynamicInvoke()
                                                          End Sub)
    ''' <summary>
    ''' Returns True only when the message overlay was open and this call closed it, and False when
    ''' there was nothing to close.
    ''' </summary>
    Public Property DoBack As [Delegate] = Function()

                                             If IsMsgVisible Then
                                                 IsMsgVisible = False
                                                 Return True
                                             Else
                                                 Return False
                                             End If

                                         End Function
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
    ''' A message shows the overlay, also when it is visible already; a call without one (the close
    ''' button) toggles it.
    ''' </summary>
    Public Property ShowHideMsgCommand As ICommand = New Command(Sub(p As String)
                                                                     ' A close call passes Nothing, so the message text
                                                                     ' is cleared when the overlay is hidden.
                                                                     Me.Msg = p
                                                                     IsMsgVisible = p IsNot Nothing OrElse Not IsMsgVisible
                                                                 End Sub)
    Private _Msg As String
    Private _IsRefreshing As Boolean = False
    Public Property IsRefreshing As Boolean
        Get
            Return Me._IsRefreshing
        End Get
        Set(value As Boolean)
            Me._IsRefreshing = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("IsRefreshing"))
        End Set
    End Property
    Private _HasMore As Boolean = False
    Public Property HasMore As Boolean
        Get
            Return Me._HasMore
        End Get
        Set(value As Boolean)
            Me._HasMore = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("HasMore"))
        End Set
    End Property


    Public Property RefreshCommand As ICommand = New Command(Async Sub()
                                                                 Try
                                                                     ' Resetting the index and emptying the list before
                                                                     ' loading makes the refresh rebuild the list from
                                                                     ' the first page.
                                                                     Me.curindex = 0
                                                                     Me.List.Clear()
                                                                     Await Me.loaddata()
                                                                 Catch ex As Exception
                                                                     ShowHideMsgCommand.Execute(ex.Message)
                                                                 End Try

                                                             End Sub)
    Public Property MoreCommand As ICommand = New Command(Async Sub()
                                                              Try
                                                                  Me.curindex += 1
                                                                  Await Me.loaddata()
                                                              Catch ex As Exception
                                                                  ' The page that failed is asked for again next time.
                                                                  Me.curindex -= 1
                                                                  ShowHideMsgCommand.Execute(ex.Message)
                                                              End Try
                                                          End Sub)

    Public Property List As ObservableCollection(Of DataHelper.CodeItem) = New ObservableCollection(Of DataHelper.CodeItem)
    Private pagecount As Integer = 0
    Private curindex As Integer = 0
    Private total As Integer = 0

    Public Sub New()
        ' The first load is not awaited, and the error handler given here does nothing, so a
        ' failure of this load is not shown in the overlay.
        SafeFireAndForget(loaddata(), False, Sub(ex As Exception)

                                             End Sub)
    End Sub
    Public Async Function loaddata() As Task

        ' Load more items and add to collection

        Try
            Dim ls = Await DataHelper.GetTopList(curindex, 10)
            ' The page count is derived from the returned list's Capacity at ten items per page: a
            ' Capacity of 25 gives Ceiling(2.5), so 3 pages with indexes 0 to 2.
            total = ls.Capacity
            pagecount = Math.Ceiling(total / 10)
            ' With 3 pages, an index of 2 or more sets HasMore False and clamps the index to 2,
            ' while index 0 or 1 sets it True. With a total of 0 the page count is 0, so the index
            ' is clamped to -1.
            If curindex >= pagecount - 1 Then
                HasMore = False
                curindex = pagecount - 1
            Else
                HasMore = True
            End If
            For Each item As DataHelper.CodeItem In ls
                List.Add(item)
            Next
        Finally
            ' Runs after success or failure, so the refresh indicator always stops; a failure goes
            ' on to the command that loaded, which shows it.
            IsRefreshing = False
        End Try
    End Function
End Class
