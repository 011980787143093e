''' <summary>
''' Chat message record that ChatViewModel serializes with fastJSON; InOutType selects the bubble
''' template.
''' </summary>
Public Class Msg
    Public Property Id As String
    Public Property Aim As String
    Public Property SenderId As String
    Public Property SenderName As String
    Public Property SenderHead As String
    Public Property vh As String
    Public Property Type As String
    Public Property Time As String
    Public Property InOutType As String
End Class
