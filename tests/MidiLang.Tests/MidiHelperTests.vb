Imports System.IO
Imports MidiLang
Imports Xunit

Public Class MidiHelperTests
    ''' <summary>
    ''' The first eight bytes of every file: "MThd" in ASCII and the big-endian header length 6.
    ''' </summary>
    Shared ReadOnly MThd As Byte() = {&H4D, &H54, &H68, &H64, 0, 0, 0, 6}

    ''' <summary>
    ''' A shared constructor, so HOME is pointed at one fresh temp folder before the first test in
    ''' this class runs.
    ''' </summary>
    Shared Sub New()
        ' Each run writes under its own home folder, with the folders a phone gives an app.
        Dim home = Path.Combine(Path.GetTempPath(), "midilang-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(home, "Documents"))
        Environment.SetEnvironmentVariable("HOME", home)
    End Sub

    ' The chunk that follows the global track: its declared length and its body.
    Shared Function Track(bytes As Byte(), index As Integer) As Byte()
        ' 14 header bytes plus the 33-byte GlobalMTrk, so index 0 is the first note track.
        Dim pos = 14 + 33
        For i = 0 To index
            Assert.Equal("MTrk", Text.Encoding.ASCII.GetString(bytes, pos, 4))
            ' The four length bytes are read big-endian, the order in which MTrkLength writes
            ' them.
            Dim len = (CInt(bytes(pos + 4)) << 24) Or (CInt(bytes(pos + 5)) << 16) Or (CInt(bytes(pos + 6)) << 8) Or bytes(pos + 7)
            If i = index Then Return bytes.Skip(pos + 8).Take(len).ToArray()
            pos += 8 + len
        Next
        Return Nothing
    End Function

    <Fact>
    Public Async Function OneTrackScoreCompilesToAStandardMidiFile() As Task
        Dim helper As New MidiHelper()
        helper.DoQupu(11, 4, "1(2/3)[456]-0|1'5.")
        Dim path = Await helper.CompileToMid()

        Assert.StartsWith(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "MidiFun", "mid"), path)
        Dim bytes = File.ReadAllBytes(path)
        Assert.Equal(MThd.Concat({0, 1, 0, 2, 0, 120}), bytes.Take(14))
        Assert.Equal(New MidFile().GlobalMTrk, bytes.Skip(14).Take(33))
        Dim body = Track(bytes, 0)
        ' Header, global track, one 8-byte chunk header and the body make up the whole file, so no
        ' bytes follow the track.
        Assert.Equal(47 + 8 + body.Length, bytes.Length)
        ' 81 7A is the variable-length form of 250 (1 × 128 + 122). Deltas of 125 and 83 fit in
        ' one byte each. Rests "-" and "0" become note 59 with velocity 0, and the track ends with
        ' Foot.
        Assert.Equal(New Byte() {
            0, &HFF, 32, 1, 0, 0, &HFF, 33, 1, 0,
            0, &HC0, 11,
            &H81, &H7A, &H90, 60, 127,
            125, &H90, 62, 127, 125, &H90, 64, 127,
            83, &H90, 65, 127, 83, &H90, 67, 127, 83, &H90, 69, 127,
            &H81, &H7A, &H90, 59, 0, &H81, &H7A, &H90, 59, 0,
            &H81, &H7A, &H90, 72, 127, &H81, &H7A, &H90, 67 - 12, 127,
            127, &HFF, 47, 0}, body)
    End Function

    <Fact>
    Public Async Function ToneChangesAndSetToneGiveProgramChanges() As Task
        Dim helper As New MidiHelper()
        helper.SetTone(5)
        helper.DoQupu(64, 4, "1")
        helper.DoQupu(24, 4, "1")
        ' Skip(10) passes the channel and port meta events, five bytes each.
        Dim body = Track(Await helper.CompileToMidBytes(), 0)
        ' The SetTone change comes first, then each sample's tone where it changes, 64 included.
        Assert.Equal(New Byte() {0, &HC0, 5, 0, &HC0, 64, &H81, &H7A, &H90, 60, 127, 0, &HC0, 24, &H81, &H7A, &H90, 60, 127}, body.Skip(10).Take(19))
    End Function

    <Fact>
    Public Async Function TwoTracksGoToChannelsZeroAndOne() As Task
        Dim helper As New MidiHelper()
        helper.DottQupu(11, 4, "1", 24, 8, "2")
        Dim bytes = Await helper.CompileToMidBytes()

        Assert.Equal(New Byte() {0, 1, 0, 3, 0, 120}, bytes.Skip(8).Take(6))
        Assert.Equal(New Byte() {0, &HFF, 32, 1, 0, 0, &HFF, 33, 1, 0, 0, &HC0, 11, &H81, &H7A, &H90, 60, 127, 127, &HFF, 47, 0}, Track(bytes, 0))
        ' The second track's channel prefix ends in 1, and its program change and note-on use C1
        ' and 91. Its note value of 8 gives a delta of 125, where 4 gives 250.
        Assert.Equal(New Byte() {0, &HFF, 32, 1, 1, 0, &HFF, 33, 1, 0, 0, &HC1, 24, 125, &H91, 62, 127, 127, &HFF, 47, 0}, Track(bytes, 1))
    End Function

    <Fact>
    Public Sub TokensAndTheDemoReadPastRepeatedSpacesAndWindowsLineEnds()
        ' RemoveEmptyEntries drops the empty token between the two spaces, so only two samples are
        ' made.
        Dim samples = New SampleInterpreter().StringToSample("11:1.100~1000-250  11:5'.100~1000-125")
        Assert.Equal({60, 79}, samples.Select(Function(s) s.Note.MidiCode).ToArray())

        Dim file As New MidFile()
        Dim demo = file.ToBytes1()
        ' ToBytes1 splits on both CR and LF, so CRLF line ends parse to the same bytes.
        file.demo = New XCData(file.demo.Value.Replace(vbLf, vbCrLf))
        Assert.Equal(demo, file.ToBytes1())
    End Sub

    <Theory>
    <InlineData(11, "")>
    <InlineData(300, "1")>
    Public Async Function EmptyOrInvalidScoreThrowsTheOneMessage(tone As Integer, score As String) As Task
        Dim helper As New MidiHelper()
        helper.DoQupu(tone, 4, score)
        ' CompileToMidBytes is Async, so its exception is carried in the returned Task, and
        ' ThrowsAsync awaits that Task to observe it.
        Dim ex = Await Assert.ThrowsAsync(Of Exception)(Function() helper.CompileToMidBytes())
        Assert.StartsWith("内容有错误！", ex.Message)
    End Function
End Class
