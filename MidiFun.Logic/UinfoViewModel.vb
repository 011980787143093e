' Holds the user's name and contact for editing, read from and written back to the first uinfo
' element of the configuration from DataHelper.GetConfig. The constructor copies the name and
' contact attributes into Uname and Contact, which the views edit. Save copies them back into the
' same XElement, persists it through DataHelper.SaveConfig and hides the edit panel.
Imports System.ComponentModel
Imports System.Windows.Input
Imports Xamarin.Forms

Public Class UinfoViewModel
    Implements INotifyPropertyChanged
    Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs) _
   Implements INotifyPropertyChanged.PropertyChanged
    Public Property PageNavCommand As ICommand
    Public Property PageBackCommand As ICommand
    Public Property Uname As String
        Get
            Return _Uname
        End Get
        Set(value As String)
            _Uname = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Uname"))
        End Set
    End Property
    Public Property Contact As String
        Get
            Return _Contact
        End Get
        Set(value As String)
            _Contact = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Contact"))
        End Set
    End Property
    Public Property ShowHideEditPanelCommand As ICommand = New Command(Sub(p)
                                                                           ShowHideEditPanel(p)
                                                                       End Sub)
    Public Property SaveCommand As ICommand = New Command(Sub(p)
                                                              Save(p)
                                                          End Sub)
    ''' <summary>
    ''' The loaded configuration is kept so that Save updates the same element tree it was read
    ''' from.
    ''' </summary>
    Public Property Config As XElement
    Public Sub New()

        Config = DataHelper.GetConfig()
        Uname = Config.Elements("uinfo")(0).@name
        Contact = Config.Elements("uinfo")(0).@contact
    End Sub
    Private _IsEditPanelVisible As Boolean = False
    Private _Contact As String
    Private _Uname As String
    Public Property IsEditPanelVisible As Boolean
        Get
            Return _IsEditPanelVisible
        End Get
        Set(value As Boolean)
            _IsEditPanelVisible = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("IsEditPanelVisible"))
        End Set
    End Property
    ''' <summary>
    ''' Each call flips the panel between shown and hidden.
    ''' </summary>
    Private Sub ShowHideEditPanel(p As String)
        IsEditPanelVisible = Not IsEditPanelVisible
    End Sub
    ''' <summary>
    ''' The attributes are written before SaveConfig is called so that the saved configuration holds
    ''' the edited values, and the panel closes only after the save call returns.
    ''' </summary>
    Private Sub Save(p As String)
        Config.Elements("uinfo")(0).@name = Uname
        Config.Elements("uinfo")(0).@contact = Contact
        DataHelper.SaveConfig(Config)
        IsEditPanelVisible = False
    End Sub
End Class
