''' <summary>
''' Pairs a note's simple-notation text with its MIDI note number.
''' </summary>
Public Class Note
    Public Property SimpleNotation As String
    Public Property MidiCode As Integer
End Class
