namespace SysaTec;

[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
public partial class Mail_Control : global::System.Windows.Forms.UserControl
{

    // UserControl overrides dispose to clean up the component list.
    [global::System.Diagnostics.DebuggerNonUserCode()]
    protected override void Dispose(bool disposing)
    {
        try
        {
            if (disposing && components is not null)
            {
                components.Dispose();
            }
        }
        finally
        {
            base.Dispose(disposing);
        }
    }

    // Required by the Windows Form Designer
    private global::System.ComponentModel.IContainer components;

    // NOTE: The following procedure is required by the Windows Form Designer
    // It can be modified using the Windows Form Designer.  
    // Do not modify it using the code editor.
    [global::System.Diagnostics.DebuggerStepThrough()]
    private void InitializeComponent()
    {
        GroupBox3 = new global::System.Windows.Forms.GroupBox();
        Label2 = new global::System.Windows.Forms.Label();
        GroupBox4 = new global::System.Windows.Forms.GroupBox();
        Succes_Priority_High_RadioButton = new global::System.Windows.Forms.RadioButton();
        Succes_Priority_Normal_RadioButton = new global::System.Windows.Forms.RadioButton();
        Label11 = new global::System.Windows.Forms.Label();
        Succes_Priority_Low_RadioButton = new global::System.Windows.Forms.RadioButton();
        Mail_Test_Success_Button = new global::System.Windows.Forms.Button();
        Success_Subject_TextBox = new global::System.Windows.Forms.TextBox();
        Success_From_TextBox = new global::System.Windows.Forms.TextBox();
        Success_To_TextBox = new global::System.Windows.Forms.TextBox();
        Label5 = new global::System.Windows.Forms.Label();
        Label6 = new global::System.Windows.Forms.Label();
        Label10 = new global::System.Windows.Forms.Label();
        Mail_On_Success_CheckBox = new global::System.Windows.Forms.CheckBox();
        GroupBox5 = new global::System.Windows.Forms.GroupBox();
        Error_Priority_High_RadioButton = new global::System.Windows.Forms.RadioButton();
        Error_Priority_Normal_RadioButton = new global::System.Windows.Forms.RadioButton();
        Label12 = new global::System.Windows.Forms.Label();
        Error_Priority_Low_RadioButton = new global::System.Windows.Forms.RadioButton();
        Mail_Test_Error_Button = new global::System.Windows.Forms.Button();
        Mail_After_CheckBox = new global::System.Windows.Forms.CheckBox();
        Label1 = new global::System.Windows.Forms.Label();
        Mail_After_Count = new global::System.Windows.Forms.NumericUpDown();
        Not_Finished_CheckBox = new global::System.Windows.Forms.CheckBox();
        Label9 = new global::System.Windows.Forms.Label();
        Error_Subject_TextBox = new global::System.Windows.Forms.TextBox();
        Error_From_TextBox = new global::System.Windows.Forms.TextBox();
        Error_To_TextBox = new global::System.Windows.Forms.TextBox();
        Label8 = new global::System.Windows.Forms.Label();
        Label7 = new global::System.Windows.Forms.Label();
        Label3 = new global::System.Windows.Forms.Label();
        Mail_On_Error_CheckBox = new global::System.Windows.Forms.CheckBox();
        Mail_After_Minutes = new global::System.Windows.Forms.NumericUpDown();
        Apply_Button = new global::System.Windows.Forms.Button();
        Status_Label = new global::System.Windows.Forms.Label();
        Mail_After_Minutes.ValueChanged += Mail_After_Minutes_ValueChanged;
        Mail_After_CheckBox.CheckedChanged += Mail_After_CheckBox_CheckedChanged;
        Mail_After_Count.ValueChanged += Mail_After_Count_ValueChanged;
        Not_Finished_CheckBox.CheckedChanged += Not_Finished_CheckBox_CheckedChanged;
        Error_Subject_TextBox.TextChanged += Error_Subject_TextBox_TextChanged;
        Error_From_TextBox.TextChanged += error_From_TextBox_TextChanged;
        Error_To_TextBox.TextChanged += error_to_TextBox_TextChanged;
        Mail_On_Error_CheckBox.CheckedChanged += Mail_On_Error_CheckBox_CheckedChanged;
        Success_Subject_TextBox.TextChanged += Success_Subject_TextBox_TextChanged;
        Success_From_TextBox.TextChanged += Success_From_TextBox_TextChanged;
        Success_To_TextBox.TextChanged += Success_to_TextBox_TextChanged;
        Mail_On_Success_CheckBox.CheckedChanged += Mail_On_Success_CheckBox_CheckedChanged;
        Mail_Test_Success_Button.Click += Mail_Test_Success_Button_Click;
        Mail_Test_Error_Button.Click += Mail_Test_Error_Button_Click;
        Succes_Priority_Low_RadioButton.CheckedChanged += Succes_Priority_Low_RadioButton_CheckedChanged;
        Error_Priority_Low_RadioButton.CheckedChanged += Error_Priority_Low_RadioButton_CheckedChanged;
        Apply_Button.Click += Apply_Button_Click;
        GroupBox3.SuspendLayout();
        GroupBox4.SuspendLayout();
        GroupBox5.SuspendLayout();
        ((System.ComponentModel.ISupportInitialize)Mail_After_Count).BeginInit();
        ((System.ComponentModel.ISupportInitialize)Mail_After_Minutes).BeginInit();
        SuspendLayout();
        // 
        // GroupBox3
        // 
        GroupBox3.BackColor = global::System.Drawing.SystemColors.ControlLightLight;
        GroupBox3.Controls.Add(Label2);
        GroupBox3.Controls.Add(GroupBox4);
        GroupBox3.Controls.Add(GroupBox5);
        GroupBox3.Location = new global::System.Drawing.Point(0, 0);
        GroupBox3.Name = "GroupBox3";
        GroupBox3.Size = new global::System.Drawing.Size(550, 452);
        GroupBox3.TabIndex = 56;
        GroupBox3.TabStop = false;
        GroupBox3.Text = "eMail - Options";
        // 
        // Label2
        // 
        Label2.AutoSize = true;
        Label2.Location = new global::System.Drawing.Point(13, 33);
        Label2.Name = "Label2";
        Label2.Size = new global::System.Drawing.Size(362, 26);
        Label2.TabIndex = 75;
        Label2.Text = "Control which e-mails to send on Successes, Errors and Timeouts\r\nThis is the system wide setting, can also be set individually at the task level.\r\n";
        // 
        // GroupBox4
        // 
        GroupBox4.Controls.Add(Succes_Priority_High_RadioButton);
        GroupBox4.Controls.Add(Succes_Priority_Normal_RadioButton);
        GroupBox4.Controls.Add(Label11);
        GroupBox4.Controls.Add(Succes_Priority_Low_RadioButton);
        GroupBox4.Controls.Add(Mail_Test_Success_Button);
        GroupBox4.Controls.Add(Success_Subject_TextBox);
        GroupBox4.Controls.Add(Success_From_TextBox);
        GroupBox4.Controls.Add(Success_To_TextBox);
        GroupBox4.Controls.Add(Label5);
        GroupBox4.Controls.Add(Label6);
        GroupBox4.Controls.Add(Label10);
        GroupBox4.Controls.Add(Mail_On_Success_CheckBox);
        GroupBox4.Location = new global::System.Drawing.Point(6, 79);
        GroupBox4.Name = "GroupBox4";
        GroupBox4.Size = new global::System.Drawing.Size(537, 151);
        GroupBox4.TabIndex = 2;
        GroupBox4.TabStop = false;
        GroupBox4.Text = "On  Success";
        // 
        // Succes_Priority_High_RadioButton
        // 
        Succes_Priority_High_RadioButton.AutoSize = true;
        Succes_Priority_High_RadioButton.Enabled = false;
        Succes_Priority_High_RadioButton.Location = new global::System.Drawing.Point(184, 120);
        Succes_Priority_High_RadioButton.Name = "Succes_Priority_High_RadioButton";
        Succes_Priority_High_RadioButton.Size = new global::System.Drawing.Size(47, 17);
        Succes_Priority_High_RadioButton.TabIndex = 8;
        Succes_Priority_High_RadioButton.Text = "High";
        Succes_Priority_High_RadioButton.UseVisualStyleBackColor = true;
        // 
        // Succes_Priority_Normal_RadioButton
        // 
        Succes_Priority_Normal_RadioButton.AutoSize = true;
        Succes_Priority_Normal_RadioButton.Checked = true;
        Succes_Priority_Normal_RadioButton.Enabled = false;
        Succes_Priority_Normal_RadioButton.Location = new global::System.Drawing.Point(117, 120);
        Succes_Priority_Normal_RadioButton.Name = "Succes_Priority_Normal_RadioButton";
        Succes_Priority_Normal_RadioButton.Size = new global::System.Drawing.Size(58, 17);
        Succes_Priority_Normal_RadioButton.TabIndex = 7;
        Succes_Priority_Normal_RadioButton.TabStop = true;
        Succes_Priority_Normal_RadioButton.Text = "Normal";
        Succes_Priority_Normal_RadioButton.UseVisualStyleBackColor = true;
        // 
        // Label11
        // 
        Label11.AutoSize = true;
        Label11.Enabled = false;
        Label11.Location = new global::System.Drawing.Point(6, 122);
        Label11.Name = "Label11";
        Label11.Size = new global::System.Drawing.Size(41, 13);
        Label11.TabIndex = 69;
        Label11.Text = "Priority:";
        // 
        // Succes_Priority_Low_RadioButton
        // 
        Succes_Priority_Low_RadioButton.AutoSize = true;
        Succes_Priority_Low_RadioButton.Enabled = false;
        Succes_Priority_Low_RadioButton.Location = new global::System.Drawing.Point(58, 120);
        Succes_Priority_Low_RadioButton.Name = "Succes_Priority_Low_RadioButton";
        Succes_Priority_Low_RadioButton.Size = new global::System.Drawing.Size(45, 17);
        Succes_Priority_Low_RadioButton.TabIndex = 6;
        Succes_Priority_Low_RadioButton.Text = "Low";
        Succes_Priority_Low_RadioButton.UseVisualStyleBackColor = true;
        // 
        // Mail_Test_Success_Button
        // 
        Mail_Test_Success_Button.Enabled = false;
        Mail_Test_Success_Button.Location = new global::System.Drawing.Point(456, 117);
        Mail_Test_Success_Button.Name = "Mail_Test_Success_Button";
        Mail_Test_Success_Button.Size = new global::System.Drawing.Size(75, 23);
        Mail_Test_Success_Button.TabIndex = 67;
        Mail_Test_Success_Button.TabStop = false;
        Mail_Test_Success_Button.Text = "Test Mail";
        Mail_Test_Success_Button.UseVisualStyleBackColor = true;
        // 
        // Success_Subject_TextBox
        // 
        Success_Subject_TextBox.Enabled = false;
        Success_Subject_TextBox.Location = new global::System.Drawing.Point(58, 81);
        Success_Subject_TextBox.Name = "Success_Subject_TextBox";
        Success_Subject_TextBox.Size = new global::System.Drawing.Size(473, 20);
        Success_Subject_TextBox.TabIndex = 4;
        // 
        // Success_From_TextBox
        // 
        Success_From_TextBox.Enabled = false;
        Success_From_TextBox.Location = new global::System.Drawing.Point(58, 55);
        Success_From_TextBox.Name = "Success_From_TextBox";
        Success_From_TextBox.Size = new global::System.Drawing.Size(215, 20);
        Success_From_TextBox.TabIndex = 2;
        Success_From_TextBox.Text = "\r\n";
        // 
        // Success_To_TextBox
        // 
        Success_To_TextBox.Enabled = false;
        Success_To_TextBox.Location = new global::System.Drawing.Point(316, 55);
        Success_To_TextBox.Name = "Success_To_TextBox";
        Success_To_TextBox.Size = new global::System.Drawing.Size(215, 20);
        Success_To_TextBox.TabIndex = 3;
        // 
        // Label5
        // 
        Label5.AutoSize = true;
        Label5.Location = new global::System.Drawing.Point(287, 58);
        Label5.Name = "Label5";
        Label5.Size = new global::System.Drawing.Size(23, 13);
        Label5.TabIndex = 54;
        Label5.Text = "To:";
        // 
        // Label6
        // 
        Label6.AutoSize = true;
        Label6.Location = new global::System.Drawing.Point(6, 84);
        Label6.Name = "Label6";
        Label6.Size = new global::System.Drawing.Size(46, 13);
        Label6.TabIndex = 53;
        Label6.Text = "Subject:";
        // 
        // Label10
        // 
        Label10.AutoSize = true;
        Label10.Location = new global::System.Drawing.Point(6, 58);
        Label10.Name = "Label10";
        Label10.Size = new global::System.Drawing.Size(33, 13);
        Label10.TabIndex = 52;
        Label10.Text = "From:";
        // 
        // Mail_On_Success_CheckBox
        // 
        Mail_On_Success_CheckBox.AutoSize = true;
        Mail_On_Success_CheckBox.Location = new global::System.Drawing.Point(9, 19);
        Mail_On_Success_CheckBox.Name = "Mail_On_Success_CheckBox";
        Mail_On_Success_CheckBox.Size = new global::System.Drawing.Size(65, 17);
        Mail_On_Success_CheckBox.TabIndex = 1;
        Mail_On_Success_CheckBox.Text = "Enabled";
        Mail_On_Success_CheckBox.UseVisualStyleBackColor = true;
        // 
        // GroupBox5
        // 
        GroupBox5.Controls.Add(Error_Priority_High_RadioButton);
        GroupBox5.Controls.Add(Error_Priority_Normal_RadioButton);
        GroupBox5.Controls.Add(Label12);
        GroupBox5.Controls.Add(Error_Priority_Low_RadioButton);
        GroupBox5.Controls.Add(Mail_Test_Error_Button);
        GroupBox5.Controls.Add(Mail_After_CheckBox);
        GroupBox5.Controls.Add(Label1);
        GroupBox5.Controls.Add(Mail_After_Count);
        GroupBox5.Controls.Add(Not_Finished_CheckBox);
        GroupBox5.Controls.Add(Label9);
        GroupBox5.Controls.Add(Error_Subject_TextBox);
        GroupBox5.Controls.Add(Error_From_TextBox);
        GroupBox5.Controls.Add(Error_To_TextBox);
        GroupBox5.Controls.Add(Label8);
        GroupBox5.Controls.Add(Label7);
        GroupBox5.Controls.Add(Label3);
        GroupBox5.Controls.Add(Mail_On_Error_CheckBox);
        GroupBox5.Controls.Add(Mail_After_Minutes);
        GroupBox5.Location = new global::System.Drawing.Point(6, 236);
        GroupBox5.Name = "GroupBox5";
        GroupBox5.Size = new global::System.Drawing.Size(537, 210);
        GroupBox5.TabIndex = 1;
        GroupBox5.TabStop = false;
        GroupBox5.Text = "On  Error or Timeout";
        // 
        // Error_Priority_High_RadioButton
        // 
        Error_Priority_High_RadioButton.AutoSize = true;
        Error_Priority_High_RadioButton.Enabled = false;
        Error_Priority_High_RadioButton.Location = new global::System.Drawing.Point(184, 122);
        Error_Priority_High_RadioButton.Name = "Error_Priority_High_RadioButton";
        Error_Priority_High_RadioButton.Size = new global::System.Drawing.Size(47, 17);
        Error_Priority_High_RadioButton.TabIndex = 107;
        Error_Priority_High_RadioButton.Text = "High";
        Error_Priority_High_RadioButton.UseVisualStyleBackColor = true;
        // 
        // Error_Priority_Normal_RadioButton
        // 
        Error_Priority_Normal_RadioButton.AutoSize = true;
        Error_Priority_Normal_RadioButton.Checked = true;
        Error_Priority_Normal_RadioButton.Enabled = false;
        Error_Priority_Normal_RadioButton.Location = new global::System.Drawing.Point(117, 122);
        Error_Priority_Normal_RadioButton.Name = "Error_Priority_Normal_RadioButton";
        Error_Priority_Normal_RadioButton.Size = new global::System.Drawing.Size(58, 17);
        Error_Priority_Normal_RadioButton.TabIndex = 106;
        Error_Priority_Normal_RadioButton.TabStop = true;
        Error_Priority_Normal_RadioButton.Text = "Normal";
        Error_Priority_Normal_RadioButton.UseVisualStyleBackColor = true;
        // 
        // Label12
        // 
        Label12.AutoSize = true;
        Label12.Enabled = false;
        Label12.Location = new global::System.Drawing.Point(6, 124);
        Label12.Name = "Label12";
        Label12.Size = new global::System.Drawing.Size(41, 13);
        Label12.TabIndex = 73;
        Label12.Text = "Priority:";
        // 
        // Error_Priority_Low_RadioButton
        // 
        Error_Priority_Low_RadioButton.AutoSize = true;
        Error_Priority_Low_RadioButton.Enabled = false;
        Error_Priority_Low_RadioButton.Location = new global::System.Drawing.Point(58, 122);
        Error_Priority_Low_RadioButton.Name = "Error_Priority_Low_RadioButton";
        Error_Priority_Low_RadioButton.Size = new global::System.Drawing.Size(45, 17);
        Error_Priority_Low_RadioButton.TabIndex = 105;
        Error_Priority_Low_RadioButton.Text = "Low";
        Error_Priority_Low_RadioButton.UseVisualStyleBackColor = true;
        // 
        // Mail_Test_Error_Button
        // 
        Mail_Test_Error_Button.Enabled = false;
        Mail_Test_Error_Button.Location = new global::System.Drawing.Point(456, 175);
        Mail_Test_Error_Button.Name = "Mail_Test_Error_Button";
        Mail_Test_Error_Button.Size = new global::System.Drawing.Size(75, 23);
        Mail_Test_Error_Button.TabIndex = 68;
        Mail_Test_Error_Button.TabStop = false;
        Mail_Test_Error_Button.Text = "Test Mail";
        Mail_Test_Error_Button.UseVisualStyleBackColor = true;
        // 
        // Mail_After_CheckBox
        // 
        Mail_After_CheckBox.AutoSize = true;
        Mail_After_CheckBox.Checked = true;
        Mail_After_CheckBox.CheckState = global::System.Windows.Forms.CheckState.Checked;
        Mail_After_CheckBox.Enabled = false;
        Mail_After_CheckBox.Location = new global::System.Drawing.Point(9, 154);
        Mail_After_CheckBox.Name = "Mail_After_CheckBox";
        Mail_After_CheckBox.Size = new global::System.Drawing.Size(95, 17);
        Mail_After_CheckBox.TabIndex = 108;
        Mail_After_CheckBox.Text = "If error count =";
        Mail_After_CheckBox.UseVisualStyleBackColor = true;
        // 
        // Label1
        // 
        Label1.AutoSize = true;
        Label1.Location = new global::System.Drawing.Point(181, 155);
        Label1.Name = "Label1";
        Label1.Size = new global::System.Drawing.Size(34, 13);
        Label1.TabIndex = 46;
        Label1.Text = "Errors";
        // 
        // Mail_After_Count
        // 
        Mail_After_Count.Enabled = false;
        Mail_After_Count.Location = new global::System.Drawing.Point(128, 153);
        Mail_After_Count.Maximum = new decimal(new int[] { 1000, 0, 0, 0 });
        Mail_After_Count.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
        Mail_After_Count.Name = "Mail_After_Count";
        Mail_After_Count.Size = new global::System.Drawing.Size(47, 20);
        Mail_After_Count.TabIndex = 109;
        Mail_After_Count.Value = new decimal(new int[] { 2, 0, 0, 0 });
        // 
        // Not_Finished_CheckBox
        // 
        Not_Finished_CheckBox.AutoSize = true;
        Not_Finished_CheckBox.Enabled = false;
        Not_Finished_CheckBox.Location = new global::System.Drawing.Point(9, 179);
        Not_Finished_CheckBox.Name = "Not_Finished_CheckBox";
        Not_Finished_CheckBox.Size = new global::System.Drawing.Size(113, 17);
        Not_Finished_CheckBox.TabIndex = 110;
        Not_Finished_CheckBox.Text = "If not finished after";
        Not_Finished_CheckBox.UseVisualStyleBackColor = true;
        // 
        // Label9
        // 
        Label9.AutoSize = true;
        Label9.Location = new global::System.Drawing.Point(181, 180);
        Label9.Name = "Label9";
        Label9.Size = new global::System.Drawing.Size(44, 13);
        Label9.TabIndex = 43;
        Label9.Text = "Minutes";
        // 
        // Error_Subject_TextBox
        // 
        Error_Subject_TextBox.Enabled = false;
        Error_Subject_TextBox.Location = new global::System.Drawing.Point(58, 82);
        Error_Subject_TextBox.Name = "Error_Subject_TextBox";
        Error_Subject_TextBox.Size = new global::System.Drawing.Size(473, 20);
        Error_Subject_TextBox.TabIndex = 103;
        // 
        // Error_From_TextBox
        // 
        Error_From_TextBox.Enabled = false;
        Error_From_TextBox.Location = new global::System.Drawing.Point(58, 56);
        Error_From_TextBox.Name = "Error_From_TextBox";
        Error_From_TextBox.Size = new global::System.Drawing.Size(215, 20);
        Error_From_TextBox.TabIndex = 101;
        // 
        // Error_To_TextBox
        // 
        Error_To_TextBox.Enabled = false;
        Error_To_TextBox.Location = new global::System.Drawing.Point(316, 56);
        Error_To_TextBox.Name = "Error_To_TextBox";
        Error_To_TextBox.Size = new global::System.Drawing.Size(215, 20);
        Error_To_TextBox.TabIndex = 102;
        // 
        // Label8
        // 
        Label8.AutoSize = true;
        Label8.Location = new global::System.Drawing.Point(287, 59);
        Label8.Name = "Label8";
        Label8.Size = new global::System.Drawing.Size(23, 13);
        Label8.TabIndex = 40;
        Label8.Text = "To:";
        // 
        // Label7
        // 
        Label7.AutoSize = true;
        Label7.Location = new global::System.Drawing.Point(6, 85);
        Label7.Name = "Label7";
        Label7.Size = new global::System.Drawing.Size(46, 13);
        Label7.TabIndex = 39;
        Label7.Text = "Subject:";
        // 
        // Label3
        // 
        Label3.AutoSize = true;
        Label3.Location = new global::System.Drawing.Point(6, 59);
        Label3.Name = "Label3";
        Label3.Size = new global::System.Drawing.Size(33, 13);
        Label3.TabIndex = 38;
        Label3.Text = "From:";
        // 
        // Mail_On_Error_CheckBox
        // 
        Mail_On_Error_CheckBox.AutoSize = true;
        Mail_On_Error_CheckBox.Location = new global::System.Drawing.Point(9, 19);
        Mail_On_Error_CheckBox.Name = "Mail_On_Error_CheckBox";
        Mail_On_Error_CheckBox.Size = new global::System.Drawing.Size(65, 17);
        Mail_On_Error_CheckBox.TabIndex = 100;
        Mail_On_Error_CheckBox.Text = "Enabled";
        Mail_On_Error_CheckBox.UseVisualStyleBackColor = true;
        // 
        // Mail_After_Minutes
        // 
        Mail_After_Minutes.Enabled = false;
        Mail_After_Minutes.Location = new global::System.Drawing.Point(128, 178);
        Mail_After_Minutes.Maximum = new decimal(new int[] { 240, 0, 0, 0 });
        Mail_After_Minutes.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
        Mail_After_Minutes.Name = "Mail_After_Minutes";
        Mail_After_Minutes.Size = new global::System.Drawing.Size(47, 20);
        Mail_After_Minutes.TabIndex = 111;
        Mail_After_Minutes.Value = new decimal(new int[] { 30, 0, 0, 0 });
        // 
        // Apply_Button
        // 
        Apply_Button.Location = new global::System.Drawing.Point(476, 458);
        Apply_Button.Name = "Apply_Button";
        Apply_Button.Size = new global::System.Drawing.Size(75, 23);
        Apply_Button.TabIndex = 140;
        Apply_Button.Text = "Apply";
        Apply_Button.UseVisualStyleBackColor = true;
        // 
        // Status_Label
        // 
        Status_Label.AutoSize = true;
        Status_Label.Location = new global::System.Drawing.Point(12, 463);
        Status_Label.Name = "Status_Label";
        Status_Label.Size = new global::System.Drawing.Size(86, 13);
        Status_Label.TabIndex = 141;
        Status_Label.Text = "STATUS LABEL";
        // 
        // Mail_Control
        // 
        AutoScaleDimensions = new global::System.Drawing.SizeF(6F, 13F);
        AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
        BackColor = global::System.Drawing.SystemColors.ControlLightLight;
        Controls.Add(Apply_Button);
        Controls.Add(Status_Label);
        Controls.Add(GroupBox3);
        Location = new global::System.Drawing.Point(30, 30);
        Margin = new global::System.Windows.Forms.Padding(0);
        Name = "Mail_Control";
        Size = new global::System.Drawing.Size(554, 487);
        GroupBox3.ResumeLayout(false);
        GroupBox3.PerformLayout();
        GroupBox4.ResumeLayout(false);
        GroupBox4.PerformLayout();
        GroupBox5.ResumeLayout(false);
        GroupBox5.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)Mail_After_Count).EndInit();
        ((System.ComponentModel.ISupportInitialize)Mail_After_Minutes).EndInit();
        ResumeLayout(false);
        PerformLayout();
    }

    internal global::System.Windows.Forms.GroupBox GroupBox3;

    internal global::System.Windows.Forms.GroupBox GroupBox4;

    internal global::System.Windows.Forms.GroupBox GroupBox5;

    internal global::System.Windows.Forms.NumericUpDown Mail_After_Minutes;

    internal global::System.Windows.Forms.CheckBox Mail_After_CheckBox;

    internal global::System.Windows.Forms.Label Label1;

    internal global::System.Windows.Forms.NumericUpDown Mail_After_Count;

    internal global::System.Windows.Forms.CheckBox Not_Finished_CheckBox;

    internal global::System.Windows.Forms.Label Label9;

    internal global::System.Windows.Forms.TextBox Error_Subject_TextBox;

    internal global::System.Windows.Forms.TextBox Error_From_TextBox;

    internal global::System.Windows.Forms.TextBox Error_To_TextBox;

    internal global::System.Windows.Forms.Label Label8;

    internal global::System.Windows.Forms.Label Label7;

    internal global::System.Windows.Forms.Label Label3;

    internal global::System.Windows.Forms.CheckBox Mail_On_Error_CheckBox;

    internal global::System.Windows.Forms.TextBox Success_Subject_TextBox;

    internal global::System.Windows.Forms.TextBox Success_From_TextBox;

    internal global::System.Windows.Forms.TextBox Success_To_TextBox;

    internal global::System.Windows.Forms.Label Label5;

    internal global::System.Windows.Forms.Label Label6;

    internal global::System.Windows.Forms.Label Label10;

    internal global::System.Windows.Forms.CheckBox Mail_On_Success_CheckBox;

    internal global::System.Windows.Forms.Button Mail_Test_Success_Button;

    internal global::System.Windows.Forms.Button Mail_Test_Error_Button;

    internal global::System.Windows.Forms.RadioButton Succes_Priority_High_RadioButton;

    internal global::System.Windows.Forms.RadioButton Succes_Priority_Normal_RadioButton;

    internal global::System.Windows.Forms.Label Label11;

    internal global::System.Windows.Forms.RadioButton Succes_Priority_Low_RadioButton;

    internal global::System.Windows.Forms.RadioButton Error_Priority_High_RadioButton;

    internal global::System.Windows.Forms.RadioButton Error_Priority_Normal_RadioButton;

    internal global::System.Windows.Forms.Label Label12;

    internal global::System.Windows.Forms.RadioButton Error_Priority_Low_RadioButton;

    internal global::System.Windows.Forms.Button Apply_Button;

    internal global::System.Windows.Forms.Label Status_Label;

    internal global::System.Windows.Forms.Label Label2;
}
