Imports System.Runtime.CompilerServices

Public Module TaskExtensions
    ''' <summary>
    ''' Safely execute the Task without waiting for it to complete before moving on to the next line of code; commonly known as "Fire And Forget".
    ''' </summary>
    ''' <param name="t">The task</param>
    ''' <param name="returnToCallingContext">Whether to return to the calling thread or stay in the Task context. See ConfigureAwait() for further reference.</param>
    ''' <param name="onException">Action to take in the event an Exception is thrown. If onException is null, exceptions are ignored.</param>
    ''' <remarks>See the following for a more detailed discussion on why this extension method is necessary when calling an async method without awaiting it.
    ''' <list type="bullet">
    ''' <item>Calling an async method without await -- http://stackoverflow.com/questions/22864043/calling-an-async-method-without-await </item>
    ''' <item>Async/Await - Best Practices in Asynchronous Programming -- http://msdn.microsoft.com/en-us/magazine/jj991977.aspx </item>
    ''' </list>
    ''' </remarks>
    <Extension()>
    Public Async Sub SafeFireAndForget(ByVal t As Task, ByVal returnToCallingContext As Boolean, Optional ByVal onException As Action(Of Exception) = Nothing)
        Try
            ' Awaiting inside the Async Sub lets the Catch observe the task's failure, so the
            ' exception is not raised past this method.
            Await t.ConfigureAwait(returnToCallingContext)
        Catch ex As Exception
            ' When onException is Nothing, the exception is swallowed with no trace; callers that
            ' need to know of failures must pass a handler.
            onException?.Invoke(ex)
        End Try
    End Sub
End Module
