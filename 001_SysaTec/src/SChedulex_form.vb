' Lets an operator pick a deployment context, a task and a starting subtask, then records that
' those subtask items should be redeployed. Redeploy_Mode and Client_Name must be set before the
' form loads, because Load uses both to build the context list. Choosing a context refills the
' task list, and choosing a task refills the item list from the task ini file and the per-client
' ini file. Checking an item checks it and every later item, and Apply turns that run into a
' single starting number for the save routine. While the form is open it disables the deploy and
' task forms, and it enables them again when it closes.
Imports System.Collections.Specialized
Namespace SysaTec
Public Class SChedulex_form

    ''' <summary>
    ''' Client the form works on; Load reads it to build the context entries and the headings, so it
    ''' is set through Client_Name before Show.
    ''' </summary>
    Private The_Client As String = ""
    Private The_Task As String = ""

    ''' <summary>
    ''' The two global modes redeploy to every assigned system or user, while the two single modes
    ''' target one client. Load treats both single modes the same way.
    ''' </summary>
    Public Enum Redeploy_Modes As Integer
        Global_System_Mode
        Global_User_Mode
        Single_System_Mode
        Single_User_Mode
    End Enum
    ''' <summary>
    ''' Read only in Load and in the handlers, so a caller has to change it before the form is
    ''' shown.
    ''' </summary>
    Public Redeploy_Mode As Redeploy_Modes = Redeploy_Modes.Single_System_Mode

#Region "Enable MDI"
    ''' <summary>
    ''' Counts the MDI child windows created so far, so the captions run "Window 1", "Window 2" and
    ''' so on.
    ''' </summary>
    Private m_ChildFormNumber As Integer

    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs)
        ' Create a new instance of the form and make it the MDI child.
        Dim ChildForm As New System.Windows.Forms.Form
        ' Setting MdiParent needs this form to be an MDI container, or WinForms throws.
        ChildForm.MdiParent = Me
        m_ChildFormNumber += 1
        ChildForm.Text = "Window " & m_ChildFormNumber
        ChildForm.Show()
    End Sub
#End Region

    Public Property [Client_Name]() As String
        Get
            Return [The_Client]
        End Get
        Set(ByVal value As String)
            [The_Client] = value
            ' Besides storing the name, refreshes the header, which shows the client name in
            ' quotes.
            Header_Label.Text = "Task Redeploy  -  """ & Me.[The_Client] & """"
        End Set
    End Property

    Public Property [Task_Name]() As String
        Get
            Return [The_Task]
        End Get
        Set(ByVal value As String)
            [The_Task] = value
            ' The header text is built from the client name, so it is recalculated here in the
            ' same form as in Client_Name.
            Header_Label.Text = "Task Redeploy  -  """ & Me.[The_Client] & """"
        End Set
    End Property

    Private Sub Redeploy_Form_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the disabling done in Load; closing by any route passes through here.
        SOLMEREN_Deploy_Form.Enabled = True
        Task_Form.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills the context box with one system entry and one entry per user ini found for the client.
    ''' The text formats "System - " and "User - &lt;name&gt; at &lt;client&gt;" are parsed again by
    ''' the other handlers, so they must stay in step.
    ''' </summary>
    Public Sub Set_Single_Context()
        Dim the_user_ini_file As String

        Select_Context.Items.Add("System - " & Me.The_Client)
        For Each the_user_ini_file In Get_All_User_Ini(Me.The_Client)
            Select_Context.Items.Add("User - " & Get_User_From_Ini(the_user_ini_file) & " at " & Me.The_Client)
        Next
        ' Selecting the first entry raises Select_Context.SelectedValueChanged, which fills the
        ' task list for the system context.
        Select_Context.SelectedIndex = 0
        Select_Context.Enabled = True
    End Sub

    Private Sub Redeploy_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim all_task_item_numbers As New StringCollection

        ' When both parent forms are visible the task form wins the placement, because its check
        ' runs second; each visible one is disabled until FormClosing.
        If SOLMEREN_Deploy_Form.Visible Then
            Me.Top = SOLMEREN_Deploy_Form.Top + 30
            Me.Left = SOLMEREN_Deploy_Form.Left
            SOLMEREN_Deploy_Form.Enabled = False
        End If

        If Task_Form.Visible Then
            Me.Top = Task_Form.Top + 30
            Me.Left = Task_Form.Left
            Task_Form.Enabled = False
        End If

        ' Apply stays off until the user checks an item in the list.
        Apply_Button.Enabled = False

        Select Case [Redeploy_Mode]
            Case Redeploy_Modes.Global_System_Mode
                SubHeader_Label.Text = "Select the System Task and optionally subtasks you want to redeploy to all assigned systems" & vbCrLf & _
                                       "Then press Apply"
                ' The single global entry starts with neither "System - " nor "User - ", so the
                ' handlers fall through to the Redeploy_Mode branches for it.
                Select_Context.Items.Add("All assigned Systems")
                Select_Context.SelectedIndex = 0
                Select_Context.Enabled = False
            Case Redeploy_Modes.Global_User_Mode
                SubHeader_Label.Text = "Select the User Task and optionally subtasks you want to redeploy to all assigned users" & vbCrLf & _
                                       "Then press Apply"
                Select_Context.Items.Add("All assigned Users")
                Select_Context.SelectedIndex = 0
                Select_Context.Enabled = False
            Case Redeploy_Modes.Single_System_Mode
                SubHeader_Label.Text = "Select the Task and optionally subtasks you want to redeploy to the System " & _
                                       """" & The_Client & """" & " or to a User at the System" & vbCrLf & _
                                       "Then press Apply"
                Set_Single_Context()
            Case Redeploy_Modes.Single_User_Mode
                SubHeader_Label.Text = "Select the Task and optionally subtasks you want to redeploy to the System " & _
                                       """" & The_Client & """" & " or to a User at the System" & vbCrLf & _
                                       "Then press Apply"
                Set_Single_Context()
        End Select

        ' Splits the width left after the fixed 100-pixel status column between name and
        ' description, e.g. a width of 500 gives 200 each. Column 3 holds the item number used for
        ' sorting and is hidden at width 0.
        Task_Items_ListView.Columns(0).Width = (Task_Items_ListView.Width - 100) / 2
        Task_Items_ListView.Columns(1).Width = (Task_Items_ListView.Width - 100) / 2
        Task_Items_ListView.Columns(2).Width = 100
        Task_Items_ListView.Columns(3).Width = 0
    End Sub

    ''' <summary>
    ''' Resets every dependent control first, so stale tasks and items from the old context never
    ''' remain on screen.
    ''' </summary>
    Private Sub Select_Context_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Select_Context.SelectedValueChanged
        Dim the_task_names As Int32
        Dim the_task_name As String
        Dim the_task_ini_file As String = ""
        Dim the_user_ini_file As String = ""
        Dim all_task_names As New StringCollection
        Dim the_delete_later_string As StringEnumerator

        Apply_Button.Enabled = False
        Select_Task.Items.Clear()
        Select_Task.Text = ""
        Task_Items_ListView.Items.Clear()
        Task_Description_Text.Text = ""
        Enabled_Button.Checked = False
        Disabled_Button.Checked = False

        If Select_Context.Text.StartsWith("System - ") Then
            the_task_ini_file = System_Ini
            the_user_ini_file = Get_Client_System_Ini(Me.The_Client)
        ElseIf Select_Context.Text.StartsWith("User - ") Then
            the_task_ini_file = User_Ini
            the_user_ini_file = Get_Client_User_Ini(Me.The_Client, _
                                                    Select_Context.Text.Substring("User - ".Length, Select_Context.Text.LastIndexOf(" at ") - "User - ".Length))
        ElseIf Redeploy_Mode = Redeploy_Modes.Global_System_Mode Then
            the_task_ini_file = System_Ini
        ElseIf Redeploy_Mode = Redeploy_Modes.Global_User_Mode Then
            the_task_ini_file = User_Ini
        End If
        If Select_Context.Text.StartsWith("System - ") Or Select_Context.Text.StartsWith("User - ") Then
            ' Task names come from the Tasks section of the client's own ini file.
            the_task_names = Get_Ini_Keys("Tasks", all_task_names, "", the_user_ini_file)
            the_delete_later_string = all_task_names.GetEnumerator
            While the_delete_later_string.MoveNext
                the_task_name = the_delete_later_string.Current
                ' A task is skipped when the global task ini no longer lists it, which the
                ' sentinel default "Error_Not" detects.
                If Get_Ini("Tasks", the_task_name, "Error_Not", the_task_ini_file) = "Error_Not" Then
                    Continue While
                End If

                Select_Task.Items.Add(the_task_name)
                Select_Task.SelectedIndex = 0
            End While

        ElseIf Redeploy_Mode = Redeploy_Modes.Global_System_Mode Then
            ' In the global modes the tasks are copied from the deploy form's list view, and the
            ' task passed in through Task_Name is then preselected by its text.
            For Each the_list_item As ListViewItem In _
                    SOLMEREN_Deploy_Form.System_Task_ListView.Items
                Select_Task.Items.Add(the_list_item.Text)
            Next
            Select_Task.Text = The_Task

        ElseIf Redeploy_Mode = Redeploy_Modes.Global_User_Mode Then
            For Each the_list_item As ListViewItem In _
                    SOLMEREN_Deploy_Form.User_Task_ListView.Items
                Select_Task.Items.Add(the_list_item.Text)
            Next
            Select_Task.Text = The_Task
        End If
    End Sub

    ''' <summary>
    ''' Fills the description, the enabled state and the subtask rows for the selected task in the
    ''' current context.
    ''' </summary>
    Private Sub Select_Task_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Select_Task.SelectedValueChanged
        Dim the_task_item_string As String
        Dim the_task_item_string_number As String
        Dim all_task_items As New StringCollection
        Dim the_task_ini_file As String = ""
        Dim the_user_ini_file As String = ""
        Dim system_global As Boolean
        Dim the_column_sorter As ListViewColumnSorter
        Dim the_last_deployed_task As String

        Apply_Button.Enabled = False
        Task_Items_ListView.Items.Clear()
        Task_Description_Text.Text = ""
        Enabled_Button.Checked = False
        Disabled_Button.Checked = False

        If Select_Context.Text.StartsWith("System - ") Then
            the_task_ini_file = System_Ini
            the_user_ini_file = Get_Client_System_Ini(Me.The_Client)
            system_global = True
        ElseIf Select_Context.Text.StartsWith("User - ") Then
            the_task_ini_file = User_Ini
            the_user_ini_file = Get_Client_User_Ini(Me.The_Client, _
                                                    Select_Context.Text.Substring("User - ".Length, Select_Context.Text.LastIndexOf(" at ") - "User - ".Length))
            system_global = False
        ElseIf Redeploy_Mode = Redeploy_Modes.Global_System_Mode Then
            the_task_ini_file = System_Ini
        ElseIf Redeploy_Mode = Redeploy_Modes.Global_User_Mode Then
            the_task_ini_file = User_Ini
        End If

        Task_Description_Text.Text = Get_Ini(Select_Task.Text, "Description", "No Description", the_task_ini_file)
        ' The status check ignores case, and a missing Status key counts as disabled.
        Enabled_Button.Checked = Get_Ini(Select_Task.Text, "Status", "Disabled", the_task_ini_file).ToUpper = "ENABLED"
        Disabled_Button.Checked = Not Enabled_Button.Checked
        all_task_items = Get_All_Task_Items(the_task_ini_file, Select_Task.Text)
        For Each the_task_item_string In all_task_items
            Dim the_item As ListViewItem
            ' The item number is the text after the last underscore of each item string, e.g.
            ' "x_SubTask_7" gives "7".
            the_task_item_string_number = the_task_item_string.Substring(the_task_item_string.LastIndexOf("_") + 1)
            the_item = New ListViewItem(Get_Ini(Select_Task.Text, _
                                                "_SubTask_Name_" & the_task_item_string_number, _
                                                "Error", _
                                                the_task_ini_file))
            the_item.SubItems.Add(Get_Ini(Select_Task.Text, _
                                          "_SubTask_Description_" & the_task_item_string_number, _
                                          "No Description", _
                                          the_task_ini_file))

            ' The client ini stores, per task, the highest item number already deployed, with "0"
            ' meaning none.
            the_last_deployed_task = Get_Ini("Tasks", Select_Task.Text, "0", the_user_ini_file)
            ' Val compares the values as numbers: with a last deployed value of 5, item 3 shows
            ' "Deploy OK" and item 7 shows "Deploy Scheduled".
            If Val(the_last_deployed_task) >= Val(the_task_item_string_number) Then
                the_item.SubItems.Add("Deploy OK")
            Else
                the_item.SubItems.Add("Deploy Scheduled")
            End If
            ' The hidden fourth column keeps the item number, which Apply reads back and the
            ' sorter orders by.
            the_item.SubItems.Add(the_task_item_string_number)
            Task_Items_ListView.Items.Add(the_item)
        Next
        the_column_sorter = New ListViewColumnSorter
        the_column_sorter.SortColumn = 3
        the_column_sorter.Order = SortOrder.Ascending
        Task_Items_ListView.ListViewItemSorter = the_column_sorter
        Task_Items_ListView.Sort()
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the item changes, so Items(e.Index).Checked still holds the old state
    ''' and its negation is the new one. Items before the clicked one are set unchecked, and the
    ''' clicked item and all after it get the new state. Checking item 3 of 5 therefore checks 3 to
    ''' 5, while unchecking any item clears them all.
    ''' </summary>
    Private Sub Task_Items_ListView_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles Task_Items_ListView.ItemCheck
        Dim set_check As Boolean = False

        ' Apply is enabled only when the click checks an item.
        Apply_Button.Enabled = Not Task_Items_ListView.Items(e.Index).Checked
        ' The handler is detached while it sets the other items, otherwise each assignment would
        ' raise ItemCheck again and recurse.
        RemoveHandler Task_Items_ListView.ItemCheck, AddressOf Task_Items_ListView_ItemCheck
        For Each the_current_item In Task_Items_ListView.Items
            If the_current_item.index = e.Index Then
                set_check = Not Task_Items_ListView.Items(e.Index).Checked
            End If
            the_current_item.checked = set_check
        Next
        AddHandler Task_Items_ListView.ItemCheck, AddressOf Task_Items_ListView_ItemCheck
    End Sub

    Private Sub Task_Items_ListView_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Task_Items_ListView.Resize
        ' Keeps the same layout as Load when the list is resized: two equal flexible columns, a
        ' 100-pixel status column and a hidden number column.
        Task_Items_ListView.Columns(0).Width = (Task_Items_ListView.Width - 100) / 2
        Task_Items_ListView.Columns(1).Width = (Task_Items_ListView.Width - 100) / 2
        Task_Items_ListView.Columns(2).Width = 100
        Task_Items_ListView.Columns(3).Width = 0
    End Sub

    ''' <summary>
    ''' Works out the ini files and the user name the same way as the selection handlers, then saves
    ''' one boundary number taken from the checked run.
    ''' </summary>
    Private Sub Apply_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apply_Button.Click
        Dim the_first_set_item_sub_item As String
        Dim the_first_notset_item_sub_item As String
        Dim the_message As String = ""
        Dim the_task_ini_file As String = ""
        Dim the_user_ini_file As String = ""
        Dim system_global As Boolean = False
        Dim the_user_name As String

        the_first_set_item_sub_item = Nothing
        the_first_notset_item_sub_item = Nothing
        the_user_name = Nothing
        If Select_Context.Text.StartsWith("System - ") Then
            system_global = True
            the_task_ini_file = System_Ini
            the_user_ini_file = Get_Client_System_Ini(Me.The_Client)
        ElseIf Select_Context.Text.StartsWith("User - ") Then
            system_global = False
            the_task_ini_file = User_Ini
            the_user_name = Select_Context.Text.Substring("User - ".Length, Select_Context.Text.LastIndexOf(" at ") - "User - ".Length)
            the_user_ini_file = Get_Client_User_Ini(Me.The_Client, the_user_name)
        ElseIf Redeploy_Mode = Redeploy_Modes.Global_System_Mode Then
            system_global = True
            the_task_ini_file = System_Ini
            the_user_name = Select_Context.Text
            the_user_ini_file = ""
        ElseIf Redeploy_Mode = Redeploy_Modes.Global_User_Mode Then
            system_global = False
            the_task_ini_file = User_Ini
            the_user_name = Select_Context.Text
            the_user_ini_file = ""
        End If

        ' With rows sorted and checks always forming a trailing run, the first checked row gives
        ' the first item to redeploy. The number of unchecked rows is overwritten on each pass, so
        ' it ends as the last unchecked row, the one just before that run.
        For Each the_current_item As ListViewItem In Task_Items_ListView.Items
            If the_current_item.Checked Then
                If the_first_set_item_sub_item = Nothing Then
                    the_first_set_item_sub_item = the_current_item.SubItems(3).Text
                End If

                ' Only the on-screen status changes here; the save happens after the loop.
                the_current_item.SubItems(2).Text = "Redeploy Scheduled"
            Else
                the_first_notset_item_sub_item = the_current_item.SubItems(3).Text
            End If
        Next
        ' "0" means there is no such row. Comparing a String with Nothing in VB is also true for
        ' "", so an empty number column gives "0" as well.
        If the_first_set_item_sub_item = Nothing Then
            the_first_set_item_sub_item = "0"
        End If

        If the_first_notset_item_sub_item = Nothing Then
            the_first_notset_item_sub_item = "0"
        End If

        If Redeploy_Mode = Redeploy_Modes.Global_System_Mode Or _
           Redeploy_Mode = Redeploy_Modes.Global_User_Mode Then

            ' The global save takes the first item to redeploy, e.g. with items 1 to 5 and 3 to 5
            ' checked it gets "3".
            Redeploy_Task_From_Value(system_global, Select_Task.Text, the_first_set_item_sub_item)
            If system_global Then
                the_message = "Task   : " & Select_Task.Text & vbCr & _
                              "Client : All Clients" & vbCr & vbCr & _
                              "Selected System Task Items will be redeployed to assigned clients at next agent restart"
            Else
                the_message = "Task   : " & Select_Task.Text & vbCr & _
                              "Client : All Clients" & vbCr & _
                              "User   : All Users" & vbCr & vbCr & _
                              "Selected User Task Items will be redeployed to assigned users the next time he or she logs on"
            End If

        ElseIf Redeploy_Mode = Redeploy_Modes.Single_System_Mode Or _
           Redeploy_Mode = Redeploy_Modes.Single_User_Mode Then

            ' The single-client save takes the last item that stays deployed instead: "2" in the
            ' same example, or "0" when every item is checked.
            Save_Task_Items_Redeployment(system_global, Me.The_Client, the_user_name, Select_Task.Text, the_first_notset_item_sub_item)
            If system_global Then
                the_message = "Task   : " & Select_Task.Text & vbCr & _
                              "Client : " & Me.The_Client & vbCr & vbCr & _
                              "Selected System Task Items will be redeployed to the client at next agent restart"
            Else
                the_message = "Task   : " & Select_Task.Text & vbCr & _
                              "Client : " & Me.The_Client & vbCr & _
                              "User   : " & the_user_name & vbCr & vbCr & _
                              "Selected User Task Items will be redeployed to the user the next time he or she logs on"
            End If

        End If
        ' Disabled again so the same selection is not saved twice without a new check.
        Apply_Button.Enabled = False
        MsgBox(the_message)

        ToolStripStatusLabel.Text = "Status: Redeployment Saved"

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit_Button.Click
        ' Close raises FormClosing, which re-enables the parent forms.
        Me.Close()
    End Sub

End Class
End Namespace
