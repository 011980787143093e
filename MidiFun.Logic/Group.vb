''' <summary>
''' Plain data holder for a group with string Id, Name and Type, and no behavior.
''' </summary>
Public Class Group
    Public Property Id As String
    Public Property Name As String
    Public Property Type As String
End Class
