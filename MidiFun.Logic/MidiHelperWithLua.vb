Imports System.Windows.Input
Imports MidiLang
''' <summary>
''' Gives Lua scripts access to the base helper's note methods through functions registered against
''' this instance, so script calls act on its state.
''' </summary>
Public Class MidiHelperWithLua
    Inherits MidiLang.MidiHelper
    ''' <summary>
    ''' There is one Lua state per instance, so globals a script defines stay available to later
    ''' CompileToMid calls on the same instance.
    ''' </summary>
    Dim lua As NLua.Lua
    Public Sub New()
        lua = New NLua.Lua
        lua.State.Encoding = Text.Encoding.UTF8

        ' Registering the global print replaces Lua's own print, so script output goes to
        ' DebugWriteLineCommand. Both spellings reach the same method.
        lua.RegisterFunction("print", Me, Me.GetType.GetMethod("print"))
        lua.RegisterFunction("Print", Me, Me.GetType.GetMethod("print"))

        lua.RegisterFunction("ShowMsg", Me, Me.GetType.GetMethod("ShowMsg"))

        lua.RegisterFunction("DoQupu", Me, Me.GetType.GetMethod("DoQupu"))
        lua.RegisterFunction("DottQupu", Me, Me.GetType.GetMethod("DottQupu"))

        lua.RegisterFunction("SetTone", Me, Me.GetType.GetMethod("SetTone"))
    End Sub

    Public Overloads Async Function CompileToMid(code As String) As Task(Of String)
        ' Runs before the script, so this compile starts without expressions left from an earlier
        ' call.
        Me.ClearExpressions

        Try
            Console.WriteLine(code)
            ' A Lua error throws here, and its message goes to ShowHideMsgCommand. The function
            ' then returns Nothing without calling the base compile. "chunk" is the name Lua uses
            ' for this script in its error messages.
            lua.DoString(code, "chunk")
            Return Await Me.CompileToMid
        Catch ex As Exception
            ShowHideMsgCommand?.Execute(ex.Message)
        End Try
        Return Nothing
    End Function
    Public Sub print(s)
        DebugWriteLineCommand?.Execute(s)
    End Sub

    Public Sub ShowMsg(s)
        ShowHideMsgCommand?.Execute(s)
    End Sub
    Public Shared Current As New MidiHelperWithLua

    Public Sub SetTone(tone As Byte)
        MyBase.SetTone(tone)
    End Sub

    Public Overloads Sub DoQupu(t, f, pu)
        MyBase.DoQupu(t, f, pu)
    End Sub
    Public Overloads Sub DottQupu(t, f, t1pu, t2, f2, t2pu)
        MyBase.DottQupu(t, f, t1pu, t2, f2, t2pu)
    End Sub
    ''' <summary>
    ''' Either command may be Nothing, and then messages and printed output are dropped.
    ''' </summary>
    Public Property ShowHideMsgCommand As ICommand
    Public Property DebugWriteLineCommand As ICommand

End Class
