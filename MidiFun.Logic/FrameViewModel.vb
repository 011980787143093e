' Backs a page with two commands: one shows its string parameter in an alert on the stored page,
' and one runs the DoBack delegate to reroute back navigation away from the edit route. The page
' reference is passed to the constructor and kept in View.
Imports System
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Windows.Input
Imports Xamarin.Forms

Public Class FrameViewModel
    Implements INotifyPropertyChanged

    Public Property test
    Public Sub New(_view As Page)
        test = New String() {"23123", "2313"}
        ' The lambda reads View when it runs, not when it is built, so assigning View at the end
        ' of the constructor still serves every later tap.
        ShowMsgCommand = New Command(Async Sub(p As String)
                                         Await View.DisplayAlert("", p, "确认")

                                     End Sub)
        BackCommand = New Command(Sub()
                                      DoBack.DynamicInvoke()
                                  End Sub)
        ' Returns True only after navigating from the "//edit" location to "//dongtai"; any other
        ' location gives False and no navigation. BackCommand discards this result.
        DoBack = Function()
                     If Shell.Current.CurrentState.Location.OriginalString = "//edit" _
                         Or Shell.Current.CurrentState.Location.OriginalString = "//edit" Then
                         App.RouteNav("//dongtai", Nothing)
                         Return True
                     End If
                     Return False
                 End Function
        View = _view
    End Sub

    Dim _ShowMsgCommand As ICommand
    Public Property ShowMsgCommand() As ICommand
        Get
            Return _ShowMsgCommand
        End Get
        Set(ByVal value As ICommand)
            _ShowMsgCommand = value
        End Set
    End Property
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

    Public Property View As Page

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
End Class
