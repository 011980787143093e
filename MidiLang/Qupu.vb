' Converts bar-separated score text into one command string per note. ReadQupu splits the text
' into bars on '|', and ReadJie finds single notes and groups and sets the length of each note.
' ReadSampleUnit then formats the tone, note, yinchang and length into one string.
Imports System.Text.RegularExpressions

Public Class Qupu
    Private Ps As Integer = 4
    Private Fy As Integer = 4
    Private Ys As Integer = 0
    Private Yc As Integer = 500
    Private PaiChang As Integer

    Public Sub New(paishu As Integer, fenyin As Integer, Optional yinse As Integer = 0, Optional yinchang As Integer = 500, Optional Jidiao As String = "C")
        Ps = paishu
        Fy = fenyin
        Ys = yinse
        Yc = yinchang
        PaiChang = CInt(1000 / Fy)
    End Sub

    Public Function ReadQupu(pustr As String) As List(Of String)
        Dim result As New List(Of String)
        Dim jies = pustr.Replace(vbCrLf, "").Split("|"c)
        For Each jie In jies
            If Not String.IsNullOrWhiteSpace(jie) Then
                result.AddRange(ReadJie(jie))
            End If
        Next
        Return result
    End Function

    Public Function ReadJie(jiestr As String) As List(Of String)
        Dim result As New List(Of String)
        ' A plain unit is a digit or '-', an optional '#', then any dots or apostrophes. The group
        ' patterns are non-greedy, so groups cannot nest.
        Dim reg As New Regex("(\(.*?\))|(\[.*?\])|([\d-]#?[\.\']*)")
        Dim matches = reg.Matches($"|{jiestr}|")
        For Each m As Match In matches
            If m.Value.StartsWith("(") Then
                Dim innerMatches = reg.Matches($"|{m.Value.Trim("("c).Trim(")"c)}|")
                ' Each '/' in a group halves its notes. With fenyin 4, PaiChang is 250, and
                ' '(1/2/)' has two slashes, so the factor is 4 and each note gets 62.
                Dim factor = Math.Pow(2, Regex.Matches(m.Value, "\/").Count)
                For Each inner As Match In innerMatches
                    result.Add(ReadSampleUnit(inner.Value, PaiChang \ CInt(factor)))
                Next
            ElseIf m.Value.StartsWith("[") Then
                Dim innerMatches = reg.Matches($"|{m.Value.Trim("["c).Trim("]"c)}|")
                For Each inner As Match In innerMatches
                    ' A bracket splits one PaiChang evenly, so '[123]' with PaiChang 250 gives 83
                    ' per note.
                    result.Add(ReadSampleUnit(inner.Value, PaiChang \ innerMatches.Count))
                Next
            Else
                result.Add(ReadSampleUnit(m.Value))
            End If
        Next
        Return result
    End Function

    Public Function ReadSampleUnit(str As String) As String
        ' Trailing dots move in front of the note and become apostrophes, so '5..' turns into two
        ' apostrophes then 5. The result is a string like 0:''5.100~1000-250 for tone 0, yinchang
        ' 1000 and PaiChang 250.
        Return String.Format("{0}:{1}.100~{2}-{3} ", Ys, Regex.Replace(str, "([^\.]+)(\.+)", "$2$1").Replace(".", "'"), Yc, PaiChang)
    End Function

    ''' <summary>
    ''' The PaiChang parameter shadows the field, so the group length passed in is the one written.
    ''' </summary>
    Public Function ReadSampleUnit(str As String, PaiChang As Integer) As String
        Return String.Format("{0}:{1}.100~{2}-{3} ", Ys, Regex.Replace(str, "([^\.]+)(\.+)", "$2$1").Replace(".", "'"), Yc, PaiChang)
    End Function
End Class
