Imports System.ComponentModel

''' <summary>
''' App-wide states that several pages show: the unread chat messages and the chat connection.
''' </summary>
Public Class GlobalNotifyStates
    Implements INotifyPropertyChanged
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private _NewMsgCount As Integer
    ''' <summary>
    ''' App sets this to Msgs.Count minus ReadedMsgCount whenever Msgs changes or ReadedMsgCount is
    ''' set, so 5 messages with 3 read gives 2.
    ''' </summary>
    Public Property NewMsgCount As Integer
        Get
            Return _NewMsgCount
        End Get
        Set(value As Integer)
            _NewMsgCount = value
            ' Raised on every set, even when the value is unchanged, so bound views refresh each
            ' time.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(NewMsgCount)))
        End Set
    End Property

    Private _MqConnectedState As String
    ''' <summary>
    ''' App writes the text here at start and from the chat client's connected and lost-connection
    ''' handlers.
    ''' </summary>
    Public Property MqConnectedState As String
        Get
            Return _MqConnectedState
        End Get
        Set(value As String)
            _MqConnectedState = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(NameOf(MqConnectedState)))
        End Set
    End Property
End Class
