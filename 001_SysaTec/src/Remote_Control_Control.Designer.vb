Namespace SysaTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Remote_Control_Control
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Remote_Control_Control))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Allow_VNC_CheckBox = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.VNC_LAN_Repeater = New System.Windows.Forms.TextBox
        Me.VNC_LAN_ViewerPort = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.VNC_LAN_ServerPort = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.VNC_Internet_Repeater = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.VNC_Internet_ServerPort = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Allow_VNC_CheckBox)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(550, 445)
        Me.GroupBox3.TabIndex = 56
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Remote control - Options"
        '
        'Allow_VNC_CheckBox
        '
        Me.Allow_VNC_CheckBox.AutoSize = True
        Me.Allow_VNC_CheckBox.Location = New System.Drawing.Point(141, 59)
        Me.Allow_VNC_CheckBox.Name = "Allow_VNC_CheckBox"
        Me.Allow_VNC_CheckBox.Size = New System.Drawing.Size(253, 17)
        Me.Allow_VNC_CheckBox.TabIndex = 79
        Me.Allow_VNC_CheckBox.Text = "Allow end user to initiate remote control sessions"
        Me.Allow_VNC_CheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(479, 26)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "The SOLMEREN-Deploy Agent can be allowed to initiate remote control sessions with Ultr" & _
            "a VNC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The SOLMEREN-Deploy Agent can send e-mail invita" & _
            "tions to technicians asking for a remote control session"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VNC_LAN_Repeater)
        Me.GroupBox2.Controls.Add(Me.VNC_LAN_ViewerPort)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.VNC_LAN_ServerPort)
        Me.GroupBox2.Location = New System.Drawing.Point(30, 270)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(499, 94)
        Me.GroupBox2.TabIndex = 77
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "LAN"
        '
        'VNC_LAN_Repeater
        '
        Me.VNC_LAN_Repeater.Location = New System.Drawing.Point(111, 16)
        Me.VNC_LAN_Repeater.Name = "VNC_LAN_Repeater"
        Me.VNC_LAN_Repeater.Size = New System.Drawing.Size(368, 20)
        Me.VNC_LAN_Repeater.TabIndex = 70
        '
        'VNC_LAN_ViewerPort
        '
        Me.VNC_LAN_ViewerPort.Location = New System.Drawing.Point(111, 68)
        Me.VNC_LAN_ViewerPort.Name = "VNC_LAN_ViewerPort"
        Me.VNC_LAN_ViewerPort.Size = New System.Drawing.Size(368, 20)
        Me.VNC_LAN_ViewerPort.TabIndex = 74
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "VNC Repeater"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 75
        Me.Label5.Text = "Viewer port"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "Server port"
        '
        'VNC_LAN_ServerPort
        '
        Me.VNC_LAN_ServerPort.Location = New System.Drawing.Point(111, 42)
        Me.VNC_LAN_ServerPort.Name = "VNC_LAN_ServerPort"
        Me.VNC_LAN_ServerPort.Size = New System.Drawing.Size(368, 20)
        Me.VNC_LAN_ServerPort.TabIndex = 72
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.VNC_Internet_Repeater)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.VNC_Internet_ServerPort)
        Me.GroupBox1.Location = New System.Drawing.Point(30, 370)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(499, 70)
        Me.GroupBox1.TabIndex = 76
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Internet"
        '
        'VNC_Internet_Repeater
        '
        Me.VNC_Internet_Repeater.Location = New System.Drawing.Point(111, 16)
        Me.VNC_Internet_Repeater.Name = "VNC_Internet_Repeater"
        Me.VNC_Internet_Repeater.Size = New System.Drawing.Size(368, 20)
        Me.VNC_Internet_Repeater.TabIndex = 70
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 71
        Me.Label7.Text = "VNC Repeater"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Server port"
        '
        'VNC_Internet_ServerPort
        '
        Me.VNC_Internet_ServerPort.Location = New System.Drawing.Point(111, 42)
        Me.VNC_Internet_ServerPort.Name = "VNC_Internet_ServerPort"
        Me.VNC_Internet_ServerPort.Size = New System.Drawing.Size(368, 20)
        Me.VNC_Internet_ServerPort.TabIndex = 72
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(437, 169)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'Remote_Control_Control
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "Remote_Control_Control"
        Me.Size = New System.Drawing.Size(554, 448)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents VNC_LAN_Repeater As System.Windows.Forms.TextBox
    Friend WithEvents VNC_LAN_ViewerPort As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents VNC_LAN_ServerPort As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents VNC_Internet_Repeater As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents VNC_Internet_ServerPort As System.Windows.Forms.TextBox
    Friend WithEvents Allow_VNC_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
End Namespace
