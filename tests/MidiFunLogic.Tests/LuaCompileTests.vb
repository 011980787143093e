Imports System.IO
Imports MidiFun.Logic
Imports Xunit

''' <summary>
''' The tests share one Lua-backed helper, and several expect messages to land on an EditorViewModel
''' created inside the test, so they depend on running one at a time.
''' </summary>
Public Class LuaCompileTests
    Public Sub New()
        ' xUnit builds a new instance for every test, so this runs before each one, but Start
        ' returns at once after the first call.
        TestHost.Start()
    End Sub

    <Fact>
    Public Async Function EditorDemoScriptCompilesEachToneAndItsNotes() As Task
        Dim vm As New EditorViewModel()
        Dim path = Await MidiHelperWithLua.Current.CompileToMid(vm.CurCode)

        Dim bytes = File.ReadAllBytes(path)
        ' Skip(8) passes "MThd" and its length field, leaving format 1, the track count (the
        ' global track plus one) and 120 ticks per quarter note.
        Assert.Equal(New Byte() {0, 1, 0, 2, 0, 120}, bytes.Skip(8).Take(6))
        Dim events = TrackEvents(bytes, 1)
        ' The demo script is expected to give these eight program changes in order, with 35
        ' note-ons for each.
        Assert.Equal({11, 24, 26, 32, 33, 46, 88, 99}, Programs(events))
        Assert.Equal(8 * 35, Notes(events))
    End Function

    <Fact>
    Public Async Function PrintAndShowMsgReachTheEditorThatRuns() As Task
        Dim vm As New EditorViewModel()
        Dim path = Await MidiHelperWithLua.Current.CompileToMid("print('你好 hello') ShowMsg('第二条') DoQupu(11, 4, '1')")

        Assert.NotNull(path)
        ' Printed text is expected at the end of DebugText, after a CRLF, while ShowMsg sets Msg
        ' and makes it visible.
        Assert.EndsWith(vbCrLf & "你好 hello", vm.DebugText)
        Assert.Equal("第二条", vm.Msg)
        Assert.True(vm.IsMsgVisible)
    End Function

    <Fact>
    Public Async Function DottQupuThenDoQupuGiveTwoThenOneNoteTrack() As Task
        Dim helper = MidiHelperWithLua.Current
        Dim two = File.ReadAllBytes(Await helper.CompileToMid("DottQupu(11, 4, '1', 24, 4, '2 3')"))
        Assert.Equal(New Byte() {0, 1, 0, 3, 0, 120}, two.Skip(8).Take(6))
        Assert.Equal({11}, Programs(TrackEvents(two, 1)))
        Dim second = TrackEvents(two, 2)
        ' The second note track opens with the channel prefix FF 20 01 naming channel 1, so its
        ' note-ons carry status 0x91.
        Assert.Equal(New Byte() {&HFF, &H20, 1, 1}, second(0))
        Assert.Equal({24}, Programs(second))
        Assert.All(second.Where(Function(e) e(0) >= &H90 And e(0) < &HA0), Sub(e) Assert.Equal(&H91, e(0)))

        ' The same shared helper, next script: one note track again, whatever file name it gets.
        Dim one = File.ReadAllBytes(Await helper.CompileToMid("DoQupu(5, 4, '1')"))
        Assert.Equal(New Byte() {0, 1, 0, 2, 0, 120}, one.Skip(8).Take(6))
        Assert.Equal({5}, Programs(TrackEvents(one, 1)))
        ' 14 header bytes plus the 33-byte global track plus 8 bytes of chunk header and length,
        ' then the events. The 6 covers the delta bytes that TrackEvents strips from its five
        ' events: channel, port, program change, note and end of track.
        Assert.Equal(14 + 33 + 8 + TrackEvents(one, 1).Sum(Function(e) e.Length) + 6, one.Length)
    End Function

    <Fact>
    Public Async Function SetToneFromLuaPutsTheProgramChangeFirst() As Task
        Dim helper As New MidiHelperWithLua()
        Dim path = Await helper.CompileToMid("SetTone(7) DoQupu(11, 4, '1')")
        ' The SetTone program change comes before the one DoQupu asks for.
        Assert.Equal({7, 11}, Programs(TrackEvents(File.ReadAllBytes(path), 1)))
    End Function

    <Theory>
    <InlineData("DoQupu(", "chunk")>
    <InlineData("print('no notes')", "内容有错误！")>
    Public Async Function FailingScriptGivesNothingAndShowsWhy(script As String, message As String) As Task
        Dim vm As New EditorViewModel()
        ' A failing script returns Nothing instead of throwing, and the reason is shown in the
        ' editor's message.
        Assert.Null(Await MidiHelperWithLua.Current.CompileToMid(script))
        Assert.Contains(message, vm.Msg)
        Assert.True(vm.IsMsgVisible)
    End Function

    <Fact>
    Public Async Function OlderHelperCompilesOneTrackWithItsStartTone() As Task
        Dim helper As New MidiHelper()
        Dim printed As New List(Of Object)
        helper.DebugWriteLineCommand = New Xamarin.Forms.Command(Sub(s) printed.Add(s))
        ' One print, one SetTone and two DoQupu calls, which join into one note track.
        Dim path = Await helper.CompileToMid("print('你好 go') SetTone(7) DoQupu(11, 4, '1 5') DoQupu(11, 4, '-')")

        Assert.Equal({"你好 go"}, printed)
        Dim bytes = File.ReadAllBytes(path)
        Assert.Equal(New Byte() {0, 1, 0, 2, 0, 120}, bytes.Skip(8).Take(6))
        Dim events = TrackEvents(bytes, 1)
        Assert.Equal({7, 11}, Programs(events))
        Assert.Equal(New Byte() {&H90, 67, 127}, events(4))
        ' The rest "-" is not in the note table, so its index is -1 and it becomes 60 - 1 = 59,
        ' with velocity 0.
        Assert.Equal(New Byte() {&H90, 59, 0}, events(5))
    End Function

    <Fact>
    Public Sub OlderFileCountsEveryTrackAndKeepsDefaultVelocityInRange()
        ' The first track holds one default UpDownEvent and the second has no events, so it is
        ' written as a chunk header plus Foot only.
        Dim file As New MidFile With {.MTrks = {New MidFile.MTrk With {.Events = {New MidFile.MTrk.UpDownEvent()}}, New MidFile.MTrk()}}
        Dim bytes = file.ToBytes()
        Assert.Equal(New Byte() {0, 1, 0, 3, 0, 120}, bytes.Skip(8).Take(6))
        ' Index 2 comes after the channel and port meta events: the default event is note-on, note
        ' 64, velocity 127.
        Assert.Equal(New Byte() {&H90, 64, 127}, TrackEvents(bytes, 1)(2))
    End Sub

    <Theory>
    <InlineData("DoQupu(", "chunk")>
    <InlineData("print('no notes')", "没有有效音乐指令！")>
    Public Async Function OlderHelperFailingScriptGivesNothingAndShowsWhy(script As String, message As String) As Task
        Dim helper As New MidiHelper()
        Dim shown As String = Nothing
        helper.ShowHideMsgCommand = New Xamarin.Forms.Command(Sub(s) shown = s)
        Assert.Null(Await helper.CompileToMid(script))
        Assert.Contains(message, shown)
    End Function
End Class
