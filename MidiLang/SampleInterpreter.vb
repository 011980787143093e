' Turns a space-separated note expression into a list of SampleUnit records, matching each token
' against a regex of the form track:note.weight~duration-wait. The note text becomes a MIDI number
' through NoteStrToCode, relative to the key in Qd, so Qd must be set before StringToSample is
' called. Each call replaces the list kept in Sample.
Imports System.Text.RegularExpressions

Public Class SampleInterpreter

    ''' <summary>
    ''' 曲调
    ''' </summary>
    Enum QuDiao As Integer
        ''' <summary>
        ''' Each value is the key's tonic as a MIDI code; underscore names sit one semitone above
        ''' their letter.
        ''' </summary>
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

    ''' <summary>
    ''' Typed Integer, so values outside QuDiao are accepted.
    ''' </summary>
    Public Property Qd As Integer = QuDiao.C

    ''' <summary>
    ''' Inside the note class, '|' is literal, so "1:5'.100~480-0" matches.
    ''' </summary>
    Dim NoteRegex As New Regex("(?<tone>\d+)\:(?<note>[\d|\#|\-|\']+)\.(?<weight>\d+)\~(?<duration>\d+)\-(?<wait>\d+)", RegexOptions.IgnoreCase)

    Dim Sample As List(Of SampleUnit)
    Public Function StringToSample(expression As String) As List(Of SampleUnit)
        ' Tokens split on spaces, runs of spaces included; a non-matching token gives empty
        ' groups, and converting those to Integer throws.
        Sample = expression.Trim.Split(" "c, StringSplitOptions.RemoveEmptyEntries).Select(Function(i) New SampleUnit With
            {
                .Tone = NoteRegex.Match(i).Groups("tone").Value,
                .Note = New Note With
                {
                    .SimpleNotation = NoteRegex.Match(i).Groups("note").Value,
                    .MidiCode = NoteStrToCode(NoteRegex.Match(i).Groups("note").Value)
                    },
                .Weight = NoteRegex.Match(i).Groups("weight").Value,
                .Duration = NoteRegex.Match(i).Groups("duration").Value,
                .Wait = NoteRegex.Match(i).Groups("wait").Value
        }).ToList
        Return Sample
    End Function

    Function NoteStrToCode(note As String) As Integer
        ' Twelve names, one per semitone; the array length doubles as the octave size.
        Dim BaseNotes = "1,1#,2,2#,3,4,4#,5,5#,6,6#,7".Split(",")
        Dim Base, Interval, OctaveOverturn As Int32
        Dim BaseS As String
        Base = Qd
        OctaveOverturn = 0
        Interval = 1
        BaseS = "1"
        ' Longest prefix is checked first so "'''" counts three, not one; more apostrophes still
        ' count three.
        If note.StartsWith("'''") Then
            OctaveOverturn -= 3
        ElseIf note.StartsWith("''") Then
            OctaveOverturn -= 2
        ElseIf note.StartsWith("'") Then
            OctaveOverturn -= 1
        End If
        If note.EndsWith("'''") Then
            OctaveOverturn += 3
        ElseIf note.EndsWith("''") Then
            OctaveOverturn += 2
        ElseIf note.EndsWith("'") Then
            OctaveOverturn += 1
        End If
        ' Trim strips every leading and trailing apostrophe, even beyond three.
        BaseS = note.Trim({"'"c})
        ' An unlisted name gives -1. Example: key C (60), "5'" gives 60 + 12 + 7 = 79.
        Interval = BaseNotes.ToList.IndexOf(BaseS)
        '八度转换
        Return (Base) + (OctaveOverturn * BaseNotes.Length) + Interval
    End Function
End Class
