''' <summary>
''' Applies a function to a value and returns its result as an object or object sequence.
''' </summary>
Public Module ObjectExtensions
    Public Function [To](Of T)(o As T, f As Func(Of T, Object)) As Object
        Return f.Invoke(o)
    End Function
    Public Function [To](Of T)(o As T, f As Func(Of T, IEnumerable(Of Object))) As IEnumerable(Of Object)
        Return f.Invoke(o)
    End Function
End Module
