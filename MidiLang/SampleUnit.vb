''' <summary>
''' Each property holds one group of a score token; Note also carries the MIDI code computed from
''' the chosen key.
''' </summary>
Public Class SampleUnit

    ''' <summary>
    ''' 音轨
    ''' </summary>
    ''' <returns></returns>
    Public Property Tone As Integer

    ''' <summary>
    ''' 音符
    ''' </summary>
    ''' <returns></returns>
    Public Property Note As Note

    ''' <summary>
    ''' 音权
    ''' </summary>
    Public Property Weight As Integer

    ''' <summary>
    ''' 持续
    ''' </summary>
    ''' <returns></returns>
    Public Property Duration As Integer

    ''' <summary>
    ''' 静置
    ''' </summary>
    ''' <returns></returns>
    Public Property Wait As Integer
End Class
