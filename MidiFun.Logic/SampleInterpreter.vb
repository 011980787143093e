' Turns numbered-notation score text into a list of space-terminated sample strings, and parses
' such strings into SampleUnit objects that carry MIDI note codes. In Qupu, ReadQupu splits the
' score into measures. ReadJie tokenizes each measure and divides the beat length across note
' groups. ReadSampleUnit formats each note as "tone:note.100~length-wait", which is exactly the
' shape that SampleInterpreter.NoteRegex reads back. SampleInterpreter.StringToSample then builds
' one SampleUnit per piece and resolves each note against the key base in Qd.
Imports System.Text.RegularExpressions

Public Class Qupu
    Private Ps As Integer = 4 '拍数
    Private Fy As Integer = 4 '分音
    Private Ys As Integer = 0 '音色码
    Private Yc As Integer = 500 '音长
    Private PaiChang As Integer  '单拍时长
    Public Sub New(paishu As Integer, fenyin As Integer, Optional yinse As Integer = 0, Optional yinchang As Integer = 500, Optional Jidiao As String = "C")
        Ps = paishu
        Fy = fenyin
        Ys = yinse
        Yc = yinchang
        ' The beat length in milliseconds comes from the note division. For example, Fy 4 gives
        ' 250 and Fy 8 gives 125. An Fy of 0 makes the division infinite, and CInt then throws.
        PaiChang = CInt(1000 / Fy)
    End Sub
    Public Function ReadQupu(pustr As String) As List(Of String)
        Dim r As New List(Of String)
        ' Only CR-LF pairs are removed, so a measure may span lines. Blank pieces, such as the one
        ' after a trailing "|", produce nothing.
        Dim ji As String() = pustr.Replace(vbCrLf, "").Split("|")
        For Each JieStr In ji
            If String.IsNullOrWhiteSpace(JieStr) Then

            Else
                r.AddRange(ReadJie(JieStr))
            End If
        Next
        Return r
    End Function

    Public Function ReadJie(jiestr As String) As List(Of String)
        Dim r As New List(Of String)
        ' There are three alternatives: a parenthesized group up to the first ")", a bracketed
        ' group up to the first "]", or a single token. A single token is a digit or "-", then an
        ' optional "#", then any number of dots and apostrophes. Because the group patterns are
        ' lazy, groups cannot nest.
        Dim re As New Regex("(\(.*?\))|(\[.*?\])|([\d-]#?[\.\']*)")
        ' The surrounding "|" characters are not matched by any alternative, so they never appear
        ' in the results.
        Dim mc = re.Matches($"|{jiestr}|")
        For Each mat As Match In mc
            If mat.Value.StartsWith("(") Then
                '对于匹配到的多个音符组,进行二分的细化
                '获取所有子音符
                Dim mc_z = re.Matches($"|{mat.Value.Trim("(").Trim(")")}|")
                '计算当前音符组的时长分割数
                Dim subcount As Double = (2 ^ System.Text.RegularExpressions.Regex.Matches(mat.Value, "\/").Count)
                For Each mat_z As Match In mc_z
                    '对每个音符进行时长缩减并转换为样本单元
                    r.Add(ReadSampleUnit(mat_z.Value, PaiChang \ subcount))
                    '打印信息
                    Debug.WriteLine($"{mat_z.Value}:{PaiChang \ subcount}")
                Next
            ElseIf mat.Value.StartsWith("[") Then
                '对于匹配到的多个音符组,进行等分的细化
                '获取所有子音符
                Dim mc_z = re.Matches($"|{mat.Value.Trim("[").Trim("]")}|")
                '计算当前音符组的时长分割数
                Dim subcount = mc_z.Count
                For Each mat_z As Match In mc_z
                    '对每个音符进行时长缩减并转换为样本单元
                    r.Add(ReadSampleUnit(mat_z.Value, PaiChang \ subcount))
                    '打印信息
                    Debug.WriteLine($"{mat_z.Value}:{PaiChang \ subcount}")
                Next
            Else
                ' A note outside any group takes the whole beat.
                r.Add(ReadSampleUnit(mat.Value))
                '打印信息
                Debug.WriteLine($"{mat.Value}:{PaiChang}")
            End If
        Next
        Return r
    End Function
    Public Function ReadSampleUnit(str As String) As String
        ' Trailing dots are moved to the front and turned into apostrophes, which makes
        ' NoteStrToCode lower the octave. For example, with the defaults, "5." becomes
        ' "0:'5.100~500-250 ". The 100 fills the weight slot, Yc the duration slot and the beat
        ' length the wait slot.
        Return $"{Ys}:{Regex.Replace(str, "([^\.]+)(\.+)", "$2$1").Replace(".", "'")}.100~{Yc}-{PaiChang} "
    End Function
    ''' <summary>
    ''' The PaiChang parameter hides the field, so the shortened group length is written as the
    ''' wait.
    ''' </summary>
    Public Function ReadSampleUnit(str As String, PaiChang As Integer) As String
        Return $"{Ys}:{Regex.Replace(str, "([^\.]+)(\.+)", "$2$1").Replace(".", "'")}.100~{Yc}-{PaiChang} "
    End Function

End Class
Public Class SampleInterpreter
    ''' <summary>
    ''' The values are consecutive semitone MIDI numbers from 60 to 71, for use as the key base in
    ''' Qd.
    ''' </summary>
    Public Enum QuDiao
        C = 60
        _C = 61
        D = 62
        _D = 63
        E = 64
        F = 65
        _F = 66
        G = 67
        _G = 68
        A = 69
        _A = 70
        B = 71
    End Enum
    Public Property Qd As Integer = QuDiao.C
    ''' <summary>
    ''' Reads back the format that Qupu.ReadSampleUnit writes. The note class accepts digits, "#",
    ''' "-", apostrophes and a literal "|".
    ''' </summary>
    Private NoteRegex As New Regex("(?<tone>\d+)\:(?<note>[\d|\#|\-|\']+)\.(?<weight>\d+)\~(?<duration>\d+)\-(?<wait>\d+)", RegexOptions.IgnoreCase)
    ''' <summary>
    ''' Keeps the list from the latest StringToSample call, and each call replaces it.
    ''' </summary>
    Private Sample As List(Of SampleUnit)
    ''' <summary>
    ''' 将指定的表达式解析为SampleUnit数组并返回
    ''' </summary>
    ''' <param name="expression"></param>
    Public Function StringToSample(expression As String) As List(Of SampleUnit)
        '样本按空格分割
        Sample = expression.Trim().Split(" "c, StringSplitOptions.RemoveEmptyEntries).Select(Function(i)
                                                         ' Two spaces in a row give no empty piece; a piece that
                                                         ' does not match gives empty groups and throws.
                                                         Dim su As SampleUnit = New SampleUnit With {.Tone = NoteRegex.Match(i).Groups("tone").Value,
                                                             .Note = New Note With {.SimpleNotation = NoteRegex.Match(i).Groups("note").Value,
                                                             .MidiCode = NoteStrToCode(NoteRegex.Match(i).Groups("note").Value)},
                                                          .Weight = NoteRegex.Match(i).Groups("weight").Value,
                                                          .Duration = NoteRegex.Match(i).Groups("duration").Value,
                                                          .Wait = NoteRegex.Match(i).Groups("wait").Value}
                                                         Return su
                                                     End Function).ToList
        Return Sample
    End Function
    ''' <summary>
    ''' Shifts by 12 per apostrophe, up to three on each side. With Qd 60, "5'" gives 60+12+7=79 and
    ''' "'1" gives 48; "-" is not in the list and gets index -1.
    ''' </summary>
    Public Function NoteStrToCode(note As String) As Integer
        ' A note's index in this 12-entry list is its semitone offset from the base, and the
        ' list's length serves as the octave size.
        Dim scaleStr As String = "1,1#,2,2#,3,4,4#,5,5#,6,6#,7"
        Dim scaleset() As String = scaleStr.Split(",")

        Dim baseCode As Integer = Qd
        Dim deviation As Integer = 0
        Dim interval As Integer = 1
        Dim numberNote As String = "1"

        ' Longer prefixes are tested first, so that "'''" counts as three octaves rather than one.
        If note.StartsWith("'''") Then
            deviation = deviation - 3
        ElseIf note.StartsWith("''") Then
            deviation = deviation - 2
        ElseIf note.StartsWith("'") Then
            deviation = deviation - 1
        End If

        If note.EndsWith("'''") Then
            deviation = deviation + 3
        ElseIf note.EndsWith("''") Then
            deviation = deviation + 2
        ElseIf note.EndsWith("'") Then
            deviation = deviation + 1
        End If

        ' Apostrophes are stripped from both ends, so "''5#" looks up "5#".
        numberNote = note.Trim("'")

        interval = scaleset.ToList.IndexOf(numberNote)
        ' For example, with Qd 60, "''6" gives 60 - 2*12 + 9 = 45.
        Return baseCode + deviation * scaleset.Length + interval
    End Function
End Class

''' <summary>
''' Plain holder filled by StringToSample. Its numeric fields are converted from the matched
''' NoteRegex group text.
''' </summary>
Public Class SampleUnit
    Public Property Tone As Integer '音色
    Public Property Note As Note '音符
    Public Property Weight As Integer '力度
    Public Property Duration As Integer '持续时间
    Public Property Wait As Integer '等待时间
End Class
