' Collects the value for one assignment rule of a task and saves it. The rule is based on the item
' selected in a caller-supplied list view. Before showing the dialog, the caller sets The_Task,
' The_Select_ListView (with an item selected), Add_Allow and System_Assignment. Load reads the
' first selected item, words the prompt and fills the combo box with candidate values. OK hands
' the rule to either the system or the user assignment panel and then saves all of the task's
' assignments. Option Compare Text makes the = and Select Case string comparisons in this file
' case-insensitive.
Option Compare Text
Option Explicit On
Option Infer Off
Option Strict On

Namespace SysaTec
Public Class Assign_Dialog

    Private _The_Ini As String
    Private _The_Task As String
    ''' <summary>
    ''' Load and OK_Button_Click both read SelectedItems(0), so at least one item must be selected
    ''' before the dialog loads; an empty selection throws.
    ''' </summary>
    Private _The_Select_ListView As Windows.Forms.ListView
    Private _The_Assignments_ListView As Windows.Forms.ListView
    ''' <summary>
    ''' Passed unchanged as the first argument of Add_Direct_Assignment.
    ''' </summary>
    Private _Add_Allow As Boolean
    ''' <summary>
    ''' True routes the rule to Assign_System_Panel, False to Assign_User_Panel; it is also passed
    ''' to Save_All_Task_Assignments and Get_Sch_Obj_Available_Values.
    ''' </summary>
    Private _System_Assignment As Boolean

    Public Property The_Ini() As String
        Get
            Return _The_Ini
        End Get
        Set(ByVal value As String)
            _The_Ini = value
        End Set
    End Property
    Public Property The_Task() As String
        Get
            Return _The_Task
        End Get
        Set(ByVal value As String)
            _The_Task = value
        End Set
    End Property
    Public Property The_Select_ListView() As Windows.Forms.ListView
        Get
            Return _The_Select_ListView
        End Get
        Set(ByVal value As Windows.Forms.ListView)
            _The_Select_ListView = value
        End Set
    End Property
    Public Property The_Assignments_ListView() As Windows.Forms.ListView
        Get
            Return _The_Assignments_ListView
        End Get
        Set(ByVal value As Windows.Forms.ListView)
            _The_Assignments_ListView = value
        End Set
    End Property
    Public Property Add_Allow() As Boolean
        Get
            Return _Add_Allow
        End Get
        Set(ByVal value As Boolean)
            _Add_Allow = value
        End Set
    End Property
    Public Property System_Assignment() As Boolean
        Get
            Return _System_Assignment
        End Get
        Set(ByVal value As Boolean)
            _System_Assignment = value
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click

        ' Under the STD license type, a domain group or organizational unit rule is not added or
        ' saved; the License form is shown and the dialog closes without setting DialogResult.
        If My.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.License_Type = Preferences_Class.License_Types.STD And _
        (The_Select_ListView.SelectedItems(0).Text.ToUpper = "Domain Group".ToUpper Or The_Select_ListView.SelectedItems(0).Text.ToUpper = "Domain Group".ToUpper Or The_Select_ListView.SelectedItems(0).Text.ToUpper = "Domain Organizational Unit".ToUpper) Then

            My.Forms.License.Visible = True
            Close()

        Else

            ' The chosen panel reloads its task scheduling data before the rule is added and
            ' saved; the same flag picks the panel in each of the three steps.
            If System_Assignment = True Then
                My.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Load_Task_Scheduling_Data()
            Else
                My.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Load_Task_Scheduling_Data()
            End If

            ' The value is saved as typed, so it may be a wildcard pattern such as "*". The panel
            ' adds the rule to its grid of the task's assignments.
            If System_Assignment = True Then
                My.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Add_Direct_Assignment(Add_Allow, The_Task, The_Select_ListView.SelectedItems(0).Text, Available_Values_ComboBox.Text)
            Else
                My.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Add_Direct_Assignment(Add_Allow, The_Task, The_Select_ListView.SelectedItems(0).Text, Available_Values_ComboBox.Text)
            End If
            ' The stored assignments for the task are wiped first, then rewritten from the grid,
            ' so the saved set mirrors the grid.
            Save_All_Task_Assignments(System_Assignment, The_Task)

            ' Set only after the save call returns, so a failed save leaves DialogResult
            ' unchanged.
            DialogResult = DialogResult.OK

            Close()

        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        'Close the dialog box with no action
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' The import form takes priority: if it is visible, only it is re-enabled and
    ''' SOLMEREN_Deploy_Form keeps its current Enabled state.
    ''' </summary>
    Private Sub Assign_Dialog_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Re-enable SOLMEREN_Deploy form when this form closes
        If My.Forms.Import_Task_Form.Visible = True Then
            My.Forms.Import_Task_Form.Enabled = True
        Else
            My.Forms.SOLMEREN_Deploy_Form.Enabled = True
        End If
    End Sub

    Private Sub Assign_Dialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim Instruction_Text As String
        Dim Description_Text As String
        Dim Selected_Text As String
        Dim Display_Name As String

        'Optionally position the form at the form that called it
        Me.Cursor = Cursors.WaitCursor
        ' The dialog is placed 30 pixels below the main form's top edge, left-aligned with it, and
        ' the main form stays disabled until FormClosing.
        If My.Forms.SOLMEREN_Deploy_Form.Visible = True Then
            Me.Top = My.Forms.SOLMEREN_Deploy_Form.Top + 30
            Me.Left = My.Forms.SOLMEREN_Deploy_Form.Left
            My.Forms.SOLMEREN_Deploy_Form.Enabled = False
        End If

        Me.Visible = True
        Me.Focus()

        'Customize the form according to the type of assignment being made
        If The_Select_ListView.SelectedItems.Item(0).Text.ToUpper.StartsWith("IS INSTALLED - ") = True Then
            'Collect substring from isinstalled display name to allow a True or False to be 
            'entered for that particular display name  
            Display_Name = The_Select_ListView.SelectedItems.Item(0).Text.Substring("IS INSTALLED - ".Length)
            ' The prefix is removed by length after an upper-case test, so any casing works; for
            ' example "Is Installed - Reader" gives Display_Name "Reader". Only True or False is
            ' offered, with True preset so OK starts enabled.
            Instruction_Label.Text = ControlChars.CrLf & _
                                      ControlChars.CrLf & _
                                      """True"" if the System Task """ & Display_Name & """ has been deployed to the computer"
            Available_Values_ComboBox.Items.Add("True")
            Available_Values_ComboBox.Items.Add("False")
            Available_Values_ComboBox.Text = "True"

        Else

            ' This general prompt stays on the label except in the domain group and organizational
            ' unit cases, which replace it with Instruction_Text.
            Description_Text = "Input value you want to query """ & _
                                The_Select_ListView.SelectedItems.Item(0).Text & _
                                    """ for." & ControlChars.CrLf & _
                                    ControlChars.CrLf & _
                                    "Wildcards Allowed:" & ControlChars.CrLf & _
                                    "   *  Replaces one or more characters" & ControlChars.CrLf & _
                                    "   %  Replaces one character only" & ControlChars.CrLf & _
                                    "   #  Replaces one numeric character only" & ControlChars.CrLf & _
                                    ControlChars.CrLf

            Instruction_Text = ControlChars.CrLf & _
                                ControlChars.CrLf & _
                                "Select a value to query """ & _
                                The_Select_ListView.SelectedItems.Item(0).Text & _
                                    """ for."

            Instruction_Label.Text = Description_Text
            ' Upper-cased text is matched against upper-cased labels and plain upper-case
            ' literals.
            Selected_Text = The_Select_ListView.SelectedItems.Item(0).Text.ToUpper

            'Populate combo box for Available Values
            Select Case Selected_Text

                Case "Domain Group".ToUpper

                    ' Group and OU cases set no default text, so OK stays disabled until a value
                    ' is chosen or typed.
                    Available_Values_ComboBox.Items.Clear()
                    Instruction_Label.Text = Instruction_Text

                    For Each Temp_ListViewItem As ListViewItem In My.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_Group_Cache.Items
                        If Temp_ListViewItem.Text.Trim <> "" Then
                            Available_Values_ComboBox.Items.Add(Temp_ListViewItem.Text)
                        End If
                    Next

                Case "Domain Group".ToUpper

                    Available_Values_ComboBox.Items.Clear()
                    Instruction_Label.Text = Instruction_Text

                    For Each Temp_ListViewItem As ListViewItem In My.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_Group_Cache.Items
                        If Temp_ListViewItem.Text.Trim <> "" Then
                            Available_Values_ComboBox.Items.Add(Temp_ListViewItem.Text)
                        End If
                    Next

                Case "Domain Organizational Unit".ToUpper

                    Available_Values_ComboBox.Items.Clear()
                    Instruction_Label.Text = Instruction_Text

                    For Each Temp_ListViewItem As ListViewItem In My.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_OU_Cache.Items
                        If Temp_ListViewItem.Text.Trim <> "" Then
                            Available_Values_ComboBox.Items.Add(Temp_ListViewItem.Text)
                        End If
                    Next

                ' Computer and user cases preset "*" so OK is enabled at once, and they list the
                ' cached names, skipping blank ones.
                Case "PC_COMPUTERNAME"

                    Available_Values_ComboBox.Text = "*"

                    For Each Temp_ListViewItem As ListViewItem In My.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_Computer_Cache.Items
                        If Temp_ListViewItem.Text.Trim <> "" Then
                            Available_Values_ComboBox.Items.Add(Temp_ListViewItem.Text)
                        End If
                    Next

                Case "USERNAME"

                    Available_Values_ComboBox.Text = "*"

                    For Each Temp_ListViewItem As ListViewItem In My.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_User_Cache.Items
                        If Temp_ListViewItem.Text.Trim <> "" Then
                            Available_Values_ComboBox.Items.Add(Temp_ListViewItem.Text)
                        End If
                    Next

                ' Any other item gets only the "*" default plus whatever the available-values
                ' lookup returns.
                Case Else

                    'Default behavior
                    Available_Values_ComboBox.Text = "*"
            End Select

            'Fetch Available Values for the chosen Sch Obj function and insert them into the combo box
            Available_Values_ComboBox.Sorted = False
            ' Spot inserts the looked-up values at the top, in their returned order and ahead of
            ' cached names; with Sorted off the positions hold. For example, returned {"A","","B"}
            ' with cached {"X"} gives A, B, X, because the empty entry is skipped and does not
            ' advance Spot.
            Dim Spot As Integer = 0
            For Each Temp_Item As String In Get_Sch_Obj_Available_Values(System_Assignment, The_Select_ListView.SelectedItems.Item(0).Text)
                If Temp_Item <> "" Then
                    Available_Values_ComboBox.Items.Insert(Spot, Temp_Item)
                    Spot += 1
                End If
            Next
        End If

        ' Whitespace-only text disables OK here, while the TextChanged handler tests only for an
        ' exactly empty string.
        If Available_Values_ComboBox.Text.Trim <> "" Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False

        End If

        Available_Values_ComboBox.Focus()
        ' Enter in the combo box then triggers OK once text is present.
        AcceptButton = OK_Button
        Cancel_Button = Cancel_Button

        ' The form is shown and raised again after filling, then the wait cursor set at the start
        ' of Load is cleared.
        Me.Visible = True
        Me.Focus()
        Me.BringToFront()

        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Raised both by typing and by picking a list entry, so OK's state follows every change of the
    ''' value.
    ''' </summary>
    Private Sub Available_Values_ComboBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Available_Values_ComboBox.TextChanged
        'Intercept all of the blank options here and disable the OK_Button in those cases
        If Available_Values_ComboBox.Text = "" Then
            OK_Button.Enabled = False
        Else
            OK_Button.Enabled = True
            AcceptButton = OK_Button
        End If

    End Sub


End Class
End Namespace
