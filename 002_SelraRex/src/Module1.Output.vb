Imports System.IO

Partial Public Module Module1

    ''' <summary>
    ''' Folder of this system's status files: on the deploy share when it is reachable (the console
    ''' reads the pages there), else the temp folder that the offline switches upload from.
    ''' </summary>
    Private Function Outfile_StatusDir() As String
        If Online Then
            Return My.Application.CommandLineArgs(0) & "\Status\" & SystemName
        Else
            Return Path.GetTempPath() & "SOLMEREN-Deploy\Status\" & SystemName
        End If
    End Function

    ''' <summary>
    ''' Folder of the hardware pages, without a trailing backslash.
    ''' </summary>
    Public Function Outfile_HWDir() As String
        Return Outfile_StatusDir() & "\Inventory\HardWare"
    End Function

    ''' <summary>
    ''' Folder of the software list and the features page, without a trailing backslash.
    ''' </summary>
    Public Function Outfile_SWDir() As String
        Return Outfile_StatusDir() & "\Inventory\SoftWare"
    End Function

    ''' <summary>
    ''' Starts a new page, replacing any earlier one. The body is left open: pages are shown one
    ''' after another.
    ''' </summary>
    Public Sub DisplayOutputHeader(ByVal FileName As String, ByVal Title As String)
        DisplayOutput(FileName, "<html>" & vbCrLf & "<head>" & vbCrLf & "<title>" & Title & "</title>" & vbCrLf _
            & "</head>" & vbCrLf & "<body>" & vbCrLf & "<H2><center>" & Title & "</H2>" & vbCrLf, False)
    End Sub

    ''' <summary>
    ''' Appends Text to FileName, or with Append False replaces the file. A missing file is created.
    ''' </summary>
    Public Sub DisplayOutput(ByVal FileName As String, ByVal Text As String, ByVal Append As Boolean)
        If Append Then
            File.AppendAllText(FileName, Text)
        Else
            File.WriteAllText(FileName, Text)
        End If
    End Sub

    Public Function GetTableHeader() As String
        Return "<table border=""1"" cellpadding=""2"" cellspacing=""0"" width=""100%"">" & vbCrLf
    End Function

    Public Function GetTableFooter() As String
        Return "</table>" & vbCrLf & "<br />" & vbCrLf
    End Function

    ''' <summary>
    ''' One table row. Label and Value are written as given, so they may hold markup.
    ''' </summary>
    Public Function GetRow(ByVal Label As String, ByVal Value As String) As String
        Return "<tr><td width=""35%"">" & Label & "</td><td>" & Value & "</td></tr>" & vbCrLf
    End Function

    ''' <summary>
    ''' Turns a WMI date (yyyymmddHHMMSS.mmmmmm+UUU) into "yyyy-MM-dd HH:mm:ss"; a shorter text
    ''' gives "". For example, 20240115123045.000000+060 becomes 2024-01-15 12:30:45.
    ''' </summary>
    Public Function WMIDateStringToDate(ByVal WmiDate As String) As String
        If WmiDate Is Nothing OrElse WmiDate.Length < 14 Then Return ""
        Return WmiDate.Substring(0, 4) & "-" & WmiDate.Substring(4, 2) & "-" & WmiDate.Substring(6, 2) & " " _
            & WmiDate.Substring(8, 2) & ":" & WmiDate.Substring(10, 2) & ":" & WmiDate.Substring(12, 2)
    End Function

End Module
