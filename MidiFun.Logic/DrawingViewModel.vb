Imports System.Collections.ObjectModel
Imports System.Windows.Input
Imports Plugin.Toast
Imports Xamarin.Forms

''' <summary>
''' The drawing page's model: the pictures drawn on it, and its commands.
''' </summary>
Public Class DrawingViewModel
    Public Sub New(_view As Page)
        View = _view
    End Sub
    Public Property View As Page
    Public Property PageNavCommand As ICommand
    Public Property CloseCmd As ICommand
    Public Property Pictures As New ObservableCollection(Of MusicPicture)

    Public Sub AddPicture(picture As MusicPicture)
        Pictures.Add(picture)
    End Sub

    Public Sub ToastShow(msg As String)
        CrossToastPopUp.Current.ShowCustomToast(msg, "#00B564", "#ffffff", Abstractions.ToastLength.Short)
    End Sub
End Class

''' <summary>
''' One drawn picture: its background and its dots, serialised as JSON.
''' </summary>
Public Class MusicPicture
    Public Property BackgroundColor As Color
    Public Property DotLayout As String
End Class
