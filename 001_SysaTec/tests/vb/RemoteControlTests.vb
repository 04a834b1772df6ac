Public Class RemoteControlTests

    Private Shared Function Field(Of T As Control)(Form As Form, Name As String) As T
        Return CType(Form.Controls.Find(Name, True)(0), T)
    End Function

    ' The page's node under Settings > Preferences opens the dialog.
    Private Shared Function Open_Page(Main As SysaTec.SOLMEREN_Deploy_Form) As SysaTec.Global_Preferences
        Main.TreeView1.SelectedNode = Main.TreeView1.Nodes("Settings").Nodes("Preferences").Nodes("Remote_Control")
        Application.DoEvents()
        Return SysaTec.My.MyProject.Forms.Global_Preferences
    End Function

    ''' <summary>
    ''' The Remote_Control page of Global_Preferences, as a new user meets it on a share with no
    ''' agent settings yet: defaults, Apply, and the page opened again.
    ''' </summary>
    <Fact>
    Public Sub Remote_Control_Page_Saves_And_Reloads_Its_Settings()
        Dim Share As String = Path.Combine(Path.GetTempPath(), "SysaTec-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Share, "Schedule"))
        File.WriteAllText(Path.Combine(Share, "Schedule", "System.Ini"), "[Deploy-Product-Information]" & vbCrLf & "Deploy_Share=" & Share & vbCrLf)
        SysaTec.Module1.System_Ini = Share & "\Schedule\System.Ini"
        SysaTec.Module1.User_Ini = Share & "\Schedule\User.Ini"
        Dim Main = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form
        Main.Show()
        Application.DoEvents()

        Dim Page = Open_Page(Main)
        Assert.Equal("Remote Control", Page.Header_Label.Text)
        Assert.False(Field(Of CheckBox)(Page, "Allow_VNC_CheckBox").Checked)
        Assert.False(Field(Of GroupBox)(Page, "GroupBox2").Enabled)
        Assert.Equal("5901", Field(Of TextBox)(Page, "VNC_LAN_ViewerPort").Text)

        Field(Of CheckBox)(Page, "Allow_VNC_CheckBox").Checked = True
        Field(Of TextBox)(Page, "VNC_LAN_Repeater").Text = "127.0.0.1"
        Field(Of TextBox)(Page, "VNC_Internet_ServerPort").Text = ""
        Page.Apply_Button.PerformClick()
        Page.Close()
        Assert.Equal("127.0.0.1", SysaTec.Module1.Get_Ini("VNC_LAN", "Repeater", "", Share & "\Schedule\System_Agent_Properties.Ini"))

        Page = Open_Page(Main)
        Assert.True(Field(Of CheckBox)(Page, "Allow_VNC_CheckBox").Checked)
        Assert.True(Field(Of GroupBox)(Page, "GroupBox2").Enabled)
        Assert.Equal("127.0.0.1", Field(Of TextBox)(Page, "VNC_LAN_Repeater").Text)
        ' An emptied field is not written, so it comes back as its default.
        Assert.Equal("5501", Field(Of TextBox)(Page, "VNC_Internet_ServerPort").Text)

        ' Unchecked, the keys are cleared and the page falls back to its defaults.
        Field(Of CheckBox)(Page, "Allow_VNC_CheckBox").Checked = False
        Page.Apply_Button.PerformClick()
        Page.Close()
        Page = Open_Page(Main)
        Assert.False(Field(Of CheckBox)(Page, "Allow_VNC_CheckBox").Checked)
        Assert.StartsWith("VNC-Repeater.", Field(Of TextBox)(Page, "VNC_LAN_Repeater").Text)
        Page.Close()
        Main.Close()
    End Sub
End Class
