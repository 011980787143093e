' Turns a Lua script into a MIDI file. The script runs in an NLua state where DoQupu appends text
' to Expression and SetTone changes the track's leading program change. CompileToMid converts
' Expression into samples, builds one track of note events, serialises the shared MidFile and
' writes it to the documents folder. It returns the file path, or Nothing on failure. Messages and
' errors go out through the two ICommand properties, which may be left unset.
Imports MidiFun.Logic.MidFile
Imports NLua
Imports System.Windows.Input
Imports System.Linq
Imports System.IO
Public Class MidiHelper
    Dim TheMidFile As MidFile = New MidFile With {.MTrks = New MTrk() {New MTrk()}}
    Public interpreter As SampleInterpreter = New SampleInterpreter()
    Dim Expression As String
    Dim lua As Lua = New Lua()
    Private Shared MediaPlayerList As New Generic.List(Of Android.Media.MediaPlayer)
    Async Function CompileToMid(code As String) As Task(Of String)
        Try
            Expression = ""
            Console.WriteLine(code)
            ' Expression was cleared above, so only DoQupu calls made during this run reach the
            ' samples.
            lua.DoString(code, "chunk")
            If String.IsNullOrWhiteSpace(Expression) Then
                ShowHideMsgCommand?.Execute("没有有效音乐指令！")
                Return Nothing
            End If
            Dim samples = interpreter.StringToSample(Expression)
            Dim events As List(Of MTrk.IMidiEvent) = New List(Of MTrk.IMidiEvent)
            ' A program change is emitted for the first sample and whenever the tone differs from
            ' the previous sample's.
            Dim lastTone As Integer = -1
            For Each s In samples
                If s.Tone <> lastTone Then
                    events.Add(New MTrk.ChangeToneEvent With {.Wait = New Byte(0) {}, .Tone = s.Tone})
                End If
                lastTone = s.Tone
                events.Add(New MTrk.UpDownEvent With {
                        .Wait = Int32ToVlqBytes(s.Wait),
                        .Action = MTrk.UpDownEvent.UpDownAction.Down,
                        .Note = s.Note.MidiCode,
                        .Speed = If(s.Note.SimpleNotation = "-" Or s.Note.SimpleNotation = "0", 0, 127)
                        })
            Next
            ' TheMidFile lives as long as this helper, so each compile replaces the events while a
            ' tone set by SetTone is kept.
            TheMidFile.MTrks(0).Events = events.ToArray()
            Dim MidByte() As Byte = TheMidFile.ToBytes
            ' The name has one-second resolution and File.Create overwrites, so two compiles in
            ' the same second end up in one file.
            Dim filePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), $"mid_{DateTime.Now.ToString("yyyyMMddHHmmss")}.mid")
            Using stream = File.Create(filePath)
                Await stream.WriteAsync(MidByte, 0, MidByte.Length)
            End Using
            Return filePath
        Catch ex As Exception
            ShowHideMsgCommand?.Execute(ex.Message)
            Return Nothing
        End Try
    End Function
    Public Sub New()
        lua.State.Encoding = Text.Encoding.UTF8
        ' print and Print map to the same method, and GetMethod finds these Subs because members
        ' without a modifier are Public in a VB class.
        lua.RegisterFunction("print", Me, Me.GetType().GetMethod("print"))
        lua.RegisterFunction("Print", Me, Me.GetType().GetMethod("print"))
        lua.RegisterFunction("ShowMsg", Me, Me.GetType().GetMethod("ShowMsg"))
        lua.RegisterFunction("DoQupu", Me, Me.GetType().GetMethod("DoQupu"))
        lua.RegisterFunction("SetTone", Me, Me.GetType().GetMethod("SetTone"))
    End Sub
    Sub print(s As Object)
        DebugWriteLineCommand?.Execute(s)
    End Sub
    Sub ShowMsg(s As Object)
        ShowHideMsgCommand?.Execute(s)
    End Sub
    Sub SetTone(tone As Byte)
        TheMidFile.MTrks.First.ChangeTone.Tone = tone
    End Sub
    Sub DoQupu(t, f, pu)
        Dim q As Qupu = New Qupu(4, CInt(f), CInt(t), 1000, "C")
        Dim yp As List(Of String) = q.ReadQupu(CStr(pu))
        ' Text is appended, so several DoQupu calls in one script join in call order.
        For Each s As String In yp
            Expression &= s
        Next
    End Sub
    Public Property ShowHideMsgCommand As ICommand
    Public Property DebugWriteLineCommand As ICommand
End Class
