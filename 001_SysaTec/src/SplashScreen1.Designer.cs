using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics;
using System.Diagnostics.CodeAnalysis;
using System.Drawing;
using System.Runtime.CompilerServices;

namespace SysaTec
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public sealed partial class SplashScreen1 : System.Windows.Forms.Form
    {

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        internal System.Windows.Forms.Label ApplicationTitle
        {
            get { return _ApplicationTitle; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _ApplicationTitle = value; }
        }
        private System.Windows.Forms.Label _ApplicationTitle;
        internal System.Windows.Forms.TableLayoutPanel MainLayoutPanel
        {
            get { return _MainLayoutPanel; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _MainLayoutPanel = value; }
        }
        private System.Windows.Forms.TableLayoutPanel _MainLayoutPanel;
        private System.ComponentModel.IContainer components;
        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(SplashScreen1));
            MainLayoutPanel = new System.Windows.Forms.TableLayoutPanel();
            Label1 = new System.Windows.Forms.Label();
            Label2 = new System.Windows.Forms.Label();
            ApplicationTitle = new System.Windows.Forms.Label();
            MainLayoutPanel.SuspendLayout();
            SuspendLayout();
            // 
            // MainLayoutPanel
            // 
            MainLayoutPanel.BackgroundImage = (Image)resources.GetObject("MainLayoutPanel.BackgroundImage");
            MainLayoutPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            MainLayoutPanel.ColumnCount = 2;
            MainLayoutPanel.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 243.0f));
            MainLayoutPanel.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0f));
            MainLayoutPanel.Controls.Add(Label1, 0, 1);
            MainLayoutPanel.Controls.Add(Label2, 1, 1);
            MainLayoutPanel.Controls.Add(ApplicationTitle, 1, 0);
            MainLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            MainLayoutPanel.Location = new System.Drawing.Point(0, 0);
            MainLayoutPanel.Name = "MainLayoutPanel";
            MainLayoutPanel.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 218.0f));
            MainLayoutPanel.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0f));
            MainLayoutPanel.Size = new System.Drawing.Size(496, 303);
            MainLayoutPanel.TabIndex = 0;
            // 
            // Label1
            // 
            Label1.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            Label1.BackColor = System.Drawing.Color.Transparent;
            Label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.0f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            Label1.Location = new System.Drawing.Point(3, 270);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(237, 33);
            Label1.TabIndex = 3;
            Label1.Text = " \r\nSOLMEREN-Deploy.example";
            // 
            // Label2
            // 
            Label2.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            Label2.BackColor = System.Drawing.Color.Transparent;
            Label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.0f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            Label2.Location = new System.Drawing.Point(256, 281);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(237, 22);
            Label2.TabIndex = 4;
            Label2.Text = "Version 9.0";
            Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // ApplicationTitle
            // 
            ApplicationTitle.Anchor = System.Windows.Forms.AnchorStyles.None;
            ApplicationTitle.BackColor = System.Drawing.Color.Transparent;
            ApplicationTitle.Font = new System.Drawing.Font("Microsoft Sans Serif", 18.0f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            ApplicationTitle.ImageAlign = System.Drawing.ContentAlignment.TopRight;
            ApplicationTitle.Location = new System.Drawing.Point(246, 44);
            ApplicationTitle.Name = "ApplicationTitle";
            ApplicationTitle.Size = new System.Drawing.Size(247, 129);
            ApplicationTitle.TabIndex = 0;
            ApplicationTitle.Text = "SOLMEREN-Deploy";
            ApplicationTitle.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // SplashScreen1
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            Icon = (Icon)resources.GetObject("$this.Icon");
            ClientSize = new System.Drawing.Size(496, 303);
            ControlBox = false;
            Controls.Add(MainLayoutPanel);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "SplashScreen1";
            ShowInTaskbar = false;
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            MainLayoutPanel.ResumeLayout(false);
            ResumeLayout(false);
        }

        internal System.Windows.Forms.Label Label1
        {
            get { return _Label1; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label1 = value; }
        }
        private System.Windows.Forms.Label _Label1;

        internal System.Windows.Forms.Label Label2
        {
            get { return _Label2; }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set { _Label2 = value; }
        }
        private System.Windows.Forms.Label _Label2;
    }
}
