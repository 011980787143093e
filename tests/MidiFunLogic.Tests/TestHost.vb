Imports System.IO
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each run gets its own home folder, with the folders a phone gives an app, and the Android host
''' stand-in started as the activity starts it.
''' </summary>
Public Module TestHost
    Private started As Boolean

    Public Sub Start()
        If started Then Return
        Dim home = Path.Combine(Path.GetTempPath(), "midifun-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(home, "Documents"))
        Directory.CreateDirectory(Path.Combine(home, ".local", "share"))
        Environment.SetEnvironmentVariable("HOME", home)
        Xamarin.Forms.Forms.Init(Nothing, Nothing)
        started = True
    End Sub

    ''' <summary>
    ''' The events of the index-th track chunk (0 is the global track), each as its status byte and
    ''' data, checking that the chunk's length field covers exactly its events.
    ''' </summary>
    Public Function TrackEvents(bytes As Byte(), index As Integer) As List(Of Byte())
        Dim pos = 14
        For i = 0 To index
            Assert.Equal("MTrk", Text.Encoding.ASCII.GetString(bytes, pos, 4))
            Dim len = (CInt(bytes(pos + 4)) << 24) Or (CInt(bytes(pos + 5)) << 16) Or (CInt(bytes(pos + 6)) << 8) Or bytes(pos + 7)
            pos += 8
            If i < index Then
                pos += len
                Continue For
            End If
            Dim events As New List(Of Byte())
            Dim last = pos + len
            While pos < last
                While bytes(pos) >= &H80
                    pos += 1
                End While
                pos += 1
                Dim size = If(bytes(pos) = &HFF, 3 + bytes(pos + 2), If((bytes(pos) And &HF0) = &HC0, 2, 3))
                events.Add(bytes.Skip(pos).Take(size).ToArray())
                pos += size
            End While
            Assert.Equal(last, pos)
            Assert.Equal(New Byte() {&HFF, &H2F, 0}, events.Last)
            Return events
        Next
        Return Nothing
    End Function

    Public Function Programs(events As List(Of Byte())) As Integer()
        Return events.Where(Function(e) (e(0) And &HF0) = &HC0).Select(Function(e) CInt(e(1))).ToArray()
    End Function

    Public Function Notes(events As List(Of Byte())) As Integer
        Return events.Where(Function(e) (e(0) And &HF0) = &H90).Count()
    End Function
End Module
