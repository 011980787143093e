' Assembles a Standard MIDI File in memory. ToBytes writes the MThd header and the fixed
' GlobalMTrk bytes, then one chunk per entry of MTrks in array order. Each chunk holds its Port
' bytes, a program change, its IMidiEvent list and the Foot bytes. Every event serialises as a
' delta-time prefix followed by status and data bytes, and Int32ToVlqBytes builds that prefix from
' a tick count. ToBytes1 instead parses the hex text held in demo.
Imports System.Linq
Imports System.Text
Imports System.Xml.Linq
Public Class MidFile
    Public Flag() As Byte = Encoding.ASCII.GetBytes("MThd")
    Public HeadLength(4) As Byte
    Public Head(6) As Byte
    Public GlobalMTrk() As Byte = {&H4D, &H54, &H72, &H6B, &H0, &H0, &H0, &H19, &H0,
        &HFF, &H58, &H4, &H4, &H2, &H18, &H8, &H0, &HFF, &H59, &H2, &H0, &H0, &H0, &HFF, &H51,
        &H3, &H1, &HD4, &HC0, &H0, &HFF, &H2F, &H0}
    Public MTrks() As MTrk
    Public demo As XCData = New XCData("
4D 54 68 64
00 00 00 06
00 01
00 02
00 78
4D 54 72 6B
00 00 00 19
00
FF 58 04 02 02 18 08
00
FF 59 02 00 00 00 FF 51 03 0C 35 00 00
FF 2F 00
4D 54 72 6B
00 00 00 1C
00
FF 21 01 00
00
C0 1A
00
90 37 64 6C 90 37 64 6C 90 4A 6E 6C
90 37 64
6C
FF 2F 00
00 ")
    Public Sub New()
        ' The header length is the big-endian count of Head bytes, 6. Head holds format 1, the
        ' track count (set by ToBytes), and 0x78 = 120 ticks per quarter note.
        HeadLength = {0, 0, 0, 6}
        Head = {0, 1, 0, 2, 0, &H78}
    End Sub
    Public Function ToBytes() As Byte()
        ' MTrks must be non-null and non-empty, because Aggregate without a seed throws on an
        ' empty sequence. The header counts the global track and each of MTrks.
        Head(3) = CByte(MTrks.Length + 1)
        Dim r = Flag.Concat(HeadLength).Concat(Head).Concat(GlobalMTrk).Concat(MTrks?.Select(Function(i) i.ToBytes()).Aggregate(Function(a, b) a.Concat(b).ToArray()))
        Dim r1 = r.ToArray
        For Each i In r1
            Debug.Write(i.ToString("X").PadLeft(2, "0") & " ")
        Next
        Debug.WriteLine("")
        Return r1
    End Function
    Public Function ToBytes1() As Byte()
        ' Tokens are split on spaces and line breaks, so layout does not matter, and each token
        ' must be valid hex or Byte.Parse throws.
        Dim s1() = demo.Value.Trim.Split({" "c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        Return s1.Select(Function(s) Byte.Parse(s, Globalization.NumberStyles.HexNumber)).ToArray()
    End Function
    Public Shared Function Int32ToVlqBytes(ticks As Integer) As Byte()
        ' Zero encodes as the single byte 0, while a negative count skips the loop and yields an
        ' empty array.
        If ticks = 0 Then Return New Byte(0) {}
        Dim buffer = New List(Of Byte)()
        Dim extraBit As Byte = 0
        ' Example: 200 first gives 0x48 (200 And 0x7F), then 1 Or 0x80 = 0x81. Reversing yields 81
        ' 48, most significant group first, with the continuation bit on every byte but the last.
        While ticks > 0
            buffer.Add(CByte((ticks And &H7F) Or extraBit))
            ticks >>= 7
            extraBit = &H80
        End While
        buffer.Reverse()
        Return buffer.ToArray()
    End Function

    Public Class MTrk
        Public Flag() As Byte = Encoding.ASCII.GetBytes("MTrk")
        Public Port() As Byte = {0, &HFF, &H21, 1, 0}
        Public ChangeTone As New ChangeToneEvent With {.Tone = 0, .Wait = New Byte(0) {}}
        Public Events() As IMidiEvent
        Public Foot() As Byte = {&H7F, &HFF, &H2F, 0}
        ''' <summary>
        ''' Counts every byte after the length field: Port (5), the program change, the events and
        ''' Foot (4). Example: one UpDownEvent and a ChangeTone, each with a one-byte wait, give
        ''' 5+3+4+4 = 16, written 00 00 00 10.
        ''' </summary>
        Public ReadOnly Property MTrkLength() As Byte()
            Get
                If Events Is Nothing Then Return {0, 0, 0, 4}
                Dim length0 = Port.Count + ChangeTone.ToBytes().Count
                ' Events must be non-empty, since Aggregate without a seed throws on an empty
                ' sequence.
                Dim evlength = Events?.Select(Function(i) i.ToBytes()).Aggregate(Function(a, b) a.Concat(b).ToArray())
                Dim length = length0 + evlength.Concat(Foot).Count
                ' BitConverter emits host byte order, so reversing gives the big-endian field on a
                ' little-endian host.
                Return BitConverter.GetBytes(length).Reverse().ToArray
            End Get
        End Property
        Public Function ToBytes() As Byte()
            If Events Is Nothing Then
                Return Flag.Concat(MTrkLength).Concat(Foot).ToArray()
            End If
            Return Flag.Concat(MTrkLength).Concat(Port).Concat(ChangeTone.ToBytes).Concat(Events?.Select(Function(i) i.ToBytes()).Aggregate(Function(a, b) a.Concat(b).ToArray())).Concat(Foot).ToArray()
        End Function
        Public Interface IMidiEvent
            Function ToBytes() As Byte()
        End Interface
        Public Class UpDownEvent
            Implements IMidiEvent
            Public Enum UpDownAction As Byte
                Down = &H90
                Up = &H80
            End Enum
            Public Wait() As Byte = New Byte(0) {}
            Public Action As UpDownAction = UpDownAction.Down
            Public Note As Byte = 64
            Public Speed As Byte = 127
            Public Function ToBytes() As Byte() Implements IMidiEvent.ToBytes
                ' Emits the delta time, then the status, note number and velocity bytes, where
                ' Down is note-on and Up is note-off on channel 0.
                Return Wait.Concat({Action, Note, Speed}).ToArray
            End Function
        End Class
        Public Class ChangeToneEvent
            Implements IMidiEvent
            Public Wait() As Byte = New Byte(0) {}
            Public Tone As Byte = 26
            Public Function ToBytes() As Byte() Implements IMidiEvent.ToBytes
                ' 0xC0 is a program change on channel 0, so Tone selects the instrument for the
                ' notes that follow it.
                Return Wait.Concat({&HC0, Tone}).ToArray
            End Function
        End Class
    End Class
End Class
