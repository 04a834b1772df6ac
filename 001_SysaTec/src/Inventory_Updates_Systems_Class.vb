' A Windows Forms screen that lists update entries and the systems linked to a chosen update. On
' load and on Refresh, WUTableAdapter fills the update list, but only when SQL_Data_OK is set.
' Changing the combo box selection or its visibility, or toggling the Both or MS radio button,
' reruns Get_Selected_Updates_Systems. That method fills WU_Sys for The_DataGridView with one of
' three title queries. Grid clicks pass the row's SystemName to shared actions, and Option Compare
' Text makes this file's string comparisons case-insensitive.
Option Compare Text

Namespace SysaTec
Public Class Inventory_Updates_Systems_Class

    Private Sub Inventory_Systems_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Status_Label.Text = ""
        ' The grid borrows the client context menu owned by another form's Systems_Panel, so
        ' right-clicks here show the same actions.
        Me.The_DataGridView.ContextMenuStrip = My.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_ContextMenu

        If SQL_Data_OK Then
            Me.Cursor = Cursors.WaitCursor
            ' Disabling the form while filling keeps the user from firing other handlers against a
            ' half-loaded binding source.
            Me.Enabled = False
            Me.WUTableAdapter.Fill_Update_List(Me.WUBindingSource.DataSource, False)

            Me.Cursor = Cursors.Default
            Me.Enabled = True
        Else
            Status_Label.Text = "SQL DB not found. Or no access"
        End If

    End Sub

    Public Sub Get_Selected_Updates_Systems()

        If SQL_Data_OK Then
            Try

                ' The combo text is the title filter and the checked radio button picks the query.
                ' If none is checked, nothing is filled and the grid keeps its previous rows.
                If UpdSys_Managed_RadioButton.Checked Then
                    Me.WU_SysTableAdapter.FillBy_Title_Managed(Me.Asset_Dataset.WU_Sys, Updates_Systems_ComboBox.Text)
                ElseIf UpdSys_MS_RadioButton.Checked Then
                    Me.WU_SysTableAdapter.FillBy_Title_MsUpdate(Me.Asset_Dataset.WU_Sys, Updates_Systems_ComboBox.Text)
                ElseIf UpdSys_Both_RadioButton.Checked Then
                    Me.WU_SysTableAdapter.FillBy_Title(Me.Asset_Dataset.WU_Sys, Updates_Systems_ComboBox.Text)
                End If
                The_DataGridView.Refresh()

            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Updates_Systems_ComboBox_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles Updates_Systems_ComboBox.SelectedIndexChanged
        If Updates_Systems_ComboBox.Visible Then Get_Selected_Updates_Systems()
    End Sub

    Private Sub Updates_Systems_ComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Updates_Systems_ComboBox.VisibleChanged
        ' VisibleChanged covers the moment the combo box appears, so its current selection is
        ' loaded without the user reselecting it.
        If Updates_Systems_ComboBox.Visible Then Get_Selected_Updates_Systems()
    End Sub

    Private Sub UpdSys_Both_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles UpdSys_Both_RadioButton.CheckedChanged
        If Updates_Systems_ComboBox.Visible Then Get_Selected_Updates_Systems()
    End Sub

    Private Sub UpdSys_MS_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles UpdSys_MS_RadioButton.CheckedChanged
        If Updates_Systems_ComboBox.Visible Then Get_Selected_Updates_Systems()
    End Sub


    Private Sub WU_Sys_DataGridView_ColumnDisplayIndexChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles The_DataGridView.ColumnDisplayIndexChanged
        ' The new column order is written into the user settings, and Changes is flagged so the
        ' layout counts as modified.
        Get_DatagridView_Status(The_DataGridView, User_Settings.Columns_WU_Title_DataGridView)
        User_Settings.Changes = True
    End Sub

    Private Sub Excel_Button_Click(sender As Object, e As EventArgs) Handles Excel_Button.Click
        Export_DatagridView_Excel(The_DataGridView)
    End Sub

    Private Sub Refresh_Button_Click(sender As Object, e As EventArgs) Handles Refresh_Button.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False
            Status_Label.Text = "Read Data"
            Me.WUTableAdapter.Fill_Update_List(Me.WUBindingSource.DataSource, False)
            ' The whole WU_Sys table is reloaded here, and the call after the Try block narrows it
            ' again to the current title and mode, even when the reload failed.
            Me.WU_SysTableAdapter.Fill(Me.Asset_Dataset.WU_Sys)
            Status_Label.Text = "Data Read OK"
            Me.Cursor = Cursors.Default
            Me.Enabled = True


        Catch ex As Exception
            MsgBox("SQL Transaction Rollback" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try
        Get_Selected_Updates_Systems()

    End Sub

    Private Sub the_DataGridView_CellContentClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles The_DataGridView.CellMouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Try
                ' Right-click makes the clicked cell current and selects its row, so the shared
                ' context menu acts on this system through SystemName_Gbl. A header click has row
                ' index -1, which throws, and the empty catch ignores it.
                The_DataGridView.CurrentCell = The_DataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex)
                The_DataGridView.Rows(e.RowIndex).Selected = True
                The_DataGridView.Focus()
                SystemName_Gbl = The_DataGridView("SystemName", e.RowIndex).Value
            Catch ex As Exception
            End Try
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Try
                ' Column indexes are looked up by name at click time, so the cases still match
                ' after the user reorders columns.
                Select Case e.ColumnIndex

                    Case The_DataGridView.Columns("SystemName").Index
                        Initiate_Action(True, The_DataGridView("SystemName", e.RowIndex).Value, Client_Actions.Inventory, Status_Label)

                    Case The_DataGridView.Columns("MoreInfoUrl").Index
                        Open_Web_Link(The_DataGridView("MoreInfoUrl", e.RowIndex).Value)

                End Select

            Catch ex As Exception

            End Try
        End If

    End Sub
End Class
End Namespace
