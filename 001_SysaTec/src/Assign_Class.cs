/*
 * Edits the ALLOW and DENY rules of one task, picked in Task_Select, as grid rows holding kind,
 * object, operator, value and a numeric sort index in column 4. The constructor fixes whether the
 * control works on the system or the user side. That choice decides the ini file
 * Load_Task_Scheduling_Data reads and the deploy form panels the other methods pull names from.
 * Every change is mirrored into storage through Save_Data: a move or renumber deletes each touched
 * rule under its old index and saves it again under the new one, removal deletes, and adding saves
 * the new rule. A new rule gets an index halfway between its neighbours, so Ensure_Space_Between
 * renumbers the list whenever two indices sit less than 2 apart, and Buttons_Check re-derives
 * which controls are enabled after nearly every change.
 */
#pragma warning disable CS8981, IDE1006

using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel;
using System.DirectoryServices;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Security.AccessControl;
using System.Security.Principal;
using System.Windows.Forms;
using SysaTec.My;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec;

[DesignerGenerated]
public partial class Assign_Class : UserControl
{
    /// <summary>
    /// Backing field for Status_Label; like the other control fields, it is meant to be set through
    /// its property so that any event hookup in the setter runs.
    /// </summary>
    [AccessedThroughProperty("Status_Label")]
    private Label _Status_Label;

    [AccessedThroughProperty("Assignment_ContextMenuStrip1")]
    private ContextMenuStrip _Assignment_ContextMenuStrip1;

    [AccessedThroughProperty("ToolStrip_Up")]
    private ToolStripMenuItem _ToolStrip_Up;

    [AccessedThroughProperty("ToolStrip_Down")]
    private ToolStripMenuItem _ToolStrip_Down;

    [AccessedThroughProperty("ToolStrip_Remove")]
    private ToolStripMenuItem _ToolStrip_Remove;

    [AccessedThroughProperty("Assign_Down_Button")]
    private Button _Assign_Down_Button;

    [AccessedThroughProperty("Assign_Add_Allow_Button")]
    private Button _Assign_Add_Allow_Button;

    [AccessedThroughProperty("Assign_Remove_Button")]
    private Button _Assign_Remove_Button;

    [AccessedThroughProperty("Assign_Up_Button")]
    private Button _Assign_Up_Button;

    [AccessedThroughProperty("Assign_Add_Deny_Button")]
    private Button _Assign_Add_Deny_Button;

    [AccessedThroughProperty("Task_Select")]
    private ComboBox _Task_Select;

    [AccessedThroughProperty("Label1")]
    private Label _Label1;

    [AccessedThroughProperty("DGV")]
    private DataGridView _DGV;

    [AccessedThroughProperty("ToolStrip_Add_Allow")]
    private ToolStripMenuItem _ToolStrip_Add_Allow;

    [AccessedThroughProperty("ToolStrip_Add_Deny")]
    private ToolStripMenuItem _ToolStrip_Add_Deny;

    [AccessedThroughProperty("Add_GroupBox")]
    private GroupBox _Add_GroupBox;

    [AccessedThroughProperty("Operators_ComboBox")]
    private ComboBox _Operators_ComboBox;

    [AccessedThroughProperty("Objects_ComboBox")]
    private ComboBox _Objects_ComboBox;

    [AccessedThroughProperty("Allow_Deny_Button")]
    private Button _Allow_Deny_Button;

    [AccessedThroughProperty("ADD_Button")]
    private Button _ADD_Button;

    [AccessedThroughProperty("Values_ComboBox")]
    private ComboBox _Values_ComboBox;

    [AccessedThroughProperty("ADD_Label")]
    private Label _ADD_Label;

    [AccessedThroughProperty("Cancel_Button")]
    private Button _Cancel_Button;

    [AccessedThroughProperty("YesNo")]
    private DataGridViewButtonColumn _YesNo;

    [AccessedThroughProperty("The_Object")]
    private DataGridViewTextBoxColumn _The_Object;

    [AccessedThroughProperty("The_Operator")]
    private DataGridViewTextBoxColumn _The_Operator;

    [AccessedThroughProperty("The_Value")]
    private DataGridViewTextBoxColumn _The_Value;

    [AccessedThroughProperty("INDEX")]
    private DataGridViewTextBoxColumn _INDEX;

    /// <summary>
    /// True when the control edits system tasks; it is the first argument of every Save_Data call
    /// and chooses between the system and user panels.
    /// </summary>
    private bool _System_task;

    /// <summary>
    /// Path of the ini file that Load_Task_Scheduling_Data reads rule keys from; set once in the
    /// constructor from System_task.
    /// </summary>
    private string _The_Ini;

    /// <summary>
    /// Operator list for every object except Software; it holds only "=", the operator
    /// Load_Task_Scheduling_Data writes into every loaded row.
    /// </summary>
    private string[] Operators_General;

    /// <summary>
    /// Operators offered when the object is Software; the selection handlers then preset Installed.
    /// </summary>
    private string[] Operators_SW;

    /// <summary>
    /// Schedule object names from the side's schedule object panel, rebuilt and sorted by
    /// Load_Assignments_Task; the add panel binds to a copy of it.
    /// </summary>
    private List<string> Objects;

    /// <summary>
    /// Computer names taken from the AD computer list on first lookup and then kept; like Users,
    /// Groups, Sites and OUs, it is filled only while empty, so later changes to the source list
    /// are not picked up.
    /// </summary>
    private List<string> Computers;

    private List<string> Users;

    private List<string> Groups;

    private List<string> Sites;

    private List<string> OUs;

    /// <summary>
    /// Task names for the Installed Task object; unlike the other lists, it is cleared and rebuilt
    /// each time that object is picked.
    /// </summary>
    private List<string> Tasks;

    /// <summary>
    /// Sort index for the next rule added through ADD_Button; computed when Add_GroupBox becomes
    /// visible and used for both the saved rule and its grid row.
    /// </summary>
    private int The_New_Index;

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

    internal virtual ContextMenuStrip Assignment_ContextMenuStrip1
    {
        get
        {
            return _Assignment_ContextMenuStrip1;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            _Assignment_ContextMenuStrip1 = value;
        }
    }

    internal virtual ToolStripMenuItem ToolStrip_Up
    {
        get
        {
            return _ToolStrip_Up;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // The handler comes off the item being replaced before the field changes and goes onto
            // the new one after, so swapping the item never leaves the click wired to both items
            // or to neither.
            EventHandler value_Click = ToolStrip_Up_Click;
            ToolStripMenuItem toolStrip_Up = _ToolStrip_Up;
            if (toolStrip_Up != null)
            {
                ((ToolStripItem)toolStrip_Up).Click -= value_Click;
            }
            _ToolStrip_Up = value;
            toolStrip_Up = _ToolStrip_Up;
            if (toolStrip_Up != null)
            {
                ((ToolStripItem)toolStrip_Up).Click += value_Click;
            }
        }
    }

    internal virtual ToolStripMenuItem ToolStrip_Down
    {
        get
        {
            return _ToolStrip_Down;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // The Down menu item runs ToolStripMenuItem25_Click, which moves the selected rule
            // down through Assign_Down.
            EventHandler value_Click = ToolStripMenuItem25_Click;
            ToolStripMenuItem toolStrip_Down = _ToolStrip_Down;
            if (toolStrip_Down != null)
            {
                ((ToolStripItem)toolStrip_Down).Click -= value_Click;
            }
            _ToolStrip_Down = value;
            toolStrip_Down = _ToolStrip_Down;
            if (toolStrip_Down != null)
            {
                ((ToolStripItem)toolStrip_Down).Click += value_Click;
            }
        }
    }

    internal virtual ToolStripMenuItem ToolStrip_Remove
    {
        get
        {
            return _ToolStrip_Remove;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // ToolStripMenuItem26_Click, hooked here, removes the selected rules through
            // Assign_Remove.
            EventHandler value_Click = ToolStripMenuItem26_Click;
            ToolStripMenuItem toolStrip_Remove = _ToolStrip_Remove;
            if (toolStrip_Remove != null)
            {
                ((ToolStripItem)toolStrip_Remove).Click -= value_Click;
            }
            _ToolStrip_Remove = value;
            toolStrip_Remove = _ToolStrip_Remove;
            if (toolStrip_Remove != null)
            {
                ((ToolStripItem)toolStrip_Remove).Click += value_Click;
            }
        }
    }

    internal virtual Button Assign_Down_Button
    {
        get
        {
            return _Assign_Down_Button;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // This button and the ToolStrip_Down item end in the same Assign_Down call, which is
            // why Buttons_Check always switches both together.
            EventHandler value_Click = System_Assign_Down_Click;
            Button assign_Down_Button = _Assign_Down_Button;
            if (assign_Down_Button != null)
            {
                assign_Down_Button.Click -= value_Click;
            }
            _Assign_Down_Button = value;
            assign_Down_Button = _Assign_Down_Button;
            if (assign_Down_Button != null)
            {
                assign_Down_Button.Click += value_Click;
            }
        }
    }

    internal virtual Button Assign_Add_Allow_Button
    {
        get
        {
            return _Assign_Add_Allow_Button;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_Click = System_Assign_Add_Allow_Click;
            Button assign_Add_Allow_Button = _Assign_Add_Allow_Button;
            if (assign_Add_Allow_Button != null)
            {
                assign_Add_Allow_Button.Click -= value_Click;
            }
            _Assign_Add_Allow_Button = value;
            assign_Add_Allow_Button = _Assign_Add_Allow_Button;
            if (assign_Add_Allow_Button != null)
            {
                assign_Add_Allow_Button.Click += value_Click;
            }
        }
    }

    internal virtual Button Assign_Remove_Button
    {
        get
        {
            return _Assign_Remove_Button;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_Click = System_Assign_Remove_Click;
            Button assign_Remove_Button = _Assign_Remove_Button;
            if (assign_Remove_Button != null)
            {
                assign_Remove_Button.Click -= value_Click;
            }
            _Assign_Remove_Button = value;
            assign_Remove_Button = _Assign_Remove_Button;
            if (assign_Remove_Button != null)
            {
                assign_Remove_Button.Click += value_Click;
            }
        }
    }

    internal virtual Button Assign_Up_Button
    {
        get
        {
            return _Assign_Up_Button;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_Click = System_Assign_Up_Click;
            Button assign_Up_Button = _Assign_Up_Button;
            if (assign_Up_Button != null)
            {
                assign_Up_Button.Click -= value_Click;
            }
            _Assign_Up_Button = value;
            assign_Up_Button = _Assign_Up_Button;
            if (assign_Up_Button != null)
            {
                assign_Up_Button.Click += value_Click;
            }
        }
    }

    internal virtual Button Assign_Add_Deny_Button
    {
        get
        {
            return _Assign_Add_Deny_Button;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_Click = System_Assign_Add_Deny_Click;
            Button assign_Add_Deny_Button = _Assign_Add_Deny_Button;
            if (assign_Add_Deny_Button != null)
            {
                assign_Add_Deny_Button.Click -= value_Click;
            }
            _Assign_Add_Deny_Button = value;
            assign_Add_Deny_Button = _Assign_Add_Deny_Button;
            if (assign_Add_Deny_Button != null)
            {
                assign_Add_Deny_Button.Click += value_Click;
            }
        }
    }

    internal virtual ComboBox Task_Select
    {
        get
        {
            return _Task_Select;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_SelectedIndexChanged = Task_Select_SelectedIndexChanged;
            ComboBox task_Select = _Task_Select;
            if (task_Select != null)
            {
                task_Select.SelectedIndexChanged -= value_SelectedIndexChanged;
            }
            _Task_Select = value;
            task_Select = _Task_Select;
            if (task_Select != null)
            {
                task_Select.SelectedIndexChanged += value_SelectedIndexChanged;
            }
        }
    }

    internal virtual Label Label1
    {
        get
        {
            return _Label1;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            _Label1 = value;
        }
    }

    internal virtual DataGridView DGV
    {
        get
        {
            return _DGV;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // All four grid handlers are swapped together. SortCompare supplies the numeric order
            // on column 4 that every DGV.Sort call relies on.
            DataGridViewSortCompareEventHandler value_SortCompare = DGV_SortCompare;
            EventHandler value_SelectionChanged = DGV_SelectionChanged;
            DataGridViewCellEventHandler value_RowLeave = DGV_RowLeave;
            // Attached to CellMouseDown rather than CellContentClick, so it runs on every mouse
            // press in a cell, with any button.
            DataGridViewCellMouseEventHandler value_CellMouseDown = the_DataGridView_CellContentClick;
            DataGridView dGV = _DGV;
            if (dGV != null)
            {
                dGV.SortCompare -= value_SortCompare;
                dGV.SelectionChanged -= value_SelectionChanged;
                dGV.RowLeave -= value_RowLeave;
                dGV.CellMouseDown -= value_CellMouseDown;
            }

            _DGV = value;
            dGV = _DGV;
            if (dGV != null)
            {
                dGV.SortCompare += value_SortCompare;
                dGV.SelectionChanged += value_SelectionChanged;
                dGV.RowLeave += value_RowLeave;
                dGV.CellMouseDown += value_CellMouseDown;
            }
        }
    }

    internal virtual ToolStripMenuItem ToolStrip_Add_Allow
    {
        get
        {
            return _ToolStrip_Add_Allow;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_Click = ToolStrip_Add_Allow_Click;
            ToolStripMenuItem toolStrip_Add_Allow = _ToolStrip_Add_Allow;
            if (toolStrip_Add_Allow != null)
            {
                ((ToolStripItem)toolStrip_Add_Allow).Click -= value_Click;
            }
            _ToolStrip_Add_Allow = value;
            toolStrip_Add_Allow = _ToolStrip_Add_Allow;
            if (toolStrip_Add_Allow != null)
            {
                ((ToolStripItem)toolStrip_Add_Allow).Click += value_Click;
            }
        }
    }

    internal virtual ToolStripMenuItem ToolStrip_Add_Deny
    {
        get
        {
            return _ToolStrip_Add_Deny;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_Click = ToolStrip_Add_Deny_Click;
            ToolStripMenuItem toolStrip_Add_Deny = _ToolStrip_Add_Deny;
            if (toolStrip_Add_Deny != null)
            {
                ((ToolStripItem)toolStrip_Add_Deny).Click -= value_Click;
            }
            _ToolStrip_Add_Deny = value;
            toolStrip_Add_Deny = _ToolStrip_Add_Deny;
            if (toolStrip_Add_Deny != null)
            {
                ((ToolStripItem)toolStrip_Add_Deny).Click += value_Click;
            }
        }
    }

    internal virtual GroupBox Add_GroupBox
    {
        get
        {
            return _Add_GroupBox;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            // VisibleChanged does the setup work for the add panel, including picking
            // The_New_Index, each time the panel goes from hidden to shown.
            EventHandler value_VisibleChanged = Add_GroupBox_VisibleChanged;
            GroupBox add_GroupBox = _Add_GroupBox;
            if (add_GroupBox != null)
            {
                ((Control)add_GroupBox).VisibleChanged -= value_VisibleChanged;
            }
            _Add_GroupBox = value;
            add_GroupBox = _Add_GroupBox;
            if (add_GroupBox != null)
            {
                ((Control)add_GroupBox).VisibleChanged += value_VisibleChanged;
            }
        }
    }

    internal virtual ComboBox Operators_ComboBox
    {
        get
        {
            return _Operators_ComboBox;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_TextChanged = Operators_ComboBox_TextChanged;
            ComboBox operators_ComboBox = _Operators_ComboBox;
            if (operators_ComboBox != null)
            {
                ((Control)operators_ComboBox).TextChanged -= value_TextChanged;
            }
            _Operators_ComboBox = value;
            operators_ComboBox = _Operators_ComboBox;
            if (operators_ComboBox != null)
            {
                ((Control)operators_ComboBox).TextChanged += value_TextChanged;
            }
        }
    }

    internal virtual ComboBox Objects_ComboBox
    {
        get
        {
            return _Objects_ComboBox;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_TextChanged = Objects_ComboBox_TextChanged;
            // Objects_ComboBox has two handlers: TextChanged only refreshes button states, while
            // SelectedIndexChanged also reloads the operator and value lists.
            EventHandler value_SelectedIndexChanged = Objects_ComboBox_SelectedIndexChanged;
            ComboBox objects_ComboBox = _Objects_ComboBox;
            if (objects_ComboBox != null)
            {
                ((Control)objects_ComboBox).TextChanged -= value_TextChanged;
                objects_ComboBox.SelectedIndexChanged -= value_SelectedIndexChanged;
            }
            _Objects_ComboBox = value;
            objects_ComboBox = _Objects_ComboBox;
            if (objects_ComboBox != null)
            {
                ((Control)objects_ComboBox).TextChanged += value_TextChanged;
                objects_ComboBox.SelectedIndexChanged += value_SelectedIndexChanged;
            }
        }
    }

    internal virtual Button Allow_Deny_Button
    {
        get
        {
            return _Allow_Deny_Button;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_Click = Allow_Deny_Button_Click;
            Button allow_Deny_Button = _Allow_Deny_Button;
            if (allow_Deny_Button != null)
            {
                allow_Deny_Button.Click -= value_Click;
            }
            _Allow_Deny_Button = value;
            allow_Deny_Button = _Allow_Deny_Button;
            if (allow_Deny_Button != null)
            {
                allow_Deny_Button.Click += value_Click;
            }
        }
    }

    internal virtual Button ADD_Button
    {
        get
        {
            return _ADD_Button;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_Click = ADD_Button_Click;
            Button aDD_Button = _ADD_Button;
            if (aDD_Button != null)
            {
                aDD_Button.Click -= value_Click;
            }
            _ADD_Button = value;
            aDD_Button = _ADD_Button;
            if (aDD_Button != null)
            {
                aDD_Button.Click += value_Click;
            }
        }
    }

    internal virtual ComboBox Values_ComboBox
    {
        get
        {
            return _Values_ComboBox;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_TextChanged = Values_ComboBox_TextChanged;
            ComboBox values_ComboBox = _Values_ComboBox;
            if (values_ComboBox != null)
            {
                ((Control)values_ComboBox).TextChanged -= value_TextChanged;
                // One handler was attached to both events, so both must be removed to detach it
                // fully.
                values_ComboBox.SelectedIndexChanged -= value_TextChanged;
            }
            _Values_ComboBox = value;
            values_ComboBox = _Values_ComboBox;
            if (values_ComboBox != null)
            {
                ((Control)values_ComboBox).TextChanged += value_TextChanged;
                // Mono raises no TextChanged when a click brings back the text of the entry that
                // was selected before the text was cleared.
                values_ComboBox.SelectedIndexChanged += value_TextChanged;
            }
        }
    }

    internal virtual Label ADD_Label
    {
        get
        {
            return _ADD_Label;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            _ADD_Label = value;
        }
    }

    internal virtual Button Cancel_Button
    {
        get
        {
            return _Cancel_Button;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            EventHandler value_Click = Cancel_Button_Click;
            Button cancel_Button = _Cancel_Button;
            if (cancel_Button != null)
            {
                cancel_Button.Click -= value_Click;
            }
            _Cancel_Button = value;
            cancel_Button = _Cancel_Button;
            if (cancel_Button != null)
            {
                cancel_Button.Click += value_Click;
            }
        }
    }

    internal virtual DataGridViewButtonColumn YesNo
    {
        get
        {
            return _YesNo;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            _YesNo = value;
        }
    }

    internal virtual DataGridViewTextBoxColumn The_Object
    {
        get
        {
            return _The_Object;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            _The_Object = value;
        }
    }

    internal virtual DataGridViewTextBoxColumn The_Operator
    {
        get
        {
            return _The_Operator;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            _The_Operator = value;
        }
    }

    internal virtual DataGridViewTextBoxColumn The_Value
    {
        get
        {
            return _The_Value;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            _The_Value = value;
        }
    }

    internal virtual DataGridViewTextBoxColumn INDEX
    {
        get
        {
            return _INDEX;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        set
        {
            _INDEX = value;
        }
    }

    private bool System_task
    {
        get
        {
            return _System_task;
        }
        set
        {
            _System_task = value;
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

    /// <summary>
    /// Is_System picks the side: system tasks read Module1.System_Ini, user tasks read
    /// Module1.User_Ini.
    /// </summary>
    public Assign_Class(bool Is_System)
    {
        // The operator arrays are fixed; the five AD name caches start empty and are filled on
        // their first lookup.
        Operators_General = new string[] { "=" };
        Operators_SW = new string[] { "Installed", "Version =", "Version >=", "Version <=" };
        Objects = new List<string>();
        Computers = new List<string>();
        Users = new List<string>();
        Groups = new List<string>();
        Sites = new List<string>();
        OUs = new List<string>();
        Tasks = new List<string>();
        The_New_Index = 0;

        // This call is required by the designer.
        InitializeComponent();

        System_task = Is_System;

        Status_Label.Text = "";

        if (System_task)
        {
            The_Ini = Module1.System_Ini;
        }
        else
        {
            The_Ini = Module1.User_Ini;
        }

        // Because the panel starts hidden, the first Add click changes Visible from false to true,
        // which raises VisibleChanged and computes The_New_Index.
        Add_GroupBox.Visible = false;
    }

    /// <summary>
    /// Escapes the LDAP filter special characters as hex codes so a group name can sit inside
    /// (cn=...) as literal text. Backslash is replaced first; doing it later would also escape the
    /// backslashes that the other replacements add. Example: a(b* becomes a\28b\2a.
    /// </summary>
    private static string Escape_Ldap_Filter_Value(string value)
    {
        return value.Replace("\\", "\\5c").Replace("*", "\\2a").Replace("(", "\\28").Replace(")", "\\29").Replace("\0", "\\00");
    }

    /// <summary>
    /// Orders rows by the integer value of the two cells, so index 200 sorts before 1000 even
    /// though the text "1000" would come first. Equal values give 1, never 0. If either cell fails
    /// to convert, the exception is dropped, Handled stays false and the grid uses its own
    /// comparison for that pair.
    /// </summary>
    private void DGV_SortCompare(object sender, DataGridViewSortCompareEventArgs e)
    {
        try
        {
            e.SortResult = ((Conversions.ToInteger(e.CellValue1) >= Conversions.ToInteger(e.CellValue2)) ? 1 : (-1));
            e.Handled = true;
        }
        catch (Exception ex)
        {
            ProjectData.SetProjectError(ex);
            ProjectData.ClearProjectError();
        }
    }

    /// <summary>
    /// Renumbers every row, in display order, to 100, 200, 300 and so on. Each row is deleted from
    /// storage under its old index and then saved under its new one, because the delete must name
    /// the index the rule is stored under. Example: rows at 150, 151 and 400 become 100, 200 and
    /// 300.
    /// </summary>
    public void ReIndex()
    {
        int Next_Index = 100;
        IEnumerator enumerator = default;
        try
        {
            enumerator = ((IEnumerable)DGV.Rows).GetEnumerator();
            while (enumerator.MoveNext())
            {
                DataGridViewRow dataGridViewRow = (DataGridViewRow)enumerator.Current;
                // Delete and save take the side, the task, the object from column 1, the value
                // from column 3, an ALLOW flag from column 0 and the index from column 4; the
                // operator in column 2 goes to neither call.
                Save_Data.Delete_Task_Assignment(System_task, Task_Select.Text, Conversions.ToString(DGV[1, dataGridViewRow.Index].Value), Conversions.ToString(DGV[3, dataGridViewRow.Index].Value), Operators.ConditionalCompareObjectEqual(DGV[0, dataGridViewRow.Index].Value, "ALLOW", TextCompare: true), Conversions.ToInteger(DGV[4, dataGridViewRow.Index].Value));
                // The cell is overwritten between the delete and the save; moving it before the
                // delete would make the delete look for the new index.
                DGV[4, dataGridViewRow.Index].Value = Next_Index;
                Save_Data.Save_Task_Assignment(System_task, Task_Select.Text, Conversions.ToString(DGV[1, dataGridViewRow.Index].Value), Conversions.ToString(DGV[3, dataGridViewRow.Index].Value), Operators.ConditionalCompareObjectEqual(DGV[0, dataGridViewRow.Index].Value, "ALLOW", TextCompare: true), Conversions.ToInteger(DGV[4, dataGridViewRow.Index].Value));
                // A step of 100 allows six midpoint inserts under the same row (150, 125, 112,
                // 106, 103, 101) before a gap drops below 2 and a renumber is needed again.
                Next_Index = checked(Next_Index + 100);
            }
        }
        finally
        {
            if (enumerator is IDisposable)
            {
                (enumerator as IDisposable).Dispose();
            }
        }
    }

    /// <summary>
    /// Scans rows in display order and renumbers the whole list through ReIndex as soon as a row's
    /// index is less than 2 above the previous row's. A gap of 2 keeps a midpoint strictly between
    /// neighbours: with 100 and 101, 100 + (101 - 100) / 2 gives 100 again, a duplicate, while 100
    /// and 102 give 101. The first row is never tested; it only seeds Previous_Index.
    /// </summary>
    public void Ensure_Space_Between()
    {
        IEnumerator enumerator = default;
        int Min_Gap = 2;
        int Previous_Index = 0;
        bool Needs_ReIndex = false;
        try
        {
            enumerator = ((IEnumerable)DGV.Rows).GetEnumerator();
            while (enumerator.MoveNext())
            {
                DataGridViewRow dataGridViewRow = (DataGridViewRow)enumerator.Current;
                if (dataGridViewRow.Index != 0 && Operators.ConditionalCompareObjectLess(dataGridViewRow.Cells[4].Value, checked(Previous_Index + Min_Gap), TextCompare: true))
                {
                    Needs_ReIndex = true;
                    // One tight pair is enough, since ReIndex renumbers every row anyway.
                    break;
                }
                Previous_Index = Conversions.ToInteger(DGV[4, dataGridViewRow.Index].Value);
            }
        }
        finally
        {
            if (enumerator is IDisposable)
            {
                (enumerator as IDisposable).Dispose();
            }
        }
        if (Needs_ReIndex)
        {
            ReIndex();
        }
    }

    /// <summary>
    /// Recomputes enabled states from scratch. ADD_Button depends on the three add-panel combo
    /// boxes; the add, move and remove controls depend on the chosen task and the grid selection.
    /// It keeps no state of its own, so calling it after any change brings the controls in line
    /// with what is shown.
    /// </summary>
    private void Buttons_Check()
    {
        if (Operators.CompareString(Objects_ComboBox.Text, "", TextCompare: true) != 0 & Operators.CompareString(Operators_ComboBox.Text, "", TextCompare: true) != 0 & Operators.CompareString(Values_ComboBox.Text, "", TextCompare: true) != 0)
        {
            // For these three objects the value must be picked from the list: typed text leaves
            // SelectedIndex at -1 and keeps ADD_Button disabled. Other objects accept any
            // non-empty text.
            if (Operators.CompareString(Objects_ComboBox.Text.ToUpper(), "DOMAIN GROUP", TextCompare: true) == 0 || Operators.CompareString(Objects_ComboBox.Text.ToUpper(), "INSTALLED TASK", TextCompare: true) == 0 || Operators.CompareString(Objects_ComboBox.Text.ToUpper(), "INSTALLED SOFTWARE", TextCompare: true) == 0)
            {
                if (Values_ComboBox.SelectedIndex == -1)
                {
                    ADD_Button.Enabled = false;
                }
                else
                {
                    ADD_Button.Enabled = true;
                }
            }
            else
            {
                ADD_Button.Enabled = true;
            }
        }
        else
        {
            ADD_Button.Enabled = false;
        }

        // Every add, move and remove control is switched off first; only those the checks below
        // allow are switched on again.
        ToolStrip_Add_Allow.Enabled = false;
        ToolStrip_Add_Deny.Enabled = false;
        ToolStrip_Up.Enabled = false;
        ToolStrip_Down.Enabled = false;
        ToolStrip_Remove.Enabled = false;

        Assign_Add_Allow_Button.Enabled = false;
        Assign_Add_Deny_Button.Enabled = false;
        Assign_Up_Button.Enabled = false;
        Assign_Down_Button.Enabled = false;
        Assign_Remove_Button.Enabled = false;

        // The add controls need only a task; the remove and move controls also need at least one
        // selected row.
        if (Operators.CompareString(Task_Select.Text, "", TextCompare: true) != 0)
        {
            Assign_Add_Allow_Button.Enabled = true;
            Assign_Add_Deny_Button.Enabled = true;
            ToolStrip_Add_Allow.Enabled = true;
            ToolStrip_Add_Deny.Enabled = true;
            if (DGV.SelectedRows.Count > 0)
            {
                ToolStrip_Remove.Enabled = true;
                Assign_Remove_Button.Enabled = true;
                // Move direction follows the current row: Up is off on the first row and Down on
                // the last. With 3 rows and row 2 current, for example, only Up is on.
                int index = DGV.CurrentRow.Index;
                if (index == 0)
                {
                    ToolStrip_Up.Enabled = false;
                    Assign_Up_Button.Enabled = false;
                    ToolStrip_Down.Enabled = true;
                    Assign_Down_Button.Enabled = true;
                }
                else if (index == checked(DGV.Rows.Count - 1))
                {
                    ToolStrip_Up.Enabled = true;
                    Assign_Up_Button.Enabled = true;
                    ToolStrip_Down.Enabled = false;
                    Assign_Down_Button.Enabled = false;
                }
                else
                {
                    ToolStrip_Up.Enabled = true;
                    ToolStrip_Down.Enabled = true;
                    Assign_Up_Button.Enabled = true;
                    Assign_Down_Button.Enabled = true;
                }

                // A single row is both first and last; the first branch turned Down on, so this
                // switches both off.
                if (DGV.Rows.Count == 1)
                {
                    ToolStrip_Up.Enabled = false;
                    Assign_Up_Button.Enabled = false;
                    ToolStrip_Down.Enabled = false;
                    Assign_Down_Button.Enabled = false;
                }
            }
        }
    }

    private void DGV_SelectionChanged(object sender, EventArgs e)
    {
        Buttons_Check();
    }

    /// <summary>
    /// Each of the three add-panel combo boxes re-runs Buttons_Check as its text changes, so
    /// ADD_Button follows what has been typed or picked.
    /// </summary>
    private void Objects_ComboBox_TextChanged(object sender, EventArgs e)
    {
        Buttons_Check();
    }

    private void Operators_ComboBox_TextChanged(object sender, EventArgs e)
    {
        Buttons_Check();
    }

    private void Values_ComboBox_TextChanged(object sender, EventArgs e)
    {
        // Mono keeps the selected entry when the text is cleared, so a click on it would change
        // nothing.
        if (Values_ComboBox.Text == "")
            Values_ComboBox.SelectedIndex = -1;
        // This runs after the index reset, so Buttons_Check sees SelectedIndex -1 for an empty
        // text and disables ADD_Button for list-only objects.
        Buttons_Check();
    }

    /// <summary>
    /// Refills the control from the side's panels on the deploy form: task names into Task_Select,
    /// schedule object names into Objects, then the selected task's rules into the grid. None of
    /// the lists here follow those panels on their own, so call it whenever their lists may have
    /// changed.
    /// </summary>
    public void Load_Assignments_Task()
    {
        ListView Task_ListView = new ListView();
        ListView Schedule_Obj_ListView;
        // The system and user sides each have their own task list and schedule object list on the
        // deploy form.
        if (System_task)
        {
            Schedule_Obj_ListView = MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_System_Panel.Schedule_Obj_ListView;
            Task_ListView = MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_System_Panel.Task_ListView;
        }
        else
        {
            Schedule_Obj_ListView = MyProject.Forms.SOLMEREN_Deploy_Form.Schedule_Object_User_Panel.Schedule_Obj_ListView;
            Task_ListView = MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_User_Panel.Task_ListView;
        }

        Task_Select.Items.Clear();
        // Clearing the text along with the items makes the check below true whenever any task
        // exists, so the first task is always selected after a reload.
        Task_Select.Text = "";

        int Last_Task_Index = checked(Task_ListView.Items.Count - 1);
        for (int Task_Index = 0; Task_Index <= Last_Task_Index; Task_Index = checked(Task_Index + 1))
        {
            string Task_Name = Task_ListView.Items[Task_Index].Text;
            Task_Select.Items.Add(Task_Name);
        }

        if (Operators.CompareString(Task_Select.Text, "", TextCompare: true) == 0 & Task_Select.Items.Count != 0)
        {
            // Setting Text to a listed name selects that entry in the combo box.
            Task_Select.Text = Task_ListView.Items[0].Text;
        }

        Objects.Clear();
        int Last_Object_Index = checked(Schedule_Obj_ListView.Items.Count - 1);
        for (int Object_Index = 0; Object_Index <= Last_Object_Index; Object_Index = checked(Object_Index + 1))
        {
            Objects.Add(Schedule_Obj_ListView.Items[Object_Index].Text);
        }

        // Sorted once here; the copy later bound to Objects_ComboBox keeps this order.
        Objects.Sort();
        // The combo box holds a copy of the list it was bound to; unbound, the next Add binds a
        // new copy.
        Objects_ComboBox.DataSource = null;
        // Loads the grid for whichever task Task_Select now shows, then refreshes the buttons for
        // it.
        Load_Task_Scheduling_Data();
        Buttons_Check();
    }

    /// <summary>
    /// Rebuilds the grid from the ini section named after the selected task, one row per key that
    /// holds an include or exclude marker after a leading index. Keys look like
    /// &lt;index&gt;_Include_&lt;object&gt; or &lt;index&gt;_Exclude_&lt;object&gt;, and the key's
    /// value becomes the rule value. With no task chosen, the grid is left empty.
    /// </summary>
    public void Load_Task_Scheduling_Data()
    {
        bool Is_Exclude = false;
        bool Is_Include = false;
        // The grid is cleared before the task check, so an empty task name still empties it.
        DGV.Rows.Clear();
        StringCollection Data_Return = new StringCollection();
        if (Operators.CompareString(Task_Select.Text, "", TextCompare: true) == 0)
        {
            return;
        }

        // Data_Return receives the names that are used below as keys of the task's section in
        // The_Ini.
        Module1.Get_Ini_Keys(Task_Select.Text, ref Data_Return, null, The_Ini);
        StringEnumerator enumerator = Data_Return.GetEnumerator();
        while (enumerator.MoveNext())
        {
            string The_Key = enumerator.Current;
            // The marker must be found past position 0; a key that starts with it has no index
            // text before it and is skipped.
            Is_Exclude = The_Key.IndexOf("_Exclude_") > 0;
            Is_Include = The_Key.IndexOf("_Include_") > 0;
            if (!Is_Exclude && !Is_Include)
            {
                continue;
            }

            DGV.Rows.Add();
            // Both markers are 9 characters long, so 9 past the first underscore is where the
            // object name begins. Example: key 200_Exclude_UserName gives object UserName and
            // index text 200.
            string Object_Name = checked(The_Key.Substring(The_Key.IndexOf("_") + 9, The_Key.Length - The_Key.IndexOf("_") - 9));
            string Index_Text = The_Key.Substring(0, The_Key.IndexOf("_"));
            // A missing value reads back as "*".
            string value = Module1.Get_Ini(Task_Select.Text, The_Key, "*", The_Ini);
            // A key like <index>_Include_Is Installed - <task> is shown as object Installed Task,
            // with the text after the dash as its value; the stored value is not used. Example: Is
            // Installed - Backup gives value Backup.
            if (Object_Name.Contains("Is Installed - "))
            {
                value = Object_Name.Substring(checked(Object_Name.IndexOf("- ") + 2));
                Object_Name = "Installed Task";
            }

            // The stored value is parsed as a SID string and turned into an account name, any
            // DOMAIN\ prefix is dropped, and the name is then looked up as a cn in the directory
            // so its LDAP path is shown instead.
            if (Operators.CompareString(Object_Name, "Domain Group", TextCompare: true) == 0 || Operators.CompareString(Object_Name, "Domain Group", TextCompare: true) == 0)
            {
                try
                {
                    value = new SecurityIdentifier(value).Translate(typeof(NTAccount)).ToString();
                    if (value.IndexOf("\\") > 0)
                    {
                        // Split on the backslash and keep the part after it, the bare account
                        // name.
                        value = Strings.Split(value, "\\")[1];
                    }

                    using DirectorySearcher directorySearcher = new DirectorySearcher(new DirectoryEntry());
                    // The name is escaped so characters such as ( or * in a group name are matched
                    // literally.
                    directorySearcher.Filter = "(cn=" + Escape_Ldap_Filter_Value(value) + ")";
                    IEnumerator Result_Enumerator = default(IEnumerator);
                    try
                    {
                        Result_Enumerator = directorySearcher.FindAll().GetEnumerator();
                        // Each result overwrites value, so with several matches the last one
                        // returned wins; with none, value stays the account name.
                        while (Result_Enumerator.MoveNext())
                        {
                            value = ((SearchResult)Result_Enumerator.Current).GetDirectoryEntry().Path.Remove(0, "LDAP://".Length);
                        }
                    }
                    finally
                    {
                        if (Result_Enumerator is IDisposable)
                        {
                            (Result_Enumerator as IDisposable).Dispose();
                        }
                    }
                }
                catch (Exception ex)
                {
                    // Any lookup failure is dropped and the row shows value as far as it got, for
                    // example the raw SID when translation failed.
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                }
            }

            // Exclude keys become pink DENY rows and include keys green ALLOW rows, the same
            // colours used when adding.
            if (Is_Exclude)
            {
                DGV[0, checked(DGV.Rows.Count - 1)].Value = "DENY";
                DGV[0, checked(DGV.Rows.Count - 1)].Style.BackColor = Color.LightPink;
            }
            else
            {
                DGV[0, checked(DGV.Rows.Count - 1)].Value = "ALLOW";
                DGV[0, checked(DGV.Rows.Count - 1)].Style.BackColor = Color.LightGreen;
            }

            DGV[1, checked(DGV.Rows.Count - 1)].Value = Object_Name;
            // Loaded rows always show the = operator; the key format carries no operator.
            DGV[2, checked(DGV.Rows.Count - 1)].Value = "=";
            DGV[3, checked(DGV.Rows.Count - 1)].Value = value;
            // The index is stored as text; DGV_SortCompare converts it so the sort below orders
            // rows numerically.
            DGV[4, checked(DGV.Rows.Count - 1)].Value = Index_Text;
        }

        // The display order comes from this sort by column 4, not from the order in which keys
        // were read.
        DGV.Sort(DGV.Columns[4], ListSortDirection.Ascending);
    }

    /// <summary>
    /// Inserts a row for a rule that has just been saved, directly below the current row (or at the
    /// top when there is none), and gives it The_New_Index. Add_GroupBox_VisibleChanged set that
    /// index between the current row and the one after it, so the grid stays in index order without
    /// a re-sort.
    /// </summary>
    private void Assign_Add(bool Allow, string The_Object, string The_Operator, string The_Value)
    {
        int index = 0;
        if (Information.IsNothing(DGV.CurrentRow) == false)
        {
            index = checked(DGV.CurrentRow.Index + 1);
        }

        DGV.Rows.Insert(index);
        if (Allow)
        {
            DGV[0, index].Style.BackColor = Color.LightGreen;
            DGV[0, index].Value = "ALLOW";
        }
        else
        {
            DGV[0, index].Style.BackColor = Color.LightPink;
            DGV[0, index].Value = "DENY";
        }

        DGV[1, index].Value = The_Object;
        DGV[2, index].Value = The_Operator;
        DGV[3, index].Value = The_Value;
        DGV[4, index].Value = The_New_Index;
        // Making the new row's first cell current and then its value cell leaves the new rule
        // selected with its value cell active.
        DGV.CurrentCell = DGV[0, index];
        DGV.CurrentCell = DGV[3, index];
    }

    /// <summary>
    /// Moves the selected rule up one place by swapping its sort index with the row above. Both
    /// rules are deleted from storage under their old indices, the index cells are swapped, and
    /// both are saved under the new ones. Then the row above is taken out and reinserted at the
    /// selected row's old position. Example: selected row at position 2 with 300 and the row above
    /// with 200 end as 200 at position 1 and 300 at position 2.
    /// </summary>
    private void Assign_Up()
    {
        if (DGV.RowCount > 0 && DGV.SelectedRows.Count > 0)
        {
            Cursor = Cursors.WaitCursor;
            // Only the row of the first selected cell moves, even when several rows are selected.
            int index = DGV.SelectedCells[0].OwningRow.Index;
            DataGridViewRow owningRow = DGV.SelectedCells[0].OwningRow;
            // Buttons_Check disables the Up button and menu item on the first row, so index is at
            // least 1 when the method is reached from them.
            DataGridViewRow Row_Above = DGV.Rows[checked(index - 1)];
            // The deletes run before the swap so each one names the index its rule is stored
            // under.
            Save_Data.Delete_Task_Assignment(System_task, Task_Select.Text, Conversions.ToString(DGV[1, index].Value), Conversions.ToString(DGV[3, index].Value), Operators.ConditionalCompareObjectEqual(DGV[0, index].Value, "ALLOW", TextCompare: true), Conversions.ToInteger(DGV[4, index].Value));
            Save_Data.Delete_Task_Assignment(System_task, Task_Select.Text, Conversions.ToString(DGV[1, Row_Above.Index].Value), Conversions.ToString(DGV[3, Row_Above.Index].Value), Operators.ConditionalCompareObjectEqual(DGV[0, Row_Above.Index].Value, "ALLOW", TextCompare: true), Conversions.ToInteger(DGV[4, Row_Above.Index].Value));
            int Selected_Sort_Index = Conversions.ToInteger(DGV[4, index].Value);
            DGV[4, index].Value = DGV[4, Row_Above.Index].Value;
            DGV[4, Row_Above.Index].Value = Selected_Sort_Index;
            Save_Data.Save_Task_Assignment(System_task, Task_Select.Text, Conversions.ToString(DGV[1, index].Value), Conversions.ToString(DGV[3, index].Value), Operators.ConditionalCompareObjectEqual(DGV[0, index].Value, "ALLOW", TextCompare: true), Conversions.ToInteger(DGV[4, index].Value));
            Save_Data.Save_Task_Assignment(System_task, Task_Select.Text, Conversions.ToString(DGV[1, Row_Above.Index].Value), Conversions.ToString(DGV[3, Row_Above.Index].Value), Operators.ConditionalCompareObjectEqual(DGV[0, Row_Above.Index].Value, "ALLOW", TextCompare: true), Conversions.ToInteger(DGV[4, Row_Above.Index].Value));
            // Only the other row is moved; once it sits at the old position, the selected row has
            // shifted up by one.
            DGV.Rows.Remove(Row_Above);
            Row_Above.Frozen = false;
            DGV.Rows.Insert(index, Row_Above);
            DGV.ClearSelection();
            // The selection follows the moved rule to its new position, and Buttons_Check then
            // re-evaluates Up and Down for it.
            DGV.Rows[checked(index - 1)].Selected = true;
            Buttons_Check();
            Cursor = Cursors.Default;
        }
    }

    /// <summary>
    /// Mirror of Assign_Up using the row below: the selected rule and the next one swap indices in
    /// storage and in the grid, and the row below is reinserted above the selected one. On the last
    /// row, no row or stored rule changes.
    /// </summary>
    private void Assign_Down()
    {
        if (DGV.RowCount > 0 && DGV.SelectedRows.Count > 0)
        {
            Cursor = Cursors.WaitCursor;
            int count = DGV.Rows.Count;
            int index = DGV.SelectedCells[0].OwningRow.Index;
            if (index != checked(count - 1))
            {
                int Selected_Row_Index = DGV.SelectedCells[0].OwningRow.Index;
                DataGridViewRow owningRow = DGV.SelectedCells[0].OwningRow;
                DataGridViewRow Row_Below = DGV.Rows[checked(Selected_Row_Index + 1)];
                Save_Data.Delete_Task_Assignment(System_task, Task_Select.Text, Conversions.ToString(DGV[1, Selected_Row_Index].Value), Conversions.ToString(DGV[3, Selected_Row_Index].Value), Operators.ConditionalCompareObjectEqual(DGV[0, Selected_Row_Index].Value, "ALLOW", TextCompare: true), Conversions.ToInteger(DGV[4, Selected_Row_Index].Value));
                Save_Data.Delete_Task_Assignment(System_task, Task_Select.Text, Conversions.ToString(DGV[1, Row_Below.Index].Value), Conversions.ToString(DGV[3, Row_Below.Index].Value), Operators.ConditionalCompareObjectEqual(DGV[0, Row_Below.Index].Value, "ALLOW", TextCompare: true), Conversions.ToInteger(DGV[4, Row_Below.Index].Value));
                int Selected_Sort_Index = Conversions.ToInteger(DGV[4, Selected_Row_Index].Value);
                DGV[4, Selected_Row_Index].Value = DGV[4, Row_Below.Index].Value;
                DGV[4, Row_Below.Index].Value = Selected_Sort_Index;
                Save_Data.Save_Task_Assignment(System_task, Task_Select.Text, Conversions.ToString(DGV[1, Selected_Row_Index].Value), Conversions.ToString(DGV[3, Selected_Row_Index].Value), Operators.ConditionalCompareObjectEqual(DGV[0, Selected_Row_Index].Value, "ALLOW", TextCompare: true), Conversions.ToInteger(DGV[4, Selected_Row_Index].Value));
                Save_Data.Save_Task_Assignment(System_task, Task_Select.Text, Conversions.ToString(DGV[1, Row_Below.Index].Value), Conversions.ToString(DGV[3, Row_Below.Index].Value), Operators.ConditionalCompareObjectEqual(DGV[0, Row_Below.Index].Value, "ALLOW", TextCompare: true), Conversions.ToInteger(DGV[4, Row_Below.Index].Value));
                DataGridViewRowCollection rows = DGV.Rows;
                // Row_Below is fetched again from the collection; it is the same row, since
                // nothing has moved yet.
                Row_Below = rows[checked(index + 1)];
                rows.Remove(Row_Below);
                Row_Below.Frozen = false;
                rows.Insert(index, Row_Below);
                DGV.ClearSelection();
                // The selected rule now sits at index + 1, so the selection is placed there.
                DGV.Rows[checked(index + 1)].Selected = true;
                Buttons_Check();
                Cursor = Cursors.Default;
            }
        }
    }

    /// <summary>
    /// Deletes each selected rule from storage and removes its row only when the delete reports
    /// success, so a rule that could not be deleted stays in the grid.
    /// </summary>
    private void Assign_Remove()
    {
        Cursor = Cursors.WaitCursor;
        IEnumerator enumerator = default;
        try
        {
            enumerator = DGV.SelectedRows.GetEnumerator();
            while (enumerator.MoveNext())
            {
                DataGridViewRow dataGridViewRow = (DataGridViewRow)enumerator.Current;
                if (Save_Data.Delete_Task_Assignment(System_task, Task_Select.Text, Conversions.ToString(dataGridViewRow.Cells[1].Value), Conversions.ToString(dataGridViewRow.Cells[3].Value), Operators.ConditionalCompareObjectEqual(dataGridViewRow.Cells[0].Value, "ALLOW", TextCompare: true), Conversions.ToInteger(dataGridViewRow.Cells[4].Value)))
                {
                    DGV.Rows.Remove(dataGridViewRow);
                }
            }
        }
        finally
        {
            if (enumerator is IDisposable)
            {
                (enumerator as IDisposable).Dispose();
            }
        }

        Buttons_Check();
        Cursor = Cursors.Default;
    }

    /// <summary>
    /// Switching tasks reloads the grid with that task's rules and refreshes the buttons.
    /// </summary>
    public void Task_Select_SelectedIndexChanged(object sender, EventArgs e)
    {
        Load_Task_Scheduling_Data();
        Buttons_Check();
    }

    /// <summary>
    /// The button and the menu item call the same worker, so both act on the same selection.
    /// </summary>
    private void System_Assign_Up_Click(object sender, EventArgs e)
    {
        Assign_Up();
    }

    private void ToolStrip_Up_Click(object sender, EventArgs e)
    {
        Assign_Up();
    }

    private void ToolStripMenuItem25_Click(object sender, EventArgs e)
    {
        Assign_Down();
    }

    private void System_Assign_Down_Click(object sender, EventArgs e)
    {
        Assign_Down();
    }

    private void ToolStripMenuItem26_Click(object sender, EventArgs e)
    {
        Assign_Remove();
    }

    private void System_Assign_Remove_Click(object sender, EventArgs e)
    {
        Assign_Remove();
    }

    private void DGV_RowLeave(object sender, DataGridViewCellEventArgs e)
    {
    }

    /// <summary>
    /// Reacts to an edit in the grid's object column. It resets the row's operator cell, refills
    /// Values_ComboBox with the names that fit the edited object (the same lookups
    /// Objects_ComboBox_SelectedIndexChanged makes) and finally makes the row's value cell current.
    /// An edit in any other column returns at once.
    /// </summary>
    public void Cell_Change()
    {
        DataGridViewDataErrorContexts dataErrorContexts = default;
        string Object_Text = Conversions.ToString(DGV.CurrentCell.GetEditedFormattedValue(0, dataErrorContexts));
        int columnIndex = DGV.CurrentCell.ColumnIndex;
        if (columnIndex != 1)
        {
            return;
        }

        DataGridViewComboBoxCell operatorCell = (DataGridViewComboBoxCell)DGV[2, DGV.CurrentCell.RowIndex];
        // The operator list depends on the operator cell's own current value: Software gets the
        // software operators with Installed chosen, and anything else gets the = list.
        if (Operators.ConditionalCompareObjectEqual(operatorCell.Value, "Software", TextCompare: true))
        {
            operatorCell.DataSource = Operators_SW;
            operatorCell.Value = "Installed";
            DGV.RefreshEdit();
        }
        else
        {
            operatorCell.DataSource = Operators_General;
            operatorCell.Value = "=";
        }

        // DataSource is cleared before Items, because a combo box bound to a data source does not
        // allow its items to be changed directly.
        Values_ComboBox.DataSource = null;
        Values_ComboBox.Items.Clear();
        string Object_Upper = Object_Text.ToUpper();
        // Names are matched without regard to case; both the underscore and the space spelling are
        // accepted for computer and site names.
        if (Operators.CompareString(Object_Upper, "PC_ComputerName".ToUpper(), TextCompare: true) == 0 || Operators.CompareString(Object_Upper, "PC ComputerName".ToUpper(), TextCompare: true) == 0)
        {
            // The first lookup fills the cache from the AD computer list on the deploy form,
            // skipping blank entries, trimming names and removing double quotes; later lookups
            // reuse it.
            if (Computers.Count == 0)
            {
                IEnumerator enumerator = default(IEnumerator);
                try
                {
                    enumerator = MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_Computer_Cache.Items.GetEnumerator();
                    while (enumerator.MoveNext())
                    {
                        ListViewItem Computer_Item = (ListViewItem)enumerator.Current;
                        if (Operators.CompareString(Computer_Item.Text.Trim(), "", TextCompare: true) != 0)
                        {
                            Computers.Add(Computer_Item.Text.Trim().Replace("\"", ""));
                        }
                    }
                }
                finally
                {
                    if (enumerator is IDisposable)
                    {
                        (enumerator as IDisposable).Dispose();
                    }
                }

                Computers.Sort();
            }

            // The cached list itself is bound, not a copy.
            Values_ComboBox.DataSource = Computers;
            Values_ComboBox.Visible = true;
        }
        else if (Operators.CompareString(Object_Upper, "Domain Organizational Unit".ToUpper(), TextCompare: true) == 0)
        {
            if (OUs.Count == 0)
            {
                IEnumerator OU_Enumerator = default(IEnumerator);
                try
                {
                    OU_Enumerator = MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_OU_Cache.Items.GetEnumerator();
                    while (OU_Enumerator.MoveNext())
                    {
                        ListViewItem OU_Item = (ListViewItem)OU_Enumerator.Current;
                        if (Operators.CompareString(OU_Item.Text.Trim(), "", TextCompare: true) != 0)
                        {
                            OUs.Add(OU_Item.Text.Trim().Replace("\"", ""));
                        }
                    }
                }
                finally
                {
                    if (OU_Enumerator is IDisposable)
                    {
                        (OU_Enumerator as IDisposable).Dispose();
                    }
                }

                OUs.Sort();
            }

            Values_ComboBox.DataSource = OUs;
            Values_ComboBox.Visible = true;
        }
        else if (Operators.CompareString(Object_Upper, "Domain Group".ToUpper(), TextCompare: true) == 0)
        {
            if (Groups.Count == 0)
            {
                IEnumerator Group_Enumerator = default(IEnumerator);
                try
                {
                    Group_Enumerator = MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_Group_Cache.Items.GetEnumerator();
                    while (Group_Enumerator.MoveNext())
                    {
                        ListViewItem Group_Item = (ListViewItem)Group_Enumerator.Current;
                        if (Operators.CompareString(Group_Item.Text.Trim(), "", TextCompare: true) != 0)
                        {
                            Groups.Add(Group_Item.Text.Trim().Replace("\"", ""));
                        }
                    }
                }
                finally
                {
                    if (Group_Enumerator is IDisposable)
                    {
                        (Group_Enumerator as IDisposable).Dispose();
                    }
                }

                Groups.Sort();
            }

            Values_ComboBox.DataSource = Groups;
            Values_ComboBox.Visible = true;
        }
        else if (Operators.CompareString(Object_Upper, "Domain SiteName".ToUpper(), TextCompare: true) == 0 || Operators.CompareString(Object_Upper, "Domain_SiteName".ToUpper(), TextCompare: true) == 0)
        {
            if (Sites.Count == 0)
            {
                IEnumerator Site_Enumerator = default(IEnumerator);
                try
                {
                    Site_Enumerator = MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_Site_Cache.Items.GetEnumerator();
                    while (Site_Enumerator.MoveNext())
                    {
                        ListViewItem Site_Item = (ListViewItem)Site_Enumerator.Current;
                        if (Operators.CompareString(Site_Item.Text.Trim(), "", TextCompare: true) != 0)
                        {
                            Sites.Add(Site_Item.Text.Trim().Replace("\"", ""));
                        }
                    }
                }
                finally
                {
                    if (Site_Enumerator is IDisposable)
                    {
                        (Site_Enumerator as IDisposable).Dispose();
                    }
                }

                Sites.Sort();
            }

            Values_ComboBox.DataSource = Sites;
            Values_ComboBox.Visible = true;
        }
        else if (Operators.CompareString(Object_Upper, "UserName".ToUpper(), TextCompare: true) == 0)
        {
            if (Users.Count == 0)
            {
                IEnumerator User_Enumerator = default(IEnumerator);
                try
                {
                    User_Enumerator = MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_User_Cache.Items.GetEnumerator();
                    while (User_Enumerator.MoveNext())
                    {
                        ListViewItem User_Item = (ListViewItem)User_Enumerator.Current;
                        if (Operators.CompareString(User_Item.Text.Trim(), "", TextCompare: true) != 0)
                        {
                            Users.Add(User_Item.Text.Trim().Replace("\"", ""));
                        }
                    }
                }
                finally
                {
                    if (User_Enumerator is IDisposable)
                    {
                        (User_Enumerator as IDisposable).Dispose();
                    }
                }

                Users.Sort();
            }

            Values_ComboBox.DataSource = Users;
            Values_ComboBox.Visible = true;
        }
        else
        {
            // Any other object asks Module1 for its allowed values; the list is bound only when it
            // has entries, and otherwise Values_ComboBox stays unbound and takes free text.
            List<string> Value_List = new List<string>();
            string[] sch_Obj_Available_Values = Module1.Get_Sch_Obj_Available_Values(System_task, Object_Text);
            foreach (string item in sch_Obj_Available_Values)
            {
                Value_List.Add(item.Trim());
            }

            if (Value_List.Count > 0)
            {
                Values_ComboBox.DataSource = Value_List;
                Values_ComboBox.Visible = true;
            }
        }

        // Moves editing to the value column of the same row.
        DGV.CurrentCell = DGV[3, DGV.CurrentRow.Index];
    }

    /// <summary>
    /// Opens the add panel for an ALLOW rule. Showing the panel first raises VisibleChanged, which
    /// renumbers if needed and works out The_New_Index for a rule under the current row. The object
    /// list is bound only when it has no source yet, which is the case after Load_Assignments_Task
    /// has cleared it.
    /// </summary>
    public void Add_Allow_Click()
    {
        // If the panel is already open, Visible does not change, no VisibleChanged is raised and
        // the index computed when it opened is kept.
        Add_GroupBox.Visible = true;
        Allow_Deny_Button.BackColor = Color.LightGreen;
        Allow_Deny_Button.Text = "ALLOW";
        ADD_Label.Text = "New ALLOW Rule";

        if (Information.IsNothing(Objects_ComboBox.DataSource))
        {
            Objects_ComboBox.DataSource = new List<string>(Objects);
            // Default object: PC ComputerName for system tasks and Installed Task for user tasks,
            // each only if that object exists.
            if (System_task)
            {
                // Setting Text to a listed object selects it, and
                // Objects_ComboBox_SelectedIndexChanged then loads the value list for it whenever
                // the selection changes.
                if (Objects.Contains("PC ComputerName"))
                {
                    Objects_ComboBox.Text = "PC ComputerName";
                }
            }
            else if (Objects.Contains("Installed Task"))
            {
                Objects_ComboBox.Text = "Installed Task";
            }
        }

        // The operators are reset to the = list even if the chosen object had switched them to the
        // software list.
        Operators_ComboBox.DataSource = Operators_General;
        // Clearing the value also runs Values_ComboBox_TextChanged, which drops any selected value
        // entry.
        Values_ComboBox.Text = "";

        Buttons_Check();

        // Focus goes to the value box, the field that is usually left to fill.
        ActiveControl = Values_ComboBox;
    }

    /// <summary>
    /// Same steps as Add_Allow_Click, with the panel set up for a DENY rule; Allow_Deny_Button's
    /// text and colour are the only state that later tells the two apart.
    /// </summary>
    public void Add_Deny_Click()
    {
        Add_GroupBox.Visible = true;
        Allow_Deny_Button.BackColor = Color.LightPink;
        Allow_Deny_Button.Text = "DENY";
        ADD_Label.Text = "New DENY Rule";
        if (Information.IsNothing(Objects_ComboBox.DataSource))
        {
            Objects_ComboBox.DataSource = new List<string>(Objects);
            if (System_task)
            {
                if (Objects.Contains("PC ComputerName"))
                {
                    Objects_ComboBox.Text = "PC ComputerName";
                }
            }
            else if (Objects.Contains("Installed Task"))
            {
                Objects_ComboBox.Text = "Installed Task";
            }
        }

        Operators_ComboBox.DataSource = Operators_General;
        Values_ComboBox.Text = "";

        Buttons_Check();

        ActiveControl = Values_ComboBox;
    }

    private void System_Assign_Add_Allow_Click(object sender, EventArgs e)
    {
        Add_Allow_Click();
    }

    private void System_Assign_Add_Deny_Click(object sender, EventArgs e)
    {
        Add_Deny_Click();
    }

    private void ToolStrip_Add_Allow_Click(object sender, EventArgs e)
    {
        Add_Allow_Click();
    }

    private void ToolStrip_Add_Deny_Click(object sender, EventArgs e)
    {
        Add_Deny_Click();
    }

    /// <summary>
    /// Attached to CellMouseDown. A right-click first makes the clicked cell current and its row
    /// selected, so the context menu's commands act on the row under the pointer. Header cells have
    /// a row or column index of -1, which makes the lookup throw; that exception is dropped and
    /// only the button states are refreshed.
    /// </summary>
    private void the_DataGridView_CellContentClick(object sender, DataGridViewCellMouseEventArgs e)
    {
        if (e.Button == MouseButtons.Right)
        {
            try
            {
                DGV.CurrentCell = DGV.Rows[e.RowIndex].Cells[e.ColumnIndex];
                DGV.Rows[e.RowIndex].Selected = true;
                DGV.Focus();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        Buttons_Check();
    }

    /// <summary>
    /// Runs when an object is picked in the add panel. It sets the operator list, fills
    /// Values_ComboBox with the names valid for that object, opens its drop-down when bound, clears
    /// the value text and focuses it.
    /// </summary>
    private void Objects_ComboBox_SelectedIndexChanged(object sender, EventArgs e)
    {
        if (Operators.CompareString(Objects_ComboBox.SelectedText, "Software", TextCompare: true) == 0)
        {
            Operators_ComboBox.DataSource = Operators_SW;
            Operators_ComboBox.Text = "Installed";
            DGV.RefreshEdit();
        }
        else
        {
            Operators_ComboBox.DataSource = Operators_General;
            Operators_ComboBox.Text = "=";
        }

        Values_ComboBox.DataSource = null;
        Values_ComboBox.Items.Clear();
        string Object_Upper = Objects_ComboBox.Text.ToUpper();
        // Same lookups and shared caches as Cell_Change, keyed on the add panel's object text.
        if (Operators.CompareString(Object_Upper, "PC_ComputerName".ToUpper(), TextCompare: true) == 0 || Operators.CompareString(Object_Upper, "PC ComputerName".ToUpper(), TextCompare: true) == 0)
        {
            if (Computers.Count == 0)
            {
                IEnumerator enumerator = default;
                try
                {
                    enumerator = MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_Computer_Cache.Items.GetEnumerator();
                    while (enumerator.MoveNext())
                    {
                        ListViewItem Computer_Item = (ListViewItem)enumerator.Current;
                        if (Operators.CompareString(Computer_Item.Text.Trim(), "", TextCompare: true) != 0)
                        {
                            Computers.Add(Computer_Item.Text.Trim().Replace("\"", ""));
                        }
                    }
                }
                finally
                {
                    if (enumerator is IDisposable)
                    {
                        (enumerator as IDisposable).Dispose();
                    }
                }

                Computers.Sort();
            }

            // The shared cached list is bound, so Cell_Change and this handler show the same
            // entries.
            Values_ComboBox.DataSource = Computers;
            Values_ComboBox.Visible = true;
        }
        else if (Operators.CompareString(Object_Upper, "Domain Organizational Unit".ToUpper(), TextCompare: true) == 0)
        {
            if (OUs.Count == 0)
            {
                IEnumerator OU_Enumerator = default;
                try
                {
                    OU_Enumerator = MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_OU_Cache.Items.GetEnumerator();
                    while (OU_Enumerator.MoveNext())
                    {
                        ListViewItem OU_Item = (ListViewItem)OU_Enumerator.Current;
                        if (Operators.CompareString(OU_Item.Text.Trim(), "", TextCompare: true) != 0)
                        {
                            OUs.Add(OU_Item.Text.Trim().Replace("\"", ""));
                        }
                    }
                }
                finally
                {
                    if (OU_Enumerator is IDisposable)
                    {
                        (OU_Enumerator as IDisposable).Dispose();
                    }
                }

                OUs.Sort();
            }

            Values_ComboBox.DataSource = OUs;
            Values_ComboBox.Visible = true;
        }
        else if (Operators.CompareString(Object_Upper, "Domain Group".ToUpper(), TextCompare: true) == 0)
        {
            if (Groups.Count == 0)
            {
                IEnumerator Group_Enumerator = default;
                try
                {
                    Group_Enumerator = MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_Group_Cache.Items.GetEnumerator();
                    while (Group_Enumerator.MoveNext())
                    {
                        ListViewItem Group_Item = (ListViewItem)Group_Enumerator.Current;
                        if (Operators.CompareString(Group_Item.Text.Trim(), "", TextCompare: true) != 0)
                        {
                            Groups.Add(Group_Item.Text.Trim().Replace("\"", ""));
                        }
                    }
                }
                finally
                {
                    if (Group_Enumerator is IDisposable)
                    {
                        (Group_Enumerator as IDisposable).Dispose();
                    }
                }

                Groups.Sort();
            }

            Values_ComboBox.DataSource = Groups;
            Values_ComboBox.Visible = true;
        }
        else if (Operators.CompareString(Object_Upper, "Domain SiteName".ToUpper(), TextCompare: true) == 0 || Operators.CompareString(Object_Upper, "Domain_SiteName".ToUpper(), TextCompare: true) == 0)
        {
            if (Sites.Count == 0)
            {
                IEnumerator Site_Enumerator = default;
                try
                {
                    Site_Enumerator = MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_Site_Cache.Items.GetEnumerator();
                    while (Site_Enumerator.MoveNext())
                    {
                        ListViewItem Site_Item = (ListViewItem)Site_Enumerator.Current;
                        if (Operators.CompareString(Site_Item.Text.Trim(), "", TextCompare: true) != 0)
                        {
                            Sites.Add(Site_Item.Text.Trim().Replace("\"", ""));
                        }
                    }
                }
                finally
                {
                    if (Site_Enumerator is IDisposable)
                    {
                        (Site_Enumerator as IDisposable).Dispose();
                    }
                }

                Sites.Sort();
            }

            Values_ComboBox.DataSource = Sites;
            Values_ComboBox.Visible = true;
        }
        else if (Operators.CompareString(Object_Upper, "UserName".ToUpper(), TextCompare: true) == 0)
        {
            if (Users.Count == 0)
            {
                IEnumerator User_Enumerator = default;
                try
                {
                    User_Enumerator = MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_User_Cache.Items.GetEnumerator();
                    while (User_Enumerator.MoveNext())
                    {
                        ListViewItem User_Item = (ListViewItem)User_Enumerator.Current;
                        if (Operators.CompareString(User_Item.Text.Trim(), "", TextCompare: true) != 0)
                        {
                            Users.Add(User_Item.Text.Trim().Replace("\"", ""));
                        }
                    }
                }
                finally
                {
                    if (User_Enumerator is IDisposable)
                    {
                        (User_Enumerator as IDisposable).Dispose();
                    }
                }

                Users.Sort();
            }

            Values_ComboBox.DataSource = Users;
            Values_ComboBox.Visible = true;
        }
        else if (Operators.CompareString(Object_Upper, "Installed Task".ToUpper(), TextCompare: true) == 0)
        {
            // Installed Task reads the system task list on both sides and rebuilds Tasks every
            // time, so newly added tasks show up.
            Tasks.Clear();

            IEnumerator Task_Enumerator = default;
            try
            {
                Task_Enumerator = MyProject.Forms.SOLMEREN_Deploy_Form.Tasks_System_Panel.Task_ListView.Items.GetEnumerator();
                while (Task_Enumerator.MoveNext())
                {
                    ListViewItem Task_Item = (ListViewItem)Task_Enumerator.Current;
                    if (Operators.CompareString(Task_Item.Text.Trim(), "", TextCompare: true) != 0)
                    {
                        Tasks.Add(Task_Item.Text.Trim().Replace("\"", ""));
                    }
                }
            }
            finally
            {
                if (Task_Enumerator is IDisposable)
                {
                    (Task_Enumerator as IDisposable).Dispose();
                }
            }

            Tasks.Sort();

            Values_ComboBox.DataSource = Tasks;
            Values_ComboBox.Visible = true;
        }
        else
        {
            List<string> Value_List = new List<string>();
            // Objects whose name starts with Is Installed take a plain True or False.
            if (Objects_ComboBox.Text.ToUpper().StartsWith("IS INSTALLED"))
            {
                Value_List.Add("True");
                Value_List.Add("False");
            }
            else
            {
                string[] sch_Obj_Available_Values = Module1.Get_Sch_Obj_Available_Values(System_task, Objects_ComboBox.Text);
                foreach (string item in sch_Obj_Available_Values)
                {
                    Value_List.Add(item.Trim());
                }
            }

            if (Value_List.Count > 0)
            {
                Values_ComboBox.DataSource = Value_List;
                Values_ComboBox.Visible = true;
            }
        }

        // The drop-down opens only when there are entries and they come from a bound source.
        if (Values_ComboBox.Items.Count > 0)
        {
            Values_ComboBox.DroppedDown = Information.IsNothing(Values_ComboBox.DataSource) == false;
        }

        // The value is cleared after the list is bound so no entry is preselected; the TextChanged
        // handler also resets SelectedIndex to -1.
        Values_ComboBox.Text = "";

        ActiveControl = Values_ComboBox;
        Buttons_Check();
    }

    /// <summary>
    /// Switches the pending rule between ALLOW and DENY. This check reads the button's colour,
    /// while ADD_Button_Click reads its text, so both are always changed together.
    /// </summary>
    private void Allow_Deny_Button_Click(object sender, EventArgs e)
    {
        if (Allow_Deny_Button.BackColor == Color.LightGreen)
        {
            Allow_Deny_Button.BackColor = Color.LightPink;
            Allow_Deny_Button.Text = "DENY";
            ADD_Label.Text = "New DENY Rule";
        }
        else
        {
            Allow_Deny_Button.BackColor = Color.LightGreen;
            Allow_Deny_Button.Text = "ALLOW";
            ADD_Label.Text = "New ALLOW Rule";
        }

        Buttons_Check();

        ActiveControl = Values_ComboBox;
    }

    /// <summary>
    /// Saves the new rule first with The_New_Index; only on success does it add the grid row and
    /// close the panel, and on failure the panel stays open with its entries. The operator is shown
    /// in the grid but is not passed to the save.
    /// </summary>
    private void ADD_Button_Click(object sender, EventArgs e)
    {
        if (Save_Data.Save_Task_Assignment(System_task, Task_Select.Text, Objects_ComboBox.Text, Values_ComboBox.Text, Operators.CompareString(Allow_Deny_Button.Text, "ALLOW", TextCompare: true) == 0, The_New_Index))
        {
            Assign_Add(Operators.CompareString(Allow_Deny_Button.Text, "ALLOW", TextCompare: true) == 0, Objects_ComboBox.Text, Operators_ComboBox.Text, Values_ComboBox.Text);
            Add_GroupBox.Visible = false;
            Buttons_Check();
        }
    }

    private void Cancel_Button_Click(object sender, EventArgs e)
    {
        // Closing the panel changes no data; VisibleChanged returns at once when the panel is
        // hidden.
        Add_GroupBox.Visible = false;
        Buttons_Check();
    }

    /// <summary>
    /// Prepares the add panel each time it is shown: it makes room between indices, clears the
    /// value and sets The_New_Index to the midpoint between the current row's index and the next
    /// row's. Examples: current 200 and next 300 give 250; on the last row the next index counts as
    /// current + 100, so 400 gives 450; with no current row both lookups fail and the result is 0 +
    /// 100 / 2 = 50.
    /// </summary>
    private void Add_GroupBox_VisibleChanged(object sender, EventArgs e)
    {
        if (!Add_GroupBox.Visible)
        {
            return;
        }

        // Must run before the indices are read below, because it may renumber the rows.
        Ensure_Space_Between();
        if (Values_ComboBox.Items.Count > 0)
        {
            // The drop-down opens on show only if a list is already bound from an earlier object
            // choice.
            Values_ComboBox.DroppedDown = Information.IsNothing(Values_ComboBox.DataSource) == false;
        }

        // The text is cleared so each new rule starts without a value; this also clears the
        // selected entry through Values_ComboBox_TextChanged.
        Values_ComboBox.Text = "";

        ActiveControl = Values_ComboBox;

        int Current_Index = 0;
        try
        {
            // Throws when there is no current row, and Current_Index then stays 0.
            Current_Index = Conversions.ToInteger(DGV[4, DGV.CurrentRow.Index].Value);
        }
        catch (Exception ex)
        {
            ProjectData.SetProjectError(ex);
            ProjectData.ClearProjectError();
        }

        int Next_Index = checked(Current_Index + 1);
        try
        {
            // Fails on the last row, where no row lies below, and also when there is no current
            // row.
            Next_Index = Conversions.ToInteger(DGV[4, checked(DGV.CurrentRow.Index + 1)].Value);
        }
        catch (Exception ex)
        {
            ProjectData.SetProjectError(ex);
            Next_Index = checked(Current_Index + 100);
            ProjectData.ClearProjectError();
        }

        // Integer division rounds down, so a gap of 1 would give the current index back;
        // Ensure_Space_Between above keeps each gap between rows at 2 or more.
        The_New_Index = checked(Current_Index + (Next_Index - Current_Index) / 2);
    }

    /// <summary>
    /// Adds a rule to a given task without the add panel and returns the result of saving it, or
    /// false when a Domain Group could not be prepared. It loads that task into the grid, makes
    /// room between indices, picks an index that places the rule among rules of the same kind and
    /// object ordered by value, adds the row, saves it and re-sorts the grid.
    /// </summary>
    public bool Add_Direct_Assignment(bool Add_Allow, string The_Task, string Schedule_Object, string Query_Value)
    {
        bool result = default(bool);
        // Setting Text may select the task and reload through Task_Select_SelectedIndexChanged;
        // the explicit load covers the case where the text change selects nothing.
        Task_Select.Text = The_Task;
        Load_Task_Scheduling_Data();
        Ensure_Space_Between();
        SecurityIdentifier securityIdentifier = null;
        // For a Domain Group, the name is resolved to a SID and an ACL file named after that SID
        // is written; any failure shows a message and returns false before the grid or storage is
        // touched.
        if (Operators.CompareString(Schedule_Object.ToUpper(), "Domain Group".ToUpper(), TextCompare: true) == 0 || Operators.CompareString(Schedule_Object.ToUpper(), "Domain Group".ToUpper(), TextCompare: true) == 0)
        {
            string error_Text = "";
            try
            {
                // error_Text is moved forward before each step so the message names the step that
                // failed.
                error_Text = "Error lookup SID for Domain Group: " + Query_Value + "\r\n\r\nAssignment not created";
                NTAccount nTAccount;
                // A distinguished name is cut down to the value of its first part, so
                // CN=Sales,OU=Groups becomes Sales; other values are used as the account name as
                // they are.
                if (Query_Value.ToUpper().StartsWith("CN="))
                {
                    // The account is looked up in the domain set on the preferences panel.
                    nTAccount = new NTAccount(MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.Deploy_Domain, Strings.Split(Query_Value.Remove(0, 3), ",")[0]);
                }
                else
                {
                    nTAccount = new NTAccount(MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.Deploy_Domain, Query_Value);
                }
                securityIdentifier = (SecurityIdentifier)nTAccount.Translate(typeof(SecurityIdentifier));
                error_Text = "Error creating directory \"" + Module1.Deploy_ACL_Dir_Gbl + "\"";
                Directory.CreateDirectory(Module1.Deploy_ACL_Dir_Gbl + "\\");
                // The file name is the SID string plus .ACL, placed in Module1.Deploy_ACL_Dir_Gbl;
                // with append false, an existing file is overwritten.
                string ACL_File_Path = Module1.Deploy_ACL_Dir_Gbl + "\\" + securityIdentifier.ToString() + ".ACL";
                error_Text = "Error creating file \"" + ACL_File_Path + "\"\r\n\r\nAssignment not created";
                FileSecurity fileSecurity = new FileSecurity();
                StreamWriter streamWriter = new StreamWriter(ACL_File_Path, append: false);
                try
                {
                    // File body: a [Domain Group] section with one line mapping the SID to the
                    // name the caller gave.
                    streamWriter.WriteLine("[Domain Group]");
                    streamWriter.WriteLine(securityIdentifier.ToString() + "=" + Query_Value);
                    streamWriter.Close();
                }
                finally
                {
                    if (streamWriter != null)
                    {
                        ((IDisposable)streamWriter).Dispose();
                    }
                }

                error_Text = "Error setting ACL on file \"" + ACL_File_Path + "\"\r\n\r\nAssignment not created";
                // The security object applied to the file holds one rule: Read denied to the
                // group's SID.
                fileSecurity.AddAccessRule(new FileSystemAccessRule(securityIdentifier, FileSystemRights.Read, AccessControlType.Deny));
                File.SetAccessControl(ACL_File_Path, fileSecurity);
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Interaction.MsgBox(error_Text + "\r\n\r\n" + ex.Message, MsgBoxStyle.Critical);
                result = false;
                ProjectData.ClearProjectError();
                return result;
            }
        }

        DataGridViewRow New_Row = new DataGridViewRow();
        New_Row.CreateCells(DGV);
        if (Add_Allow)
        {
            New_Row.Cells[0].Value = "ALLOW";
            New_Row.Cells[0].Style.BackColor = Color.LightGreen;
        }
        else
        {
            New_Row.Cells[0].Value = "DENY";
            New_Row.Cells[0].Style.BackColor = Color.LightPink;
        }

        New_Row.Cells[1].Value = Schedule_Object;
        New_Row.Cells[2].Value = "=";
        New_Row.Cells[3].Value = Query_Value;
        // The default index puts the rule ahead of every row: half the first row's index (100
        // gives 50), or 100 for an empty grid.
        if (DGV.Rows.Count > 0)
        {
            New_Row.Cells[4].Value = Operators.IntDivideObject(DGV[4, 0].Value, 2);
        }
        else
        {
            New_Row.Cells[4].Value = 100;
        }

        // When the grid has a sixth column, that cell also receives the SecurityIdentifier.
        if (securityIdentifier != null && New_Row.Cells.Count > 5)
        {
            New_Row.Cells[5].Value = securityIdentifier;
        }

        int Previous_Index = 0;
        IEnumerator Allow_Enumerator = default;
        IEnumerator Deny_Enumerator = default;
        // An ALLOW rule is placed within the run of rows at the top up to the first DENY row, and
        // a DENY rule within the run up to the first ALLOW row; rows past that run are not looked
        // at.
        if (Add_Allow)
        {
            try
            {
                Allow_Enumerator = ((IEnumerable)DGV.Rows).GetEnumerator();
                while (Allow_Enumerator.MoveNext())
                {
                    DataGridViewRow Existing_Row = (DataGridViewRow)Allow_Enumerator.Current;
                    if (Operators.ConditionalCompareObjectEqual(Existing_Row.Cells[0].Value, "DENY", TextCompare: true))
                    {
                        break;
                    }

                    // Among rows for the same object, the new rule goes before the first row whose
                    // value is not smaller (compared as text, ignoring case); otherwise it goes
                    // after the last such row it passed.
                    if (Operators.ConditionalCompareObjectEqual(Existing_Row.Cells[1].Value, New_Row.Cells[1].Value, TextCompare: true))
                    {
                        if (Operators.ConditionalCompareObjectGreaterEqual(Existing_Row.Cells[3].Value, New_Row.Cells[3].Value, TextCompare: true))
                        {
                            // Midpoint between the previous row's index and this row's, rounded
                            // toward this one: previous 100 and this 200 give 150; for the first
                            // row, previous is 0, so 100 gives 50.
                            New_Row.Cells[4].Value = Operators.SubtractObject(Existing_Row.Cells[4].Value, Operators.IntDivideObject(Operators.SubtractObject(Existing_Row.Cells[4].Value, Previous_Index), 2));
                            break;
                        }

                        // Otherwise the rule is tentatively placed halfway to the next row, and
                        // the scan goes on in case a later row for the same object has a larger
                        // value.
                        int Next_Index;
                        try
                        {
                            Next_Index = Conversions.ToInteger(DGV[4, checked(Existing_Row.Index + 1)].Value);
                        }
                        catch (Exception ex)
                        {
                            ProjectData.SetProjectError(ex);
                            // On the last row there is no next index, so the gap to the next one
                            // is taken as 100.
                            Next_Index = Conversions.ToInteger(Operators.AddObject(Existing_Row.Cells[4].Value, 100));
                            ProjectData.ClearProjectError();
                        }

                        // Example: ALLOW rows UserName a at 100 and UserName c at 200, adding b.
                        // After a, the index is set to 150; then c is not smaller, so it becomes
                        // 200 - (200 - 100) \ 2 = 150 and the scan stops.
                        New_Row.Cells[4].Value = Operators.AddObject(Existing_Row.Cells[4].Value, Operators.IntDivideObject(Operators.SubtractObject(Next_Index, Existing_Row.Cells[4].Value), 2));
                    }

                    Previous_Index = Conversions.ToInteger(Existing_Row.Cells[4].Value);
                }
            }
            finally
            {
                if (Allow_Enumerator is IDisposable)
                {
                    (Allow_Enumerator as IDisposable).Dispose();
                }
            }
        }
        else
        {
            // Same placement as the ALLOW branch, scanning the leading DENY rows instead.
            try
            {
                Deny_Enumerator = ((IEnumerable)DGV.Rows).GetEnumerator();
                while (Deny_Enumerator.MoveNext())
                {
                    DataGridViewRow Existing_Row = (DataGridViewRow)Deny_Enumerator.Current;
                    if (Operators.ConditionalCompareObjectEqual(Existing_Row.Cells[0].Value, "ALLOW", TextCompare: true))
                    {
                        break;
                    }

                    if (Operators.ConditionalCompareObjectEqual(Existing_Row.Cells[1].Value, New_Row.Cells[1].Value, TextCompare: true))
                    {
                        if (Operators.ConditionalCompareObjectGreaterEqual(Existing_Row.Cells[3].Value, New_Row.Cells[3].Value, TextCompare: true))
                        {
                            New_Row.Cells[4].Value = Operators.SubtractObject(Existing_Row.Cells[4].Value, Operators.IntDivideObject(Operators.SubtractObject(Existing_Row.Cells[4].Value, Previous_Index), 2));
                            break;
                        }

                        int Next_Index;
                        try
                        {
                            Next_Index = Conversions.ToInteger(DGV[4, checked(Existing_Row.Index + 1)].Value);
                        }
                        catch (Exception ex)
                        {
                            ProjectData.SetProjectError(ex);
                            Next_Index = Conversions.ToInteger(Operators.AddObject(Existing_Row.Cells[4].Value, 100));
                            ProjectData.ClearProjectError();
                        }

                        New_Row.Cells[4].Value = Operators.AddObject(Existing_Row.Cells[4].Value, Operators.IntDivideObject(Operators.SubtractObject(Next_Index, Existing_Row.Cells[4].Value), 2));
                    }

                    Previous_Index = Conversions.ToInteger(Existing_Row.Cells[4].Value);
                }
            }
            finally
            {
                if (Deny_Enumerator is IDisposable)
                {
                    (Deny_Enumerator as IDisposable).Dispose();
                }
            }
        }

        // The row is appended and then sorted into place by its index; the save uses the task
        // passed in, which Task_Select was set to at the start.
        DGV.Rows.Add(New_Row);
        result = Save_Data.Save_Task_Assignment(System_task, The_Task, Conversions.ToString(New_Row.Cells[1].Value), Conversions.ToString(New_Row.Cells[3].Value), Operators.ConditionalCompareObjectEqual(New_Row.Cells[0].Value, "ALLOW", TextCompare: true), Conversions.ToInteger(New_Row.Cells[4].Value));
        // Sorting by column 4 goes through DGV_SortCompare, so the new index orders numerically
        // among the rest.
        DGV.Sort(DGV.Columns[4], ListSortDirection.Ascending);
        return result;
    }
}
