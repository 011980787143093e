''' <summary>
''' Pairs a note's notation text with the number written as its MIDI note byte.
''' </summary>
Public Class Note
    Public Property SimpleNotation As String
    Public Property MidiCode As Integer
End Class
