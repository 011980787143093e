' View model that plays MIDI through Android MediaPlayer instances and shows errors in a message
' banner. GoPlayCommand dispatches on the item's type: a MidItem's url goes straight to
' PlayCommand, while a CodeItem is first compiled by the MidiHelper into a file path. PlayCommand
' downloads http sources to a file in the documents folder, then runs StopCommand before creating
' a new player. Every command reports exceptions through ShowHideMsgCommand, which sets Msg and
' IsMsgVisible, and their setters raise PropertyChanged for bindings.
Imports System.ComponentModel
Imports System.Windows
Imports Android.Media
Imports Xamarin.Forms

Public Class iPlayerViewModel
    Implements INotifyPropertyChanged

    Private MidiHelper As MidiHelperWithLua = MidiHelperWithLua.Current
    Private _IsMsgVisible As Boolean
    Private _Msg As String
    ''' <summary>
    ''' Shared by all instances, so a stop from any view model also stops and releases players
    ''' started by the others.
    ''' </summary>
    Private Shared MediaPlayerList As New List(Of MediaPlayer)
    Public Sub New()
        GoPlayCommand = New Command(Sub(mid)
                                        ' The check compares exact types, so a subclass of MidItem
                                        ' or CodeItem matches neither branch and nothing plays.
                                        If GetType(DataHelper.MidItem) Is mid.GetType Then
                                            PlayCommand.Execute(CType(mid, DataHelper.MidItem).url)
                                        End If
                                        If GetType(DataHelper.CodeItem) Is mid.GetType Then
                                            GoCompileAndPlayCommand.Execute(mid)
                                        End If
                                    End Sub)
        GoCompileAndPlayCommand = New Command(Async Sub(mid As DataHelper.CodeItem)
                                                 Try
                                                     ' The compile runs awaited; its errors land in the
                                                     ' Catch below and are shown as a message instead of
                                                     ' escaping the Async Sub.
                                                     Dim midurl = Await MidiHelper.CompileToMid(mid.code)
                                                     ' An empty or whitespace path from the compiler
                                                     ' means there is nothing to play, and no message is
                                                     ' shown.
                                                     If Not String.IsNullOrWhiteSpace(midurl) Then
                                                         PlayCommand.Execute(midurl)
                                                     End If
                                                 Catch ex As Exception
                                                     ShowHideMsgCommand.Execute(ex.Message)
                                                 End Try
                                             End Sub)
        PlayCommand = New Command(Async Sub(mid As String)
                                      Try
                                          If String.IsNullOrWhiteSpace(mid) Then Exit Sub
                                          If mid.StartsWith("http://") Then
                                              Using client As New Net.WebClient
                                                  ' The name carries the current time to the second in
                                                  ' yyyyMMddHHmmss form.
                                                  Dim file = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), $"mid_{Date.Now.ToString("yyyyMMddHHmmss")}.mid")
                                                  ' Awaited, so the interface keeps running while the
                                                  ' file downloads.
                                                  Await client.DownloadFileTaskAsync(mid, file)
                                                  ' From here on the local file path replaces the URL
                                                  ' as the data source.
                                                  mid = file
                                              End Using
                                          End If
                                          ' Earlier players are stopped and released first, so
                                          ' after this call only the new player remains in the
                                          ' list.
                                          StopCommand.Execute(Nothing)
                                          Dim player As MediaPlayer = New MediaPlayer With {
                                              .Looping = False
                                          }
                                          ' The player is added before its source is set, so one
                                          ' that fails in SetDataSource or Prepare stays listed
                                          ' and is released by the next stop.
                                          MediaPlayerList.Add(player)

                                          player.SetDataSource(mid)
                                          ' Prepare is the synchronous form, so loading the file
                                          ' completes before Start.
                                          player.Prepare()
                                          player.Start()
                                      Catch ex As Exception
                                          ShowHideMsgCommand.Execute(ex.Message)
                                      End Try
                                  End Sub)
        StopCommand = New Command(Sub()
                                      Try
                                          For Each player In MediaPlayerList
                                              If player IsNot Nothing Then
                                                  ' A player whose source never loaded can't stop; it
                                                  ' is still reset and released with the others.
                                                  Try
                                                      player.[Stop]()
                                                  Catch ex As Exception
                                                  End Try
                                                  player.Reset()
                                                  player.Release()
                                                  ' This clears only the loop variable; the list
                                                  ' entries are removed by Clear after the loop.
                                                  player = Nothing
                                              End If
                                          Next
                                          MediaPlayerList.Clear()
                                      Catch ex As Exception
                                          ShowHideMsgCommand.Execute(ex.Message)
                                      End Try
                                  End Sub)
        ' The field is set directly, so no PropertyChanged is raised during construction.
        _IsMsgVisible = False

        ShowHideMsgCommand = New Command(Sub(p As String)
                                             Me.Msg = p
                                             ' A message shows, also over one that is visible; a
                                             ' call without one (the close button) toggles.
                                             Me.IsMsgVisible = p IsNot Nothing OrElse Not Me.IsMsgVisible
                                         End Sub)
        ' Gives the helper the same show-or-toggle behaviour, so its messages appear in this view
        ' model's banner; this replaces any command the helper held before.
        MidiHelper.ShowHideMsgCommand = New Command(Sub(p As String)
                                                        Me.Msg = p
                                                        Me.IsMsgVisible = p IsNot Nothing OrElse Not Me.IsMsgVisible
                                                    End Sub)
    End Sub
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Public Property GoPlayCommand As Input.ICommand
    Public Property GoCompileAndPlayCommand As Input.ICommand
    Public Property PlayCommand As Input.ICommand
    Public Property StopCommand As Input.ICommand
    ''' <summary>
    ''' The setter raises PropertyChanged on every assignment, even when the value is unchanged.
    ''' </summary>
    Public Property IsMsgVisible As Boolean
        Set(value As Boolean)
            Me._IsMsgVisible = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("IsMsgVisible"))
        End Set
        Get
            Return Me._IsMsgVisible
        End Get
    End Property
    Public Property Msg As String
        Set(value As String)
            Me._Msg = value
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Msg"))
        End Set
        Get
            Return Me._Msg
        End Get
    End Property
    Public Property ShowHideMsgCommand As Input.ICommand
End Class
