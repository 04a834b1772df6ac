' Shows a live view of one client's logs. The form load sets the labels from The_Client. Each
' file-watcher Changed event re-reads that client's log files under DEPLOY_STATUS_DIR into two
' list views. The system log is appended to, adding only lines not yet shown. The user logs are
' rebuilt in full, with one group per User_*.log file. The_Client must be set before the form
' loads and before any watcher event, because both the labels and the file paths depend on it.
Imports System.IO
Namespace SysaTec
Public Class Client_Log
    Public The_Client As String = ""

    ''' <summary>
    ''' Counts the windows ShowNewForm has opened, so each new child gets a title like "Window 3".
    ''' </summary>
    Private m_ChildFormNumber As Integer

    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs)
        ' Create a new instance of the form and make it the 
        ' MDI child of this form.
        Dim ChildForm As New Form
        ChildForm.MdiParent = Me
        m_ChildFormNumber += 1
        ChildForm.Text = "Window " & m_ChildFormNumber
        ChildForm.Show()
    End Sub

    Private Sub Client_Log_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Top_Label.Text = "Live Log - """ & The_Client & """"
        System_Label.Text = "System Task Log information from client: """ & The_Client & """"
        User_Label.Text = "User Task Log information from client: """ & The_Client & """"

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub

    Private Sub System_Log_ListView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles System_Log_ListView.Resize
        ' Keeps the single column as wide as the list view.
        System_Log_ListView.Columns(0).Width = System_Log_ListView.Width
    End Sub

    Private Sub User_Log_ListView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles User_Log_ListView.Resize
        User_Log_ListView.Columns(0).Width = User_Log_ListView.Width
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub System_FileSystemWatcher_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles System_FileSystemWatcher.Changed

        ' Any error, such as a missing directory or a locked file, moves on to the next statement
        ' instead of leaving the handler.
        On Error Resume Next

        Dim File_Reader As StreamReader
        Dim My_Line As String
        Dim Count, LineCount As Integer
        Dim System_File As String = DEPLOY_STATUS_DIR & "\" & The_Client & "\System.Log"

        Count = System_Log_ListView.Items.Count
        LineCount = 0

        If FileOrDirExists(System_File) Then
            File_Reader = File.OpenText(System_File)
            If File_Reader Is Nothing Then Exit Sub
            While File_Reader.Peek <> -1
                My_Line = File_Reader.ReadLine
                If My_Line <> "" Then
                    LineCount = LineCount + 1
                    If LineCount > Count Then
                        System_Log_ListView.Items.Add(My_Line)
                    End If
                End If
            End While
            System_Log_ListView.EnsureVisible(System_Log_ListView.Items.Count - 1)
            File_Reader.Close()
        End If

    End Sub

    Private Sub User_FileSystemWatcher_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles User_FileSystemWatcher.Changed

        On Error Resume Next

        Dim File_Reader As StreamReader
        Dim My_Line As String


        Dim User_Task_Log_Dir As String = DEPLOY_STATUS_DIR & "\" & The_Client
        Dim Target_Log_Files As Array
        Dim Target_Log_File As String
        Dim UserName As String
        Dim Trim_Front As String = User_Task_Log_Dir & "\User_"


        ' Clears the items and every group except the first, so the groups added below start at
        ' index 1.
        User_Log_ListView.Items.Clear()
        While User_Log_ListView.Groups.Count > 1
            User_Log_ListView.Groups.RemoveAt(1)
        End While

        Target_Log_Files = Directory.GetFiles(User_Task_Log_Dir, "User_*.log")

        Dim MyItem As ListViewItem
        Dim Count As Integer = 0
        Dim MyGroup As ListViewGroup

        For Each Target_Log_File In Target_Log_Files
            ' Takes the text between the "User_" prefix and the 4-character ".log" extension, so
            ' "<dir>\User_bob.log" gives "bob".
            UserName = Target_Log_File.Substring(Trim_Front.Length, Target_Log_File.Length - (Trim_Front.Length + 4))

            File_Reader = Nothing
            File_Reader = File.OpenText(Target_Log_File)
            If File_Reader Is Nothing Then Continue For
            MyGroup = New ListViewGroup("User: " & UserName)
            User_Log_ListView.Groups.Add(MyGroup)
            Count = Count + 1
            While File_Reader.Peek <> -1
                My_Line = File_Reader.ReadLine
                If My_Line <> "" Then
                    MyItem = New ListViewItem(My_Line)
                    ' Count matches the index of the group just added, because group 0 is kept and
                    ' Count rises once per file.
                    MyItem.Group = User_Log_ListView.Groups(Count)
                    User_Log_ListView.Items.Add(MyItem)
                End If
            End While
            ' Scrolls only to the end of the file whose change raised this event, comparing paths
            ' without regard to case.
            If e.FullPath.ToUpper = Target_Log_File.ToUpper Then
                User_Log_ListView.EnsureVisible(User_Log_ListView.Items.Count - 1)
            End If
            File_Reader.Close()
        Next
    End Sub

End Class
End Namespace
