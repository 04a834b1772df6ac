Partial Public Module Module1

    ''' <summary>
    ''' Adds every update that the Windows Update Agent knows from Server (installed or not) to
    ''' WU_Array, with its history on this system. The array keeps one empty slot at its end, which
    ''' Main does not write to the database.
    ''' </summary>
    Public Sub WUScan(ByVal Server As WUApiLib.ServerSelection, ByRef WU_Array() As WU_Structure_Type)
        Dim Session, Searcher, Result, History As Object
        Dim WU As WU_Structure_Type
        Dim Entry As WU_History_Structure_Type

        Try
            Log("Windows Update scan: " & Server.ToString)
            ' Every object here is late-bound, so the member calls below are resolved at run time
            ' against the Windows Update Agent COM objects.
            Session = CreateObject("Microsoft.Update.Session")
            Searcher = Session.CreateUpdateSearcher()
            Searcher.ServerSelection = Server
            ' The criteria match both installed and not-installed updates, so the result holds
            ' every update the server knows.
            Result = Searcher.Search("IsInstalled=0 or IsInstalled=1")
            ' The whole history is fetched once and searched again for each update below.
            History = Searcher.QueryHistory(0, Searcher.GetTotalHistoryCount())

            For Each Update As Object In Result.Updates
                WU = New WU_Structure_Type
                WU.Update_ID = Update.Identity.UpdateID
                WU.Revision = Update.Identity.RevisionNumber.ToString
                WU.Title = Update.Title
                WU.Description = Update.Description
                WU.Category = ""
                ' Only the first category is kept.
                If Update.Categories.Count > 0 Then WU.Category = Update.Categories(0).Name
                WU.IsInstalled = Update.IsInstalled
                WU.LastDeploymentChangeTime = Update.LastDeploymentChangeTime
                WU.KBArticleIDs = ""
                For Each KB As Object In Update.KBArticleIDs
                    ' KB numbers are joined with commas, e.g. "5001" and "5002" give "5001,5002".
                    WU.KBArticleIDs = WU.KBArticleIDs & If(WU.KBArticleIDs = "", "", ",") & KB
                Next
                WU.SupportUrl = Update.SupportUrl
                WU.MoreInfoUrls = ""
                For Each Url As Object In Update.MoreInfoUrls
                    WU.MoreInfoUrls = WU.MoreInfoUrls & If(WU.MoreInfoUrls = "", "", " ") & Url
                Next
                ' DB_DO_Systems_WU reads the deadline as yyyyMMdd text.
                WU.Deadline = ""
                ' An update without a deadline keeps "".
                If Not IsNothing(Update.Deadline) Then WU.Deadline = CDate(Update.Deadline).ToString("yyyyMMdd")
                WU.IsWindowsUpdate = Server = WUApiLib.ServerSelection.ssWindowsUpdate
                WU.IsManagedServer = Server = WUApiLib.ServerSelection.ssManagedServer

                ' The full history is scanned for each update, so the time grows with updates
                ' times history entries.
                For Each History_Entry As Object In History
                    If History_Entry.UpdateIdentity.UpdateID = WU.Update_ID Then
                        Entry = New WU_History_Structure_Type
                        Entry.ActionTime = History_Entry.Date
                        Entry.HResult = History_Entry.HResult.ToString
                        Entry.Operation = History_Entry.Operation
                        Entry.InstallServerType = History_Entry.ServerSelection
                        ' The first match creates a one-slot array, and each later match adds one
                        ' slot, so the new entry always goes into the last slot.
                        If IsNothing(WU.History) Then ReDim WU.History(0) Else ReDim Preserve WU.History(WU.History.Length)
                        WU.History(WU.History.Length - 1) = Entry
                    End If
                Next

                ' WU_Array must hold at least one slot on entry. The update fills the trailing
                ' empty slot and a new one is added, e.g. length 1 becomes 2 with slot 1 empty.
                WU_Array(WU_Array.Length - 1) = WU
                ReDim Preserve WU_Array(WU_Array.Length)
            Next
        Catch ex As Exception
            ' Any failure ends the scan, but the updates already added stay in WU_Array.
            Log("WUScan: " & ex.Message)
        End Try
    End Sub

End Module
