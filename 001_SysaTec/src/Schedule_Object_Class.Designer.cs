using System.ComponentModel;
using global::Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.ServiceProcess;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace SysaTec
{
    [DesignerGenerated()]
    public partial class Schedule_Object_Class : UserControl
    {

        internal virtual Label Status_Label
        {
            get
            {
                return _Status_Label;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Status_Label = value;
            }
        }

        internal virtual ContextMenuStrip Sch_Obj_ContextMenuStrip
        {
            get
            {
                return _Sch_Obj_ContextMenuStrip;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Sch_Obj_ContextMenuStrip = value;
            }
        }

        internal virtual ToolStripMenuItem Sch_Obj_Add_ToolStripMenuItem
        {
            get
            {
                return _Sch_Obj_Add_ToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Sch_Obj_Add_ToolStripMenuItem_Click;
                if (_Sch_Obj_Add_ToolStripMenuItem != null)
                {
                    _Sch_Obj_Add_ToolStripMenuItem.Click -= value_Click;
                }

                _Sch_Obj_Add_ToolStripMenuItem = value;
                if (_Sch_Obj_Add_ToolStripMenuItem != null)
                {
                    _Sch_Obj_Add_ToolStripMenuItem.Click += value_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem Sch_Obj_Details_ToolStripMenuItem
        {
            get
            {
                return _Sch_Obj_Details_ToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Sch_Obj_Details_ToolStripMenuItem_Click;
                if (_Sch_Obj_Details_ToolStripMenuItem != null)
                {
                    _Sch_Obj_Details_ToolStripMenuItem.Click -= value_Click;
                }

                _Sch_Obj_Details_ToolStripMenuItem = value;
                if (_Sch_Obj_Details_ToolStripMenuItem != null)
                {
                    _Sch_Obj_Details_ToolStripMenuItem.Click += value_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem Sch_Obj_Delete_ToolStripMenuItem
        {
            get
            {
                return _Sch_Obj_Delete_ToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Sch_Obj_Delete_ToolStripMenuItem_Click;
                if (_Sch_Obj_Delete_ToolStripMenuItem != null)
                {
                    _Sch_Obj_Delete_ToolStripMenuItem.Click -= value_Click;
                }

                _Sch_Obj_Delete_ToolStripMenuItem = value;
                if (_Sch_Obj_Delete_ToolStripMenuItem != null)
                {
                    _Sch_Obj_Delete_ToolStripMenuItem.Click += value_Click;
                }
            }
        }

        internal virtual ToolStrip Sch_Obj_ToolStrip
        {
            get
            {
                return _Sch_Obj_ToolStrip;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Sch_Obj_ToolStrip = value;
            }
        }

        internal virtual ToolStripButton Sch_Obj_Add
        {
            get
            {
                return _Sch_Obj_Add;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Sch_Obj_Add_Click;
                if (_Sch_Obj_Add != null)
                {
                    _Sch_Obj_Add.Click -= value_Click;
                }

                _Sch_Obj_Add = value;
                if (_Sch_Obj_Add != null)
                {
                    _Sch_Obj_Add.Click += value_Click;
                }
            }
        }

        internal virtual ToolStripButton Sch_Obj_Details
        {
            get
            {
                return _Sch_Obj_Details;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Sch_Obj_Details_Click;
                if (_Sch_Obj_Details != null)
                {
                    _Sch_Obj_Details.Click -= value_Click;
                }

                _Sch_Obj_Details = value;
                if (_Sch_Obj_Details != null)
                {
                    _Sch_Obj_Details.Click += value_Click;
                }
            }
        }

        internal virtual ToolStripButton Sch_Obj_Delete
        {
            get
            {
                return _Sch_Obj_Delete;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = Sch_Obj_Delete_Click;
                if (_Sch_Obj_Delete != null)
                {
                    _Sch_Obj_Delete.Click -= value_Click;
                }

                _Sch_Obj_Delete = value;
                if (_Sch_Obj_Delete != null)
                {
                    _Sch_Obj_Delete.Click += value_Click;
                }
            }
        }

        internal virtual ListView Schedule_Obj_ListView
        {
            get
            {
                return _Schedule_Obj_ListView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var value_SizeChanged = new EventHandler(System_Schedule_Obj_ListView_Resize);
                var value_DoubleClick = new EventHandler(Schedule_Obj_ListView_DoubleClick);
                var value_SelectedIndexChanged = new EventHandler(Schedule_Obj_ListView_SelectedIndexChanged);
                if (_Schedule_Obj_ListView != null)
                {
                    _Schedule_Obj_ListView.SizeChanged -= value_SizeChanged;
                    _Schedule_Obj_ListView.DoubleClick -= value_DoubleClick;
                    _Schedule_Obj_ListView.SelectedIndexChanged -= value_SelectedIndexChanged;
                }

                _Schedule_Obj_ListView = value;
                if (_Schedule_Obj_ListView != null)
                {
                    _Schedule_Obj_ListView.SizeChanged += value_SizeChanged;
                    _Schedule_Obj_ListView.DoubleClick += value_DoubleClick;
                    _Schedule_Obj_ListView.SelectedIndexChanged += value_SelectedIndexChanged;
                }
            }
        }

        internal virtual ColumnHeader System_Schedule_Name
        {
            get
            {
                return _System_Schedule_Name;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _System_Schedule_Name = value;
            }
        }

        internal virtual ColumnHeader System_Schedule_Description
        {
            get
            {
                return _System_Schedule_Description;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _System_Schedule_Description = value;
            }
        }

        internal virtual ColumnHeader System_Schedule_Type
        {
            get
            {
                return _System_Schedule_Type;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _System_Schedule_Type = value;
            }
        }

        internal virtual ColumnHeader System_Schedule_Definition
        {
            get
            {
                return _System_Schedule_Definition;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _System_Schedule_Definition = value;
            }
        }

        public bool System_Object
        {
            get
            {
                return _System_Object;
            }

            set
            {
                _System_Object = value;
            }
        }

        private string The_Ini
        {
            get
            {
                return _The_Ini;
            }

            set
            {
                _The_Ini = value;
            }
        }

        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is object)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        private IContainer components;

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(Schedule_Object_Class));
            var ListViewGroup2 = new System.Windows.Forms.ListViewGroup("User Defined", System.Windows.Forms.HorizontalAlignment.Left);
            var ListViewGroup1 = new System.Windows.Forms.ListViewGroup("System Defined", System.Windows.Forms.HorizontalAlignment.Left);
            Status_Label = new System.Windows.Forms.Label();
            Sch_Obj_ContextMenuStrip = new System.Windows.Forms.ContextMenuStrip(components);
            Sch_Obj_Add_ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            Sch_Obj_Details_ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            Sch_Obj_Delete_ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            Sch_Obj_ToolStrip = new System.Windows.Forms.ToolStrip();
            Sch_Obj_Add = new System.Windows.Forms.ToolStripButton();
            Sch_Obj_Details = new System.Windows.Forms.ToolStripButton();
            Sch_Obj_Delete = new System.Windows.Forms.ToolStripButton();
            Schedule_Obj_ListView = new System.Windows.Forms.ListView();
            System_Schedule_Name = new System.Windows.Forms.ColumnHeader();
            System_Schedule_Description = new System.Windows.Forms.ColumnHeader();
            System_Schedule_Type = new System.Windows.Forms.ColumnHeader();
            System_Schedule_Definition = new System.Windows.Forms.ColumnHeader();
            Sch_Obj_ContextMenuStrip.SuspendLayout();
            Sch_Obj_ToolStrip.SuspendLayout();
            SuspendLayout();
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Dock = System.Windows.Forms.DockStyle.Bottom;
            Status_Label.Location = new System.Drawing.Point(0, 685);
            Status_Label.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new System.Drawing.Size(110, 17);
            Status_Label.TabIndex = 134;
            Status_Label.Text = "STATUS LABEL";
            // 
            // Sch_Obj_ContextMenuStrip
            // 
            Sch_Obj_ContextMenuStrip.ImageScalingSize = new System.Drawing.Size(20, 20);
            Sch_Obj_ContextMenuStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { Sch_Obj_Add_ToolStripMenuItem, Sch_Obj_Details_ToolStripMenuItem, Sch_Obj_Delete_ToolStripMenuItem });
            Sch_Obj_ContextMenuStrip.Name = "Clients_MenuStrip";
            Sch_Obj_ContextMenuStrip.Size = new System.Drawing.Size(127, 82);
            // 
            // Sch_Obj_Add_ToolStripMenuItem
            // 
            Sch_Obj_Add_ToolStripMenuItem.Image = (System.Drawing.Image)resources.GetObject("Sch_Obj_Add_ToolStripMenuItem.Image");
            Sch_Obj_Add_ToolStripMenuItem.Name = "Sch_Obj_Add_ToolStripMenuItem";
            Sch_Obj_Add_ToolStripMenuItem.Size = new System.Drawing.Size(126, 26);
            Sch_Obj_Add_ToolStripMenuItem.Text = "Add ...";
            // 
            // Sch_Obj_Details_ToolStripMenuItem
            // 
            Sch_Obj_Details_ToolStripMenuItem.Image = (System.Drawing.Image)resources.GetObject("Sch_Obj_Details_ToolStripMenuItem.Image");
            Sch_Obj_Details_ToolStripMenuItem.Name = "Sch_Obj_Details_ToolStripMenuItem";
            Sch_Obj_Details_ToolStripMenuItem.Size = new System.Drawing.Size(126, 26);
            Sch_Obj_Details_ToolStripMenuItem.Text = "Edit ...";
            // 
            // Sch_Obj_Delete_ToolStripMenuItem
            // 
            Sch_Obj_Delete_ToolStripMenuItem.Image = (System.Drawing.Image)resources.GetObject("Sch_Obj_Delete_ToolStripMenuItem.Image");
            Sch_Obj_Delete_ToolStripMenuItem.Name = "Sch_Obj_Delete_ToolStripMenuItem";
            Sch_Obj_Delete_ToolStripMenuItem.Size = new System.Drawing.Size(126, 26);
            Sch_Obj_Delete_ToolStripMenuItem.Text = "Delete";
            // 
            // Sch_Obj_ToolStrip
            // 
            Sch_Obj_ToolStrip.BackColor = System.Drawing.Color.White;
            Sch_Obj_ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
            Sch_Obj_ToolStrip.ImageScalingSize = new System.Drawing.Size(22, 22);
            Sch_Obj_ToolStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { Sch_Obj_Add, Sch_Obj_Details, Sch_Obj_Delete });
            Sch_Obj_ToolStrip.Location = new System.Drawing.Point(0, 0);
            Sch_Obj_ToolStrip.Name = "Sch_Obj_ToolStrip";
            Sch_Obj_ToolStrip.Size = new System.Drawing.Size(1160, 29);
            Sch_Obj_ToolStrip.Stretch = true;
            Sch_Obj_ToolStrip.TabIndex = 136;
            // 
            // Sch_Obj_Add
            // 
            Sch_Obj_Add.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Sch_Obj_Add.Image = (System.Drawing.Image)resources.GetObject("Sch_Obj_Add.Image");
            Sch_Obj_Add.ImageTransparentColor = System.Drawing.Color.Magenta;
            Sch_Obj_Add.Name = "Sch_Obj_Add";
            Sch_Obj_Add.Size = new System.Drawing.Size(29, 26);
            Sch_Obj_Add.Tag = "New . . .";
            Sch_Obj_Add.Text = "New ...";
            Sch_Obj_Add.ToolTipText = "New . . .";
            // 
            // Sch_Obj_Details
            // 
            Sch_Obj_Details.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Sch_Obj_Details.Image = (System.Drawing.Image)resources.GetObject("Sch_Obj_Details.Image");
            Sch_Obj_Details.ImageTransparentColor = System.Drawing.Color.Magenta;
            Sch_Obj_Details.Name = "Sch_Obj_Details";
            Sch_Obj_Details.Size = new System.Drawing.Size(29, 26);
            Sch_Obj_Details.Tag = "Details ...";
            Sch_Obj_Details.Text = "Details ...";
            Sch_Obj_Details.ToolTipText = "Details . . .";
            // 
            // Sch_Obj_Delete
            // 
            Sch_Obj_Delete.AccessibleName = "";
            Sch_Obj_Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Sch_Obj_Delete.Image = (System.Drawing.Image)resources.GetObject("Sch_Obj_Delete.Image");
            Sch_Obj_Delete.ImageTransparentColor = System.Drawing.Color.Magenta;
            Sch_Obj_Delete.Name = "Sch_Obj_Delete";
            Sch_Obj_Delete.Size = new System.Drawing.Size(29, 26);
            Sch_Obj_Delete.Tag = "Delete";
            Sch_Obj_Delete.Text = "Delete";
            // 
            // Schedule_Obj_ListView
            // 
            Schedule_Obj_ListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] { System_Schedule_Name, System_Schedule_Description, System_Schedule_Type, System_Schedule_Definition });
            Schedule_Obj_ListView.ContextMenuStrip = Sch_Obj_ContextMenuStrip;
            Schedule_Obj_ListView.Dock = System.Windows.Forms.DockStyle.Fill;
            Schedule_Obj_ListView.FullRowSelect = true;
            ListViewGroup2.Header = "User Defined";
            ListViewGroup2.Name = "User_Defined";
            ListViewGroup1.Header = "System Defined";
            ListViewGroup1.Name = "System_Defined";
            Schedule_Obj_ListView.Groups.AddRange(new[] { ListViewGroup2, ListViewGroup1 });
            Schedule_Obj_ListView.HideSelection = false;
            Schedule_Obj_ListView.Location = new System.Drawing.Point(0, 29);
            Schedule_Obj_ListView.Margin = new System.Windows.Forms.Padding(4);
            Schedule_Obj_ListView.MultiSelect = false;
            Schedule_Obj_ListView.Name = "Schedule_Obj_ListView";
            Schedule_Obj_ListView.Size = new System.Drawing.Size(1160, 656);
            Schedule_Obj_ListView.Sorting = System.Windows.Forms.SortOrder.Ascending;
            Schedule_Obj_ListView.TabIndex = 137;
            Schedule_Obj_ListView.UseCompatibleStateImageBehavior = false;
            Schedule_Obj_ListView.View = System.Windows.Forms.View.Details;
            // 
            // System_Schedule_Name
            // 
            System_Schedule_Name.Tag = "Task Name";
            System_Schedule_Name.Text = "Name";
            System_Schedule_Name.Width = 160;
            // 
            // System_Schedule_Description
            // 
            System_Schedule_Description.Text = "Description";
            System_Schedule_Description.Width = 160;
            // 
            // System_Schedule_Type
            // 
            System_Schedule_Type.Text = "Type";
            System_Schedule_Type.Width = 80;
            // 
            // System_Schedule_Definition
            // 
            System_Schedule_Definition.Text = "Definition";
            System_Schedule_Definition.Width = 180;
            // 
            // Schedule_Object_Class
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(8.0f, 16.0f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            Controls.Add(Schedule_Obj_ListView);
            Controls.Add(Sch_Obj_ToolStrip);
            Controls.Add(Status_Label);
            Margin = new System.Windows.Forms.Padding(4);
            Name = "Schedule_Object_Class";
            Size = new System.Drawing.Size(1160, 702);
            Sch_Obj_ContextMenuStrip.ResumeLayout(false);
            Sch_Obj_ToolStrip.ResumeLayout(false);
            Sch_Obj_ToolStrip.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
        }

        private Label _Status_Label;
        private ContextMenuStrip _Sch_Obj_ContextMenuStrip;
        private ToolStripMenuItem _Sch_Obj_Add_ToolStripMenuItem;
        private ToolStripMenuItem _Sch_Obj_Details_ToolStripMenuItem;
        private ToolStripMenuItem _Sch_Obj_Delete_ToolStripMenuItem;
        private ToolStrip _Sch_Obj_ToolStrip;
        private ToolStripButton _Sch_Obj_Add;
        private ToolStripButton _Sch_Obj_Details;
        private ToolStripButton _Sch_Obj_Delete;
        private ListView _Schedule_Obj_ListView;
        private ColumnHeader _System_Schedule_Name;
        private ColumnHeader _System_Schedule_Description;
        private ColumnHeader _System_Schedule_Type;
        private ColumnHeader _System_Schedule_Definition;
        private bool _System_Object;
        private string _The_Ini;

    }
}
