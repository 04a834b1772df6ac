Namespace SysaTec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Inventory_HW_Form
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Inventory_HW_Form))
        Me.Label = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Info_Browser = New System.Windows.Forms.WebBrowser
        Me.Cancel = New System.Windows.Forms.Button
        Me.Network_Button = New System.Windows.Forms.Button
        Me.Display_Button = New System.Windows.Forms.Button
        Me.Memory_Button = New System.Windows.Forms.Button
        Me.Storage_Button = New System.Windows.Forms.Button
        Me.BIOS_Button = New System.Windows.Forms.Button
        Me.Ports_Button = New System.Windows.Forms.Button
        Me.Battery_Button = New System.Windows.Forms.Button
        Me.Enclosure_Button = New System.Windows.Forms.Button
        Me.BaseBoard_Button = New System.Windows.Forms.Button
        Me.OnboardDevices_Button = New System.Windows.Forms.Button
        Me.KeyBoard_Button = New System.Windows.Forms.Button
        Me.SoundCard_Button = New System.Windows.Forms.Button
        Me.Processor_Button = New System.Windows.Forms.Button
        Me.Modem_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label
        '
        Me.Label.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label.Location = New System.Drawing.Point(6, 9)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(830, 25)
        Me.Label.TabIndex = 17
        Me.Label.Text = "Client Inventory"
        Me.Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.AutoEllipsis = True
        Me.Button1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button1.Location = New System.Drawing.Point(9, 37)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 52)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "System" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Overview"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Info_Browser
        '
        Me.Info_Browser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Info_Browser.Location = New System.Drawing.Point(9, 95)
        Me.Info_Browser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Info_Browser.Name = "Info_Browser"
        Me.Info_Browser.Size = New System.Drawing.Size(827, 440)
        Me.Info_Browser.TabIndex = 19
        '
        'Cancel
        '
        Me.Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(761, 541)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Cancel.TabIndex = 16
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'Network_Button
        '
        Me.Network_Button.AutoEllipsis = True
        Me.Network_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Network_Button.Location = New System.Drawing.Point(734, 37)
        Me.Network_Button.Name = "Network_Button"
        Me.Network_Button.Size = New System.Drawing.Size(100, 23)
        Me.Network_Button.TabIndex = 8
        Me.Network_Button.Text = "Network"
        Me.Network_Button.UseVisualStyleBackColor = True
        '
        'Display_Button
        '
        Me.Display_Button.AutoEllipsis = True
        Me.Display_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Display_Button.Location = New System.Drawing.Point(734, 66)
        Me.Display_Button.Name = "Display_Button"
        Me.Display_Button.Size = New System.Drawing.Size(100, 23)
        Me.Display_Button.TabIndex = 15
        Me.Display_Button.Text = "Display"
        Me.Display_Button.UseVisualStyleBackColor = True
        '
        'Memory_Button
        '
        Me.Memory_Button.AutoEllipsis = True
        Me.Memory_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Memory_Button.Location = New System.Drawing.Point(522, 37)
        Me.Memory_Button.Name = "Memory_Button"
        Me.Memory_Button.Size = New System.Drawing.Size(100, 23)
        Me.Memory_Button.TabIndex = 6
        Me.Memory_Button.Text = "Memory"
        Me.Memory_Button.UseVisualStyleBackColor = True
        '
        'Storage_Button
        '
        Me.Storage_Button.AutoEllipsis = True
        Me.Storage_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Storage_Button.Location = New System.Drawing.Point(628, 37)
        Me.Storage_Button.Name = "Storage_Button"
        Me.Storage_Button.Size = New System.Drawing.Size(100, 23)
        Me.Storage_Button.TabIndex = 7
        Me.Storage_Button.Text = "Storage"
        Me.Storage_Button.UseVisualStyleBackColor = True
        '
        'BIOS_Button
        '
        Me.BIOS_Button.AutoEllipsis = True
        Me.BIOS_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BIOS_Button.Location = New System.Drawing.Point(98, 66)
        Me.BIOS_Button.Name = "BIOS_Button"
        Me.BIOS_Button.Size = New System.Drawing.Size(100, 23)
        Me.BIOS_Button.TabIndex = 9
        Me.BIOS_Button.Text = "BIOS"
        Me.BIOS_Button.UseVisualStyleBackColor = True
        '
        'Ports_Button
        '
        Me.Ports_Button.AutoEllipsis = True
        Me.Ports_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Ports_Button.Location = New System.Drawing.Point(204, 66)
        Me.Ports_Button.Name = "Ports_Button"
        Me.Ports_Button.Size = New System.Drawing.Size(100, 23)
        Me.Ports_Button.TabIndex = 10
        Me.Ports_Button.Text = "Ports"
        Me.Ports_Button.UseVisualStyleBackColor = True
        '
        'Battery_Button
        '
        Me.Battery_Button.AutoEllipsis = True
        Me.Battery_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Battery_Button.Location = New System.Drawing.Point(628, 66)
        Me.Battery_Button.Name = "Battery_Button"
        Me.Battery_Button.Size = New System.Drawing.Size(100, 23)
        Me.Battery_Button.TabIndex = 14
        Me.Battery_Button.Text = "Battery"
        Me.Battery_Button.UseVisualStyleBackColor = True
        '
        'Enclosure_Button
        '
        Me.Enclosure_Button.AutoEllipsis = True
        Me.Enclosure_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Enclosure_Button.Location = New System.Drawing.Point(98, 37)
        Me.Enclosure_Button.Name = "Enclosure_Button"
        Me.Enclosure_Button.Size = New System.Drawing.Size(100, 23)
        Me.Enclosure_Button.TabIndex = 2
        Me.Enclosure_Button.Text = "Enclosure"
        Me.Enclosure_Button.UseVisualStyleBackColor = True
        '
        'BaseBoard_Button
        '
        Me.BaseBoard_Button.AutoEllipsis = True
        Me.BaseBoard_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BaseBoard_Button.Location = New System.Drawing.Point(204, 37)
        Me.BaseBoard_Button.Name = "BaseBoard_Button"
        Me.BaseBoard_Button.Size = New System.Drawing.Size(100, 23)
        Me.BaseBoard_Button.TabIndex = 3
        Me.BaseBoard_Button.Text = "MotherBoard"
        Me.BaseBoard_Button.UseVisualStyleBackColor = True
        '
        'OnboardDevices_Button
        '
        Me.OnboardDevices_Button.AutoEllipsis = True
        Me.OnboardDevices_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.OnboardDevices_Button.Location = New System.Drawing.Point(310, 37)
        Me.OnboardDevices_Button.Name = "OnboardDevices_Button"
        Me.OnboardDevices_Button.Size = New System.Drawing.Size(100, 23)
        Me.OnboardDevices_Button.TabIndex = 4
        Me.OnboardDevices_Button.Text = "Onboard Devices"
        Me.OnboardDevices_Button.UseVisualStyleBackColor = True
        '
        'KeyBoard_Button
        '
        Me.KeyBoard_Button.AutoEllipsis = True
        Me.KeyBoard_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.KeyBoard_Button.Location = New System.Drawing.Point(522, 66)
        Me.KeyBoard_Button.Name = "KeyBoard_Button"
        Me.KeyBoard_Button.Size = New System.Drawing.Size(100, 23)
        Me.KeyBoard_Button.TabIndex = 13
        Me.KeyBoard_Button.Text = "KeyBoard"
        Me.KeyBoard_Button.UseVisualStyleBackColor = True
        '
        'SoundCard_Button
        '
        Me.SoundCard_Button.AutoEllipsis = True
        Me.SoundCard_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SoundCard_Button.Location = New System.Drawing.Point(416, 66)
        Me.SoundCard_Button.Name = "SoundCard_Button"
        Me.SoundCard_Button.Size = New System.Drawing.Size(100, 23)
        Me.SoundCard_Button.TabIndex = 12
        Me.SoundCard_Button.Text = "Sound Card"
        Me.SoundCard_Button.UseVisualStyleBackColor = True
        '
        'Processor_Button
        '
        Me.Processor_Button.AutoEllipsis = True
        Me.Processor_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Processor_Button.Location = New System.Drawing.Point(416, 37)
        Me.Processor_Button.Name = "Processor_Button"
        Me.Processor_Button.Size = New System.Drawing.Size(100, 23)
        Me.Processor_Button.TabIndex = 5
        Me.Processor_Button.Text = "Processor"
        Me.Processor_Button.UseVisualStyleBackColor = True
        '
        'Modem_Button
        '
        Me.Modem_Button.AutoEllipsis = True
        Me.Modem_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Modem_Button.Location = New System.Drawing.Point(310, 66)
        Me.Modem_Button.Name = "Modem_Button"
        Me.Modem_Button.Size = New System.Drawing.Size(100, 23)
        Me.Modem_Button.TabIndex = 11
        Me.Modem_Button.Text = "Modem"
        Me.Modem_Button.UseVisualStyleBackColor = True
        '
        'Inventory_HW_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(841, 565)
        Me.Controls.Add(Me.Modem_Button)
        Me.Controls.Add(Me.Processor_Button)
        Me.Controls.Add(Me.SoundCard_Button)
        Me.Controls.Add(Me.KeyBoard_Button)
        Me.Controls.Add(Me.OnboardDevices_Button)
        Me.Controls.Add(Me.BaseBoard_Button)
        Me.Controls.Add(Me.Enclosure_Button)
        Me.Controls.Add(Me.Battery_Button)
        Me.Controls.Add(Me.Ports_Button)
        Me.Controls.Add(Me.BIOS_Button)
        Me.Controls.Add(Me.Storage_Button)
        Me.Controls.Add(Me.Memory_Button)
        Me.Controls.Add(Me.Display_Button)
        Me.Controls.Add(Me.Network_Button)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Info_Browser)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(300, 100)
        Me.Name = "Inventory_HW_Form"
        Me.Text = "SOLMEREN-Deploy    Inventory"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Info_Browser As System.Windows.Forms.WebBrowser
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents Network_Button As System.Windows.Forms.Button
    Friend WithEvents Display_Button As System.Windows.Forms.Button
    Friend WithEvents Memory_Button As System.Windows.Forms.Button
    Friend WithEvents Storage_Button As System.Windows.Forms.Button
    Friend WithEvents BIOS_Button As System.Windows.Forms.Button
    Friend WithEvents Ports_Button As System.Windows.Forms.Button
    Friend WithEvents Battery_Button As System.Windows.Forms.Button
    Friend WithEvents Enclosure_Button As System.Windows.Forms.Button
    Friend WithEvents BaseBoard_Button As System.Windows.Forms.Button
    Friend WithEvents OnboardDevices_Button As System.Windows.Forms.Button
    Friend WithEvents KeyBoard_Button As System.Windows.Forms.Button
    Friend WithEvents SoundCard_Button As System.Windows.Forms.Button
    Friend WithEvents Processor_Button As System.Windows.Forms.Button
    Friend WithEvents Modem_Button As System.Windows.Forms.Button
End Class
End Namespace
