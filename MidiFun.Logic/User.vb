''' <summary>
''' Plain record of user profile fields, each stored as a string, including the amount and flags.
''' </summary>
Public Class User
    Public Property Id As String
    Public Property Name As String
    Public Property Head As String
    Public Property Sex As String
    Public Property Level As String
    Public Property IsRealName As String
    Public Property PayAmount As String
    Public Property Photo As String
End Class
