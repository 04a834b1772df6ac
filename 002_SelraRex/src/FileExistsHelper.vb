Public Class FileExistsHelper

    ''' <summary>
    ''' File.Exists that gives False when the answer takes longer than TimeoutMilliseconds, so an
    ''' unreachable share does not hold up the agent.
    ''' </summary>
    Public Shared Function FileExists(ByVal FileName As String, ByVal TimeoutMilliseconds As Integer) As Boolean
        Dim Check As Task(Of Boolean) = Task.Run(Function() System.IO.File.Exists(FileName))
        Return Check.Wait(TimeoutMilliseconds) AndAlso Check.Result
    End Function

End Class
