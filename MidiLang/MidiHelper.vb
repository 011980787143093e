' Turns score text into a MIDI file. DoQupu or DottQupu converts the score through Qupu into
' expression strings and sets the track count. CompileToMidBytes then compiles those strings with
' CompileTracks into one or two MTrk objects of the shared TheMidFile and serializes it, and
' CompileToMid also saves the result. Expression strings keep growing until ClearExpressions
' resets them, and a SetTone program applies to every later compile of the first track.
Imports MidiLang.MidFile
Public Class MidiHelper
    ''' <summary>
    ''' Starts with one note track. CompileToMidBytes adds or removes the second track as the track
    ''' count requires.
    ''' </summary>
    Private TheMidFile As New MidFile() With {.MTrks = {New MidFile.MTrk()}.ToList}

    Public interpreter As SampleInterpreter
    Private CurTrackCount As Integer
    Public expression As String
    Private TrackExpression1 As String
    Private TrackExpression2 As String
    Public Sub New()
        interpreter = New SampleInterpreter
        CurTrackCount = 1
        expression = ""


    End Sub

    Public Async Function CompileToMidBytes() As Task(Of Byte())
        Console.WriteLine(expression)
        If CurTrackCount = 1 Then
            '单轨
            TheMidFile.Head = New Byte() {0, 1, 0, 2, 0, 120}
            If TheMidFile.MTrks.Count = 2 Then TheMidFile.MTrks.RemoveAt(1)
            CompileTracks(expression)
        ElseIf CurTrackCount = 2 Then
            '双轨
            If TheMidFile.MTrks.Count = 1 Then TheMidFile.MTrks.Add(New MidFile.MTrk())
            TheMidFile.Head = New Byte() {0, 1, 0, 3, 0, 120}
            ' The channel meta event of the second track names channel 1, matching the channel
            ' CompileTracks uses for trackNo 1.
            TheMidFile.MTrks(1).Channel = New Byte() {0, 255, 32, 1, 1}
            CompileTracks(TrackExpression1)
            CompileTracks(TrackExpression2, 1)

        End If
        Dim bytes = TheMidFile.ToBytes()
        Return bytes

    End Function

    Public Async Function CompileToMid() As Task(Of String)
        Dim bytes = Await CompileToMidBytes()
        '直接保存到指定的目录
        Dim folder = $"{Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)}/MidiFun"
        If (Not IO.Directory.Exists(folder)) Then
            IO.Directory.CreateDirectory(folder)
        End If
        If (Not IO.Directory.Exists($"{folder}/mid")) Then
            IO.Directory.CreateDirectory($"{folder}/mid")
        End If
        ' The name has one-second resolution, so two saves in the same second get the same path
        ' and File.Create overwrites the first file.
        Dim fileName = IO.Path.Combine($"{folder}/mid", $"mid_{Date.Now.ToString("yyyyMMddHHmmss")}.mid")
        Using fs = IO.File.Create(fileName)
            Await fs.WriteAsync(bytes, 0, bytes.Length)
        End Using

        Return fileName


    End Function

    ''' <summary>
    ''' On success, replaces the Events of track trackNo with a new list. The track number is also
    ''' the MIDI channel used for its program changes and note events.
    ''' </summary>
    Public Function CompileTracks(exp As String, Optional trackNo As Integer = 0) As String
        Try
            If String.IsNullOrWhiteSpace(exp) Then Throw New Exception("没有有效音乐指令！")
            Dim SampleList = interpreter.StringToSample(exp)

            Dim events As New List(Of MidFile.MTrk.IMidiEvent)
            ' A SetTone value is the first track's program change, written before all its events.
            If StartTone.HasValue And trackNo = 0 Then events.Add(New MidFile.MTrk.ChangeToneEvent() With {.Wait = {0}, .Tone = StartTone.Value})
            ' Starts outside the tone range, so the first sample always emits its program change.
            Dim beforeTone As Integer = -1
            For Each sampleItem In SampleList

                If (sampleItem.Tone <> beforeTone) Then '换音色
                    events.Add(New MidFile.MTrk.ChangeToneEvent() With {.Wait = {0},
                                                                        .Channel = trackNo,
                                                                        .Tone = sampleItem.Tone})
                    beforeTone = sampleItem.Tone
                End If

                ' Down + trackNo is the note-on status for that channel. Velocity 0 on "-" or "0"
                ' acts as a note-off, and Wait is written as a variable-length delta time.
                events.Add(New MidFile.MTrk.UpDownEvent() With {.Wait = MidFile.Int32ToVlqBytes(sampleItem.Wait),
                                                               .Action = CType(MidFile.MTrk.UpDownEvent.UpDownAction.Down + trackNo, MidFile.MTrk.UpDownEvent.UpDownAction),
                                                               .Note = CType(sampleItem.Note.MidiCode, Byte),
                                                               .Speed = CType(If(sampleItem.Note.SimpleNotation = "-" Or sampleItem.Note.SimpleNotation = "0", 0, 127), Byte)}) '原设定值0-127

            Next
            TheMidFile.MTrks(trackNo).Events = events.ToArray()
            Return Nothing
        Catch ex As Exception
            Throw New Exception("内容有错误！请检查...(如有疑问可以查阅帮助文档或者进Q群（100000000）与大家交流咨询)")
        End Try

    End Function


    ''' <summary>
    ''' Only the text is reset. CurTrackCount, StartTone and the compiled tracks stay as they are
    ''' until the next DoQupu, DottQupu or compile.
    ''' </summary>
    Public Sub ClearExpressions()
        expression = ""
        TrackExpression1 = ""
        TrackExpression2 = ""
    End Sub

    Private StartTone As Byte?
    Public Sub SetTone(ByVal tone As Byte)
        StartTone = tone
    End Sub

    ''' <summary>
    ''' The Qupu here takes 4 as paishu, f as fenyin, t as yinse and 1000 as yinchang. Its commands
    ''' are appended to expression, not assigned.
    ''' </summary>
    Public Sub DoQupu(ByVal t, ByVal f, ByVal pu)
        CurTrackCount = 1
        Dim qupu1 As New Qupu(4, f, t, 1000, "C")

        For Each cmd In qupu1.ReadQupu(pu)
            Me.expression += cmd
        Next

    End Sub
    ''' <summary>
    ''' Works like DoQupu but fills the two track strings, each from its own tone, fenyin and score
    ''' text.
    ''' </summary>
    Public Sub DottQupu(ByVal t, ByVal f, ByVal t1pu, ByVal t2, ByVal f2, ByVal t2pu)

        CurTrackCount = 2
        Dim qupu1 As New Qupu(4, f, t, 1000, "C")


        For Each cmd In qupu1.ReadQupu(t1pu)
            Me.TrackExpression1 += cmd
        Next

        '下面是钢琴      
        Dim qupu2 As New Qupu(4, f2, t2, 1000, "C")
        For Each cmd In qupu2.ReadQupu(t2pu)
            Me.TrackExpression2 += cmd
        Next

    End Sub

End Class
