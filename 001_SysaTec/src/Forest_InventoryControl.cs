/*
 * Builds a read-only panel of Active Directory forest facts for the current forest, shown when the
 * control loads. The constructor subscribes the load handler, builds the designer controls, then
 * stores the domain name that the handler appends to the header. The load handler reads the forest
 * and calls DATA_Out once per value. DATA_Out stacks a caption and a text box as one row inside
 * GroupBox_1, positioned by the shared Count_in_Group counter. The handler also fills the Module1
 * forest name, if it is still empty, and the Module1 LDAP prefix.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.DirectoryServices;
using System.DirectoryServices.ActiveDirectory;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace SysaTec
{
	[DesignerGenerated()]
	public class Forest_InventoryControl : UserControl
	{
		// UserControl overrides dispose to clean up the component list.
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

		/// <summary>
		/// Owns ImageList1 and ToolTip, which are created with it as container, so Dispose releases
		/// them together.
		/// </summary>
		private System.ComponentModel.IContainer components;
		[AccessedThroughProperty("GroupBox_1")]
		private System.Windows.Forms.GroupBox _GroupBox_1;
		[AccessedThroughProperty("Panel1")]
		private System.Windows.Forms.Panel _Panel1;
		[AccessedThroughProperty("Legend_Label")]
		private System.Windows.Forms.Label _Legend_Label;
		[AccessedThroughProperty("ImageList1")]
		private System.Windows.Forms.ImageList _ImageList1;
		[AccessedThroughProperty("Header_Label")]
		private System.Windows.Forms.Label _Header_Label;
		[AccessedThroughProperty("OpenFileDialog1")]
		private System.Windows.Forms.OpenFileDialog _OpenFileDialog1;
		[AccessedThroughProperty("ToolTip")]
		private System.Windows.Forms.ToolTip _ToolTip;
		private string _The_Domain;
		/// <summary>
		/// One-based row index for the next DATA_Out row; it sets that row's vertical position and
		/// rises by one on each call.
		/// </summary>
		private int Count_in_Group;

		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.GroupBox_1 = new System.Windows.Forms.GroupBox();
			this.Panel1 = new System.Windows.Forms.Panel();
			this.Legend_Label = new System.Windows.Forms.Label();
			this.ImageList1 = new System.Windows.Forms.ImageList(this.components);
			this.Header_Label = new System.Windows.Forms.Label();
			this.OpenFileDialog1 = new System.Windows.Forms.OpenFileDialog();
			this.ToolTip = new System.Windows.Forms.ToolTip(this.components);
			this.Panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// GroupBox_1
			// 
			this.GroupBox_1.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right)));
			this.GroupBox_1.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			this.GroupBox_1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
			this.GroupBox_1.Location = new System.Drawing.Point(12, 43);
			this.GroupBox_1.Name = "GroupBox_1";
			this.GroupBox_1.Size = new System.Drawing.Size(358, 19);
			this.GroupBox_1.TabIndex = 40;
			this.GroupBox_1.TabStop = false;
			this.GroupBox_1.Text = "Forest";
			// 
			// Panel1
			// 
			this.Panel1.AutoScroll = true;
			this.Panel1.AutoSize = true;
			this.Panel1.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			this.Panel1.BackColor = System.Drawing.SystemColors.Window;
			this.Panel1.Controls.Add(this.GroupBox_1);
			this.Panel1.Dock = DockStyle.Fill;
			this.Panel1.Location = new System.Drawing.Point(0, 0);
			this.Panel1.Name = "Panel1";
			this.Panel1.Size = new System.Drawing.Size(383, 700);
			this.Panel1.TabIndex = 49;
			// 
			// Legend_Label
			// 
			this.Legend_Label.Anchor = ((AnchorStyles)((AnchorStyles.Bottom | AnchorStyles.Left)));
			this.Legend_Label.AutoSize = true;
			this.Legend_Label.BackColor = System.Drawing.SystemColors.Control;
			this.Legend_Label.ForeColor = System.Drawing.SystemColors.InfoText;
			this.Legend_Label.Location = new System.Drawing.Point(-3, 674);
			this.Legend_Label.Name = "Legend_Label";
			this.Legend_Label.Size = new System.Drawing.Size(0, 13);
			this.Legend_Label.TabIndex = 50;
			// 
			// ImageList1
			// 
			this.ImageList1.ColorDepth = ColorDepth.Depth8Bit;
			this.ImageList1.ImageSize = new System.Drawing.Size(16, 16);
			this.ImageList1.TransparentColor = System.Drawing.Color.Transparent;
			// 
			// Header_Label
			// 
			this.Header_Label.BackColor = System.Drawing.SystemColors.GradientActiveCaption;
			this.Header_Label.Dock = DockStyle.Top;
			this.Header_Label.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.Header_Label.Location = new System.Drawing.Point(0, 0);
			this.Header_Label.Margin = new Padding(0);
			this.Header_Label.Name = "Header_Label";
			this.Header_Label.Size = new System.Drawing.Size(383, 25);
			this.Header_Label.TabIndex = 47;
			this.Header_Label.Text = "AD Forest Information";
			this.Header_Label.TextAlign = ContentAlignment.MiddleCenter;
			// 
			// OpenFileDialog1
			// 
			this.OpenFileDialog1.FileName = "OpenFileDialog1";
			// 
			// Forest_InventoryControl
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.AutoScroll = true;
			this.AutoSize = true;
			this.AutoSizeMode = AutoSizeMode.GrowAndShrink;
			this.Controls.Add(this.Header_Label);
			this.Controls.Add(this.Legend_Label);
			this.Controls.Add(this.Panel1);
			this.Name = "Forest_InventoryControl";
			this.Size = new System.Drawing.Size(383, 700);
			this.Panel1.ResumeLayout(false);
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		/// <summary>
		/// Each of these properties only stores and returns its backing field; the setter is
		/// synchronized on the instance.
		/// </summary>
		internal virtual System.Windows.Forms.GroupBox GroupBox_1
		{
			get => _GroupBox_1;
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_GroupBox_1 = value;
			}
		}

		internal virtual System.Windows.Forms.Panel Panel1
		{
			get => _Panel1;
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Panel1 = value;
			}
		}

		internal virtual System.Windows.Forms.Label Legend_Label
		{
			get => _Legend_Label;
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Legend_Label = value;
			}
		}

		internal virtual System.Windows.Forms.ImageList ImageList1
		{
			get => _ImageList1;
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ImageList1 = value;
			}
		}

		internal virtual System.Windows.Forms.Label Header_Label
		{
			get => _Header_Label;
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Header_Label = value;
			}
		}

		internal virtual System.Windows.Forms.OpenFileDialog OpenFileDialog1
		{
			get => _OpenFileDialog1;
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_OpenFileDialog1 = value;
			}
		}

		internal virtual System.Windows.Forms.ToolTip ToolTip
		{
			get => _ToolTip;
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ToolTip = value;
			}
		}

		private string The_Domain
		{
			get
			{
				return _The_Domain;
			}

			set
			{
				_The_Domain = value;
			}
		}

		/// <summary>
		/// The load handler is attached before InitializeComponent, but it only runs once the
		/// control is loaded, by which time The_Domain is set.
		/// </summary>
		public Forest_InventoryControl(string DomainName)
		{
			Load += Domain_Info_Form_Visible_Changed;
			_The_Domain = "";
			Count_in_Group = 1;
			InitializeComponent();
			The_Domain = DomainName;
		}

		/// <summary>
		/// Reads the first value of the named property from the search result's directory entry.
		/// Any failure, such as a missing property whose Value is null, yields an empty string,
		/// which is still written to the text box.
		/// </summary>
		private string Get_Something(SearchResult DC, string The_Object, TextBox The_TextBox)
		{
			string get_Something = "";
			try
			{
				get_Something = DC.GetDirectoryEntry().Properties[The_Object].Value.ToString();
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				get_Something = "";
				ProjectData.ClearProjectError();
			}

			The_TextBox.Text = get_Something;
			return get_Something;
		}

		/// <summary>
		/// Appends one caption and value row to the given group box and advances Count_in_Group.
		/// </summary>
		public void DATA_Out(string The_Value, string Label, bool isdate, GroupBox GroupBox)
		{
			var The_Output = new TextBox();
			var Titler = new Label();
			The_Output.Parent = Panel1;
			Titler.Parent = Panel1;
			// The box grows by the text box's default height plus 18 per row, measured before the
			// height is set to 18 below.
			GroupBox.Height = checked(GroupBox.Height + The_Output.Height + 18);
			try
			{
				Titler.Text = Label;
				// Rows sit 24 pixels apart: Count_in_Group 1 gives Top 30, and 3 gives Top 78.
				Titler.Top = checked((int)Conversion.Int(Count_in_Group) * 18 + (int)Conversion.Int(Count_in_Group) * 6 + 6);
				Titler.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Left)));
				Titler.Left = 15;
				Titler.Width = 110;
				Titler.Height = 18;
				Titler.Visible = false;
				var Out_Box = The_Output;
				// Takes the background of this control's own parent, not of Panel1.
				Out_Box.BackColor = Parent.BackColor;
				Out_Box.Top = checked((int)Conversion.Int(Count_in_Group) * 18 + (int)Conversion.Int(Count_in_Group) * 6 + 6);
				// The value starts 15 pixels right of the caption: 15 + 15 + 110 = 140. Its width
				// is the group width minus 155, so 358 gives 203.
				Out_Box.Left = checked(15 + Titler.Left + Titler.Width);
				Out_Box.Width = checked(GroupBox.Width - 15 - 15 - Titler.Left - Titler.Width);
				Out_Box.Height = 18;
				Out_Box.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right)));
				Out_Box.BorderStyle = BorderStyle.FixedSingle;
				Out_Box.ReadOnly = true;
				Out_Box.WordWrap = false;
				Out_Box.Visible = false;
				Out_Box.Text = "";
				if (isdate)
				{
					// Treats the value as a Windows file time, counted from 1601 UTC, and shows it
					// in local time. A result showing 1601, as for "0", is blanked.
					Out_Box.AppendText(DateTime.FromFileTimeUtc(Conversions.ToLong(The_Value)).ToLocalTime().ToString());
					if (Out_Box.Text.ToString().Contains("1601"))
						Out_Box.Text = "";
				}
				else
				{
					Out_Box.AppendText(The_Value);
				}

				Out_Box = null;
			}
			catch (Exception ex)
			{
				// Any failure is swallowed; the row is still added with whatever text was set
				// before the error.
				ProjectData.SetProjectError(ex);
				ProjectData.ClearProjectError();
			}

			// The counter advances even after a failure, so later rows never overlap this one.
			Count_in_Group = checked(Count_in_Group + 1);
			GroupBox.Controls.Add(Titler);
			GroupBox.Controls.Add(The_Output);
			// XOR with Regular, which is zero, leaves the style unchanged, so both controls copy
			// the group box font.
			Titler.Font = new System.Drawing.Font(GroupBox.Font, GroupBox.Font.Style ^ FontStyle.Regular);
			Titler.Visible = true;
			The_Output.Font = new System.Drawing.Font(GroupBox.Font, GroupBox.Font.Style ^ FontStyle.Regular);
			The_Output.Visible = true;
		}

		/// <summary>
		/// Load handler: hides the panel and suspends layout while all rows are added, then shows
		/// the panel again.
		/// </summary>
		private void Domain_Info_Form_Visible_Changed(object sender, EventArgs e)
		{
			int Junior = 0;
			var Role_Owners_Collection = new StringCollection();
			Cursor = Cursors.WaitCursor;
			Panel1.Hide();
			Panel1.Visible = false;
			SuspendLayout();
			Header_Label.TextAlign = ContentAlignment.MiddleCenter;
			Header_Label.Text = Header_Label.Text + "  (" + The_Domain + ")";
			try
			{
				Forest the_f;
				try
				{
					the_f = Forest.GetCurrentForest();
					// The forest name is only filled in when it is empty, compared
					// case-insensitively.
					if (Operators.CompareString(Module1.SOLMEREN_Forest, "", true) == 0)
						Module1.SOLMEREN_Forest = the_f.Name;
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					Cursor = Cursors.Default;
					// Without a reachable forest, the error text appears in the legend label and
					// the method returns before any rows are written.
					Legend_Label.Text = "\r\n\r\nUnable to locate Windows forest\r\n\r\n" + Information.Err().Description + "\r\n\r\nCheck network connections\r\n\r\nYou must be logged on to a Windows AD Domain\r\n\r\n";
					Legend_Label.Visible = true;
					ProjectData.ClearProjectError();
					return;
				}

				Module1.LDAP_Prefix = "LDAP://" + the_f.Name + "/";
				Count_in_Group = 1;
				DATA_Out(the_f.Name, "Name", false, GroupBox_1);
				// A forest mode that the library reports as unknown is displayed as "Windows
				// 2016".
				if (the_f.ForestMode.ToString().ToLower().Contains("unknown"))
				{
					DATA_Out("Windows 2016", "Forest Mode", false, GroupBox_1);
				}
				else
				{
					DATA_Out(the_f.ForestMode.ToString(), "Forest Mode", false, GroupBox_1);
				}

				DATA_Out(the_f.RootDomain.Name, "Root Domain", false, GroupBox_1);
				Role_Owners_Collection.Clear();
				// Domain names are read late-bound through a "name" member. They are then sorted
				// in place through an ArrayList adapter over the collection.
				foreach (object D in the_f.Domains)
					Role_Owners_Collection.Add(Conversions.ToString(NewLateBinding.LateGet(D, null, "name", new object[] { }, null, null, null)));
				ArrayList.Adapter(Role_Owners_Collection).Sort();
				Junior = 0;
				// Only the first entry carries the heading; later ones get an empty caption, so
				// the list reads as one group.
				foreach (var Our_Value in Role_Owners_Collection)
				{
					if (Junior == 0)
					{
						DATA_Out(Our_Value, "Domains", false, GroupBox_1);
					}
					else
					{
						DATA_Out(Our_Value, "", false, GroupBox_1);
					}

					Junior = checked(Junior + 1);
				}

				DATA_Out(the_f.NamingRoleOwner.Name, "Naming Owner", false, GroupBox_1);
				DATA_Out(the_f.SchemaRoleOwner.Name, "Schema Owner", false, GroupBox_1);
				// The same collection is reused, so it must be cleared before each list is
				// gathered.
				Role_Owners_Collection.Clear();
				foreach (object D in the_f.GlobalCatalogs)
					Role_Owners_Collection.Add(Conversions.ToString(NewLateBinding.LateGet(D, null, "name", new object[] { }, null, null, null)));
				ArrayList.Adapter(Role_Owners_Collection).Sort();
				Junior = 0;
				foreach (var Our_Value in Role_Owners_Collection)
				{
					if (Junior == 0)
					{
						DATA_Out(Our_Value, "Global Catalogs", false, GroupBox_1);
					}
					else
					{
						DATA_Out(Our_Value, "", false, GroupBox_1);
					}

					Junior = checked(Junior + 1);
				}

				Role_Owners_Collection.Clear();
				foreach (object D in the_f.Sites)
					Role_Owners_Collection.Add(Conversions.ToString(NewLateBinding.LateGet(D, null, "name", new object[] { }, null, null, null)));
				ArrayList.Adapter(Role_Owners_Collection).Sort();
				Junior = 0;
				foreach (var Our_Value in Role_Owners_Collection)
				{
					if (Junior == 0)
					{
						DATA_Out(Our_Value, "Sites", false, GroupBox_1);
					}
					else
					{
						DATA_Out(Our_Value, "", false, GroupBox_1);
					}

					Junior = checked(Junior + 1);
				}
			}
			catch (Exception ex)
			{
				// Any other failure ends the filling early, and the rows already added stay
				// visible.
				ProjectData.SetProjectError(ex);
				ProjectData.ClearProjectError();
			}

			// The cursor is restored, layout resumes and the panel is shown once all rows exist,
			// and the control is moved to the front.
			Cursor = Cursors.Default;
			ResumeLayout();
			Panel1.Show();
			Panel1.Visible = true;
			BringToFront();
		}
	}
}
