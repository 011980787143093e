Imports System.ComponentModel
Imports System.Windows.Input
Imports Xamarin.Forms

''' <summary>
''' The in-app browser's model: it opens addresses in the page's WebView and steps back in it.
''' </summary>
Public Class BrowserViewModel
    Implements INotifyPropertyChanged
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Property WebView As WebView

    Private _Title As String
    Public Property Title As String
        Get
            Return _Title
        End Get
        Set(value As String)
            _Title = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(Title)))
        End Set
    End Property

    Public Property NavCommand As ICommand = New Command(Sub(url As String)
                                                             WebView.Source = New UrlWebViewSource With {.Url = url}
                                                         End Sub)

    ''' <summary>
    ''' Returns True when the WebView stepped back, False when the page may close.
    ''' </summary>
    Public Property DoBack As [Delegate] = Function() As Boolean
                                               If WebView IsNot Nothing AndAlso WebView.CanGoBack Then
                                                   WebView.GoBack()
                                                   Return True
                                               End If
                                               Return False
                                           End Function
End Class
