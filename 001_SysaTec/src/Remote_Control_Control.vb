' Loads and saves VNC remote-access settings, kept in a VNC_LAN and a VNC_Internet section of an
' INI file, and shows them in the form's controls. Load_Data must run first, because it sets the
' INI path that Data_Exist, Save_Data and Delete all read. Save_Data first overwrites every key
' through Delete, then writes values back only while the allow checkbox is ticked. The checkbox
' enables or disables both group boxes, both on load and whenever it changes.
Namespace SysaTec
Public Class Remote_Control_Control

    Property Flag_System_Task() As Boolean = True
    Property The_Task As String = Nothing
    Property The_Task_Item As String = Nothing
    Property The_User As String = Nothing
    Property The_System As String = Nothing


    ''' <summary>
    ''' Stays empty until Load_Data sets it, so call Load_Data before any other method here.
    ''' </summary>
    Private Property The_Ini As String = ""


    Public Function Load_Data() As Boolean

        Dim FunctionReturn As Boolean = True
        Dim Description As String = Nothing

        FunctionReturn = True

        The_Ini = Get_Global_Remote_Properties_Ini()

        ' When the file is missing, the controls get the same defaults that Get_Ini would have
        ' returned for missing keys.
        If FileOrDirExists(The_Ini) Then

            ' The stored text goes into a Boolean through Visual Basic's implicit conversion, so
            ' it has to read as True or False.
            Allow_VNC_CheckBox.Checked = Get_Ini("VNC_LAN", "VNC_Agent_Phane", "False", The_Ini)

            VNC_LAN_Repeater.Text = Get_Ini("VNC_LAN", "Repeater", "VNC-Repeater." & SOLMEREN_Forest, The_Ini)
            VNC_LAN_ServerPort.Text = Get_Ini("VNC_LAN", "Server", "5501", The_Ini)
            VNC_LAN_ViewerPort.Text = Get_Ini("VNC_LAN", "Viewer", "5901", The_Ini)

            VNC_Internet_Repeater.Text = Get_Ini("VNC_Internet", "Repeater", "VNC-Repeater." & SOLMEREN_Forest, The_Ini)
            VNC_Internet_ServerPort.Text = Get_Ini("VNC_Internet", "Server", "5501", The_Ini)

        Else
            Allow_VNC_CheckBox.Checked = False

            VNC_LAN_Repeater.Text = "VNC-Repeater." & SOLMEREN_Forest
            VNC_LAN_ServerPort.Text = "5501"
            VNC_LAN_ViewerPort.Text = "5901"

            VNC_Internet_Repeater.Text = "VNC-Repeater." & SOLMEREN_Forest
            VNC_Internet_ServerPort.Text = "5501"

        End If

        ' This is set here directly because CheckedChanged fires only when the value actually
        ' changes, so the handler may not run on load.
        If Me.Allow_VNC_CheckBox.Checked Then
            Me.GroupBox1.Enabled = True
            Me.GroupBox2.Enabled = True
        Else
            Me.GroupBox1.Enabled = False
            Me.GroupBox2.Enabled = False
        End If

        Return FunctionReturn
    End Function


    Public Function Data_Exist() As Boolean
        ' "JUNK" is a sentinel default, so the result is True only if the VNC_LAN Repeater key has
        ' a value; no other key is checked.
        Dim FunctionReturn As Boolean = "JUNK" <> Get_Ini("VNC_LAN", "Repeater", "JUNK", The_Ini)
        Return FunctionReturn
    End Function


    Public Function Save_Data() As Boolean
        Dim FunctionReturn As Boolean = True

        ' Creates the folder so the first save can write the file.
        System.IO.Directory.CreateDirectory(New System.IO.FileInfo(The_Ini).DirectoryName)
        ' Clearing first stops values from an earlier save surviving when the box is unticked or a
        ' field is empty.
        Delete()

        '##################################################
        '#
        '# create new file
        '#
        '###################################################################################################################################################################################

        If FunctionReturn And Allow_VNC_CheckBox.Checked Then

            ' Each write runs only while every earlier one succeeded, so the first failure stops
            ' the rest and makes the result False.
            If FunctionReturn Then FunctionReturn = Put_Ini("VNC_LAN", "VNC_Agent_Phane", "True", The_Ini)

            ' An empty field is skipped, so its key keeps the Nothing value that Delete wrote.
            If FunctionReturn And VNC_LAN_Repeater.Text <> "" Then FunctionReturn = Put_Ini("VNC_LAN", "Repeater", VNC_LAN_Repeater.Text, The_Ini)
            If FunctionReturn And VNC_LAN_ServerPort.Text <> "" Then FunctionReturn = Put_Ini("VNC_LAN", "Server", VNC_LAN_ServerPort.Text, The_Ini)
            If FunctionReturn And VNC_LAN_ViewerPort.Text <> "" Then FunctionReturn = Put_Ini("VNC_LAN", "Viewer", VNC_LAN_ViewerPort.Text, The_Ini)

            If FunctionReturn And VNC_Internet_Repeater.Text <> "" Then FunctionReturn = Put_Ini("VNC_Internet", "Repeater", VNC_Internet_Repeater.Text, The_Ini)
            If FunctionReturn And VNC_Internet_ServerPort.Text <> "" Then FunctionReturn = Put_Ini("VNC_Internet", "Server", VNC_Internet_ServerPort.Text, The_Ini)

        End If


        Return FunctionReturn
    End Function

    Public Function Delete() As Boolean

        Dim FunctionReturn As Boolean = True
        Dim Description As String = Nothing

        ' Passes Nothing to every key; the chained flag stops at the first failed write.
        If FunctionReturn Then FunctionReturn = Put_Ini("VNC_LAN", "VNC_Agent_Phane", Description, The_Ini)

        If FunctionReturn Then FunctionReturn = Put_Ini("VNC_LAN", "Repeater", Description, The_Ini)
        If FunctionReturn Then FunctionReturn = Put_Ini("VNC_LAN", "Server", Description, The_Ini)
        If FunctionReturn Then FunctionReturn = Put_Ini("VNC_LAN", "Viewer", Description, The_Ini)

        If FunctionReturn Then FunctionReturn = Put_Ini("VNC_Internet", "Repeater", Description, The_Ini)
        If FunctionReturn Then FunctionReturn = Put_Ini("VNC_Internet", "Server", Description, The_Ini)
        ' Also covers the VNC_Internet Viewer key, which Save_Data never writes.
        If FunctionReturn Then FunctionReturn = Put_Ini("VNC_Internet", "Viewer", Description, The_Ini)

        Return FunctionReturn
    End Function

    Private Sub Allow_VNC_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Allow_VNC_CheckBox.CheckedChanged
        If Me.Allow_VNC_CheckBox.Checked Then
            Me.GroupBox1.Enabled = True
            Me.GroupBox2.Enabled = True
        Else
            Me.GroupBox1.Enabled = False
            Me.GroupBox2.Enabled = False
        End If
    End Sub
End Class
End Namespace
