' Fills the Systems table when the form loads, then shows the update rows for the system typed or
' picked in Systems_Updates_ComboBox, filtered by the checked radio button.
' Get_Selected_System_Updates is the one fetch path, and the combo box and radio button handlers
' call it only while the combo box is visible. Refresh reloads both tables and then calls it
' again. Grid mouse handlers select the row under the pointer, store its system name in
' SystemName_Gbl, and start an action or open a link on left-clicks. SystemsTableAdapter and the
' context menu are taken from SOLMEREN_Deploy_Form.
Namespace SysaTec
Public Class Inventory_Systems_Updates_Class
    Private Sub Inventory_Systems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Status_Label.Text = ""
        ' The grid shows the context menu owned by the deploy form's Systems_Panel, so
        ' right-clicks here open that shared menu.
        The_DataGridView.ContextMenuStrip = My.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_ContextMenu
        If SQL_Data_OK Then
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False
            ' Reuses the deploy form's adapter instance, and Refresh_Button_Click fills through
            ' that same instance.
            SystemsTableAdapter = My.Forms.SOLMEREN_Deploy_Form.SystemsTableAdapter
            SystemsTableAdapter.Fill(Asset_Dataset.Systems)
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        Else
            Status_Label.Text = "SQL DB not found. Or no access"
        End If
    End Sub

    Public Sub Get_Selected_System_Updates()
        If SQL_Data_OK Then
            Try
                ' All three branches refill WU_Sys for the same system name, and only the binding
                ' filter differs. For example, Managed shows only rows with IsManagedServer True.
                ' If no button is checked, nothing is fetched and the grid keeps its previous
                ' rows.
                If SysUpd_Managed_RadioButton.Checked = True Then
                    Sys_WUTableAdapter.FillBy_SystemName(Asset_Dataset.WU_Sys, Systems_Updates_ComboBox.Text)
                    SysWUBindingSource.Filter = "IsManagedServer = True"
                ElseIf SysUpd_MS_RadioButton.Checked = True Then
                    Sys_WUTableAdapter.FillBy_SystemName(Asset_Dataset.WU_Sys, Systems_Updates_ComboBox.Text)
                    SysWUBindingSource.Filter = "IsWindowsUpdate = True"
                ElseIf SysUpd_Both_RadioButton.Checked = True Then
                    Sys_WUTableAdapter.FillBy_SystemName(Asset_Dataset.WU_Sys, Systems_Updates_ComboBox.Text)
                    SysWUBindingSource.RemoveFilter()
                End If
                The_DataGridView.Refresh()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub Systems_Updates_ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Systems_Updates_ComboBox.SelectedIndexChanged
        ' The visibility check keeps the fetch from running while the combo box is hidden, for
        ' example during form setup.
        If Systems_Updates_ComboBox.Visible = True Then
            Get_Selected_System_Updates()
        End If
    End Sub

    Private Sub Systems_Updates_ComboBox_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Systems_Updates_ComboBox.VisibleChanged
        If Systems_Updates_ComboBox.Visible = True Then
            Get_Selected_System_Updates()
        End If
    End Sub

    Private Sub SysUpd_MS_RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SysUpd_MS_RadioButton.CheckedChanged
        If Systems_Updates_ComboBox.Visible = True Then
            Get_Selected_System_Updates()
        End If
    End Sub

    Private Sub SysUpd_Managed_RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SysUpd_Managed_RadioButton.CheckedChanged
        If Systems_Updates_ComboBox.Visible = True Then
            Get_Selected_System_Updates()
        End If
    End Sub

    Private Sub Sys_WU_DataGridView_ColumnDisplayIndexChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles The_DataGridView.ColumnDisplayIndexChanged
        ' Copies the new column order into User_Settings and marks the settings as changed.
        Get_DatagridView_Status(The_DataGridView, User_Settings.Columns_Sys_WU_DataGridView)
        User_Settings.Changes = True
    End Sub

    ''' <summary>
    ''' Both this handler and the_DataGridView_CellContentClick handle CellMouseDown, so a
    ''' right-click runs both. On a header cell, e.RowIndex is -1, so Rows throws and the catch
    ''' makes the click do nothing.
    ''' </summary>
    Private Sub Sys_WU_DataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles The_DataGridView.CellMouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Try
                The_DataGridView.CurrentCell = The_DataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex)
                The_DataGridView.Rows(e.RowIndex).Selected = True
                The_DataGridView.Focus()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Excel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Excel_Button.Click
        Export_DatagridView_Excel(The_DataGridView)
    End Sub

    Private Sub Refresh_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Refresh_Button.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False
            Status_Label.Text = "Read Data"
            Sys_WUTableAdapter.Fill(Asset_Dataset.WU_Sys)
            SystemsTableAdapter.Fill(Asset_Dataset.Systems)
            Status_Label.Text = "Data Read OK"
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            MsgBox("SQL Transaction Rollback" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
        ' Runs whether the reload succeeded or failed, so the grid returns to the selected
        ' system's rows under the current filter.
        Get_Selected_System_Updates()
    End Sub

    Private Sub the_DataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles The_DataGridView.CellMouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Try
                The_DataGridView.CurrentCell = The_DataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex)
                The_DataGridView.Rows(e.RowIndex).Selected = True
                The_DataGridView.Focus()
                ' Stores the clicked row's system name in SystemName_Gbl, where code outside this
                ' form can read it.
                SystemName_Gbl = The_DataGridView.Item("SystemName", e.RowIndex).Value
            Catch ex As Exception

            End Try
        End If

        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            Try
                ' Compares the clicked column's index with the indexes of the named columns, so
                ' clicks on any other column do nothing.
                Select Case e.ColumnIndex
                    Case The_DataGridView.Columns("SystemName").Index
                        Call Initiate_Action(True, The_DataGridView.Item("SystemName", e.RowIndex).Value, 22, Status_Label)

                    Case The_DataGridView.Columns("MoreInfoUrl").Index
                        Open_Web_Link(The_DataGridView.Item("MoreInfoURL", e.RowIndex).Value)

                End Select
            Catch ex As Exception
            End Try

        End If
    End Sub
End Class
End Namespace
