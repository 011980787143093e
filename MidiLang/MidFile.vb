' Builds Standard MIDI File bytes in memory. ToBytes writes the MThd tag, HeadLength, Head and the
' fixed GlobalMTrk bytes, then each MTrk in list order. An MTrk writes its tag, a big-endian
' length from MTrkLength, the Channel and Port meta events, its IMidiEvent bytes and then Foot.
' Both event types start with their own Wait delta-time bytes. ToBytes1 takes a separate path and
' parses the hex text held in demo instead.
Imports System.Globalization
Imports System.Text
Imports System.Xml.Linq

Public Class MidFile
    Public Flag() As Byte = Encoding.ASCII.GetBytes("MThd")
    Public HeadLength() As Byte = New Byte(4) {}
    Public Head() As Byte = New Byte(6) {}
    Public GlobalMTrk() As Byte = {77, 84, 114, 107, 0, 0, 0, 25, 0, 255, 88, 4, 4, 2, 24, 8, 0, 255, 89, 2, 0, 0, 0, 255, 81, 3, 1, 212, 192, 0, 255, 47, 0}
    Public MTrks As List(Of MTrk)

#Region "好像对音色没有作用，无所谓"
    'FF 21 01--端口, 带有符号
    'FF 20 01--通道, 带有符号
    'TrackName 我的名字XX FF 03 04  FF 07 
    'Copyright FF 02
    'GlobalTrack
    '(1)时间基准tickdiv:
    '<四分音符> = 240 tick，
    '<四分音符> = 720 tick  
    '(2)速度(拍子)由Tempo决定，
    '           默认速度？FF 51 03 1D 52 12?
    '<1000毫秒内> = 1分钟
    '还有给歌取名字，写版权信息，速度－节拍器
    '有了速度，一定有标记音符  还有点跟连音线的概念-用数值来控制时长。。。
    '拿<四分音符>当例子的话，
    '如果Tempo: 06 82 1A  ，
    '<四分音符> = 400毫秒
    '<二分音符> = 800毫秒
    '<全音符> = 1600毫秒
    '  还有音乐符的命令啊
    '  弹奏某一音符，FF 07 01或FF 07 03 000064 
    '  延迟弹奏，  FF 07 03 000164 
    '  在某一tick值停止弹奏， FF 07 00 000064 
    '  结束标记 FF 2F 00
    '  FF 51 03, Meta event表示这个长度的数据代表速度Tempo ，有3个Bytes(HHmmSS) 
#End Region

#Region "这里利用demo这个XCData小把戏。。"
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
#End Region

    Public Sub New()
        HeadLength = New Byte() {0, 0, 0, 6}
        ' The middle pair of Head is the track count. MidiHelper sets it to 2 for one MTrk and 3
        ' for two, because GlobalMTrk is also a track.
        Head = New Byte() {0, 1, 0, 2, 0, 120}
    End Sub

    Public Function ToBytes() As Byte()
        Dim bytelist As IEnumerable(Of Byte) = Flag.Concat(HeadLength).Concat(Head).Concat(GlobalMTrk)
        ' Track bytes are joined in list order. Aggregate without a seed throws if MTrks is an
        ' empty list.
        Dim mtrkbytes = MTrks?.Select(Function(i) i.ToBytes()).Aggregate(Function(a, b) a.Concat(b).ToArray())
        Return bytelist.Concat(mtrkbytes).ToArray()
    End Function
    Public Function ToBytes1() As Byte()
        ' Splitting on spaces, CR and LF and dropping empty entries leaves one hex token per byte.
        Dim str = demo.Value.Trim().Split(New Char() {" ", vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim strToByte = str.Select(Function(s) Byte.Parse(s, NumberStyles.HexNumber)).ToArray()
        Return strToByte
    End Function
    ''' <summary>
    ''' Encodes a variable-length quantity with seven bits per byte, most significant group first,
    ''' and the high bit set on every byte but the last. For example, 200 first adds 0x48, then 1
    ''' with the flag as 0x81, and Reverse gives 0x81 0x48. A negative value skips the loop and
    ''' returns an empty array, which is why zero needs its own case above.
    ''' </summary>
    Public Shared Function Int32ToVlqBytes(ticks As Integer) As Byte()
        If ticks = 0 Then
            Return New Byte() {0}
        End If

        Dim bytes As List(Of Byte) = New List(Of Byte)()
        Dim extraBit As Byte = 0

        While ticks > 0
            bytes.Add((ticks And &H7F Or extraBit) And &HFF)
            ticks = ticks >> 7
            extraBit = &H80
        End While

        bytes.Reverse()
        Return bytes.ToArray()
    End Function


    Public Class MTrk
        Public Flag() As Byte = Encoding.ASCII.GetBytes("MTrk")
        Public Channel() As Byte = New Byte() {0, &HFF, 32, 1, 0}
        Public Port() As Byte = New Byte() {0, &HFF, 33, 1, 0}

        ''' <summary>
        ''' Counts everything after the length field: Channel, Port, the event bytes and Foot. With
        ''' no Events it is 4, matching the Foot-only body that ToBytes writes. BitConverter uses
        ''' host byte order, so Reverse gives big-endian on a little-endian machine.
        ''' </summary>
        Public ReadOnly Property MTrkLength As Byte()
            Get
                If Me.Events Is Nothing Then
                    Return {0, 0, 0, 4}
                Else
                    Dim len As Integer = Channel.Count() + Port.Count()
                    Dim eventBytes = Me.Events?.Select(Function(i) i.ToBytes()).Aggregate(Function(a, b) a.Concat(b).ToArray())
                    len += eventBytes.Concat(Me.Foot).Count()
                    Return BitConverter.GetBytes(len).Reverse().ToArray()
                End If

            End Get
        End Property
        Public Events() As IMidiEvent
        ''' <summary>
        ''' A 127-tick delta before the end-of-track meta event, so the track runs that long past
        ''' its last event.
        ''' </summary>
        Public Foot() As Byte = New Byte() {127, &HFF, 47, 0}
        Public Function ToBytes() As Byte()
            If Me.Events Is Nothing Then
                Return Flag.Concat(MTrkLength).Concat(Foot).ToArray()
            End If
            Dim bytelist As IEnumerable(Of Byte) = Flag.Concat(MTrkLength).Concat(Channel).Concat(Port)
            '修正  Array.Concat(Of Byte))  到基础类型
            Dim eventbytes = Me.Events?.Select(Function(i) i.ToBytes()).Aggregate(Function(a, b) a.Concat(b).ToArray())
            Return bytelist.Concat(eventbytes).Concat(Foot).ToArray()
        End Function

#Region "这个想法是，音乐命令其实都是上下动作，或者改变乐器"
        Public Interface IMidiEvent
            Function ToBytes() As Byte()
        End Interface

        Public Class UpDownEvent
            Implements IMidiEvent
            'Midi音乐有上下动作
            Public Wait() As Byte = New Byte(0) {}
            Public Action As UpDownAction = UpDownAction.Down
            Public Note As Byte = 64
            Public Speed As Byte = 127
            Public Function ToBytes() As Byte() Implements IMidiEvent.ToBytes
                ' Writes the Wait delta bytes, then the status byte from Action, then Note and
                ' Speed as key and velocity.
                Return Wait.Concat({CType(Action, Byte), Note, Speed}).ToArray()
            End Function
            Public Enum UpDownAction As Byte
                Down = &H90 '144
                Up = &H80 '128
            End Enum
        End Class
        Public Class ChangeToneEvent
            Implements IMidiEvent
            'Midi改变Channel的音色
            Public Wait() As Byte = New Byte(0) {}
            Public Tone As Byte = 26
            Public Channel As Byte = 0
            Public Function ToBytes() As Byte() Implements IMidiEvent.ToBytes
                ' The status byte is &HC0 plus Channel, so channel 1 gives &HC1, followed by the
                ' program number in Tone.
                Return Wait.Concat(New Byte() {&HC0 + Channel, Tone}).ToArray()
            End Function


        End Class
#End Region

    End Class
End Class
