Imports System.IO

Partial Public Module Module1

    ''' <summary>
    ''' Fills TaskAction_Rec_Array with the task items of the deploy agent's last run on this system,
    ''' read from its status file Temp\System.Txt (the file the tray window shows). Lines are
    ''' "[Keyword]=Value": Scope-Task and Scope-Task_Item name the task and item, Scope-Time inside an
    ''' item is its start, Status_Time its end, Status_Task_Item-Sevirity and -Error its exit code and
    ''' text; Status_Finish closes the item. Returns True when at least one item was found.
    ''' </summary>
    Public Function GetTasks() As Boolean
        Dim Status_File As String = Get_Native_ProgramFiles() & "\solmeren-deploy\Temp\System.Txt"
        Dim Rec As New TasksAction_Structure_Type
        Dim Task_Name As String = ""
        Dim In_Item As Boolean = False
        Dim Count As Integer = 0
        Dim KeyWord, Value As String

        TaskAction_Rec_Array = Nothing
        If Not File.Exists(Status_File) Then Return False

        For Each Line As String In File.ReadAllLines(Status_File)
            Line = Line.Trim
            If Not Line.StartsWith("[") OrElse Line.IndexOf("]") = -1 Then Continue For
            KeyWord = Line.Substring(1, Line.IndexOf("]") - 1)
            Value = Line.Substring(Line.IndexOf("]") + 1).TrimStart("="c).Trim

            Select Case KeyWord
                Case "Scope-Task"
                    Task_Name = Value
                    In_Item = False
                Case "Scope-Task_Item"
                    ' Every field starts as "" so the database writers never see Nothing.
                    Rec = New TasksAction_Structure_Type With {.TaskName = Task_Name, .TaskDescription = "", .ItemName = Value,
                        .ItemDescription = "", .Action = "", .ExitCode = "", .ExitString = "", .StartTime = "", .EndTime = "", .DurationTime = ""}
                    In_Item = True
                Case "Scope-Time"
                    If In_Item Then Rec.StartTime = Value
                Case "Status_Time"
                    If In_Item Then Rec.EndTime = Value
                Case "Status_Task_Item-Sevirity"
                    If In_Item Then Rec.ExitCode = Value
                Case "Status_Task_Item-Error"
                    If In_Item Then Rec.ExitString = Value
                Case "Status_Finish"
                    If In_Item Then
                        ReDim Preserve TaskAction_Rec_Array(Count)
                        TaskAction_Rec_Array(Count) = Rec
                        Count += 1
                        In_Item = False
                    End If
            End Select
        Next

        Return Count > 0
    End Function

End Module
