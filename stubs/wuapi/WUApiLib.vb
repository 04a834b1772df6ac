' stubs/wuapi: stand-in for the Windows Update Agent (COM library WUApiLib, "Microsoft.Update.Session"),
' which Linux does not have. It is compiled into the agent, whose CreateObject("Microsoft.Update.Session")
' finds UpdateSession by its ProgId. It holds only the members that WUScan calls. This machine has no
' update source: a search finds no update and the history is empty, unless the environment variable
' WUAPI_UPDATES names a file of updates, one a line: UpdateID, RevisionNumber, Title, IsInstalled (0/1),
' separated by tabs.
Imports System.Runtime.InteropServices

Namespace Global.WUApiLib

    Public Enum ServerSelection
        ssDefault = 0
        ssManagedServer = 1
        ssWindowsUpdate = 2
        ssOthers = 3
    End Enum

    <ProgId("Microsoft.Update.Session")>
    Public Class UpdateSession
        Public Function CreateUpdateSearcher() As UpdateSearcher
            Return New UpdateSearcher
        End Function
    End Class

    Public Class UpdateSearcher
        Public Property ServerSelection As ServerSelection

        Public Function Search(ByVal Criteria As String) As SearchResult
            Dim Result As New SearchResult
            Dim Source As String = Environment.GetEnvironmentVariable("WUAPI_UPDATES")
            If Source <> "" Then
                For Each Line As String In IO.File.ReadAllLines(Source)
                    Dim Fields As String() = Line.Split(ControlChars.Tab)
                    If Fields.Length >= 4 Then
                        Result.Updates.Add(New Update With {.Identity = New UpdateIdentity With {.UpdateID = Fields(0), .RevisionNumber = CInt(Fields(1))},
                                                            .Title = Fields(2), .IsInstalled = Fields(3) = "1"})
                    End If
                Next
            End If
            Return Result
        End Function

        Public Function GetTotalHistoryCount() As Integer
            Return 0
        End Function

        Public Function QueryHistory(ByVal StartIndex As Integer, ByVal Count As Integer) As ArrayList
            Return New ArrayList
        End Function
    End Class

    Public Class SearchResult
        Public ReadOnly Property Updates As New ArrayList
    End Class

    Public Class UpdateIdentity
        Public Property UpdateID As String
        Public Property RevisionNumber As Integer
    End Class

    Public Class Update
        Public Property Identity As UpdateIdentity
        Public Property Title As String
        Public Property Description As String = ""
        Public Property Categories As New ArrayList
        Public Property IsInstalled As Boolean
        Public Property LastDeploymentChangeTime As Date
        Public Property KBArticleIDs As New ArrayList
        Public Property SupportUrl As String = ""
        Public Property MoreInfoUrls As New ArrayList
        Public Property Deadline As Object
    End Class

End Namespace
