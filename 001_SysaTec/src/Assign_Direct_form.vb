' Lets an operator see and change which deployment tasks are directly allowed or denied for one
' directory object (a domain, organizational unit, Windows group, PC or user) taken from a tree
' node. Setting Target works out a schedule-object category and a query value from the node's
' image index, text, name and tag. Load_Tasks then fills Not_Assigned_ListView with every system
' or user task listed on SOLMEREN_Deploy_Form, and fills Assigned_ListView with the tasks whose
' stored assignment rows match that category and value. The add and remove buttons move items
' between the two lists and pass each change to Add_Assignment or Save_Task_Assignment, along with
' the main form's assignment list views. Schedule_Object, The_Query_Value and The_Ini are shared
' state that Target and the System radio button set before any load or edit.
Namespace SysaTec
Public Class Assign_Direct_form
    ''' <summary>
    ''' Private copy of the node given to Target; CheckedChanged uses it being non-Nothing to tell
    ''' whether a target has been set yet.
    ''' </summary>
    Dim The_Client As TreeNode
    ''' <summary>
    ''' Category string compared case-insensitively against column 2 of assignment rows, and passed
    ''' on as the assignment's object type when assignments are added or saved.
    ''' </summary>
    Dim Schedule_Object As String = ""
    ''' <summary>
    ''' Identifier of the target within its category: domain name, "OU=..." or "CN=..." fragment, PC
    ''' name or user name. Column 1 of an Assigned row must equal it, ignoring case, before that row
    ''' can be removed.
    ''' </summary>
    Private The_Query_Value As String = ""
    ''' <summary>
    ''' Holds System_Ini or User_Ini, and is assigned only in System_RadioButton_CheckedChanged.
    ''' Load_Tasks passes it to Get_All_Task_Assignments.
    ''' </summary>
    Dim The_Ini As String = ""

    Private m_ChildFormNumber As Integer
    ''' <summary>
    ''' Setting the target fills the header, Schedule_Object and The_Query_Value from the node's
    ''' image index, then reloads both lists.
    ''' </summary>
    Public Property Target() As TreeNode
        Get
            Return The_Client
        End Get
        Set(ByVal value As TreeNode)
            ' Works on a clone, so trimming Text below leaves the caller's tree node unchanged.
            The_Client = DirectCast(value.Clone, TreeNode)

            ' Strip out of domain to just have the OU
            If The_Client.Text.IndexOf("-->") > 0 Then
                ' Only a marker after the first character counts (IndexOf > 0); for example "Sales
                ' --> x" becomes "Sales" once the trailing spaces are trimmed.
                The_Client.Text = The_Client.Text.Substring(0, The_Client.Text.IndexOf("-->")).Trim(" "c)
            End If

            ' A node with image index 3 is handled as a user and switches the form to user tasks.
            User_RadioButton.Checked = The_Client.ImageIndex = 3

            ' Image indices 0 to 4 choose the category; any other index leaves Schedule_Object and
            ' The_Query_Value at their previous values.
            Select Case The_Client.ImageIndex
                Case 0
                    Header_Label.Text = "Tasks assigned to Domain: " & vbCrLf & The_Client.Name
                    Schedule_Object = "Domain Name"
                    The_Query_Value = The_Client.Name
                Case 1
                    Header_Label.Text = "Tasks assigned to Organizational Unit: " & vbCrLf & The_Client.Name
                    Schedule_Object = "Domain Organizational Unit"
                    The_Query_Value = The_Client.Tag.ToString
                    ' The tag must contain "/CN=" or "/OU="; the segment right after the first
                    ' marker is kept. For example, tag "x/OU=Sales/OU=East" splits into "x",
                    ' "Sales", "East" and gives "OU=Sales".
                    If The_Query_Value.IndexOf("/CN=") <> -1 Then
                        The_Query_Value = "CN=" & Split(The_Query_Value, "/CN=")(1)
                    Else
                        The_Query_Value = "OU=" & Split(The_Query_Value, "/OU=")(1)
                    End If

                Case 4
                    Header_Label.Text = "Tasks assigned to Windows Group: " & vbCrLf & The_Client.Text
                    Schedule_Object = "Domain Group"
                    The_Query_Value = The_Client.Tag.ToString
                    ' Group tags must contain "/CN="; the value is rebuilt as "CN=" plus the
                    ' segment after the first marker, which Load_Tasks later strips back off.
                    The_Query_Value = "CN=" & Split(The_Query_Value, "/CN=")(1)

                Case 2
                    Header_Label.Text = "Tasks assigned to PC: " & vbCrLf & The_Client.Name
                    Schedule_Object = "PC_ComputerName"
                    The_Query_Value = The_Client.Text
                Case 3
                    Header_Label.Text = "Tasks assigned to User: " & The_Client.Text
                    Schedule_Object = "UserName"
                    The_Query_Value = The_Client.Text
                Case Else
            End Select

            Ensure_Schedule_Object_Exist(True, Schedule_Object)
            Ensure_Schedule_Object_Exist(False, Schedule_Object)

            ' Runs last because Load_Tasks reads the Schedule_Object and The_Query_Value just set.
            Load_Tasks(System_RadioButton.Checked)

        End Set
    End Property


    Private Sub Direct_Assign_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The main form is re-enabled on every close, whether by OK, Escape or the window's close
        ' box. Task_Form, which the Load handler may disable, is re-enabled as well.
        SOLMEREN_Deploy_Form.Enabled = True
        Task_Form.Enabled = True
    End Sub

    ''' <summary>
    ''' Rebuilds both lists. Every task of the chosen kind is copied into Not_Assigned_ListView and
    ''' stays there, and each task with a matching assignment row is also added to
    ''' Assigned_ListView.
    ''' </summary>
    Public Function Load_Tasks(ByVal System As Boolean) As Boolean
        Cursor = Cursors.WaitCursor
        SOLMEREN_Deploy_Form.Cursor = Cursors.WaitCursor
        Dim The_ListView As ListView
        Not_Assigned_ListView.Items.Clear()
        Assigned_ListView.Items.Clear()
        Dim The_Query_Domain_Name As String

        ' The System flag picks which of the main form's task lists is the source, independent of
        ' The_Ini.
        If System Then
            The_ListView = SOLMEREN_Deploy_Form.System_Task_ListView
        Else
            The_ListView = SOLMEREN_Deploy_Form.User_Task_ListView
        End If

        ' Items are cloned, because a ListViewItem can belong to only one ListView.
        For Each task As Object In The_ListView.Items
            Dim objItem As New ListViewItem
            objItem = task.clone
            Not_Assigned_ListView.Items.Add(objItem)
        Next

        The_Query_Domain_Name = The_Query_Value

        ' Group assignment rows store a SID in column 3 (see the SID parsing below), so the
        ' group's name is turned into a SID string before rows are matched.
        If Schedule_Object = "Domain Group" Then
            Try
                ' Drops the three-character "CN=" prefix and keeps the text before the first
                ' comma. For example, "CN=Sales,OU=Groups" becomes "Sales".
                The_Query_Domain_Name = Split(The_Query_Domain_Name.Remove(0, 3), ",")(0)

                Dim NTAccount As New Global.System.Security.Principal.NTAccount(SOLMEREN_Deploy_Form.Deploy_Domain.Text, The_Query_Domain_Name)
                ' Resolves the name within the domain shown in the main form's Deploy_Domain box;
                ' the result is the SID in its string form.
                The_Query_Domain_Name = NTAccount.Translate(GetType(Global.System.Security.Principal.SecurityIdentifier)).ToString
            Catch e_ As Exception
                MsgBox("Error translating group to SID" & vbCrLf & "Group: " & The_Query_Domain_Name)
                Cursor = Cursors.Default
                SOLMEREN_Deploy_Form.Cursor = Cursors.Default
                ' On a failed lookup the wait cursors are restored here, because the normal reset
                ' at the end is skipped.
                Return False
            End Try
        End If


        ' Only tasks already copied into Not_Assigned_ListView are checked, so Assigned_ListView
        ' can hold nothing the main task list lacks.
        For Each Task As ListViewItem In Not_Assigned_ListView.Items

            ' Get_All_Task_Assignments is given the ini chosen by the radio button and the task
            ' name. Column 2 of each row it returns is read as the category and column 3 as the
            ' assigned value.
            For Each the_Row As Object In Get_All_Task_Assignments(The_Ini, Task.Text).Items
                ' Both sides are upper-cased before comparing. For groups the value compared is
                ' the SID computed above rather than The_Query_Value.
                If (the_Row.subitems(2).text.toupper = Schedule_Object.ToUpper) And Match_Str(the_Row.subitems(3).text.toupper, The_Query_Domain_Name.ToUpper) Then
                    Dim objItem As ListViewItem
                    objItem = New ListViewItem(Task.Text)
                    ' Copying the row's colour carries over its allow or deny state, which
                    ' Remove_Assignment reads back from the colour.
                    objItem.BackColor = the_Row.backcolor

                    ' For group rows the displayed value is worked out from the stored SID: SID to
                    ' account name, then the directory path of that name.
                    If the_Row.subitems(2).text = "Domain Group" Then
                        Dim SID_String As String = the_Row.subitems(3).text
                        Try
                            Dim SID As New Global.System.Security.Principal.SecurityIdentifier(SID_String)
                            SID_String = SID.Translate(GetType(Global.System.Security.Principal.NTAccount)).ToString

                            ' Translation gives "DOMAIN\name"; only the part after the backslash
                            ' is searched for.
                            If SID_String.IndexOf("\") > 0 Then SID_String = Split(SID_String, "\")(1)

                            ' A DirectoryEntry made without a path binds to the default domain of
                            ' the current context.
                            Using deRoot As New DirectoryServices.DirectoryEntry
                                Dim deSearch As New DirectoryServices.DirectorySearcher(deRoot)
                                Using deSearch
                                    ' Backslash is escaped first, so the backslashes added by the
                                    ' later escapes are not escaped again. For example, "a*b"
                                    ' gives the filter "(cn=a\2ab)".
                                    deSearch.Filter = "(cn=" & SID_String.Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29") & ")"
                                    Dim deSearchResults As DirectoryServices.SearchResult
                                    Using deResults As DirectoryServices.SearchResultCollection = deSearch.FindAll
                                        For Each deSearchResults In deResults
                                            Using deEntry As DirectoryServices.DirectoryEntry = deSearchResults.GetDirectoryEntry
                                                ' Each result overwrites the value, so with several
                                                ' matches the last path wins; with none, the account
                                                ' name is kept.
                                                SID_String = deEntry.Path.Remove(0, "LDAP://".Length)
                                            End Using
                                        Next
                                    End Using
                                End Using
                            End Using
                        Catch e As Exception
                            MsgBox("Error loading task assignment" & vbCrLf & _
                                   "Task: " & Task.Text & vbCrLf & _
                                   "Assignment: " & SID_String & vbCrLf & _
                                   "Error Msg.: " & e.Message)
                        End Try
                        ' The row is added even after a lookup error, showing whatever value
                        ' SID_String had reached.
                        objItem.SubItems.Add(SID_String)
                    Else
                        objItem.SubItems.Add(the_Row.subitems(3).text)
                    End If

                    Assigned_ListView.Items.Add(objItem)
                    ' Leaves the row loop on the first match, so each task appears at most once in
                    ' Assigned_ListView and takes that first row's colour.
                    Exit For
                End If
            Next
        Next
        Assigned_ListView.Sort()
        Not_Assigned_ListView.Sort()
        Cursor = Cursors.Default
        SOLMEREN_Deploy_Form.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Moves one checked or selected task into Assigned_ListView, coloured as allow (green) or deny
    ''' (pink), and records it through Add_Assignment.
    ''' </summary>
    Private Function Add_Direct_Assignment(ByVal Add_Allow As Boolean, _
                                           ByVal Task_Node As ListViewItem) As Boolean

        Dim objAssignment As ListViewItem
        Dim objItem As ListViewItem

        ' Unchecked, unselected items are left alone, but the lists are still re-sorted and True
        ' is returned.
        If Task_Node.Checked = True Or Task_Node.Selected = True Then

            Task_Node.Checked = False
            objItem = DirectCast(Task_Node.Clone, ListViewItem)
            ' The clone needs a second column already present; it is overwritten with the target's
            ' value so the Remove button checks accept the row.
            objItem.SubItems(1).Text = The_Query_Value

            ' The colours act as data. Remove_Assignment treats LightGreen as allow and compares
            ' colours to find the stored assignment.
            If Add_Allow = True Then
                objAssignment = New ListViewItem("Allow")
                objAssignment.BackColor = System.Drawing.Color.LightGreen
                objItem.BackColor = System.Drawing.Color.LightGreen
                objItem.SubItems(1).BackColor = System.Drawing.Color.LightGreen
            Else
                objAssignment = New ListViewItem("Deny")
                objAssignment.BackColor = System.Drawing.Color.LightPink
                objItem.BackColor = System.Drawing.Color.LightPink
                objItem.SubItems(1).BackColor = System.Drawing.Color.LightPink
            End If

            ' The clone goes in and the original comes out, so the task is absent from
            ' Not_Assigned_ListView until removed or reloaded.
            Assigned_ListView.Items.Add(objItem)
            Not_Assigned_ListView.Items.Remove(Task_Node)
            objAssignment.UseItemStyleForSubItems = False
            objAssignment.SubItems.Add(The_Query_Value)
            ' The main form's task selector is set to this task before Add_Assignment receives
            ' that form's system or user assignment list view.
            If System_RadioButton.Checked Then
                SOLMEREN_Deploy_Form.System_Assign_Task_Select.Text = objItem.Text
                Add_Assignment(System_RadioButton.Checked, Add_Allow, objItem.Text, Schedule_Object, The_Query_Value, SOLMEREN_Deploy_Form.System_Assign_Listview)
            Else
                SOLMEREN_Deploy_Form.User_Assign_Task_Select.Text = objItem.Text
                Add_Assignment(System_RadioButton.Checked, Add_Allow, objItem.Text, Schedule_Object, The_Query_Value, SOLMEREN_Deploy_Form.User_Assign_Listview)
            End If
        End If
        Assigned_ListView.Sort()
        Not_Assigned_ListView.Sort()
        Return True
    End Function


    ''' <summary>
    ''' Takes a row out of Assigned_ListView, puts the task back in Not_Assigned_ListView if it is
    ''' missing, and clears matching entries in the main form's assignment list.
    ''' </summary>
    Private Function Remove_Assignment(ByVal Task_Node As ListViewItem) As Boolean

        Dim objItem As ListViewItem
        Dim objAssignment As Object
        Dim Allow_Deny As Boolean
        Dim Assigment_Index As Integer = 0
        Dim Target_ListView As ListView
        Dim Item_Already_Exist As Boolean = False
        Task_Node.Checked = False
        ' This first clone gets a white background, so a re-added task no longer looks allowed or
        ' denied.
        objItem = DirectCast(Task_Node.Clone, ListViewItem)
        objItem.BackColor = Color.White
        ' Load_Tasks keeps assigned tasks in Not_Assigned_ListView, so a task is re-added only if
        ' an earlier add had removed it.
        For Each item As Object In Not_Assigned_ListView.Items
            If item.text = objItem.Text Then
                Item_Already_Exist = True
            End If
        Next

        If Not Item_Already_Exist Then
            Not_Assigned_ListView.Items.Add(objItem)
        End If

        ' A second clone keeps the original colour, which decides the allow or deny flag and the
        ' colour match below.
        objItem = DirectCast(Task_Node.Clone, ListViewItem)
        Assigned_ListView.Items.Remove(Task_Node)
        If System_RadioButton.Checked Then
            SOLMEREN_Deploy_Form.System_Assign_Task_Select.Text = objItem.Text
            Target_ListView = SOLMEREN_Deploy_Form.System_Assign_Listview
        Else
            SOLMEREN_Deploy_Form.User_Assign_Task_Select.Text = objItem.Text
            Target_ListView = SOLMEREN_Deploy_Form.User_Assign_Listview
        End If

        ' Any colour other than LightGreen counts as deny.
        Allow_Deny = objItem.BackColor = System.Drawing.Color.LightGreen

        Assigment_Index = 0
        ' The counter is incremented before the test, so it is one-based. A match on the third row
        ' passes index 2 to Save_Task_Assignment.
        For Each objAssignment In Target_ListView.Items
            Assigment_Index += 1
            If (CType(objAssignment.backcolor, Color) = objItem.BackColor) And _
               (objAssignment.subitems(1).text.toupper = Schedule_Object.ToUpper) And _
               (objAssignment.subitems(2).text.toupper = The_Query_Value.ToUpper) Then

                ' Called with Nothing in place of a value for that position, using the same
                ' schedule object and allow or deny flag as the row.
                Save_Task_Assignment(System_RadioButton.Checked, Task_Node.Text, Schedule_Object, Nothing, Allow_Deny, Assigment_Index - 1)
                ' Late-bound call to the ListViewItem's Remove, taking the row out of the main
                ' form's list view.
                objAssignment.remove()
            End If
        Next
        Return True

    End Function
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles Exit_Button.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Places this form 30 pixels below the main form, or below Task_Form when that is visible.
    ''' Task_Form is also disabled until FormClosing enables it again.
    ''' </summary>
    Private Sub Assign_Direct_form_Load(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) Handles Me.Load
        If SOLMEREN_Deploy_Form.Visible Then
            Me.Top = SOLMEREN_Deploy_Form.Top + 30
            Me.Left = SOLMEREN_Deploy_Form.Left
        End If
        If Task_Form.Visible Then
            Me.Top = Task_Form.Top + 30
            Me.Left = Task_Form.Left
            Task_Form.Enabled = False
        End If
        Me.Visible = True
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Adds every checked or selected unassigned task as Allow, then scrolls Assigned_ListView to
    ''' the last one handled.
    ''' </summary>
    Private Sub Assign_Allow_Add_Button_Click(ByVal sender As System.Object, _
                                              ByVal e As System.EventArgs) Handles Assign_Allow_Add_Button.Click
        Dim The_Selected_Object As String = ""
        For Each Task As Object In Not_Assigned_ListView.Items
            If Task.checked Or Task.selected Then
                Add_Direct_Assignment(True, Task)
                The_Selected_Object = Task.text
            End If
        Next
        Assigned_ListView.Sort()
        Not_Assigned_ListView.Sort()
        ' FindItemWithText matches items whose text starts with the string, so a task whose name
        ' begins with the same text can be the one scrolled to.
        If Not Assigned_ListView.FindItemWithText(The_Selected_Object) Is Nothing Then
            Assigned_ListView.EnsureVisible(Assigned_ListView.FindItemWithText(The_Selected_Object).Index)
        End If
    End Sub

    Private Sub Assign_Deny_Add_Button_Click(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles Assign_Deny_Add_Button.Click
        Dim The_Selected_Object As String = ""
        For Each Task As Object In Not_Assigned_ListView.Items
            If Task.checked Or Task.selected Then
                Add_Direct_Assignment(False, Task)
                The_Selected_Object = Task.text
            End If
        Next
        Assigned_ListView.Sort()
        Not_Assigned_ListView.Sort()
        If Not Assigned_ListView.FindItemWithText(The_Selected_Object) Is Nothing Then
            Assigned_ListView.EnsureVisible(Assigned_ListView.FindItemWithText(The_Selected_Object).Index)
        End If
    End Sub

    ''' <summary>
    ''' Removes only checked or selected rows that were assigned directly to this target; rows whose
    ''' second column holds a different value are skipped.
    ''' </summary>
    Private Sub Assign_Remove_Button_Click(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles Assign_Remove_Button.Click
        Dim The_Selected_Object As String = ""
        For Each TaskNode As ListViewItem In Assigned_ListView.Items
            If (TaskNode.Checked = True Or TaskNode.Selected = True) And TaskNode.SubItems(1).Text.ToUpper = The_Query_Value.ToUpper Then
                Remove_Assignment(TaskNode)
                The_Selected_Object = TaskNode.Text
            End If
        Next
        Assigned_ListView.Sort()
        Not_Assigned_ListView.Sort()
        If Not The_Selected_Object Is Nothing Then
            ' The name searched for is in Not_Assigned_ListView, because Remove_Assignment re-adds
            ' the task whenever it is missing.
            Not_Assigned_ListView.EnsureVisible(Not_Assigned_ListView.FindItemWithText(The_Selected_Object).Index)
        End If
    End Sub

    ''' <summary>
    ''' Chooses the ini and the column caption for system or user tasks, and reloads only after
    ''' Target has set a node.
    ''' </summary>
    Private Sub System_RadioButton_CheckedChanged(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) Handles System_RadioButton.CheckedChanged

        If System_RadioButton.Checked Then
            The_Ini = System_Ini
            If Not_Assigned_ListView.Columns.Count > 0 Then Not_Assigned_ListView.Columns(0).Text = "All System Tasks"
        Else
            The_Ini = User_Ini
            If Not_Assigned_ListView.Columns.Count > 0 Then Not_Assigned_ListView.Columns(0).Text = "All User Tasks"
        End If
        If Not The_Client Is Nothing Then
            Load_Tasks(System_RadioButton.Checked)
        End If

    End Sub

    ''' <summary>
    ''' Widens Assigned_ListView to end 3 pixels before the add button, and gives
    ''' Not_Assigned_ListView the same width.
    ''' </summary>
    Private Sub Assign_Direct_form_Resize(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) Handles Me.Resize

        Assigned_ListView.Width = Assign_Allow_Add_Button.Location.X - Assigned_ListView.Location.X - 3
        Not_Assigned_ListView.Width = Assigned_ListView.Width
        ' Column 0 takes two thirds less 21 pixels and column 1 the rest less 21. At a width of
        ' 300 that gives 179 and 100.
        Assigned_ListView.Columns(0).Width = Assigned_ListView.Width / 3 * 2 - 21
        Assigned_ListView.Columns(1).Width = Assigned_ListView.Width - Assigned_ListView.Columns(0).Width - 21
        Not_Assigned_ListView.Columns(0).Width = Not_Assigned_ListView.Width - 21
    End Sub

    ''' <summary>
    ''' Opens a new Task_Form in Add mode for the current system or user ini, with an empty task
    ''' location, and links it back to this form through Calling_Form.
    ''' </summary>
    Private Sub Task_Context_Add_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles Task_Context_Add.Click
        Dim the_Form As Task_Form = New Task_Form
        Dim The_Listview As ListView

        If Assigned_ListView.Focused Then
            The_Listview = Assigned_ListView
        Else
            The_Listview = Not_Assigned_ListView
        End If
        the_Form.Flag_Action_Type = Task_Form.Task_Action_Types.Add
        If System_RadioButton.Checked Then
            the_Form.The_Ini = System_Ini
            the_Form.Flag_System_Task = True
            the_Form.The_Task_Location = ""
        Else
            the_Form.The_Ini = User_Ini
            the_Form.Flag_System_Task = False
            the_Form.The_Task_Location = ""
        End If

        the_Form.Calling_Form = Me
        the_Form.Visible = True
        the_Form.Select()

    End Sub

    ''' <summary>
    ''' Opens Task_Form in Modify mode for the focused item of whichever list has focus
    ''' (Not_Assigned_ListView otherwise). That item must exist, since its text is read for the
    ''' location and the task name.
    ''' </summary>
    Private Sub Task_Context_Edit_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles Task_Context_Edit.Click
        Dim the_Form As Task_Form = New Task_Form
        Dim The_Listview As ListView

        If Assigned_ListView.Focused Then
            The_Listview = Assigned_ListView
        Else
            The_Listview = Not_Assigned_ListView
        End If
        the_Form.Flag_Action_Type = Task_Form.Task_Action_Types.Modify
        If System_RadioButton.Checked Then
            the_Form.The_Ini = System_Ini
            the_Form.Flag_System_Task = True
            ' The production location is looked up from the system or user flag and the task name.
            the_Form.The_Task_Location = Get_Task_Production_Location(System_RadioButton.Checked, The_Listview.FocusedItem.Text)
        Else
            the_Form.The_Ini = User_Ini
            the_Form.Flag_System_Task = False
            the_Form.The_Task_Location = Get_Task_Production_Location(System_RadioButton.Checked, The_Listview.FocusedItem.Text)
        End If

        the_Form.Calling_Form = Me
        the_Form.Select_Task.Text = The_Listview.FocusedItem.Text
        the_Form.Visible = True
        the_Form.Select()
    End Sub

    ''' <summary>
    ''' Passes the focused task's name and the system or user flag to the main form's Task_Delete.
    ''' </summary>
    Private Sub Task_Context_Delete_Click(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles Task_Context_Delete.Click
        Dim The_Listview As ListView

        If Assigned_ListView.Focused Then
            The_Listview = Assigned_ListView
        Else
            The_Listview = Not_Assigned_ListView
        End If
        SOLMEREN_Deploy_Form.Task_Delete(System_RadioButton.Checked, The_Listview.FocusedItem.Text)

    End Sub

    ''' <summary>
    ''' Opens SChedulex_form in a global redeploy mode for the first selected task; at least one
    ''' item must be selected in the list chosen.
    ''' </summary>
    Private Sub Task_Context_Redeploy_Click(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles Task_Context_Redeploy.Click
        Dim the_Form As New SChedulex_form
        Dim The_Listview As ListView

        If Assigned_ListView.Focused Then
            The_Listview = Assigned_ListView
        Else
            The_Listview = Not_Assigned_ListView
        End If
        If System_RadioButton.Checked Then
            the_Form.Redeploy_Mode = SChedulex_form.Redeploy_Modes.Global_System_Mode
            the_Form.Client_Name = "All Systems"
            the_Form.Task_Name = The_Listview.SelectedItems(0).Text
        Else
            the_Form.Redeploy_Mode = SChedulex_form.Redeploy_Modes.Global_User_Mode
            the_Form.Client_Name = "All Users"
            the_Form.Task_Name = The_Listview.SelectedItems(0).Text
        End If

        the_Form.Visible = True
        the_Form.Focus()

    End Sub

    ''' <summary>
    ''' Hands the first selected task to the main form's assignment tab and brings that form
    ''' forward.
    ''' </summary>
    Private Sub Task_Context_Assign_Click(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles Task_Context_Assign.Click
        Dim The_Listview As ListView

        If Assigned_ListView.Focused Then
            The_Listview = Assigned_ListView
        Else
            The_Listview = Not_Assigned_ListView
        End If
        ' Tab index 1 of Main_Tabpage is opened, then sub-tab 0 for system tasks or 1 for user
        ' tasks.
        SOLMEREN_Deploy_Form.Main_Tabpage.SelectedIndex = 1
        If System_RadioButton.Checked Then
            SOLMEREN_Deploy_Form.Assignments_TabControl.SelectedIndex = 0
        Else
            SOLMEREN_Deploy_Form.Assignments_TabControl.SelectedIndex = 1
        End If

        SOLMEREN_Deploy_Form.System_Assign_Task_Select.Text = The_Listview.SelectedItems(0).Text
        SOLMEREN_Deploy_Form.User_Assign_Task_Select.Text = The_Listview.SelectedItems(0).Text
        ' The main form is moved 30 pixels below this one and enabled, so it accepts input while
        ' this form stays open.
        SOLMEREN_Deploy_Form.Top = Me.Top + 30
        SOLMEREN_Deploy_Form.Left = Me.Left
        SOLMEREN_Deploy_Form.Enabled = True
        SOLMEREN_Deploy_Form.BringToFront()
        SOLMEREN_Deploy_Form.Focus()
    End Sub

    ''' <summary>
    ''' Enables Remove only if some selected or checked row was assigned directly to this target,
    ''' using the same column-1 test as the Remove button.
    ''' </summary>
    Private Sub Assigned_ListView_SelectedIndexChanged(ByVal sender As Object, _
                                                       ByVal e As System.EventArgs) Handles Assigned_ListView.SelectedIndexChanged
        Assign_Remove_Button.Enabled = False
        For Each objItem As ListViewItem In Assigned_ListView.SelectedItems
            If objItem.SubItems(1).Text.ToUpper = The_Query_Value.ToUpper Then
                Assign_Remove_Button.Enabled = True
            End If
        Next
        For Each objItem As ListViewItem In Assigned_ListView.CheckedItems
            If objItem.SubItems(1).Text.ToUpper = The_Query_Value.ToUpper Then
                Assign_Remove_Button.Enabled = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs the same check when a checkbox changes, so checking a row can enable Remove without
    ''' selecting it.
    ''' </summary>
    Private Sub Assigned_ListView_CheckedIndexChanged(ByVal sender As Object, _
                                                      ByVal e As System.EventArgs) Handles Assigned_ListView.ItemChecked
        Assign_Remove_Button.Enabled = False
        For Each objItem As ListViewItem In Assigned_ListView.SelectedItems
            If objItem.SubItems(1).Text.ToUpper = The_Query_Value.ToUpper Then
                Assign_Remove_Button.Enabled = True
            End If
        Next
        For Each objItem As ListViewItem In Assigned_ListView.CheckedItems
            If objItem.SubItems(1).Text.ToUpper = The_Query_Value.ToUpper Then
                Assign_Remove_Button.Enabled = True
            End If
        Next
    End Sub

End Class
End Namespace
