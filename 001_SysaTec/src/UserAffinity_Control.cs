/*
 * A settings panel that chooses which agent properties ini file applies to a global, task, task
 * item, user or system context. Callers set the context through the public properties, and
 * Load_Data resolves the ini path from them. The constructor loads once with default values, and
 * the Load event loads again so that properties assigned after construction take effect.
 * Apply_Button_Click and Cancel_Button_Click run Save_Data or Load_Data and report the outcome in
 * Status_Label.
 */
using System;
using System.DirectoryServices.ActiveDirectory;
using System.Diagnostics.Eventing.Reader;
using System.Diagnostics.CodeAnalysis;
using System.Reflection.Emit;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using static SysaTec.My.Resources.Resources;
using SysaTec.My;

namespace SysaTec
{
    public partial class UserAffinity_Control : UserControl
    {
        /// <summary>
        /// Passed only to the global, task and task item ini getters; the user and system lookups
        /// ignore it.
        /// </summary>
        private bool _Flag_System_Task;

        public bool Flag_System_Task
        {
            get
            {
                return _Flag_System_Task;
            }

            set
            {
                _Flag_System_Task = value;
            }
        }

        private string _The_Task;

        public string The_Task
        {
            get
            {
                return _The_Task;
            }

            set
            {
                _The_Task = value;
            }
        }

        private string _The_Task_Item;

        public string The_Task_Item
        {
            get
            {
                return _The_Task_Item;
            }

            set
            {
                _The_Task_Item = value;
            }
        }

        private string _The_User;

        public string The_User
        {
            get
            {
                return _The_User;
            }

            set
            {
                _The_User = value;
            }
        }

        private string _The_System;

        public string The_System
        {
            get
            {
                return _The_System;
            }

            set
            {
                _The_System = value;
            }
        }

        /// <summary>
        /// Holds the path resolved by the latest Load_Data call; it starts as "" until the first
        /// load.
        /// </summary>
        private string _The_Ini;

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



        public UserAffinity_Control()
        {
            Load += UserRoles_Control_Load;
            Flag_System_Task = true;
            The_Task = null;
            The_Task_Item = null;
            The_User = null;
            The_System = null;
            The_Ini = "";

            // This call is required by the designer.
            InitializeComponent();

            // At this point every context property still has its default, so this call resolves
            // only the global ini with Flag_System_Task true.
            Load_Data();
            // Must come after InitializeComponent, which creates Status_Label.
            Status_Label.Text = "";
        }

        /// <summary>
        /// Runs after any properties the host assigned since construction, so the ini is resolved
        /// again with them.
        /// </summary>
        private void UserRoles_Control_Load(object sender, EventArgs e)
        {
            Load_Data();
        }


        public bool Load_Data()
        {
            bool Load_Data_Result = true;

            // Load ini file
            The_Ini = Module1.Get_Global_Agent_Properties_Ini(Flag_System_Task);
            // CompareString treats null and "" as equal, so an empty string also counts as unset.
            // Each later non-empty context overwrites the earlier result, which makes the
            // precedence system, user, task item, task, then global. For example, with The_Task
            // "T1" and The_User "U1", the user ini wins.
            if (Operators.CompareString(The_Task, null, true) != 0)
            {
                The_Ini = Module1.Get_Task_Agent_Properties_Ini(Flag_System_Task, The_Task);
            }

            if (Operators.CompareString(The_Task_Item, null, true) != 0)
            {
                // The_Task is passed as it stands, even when it is unset.
                The_Ini = Module1.Get_Task_Item_Agent_Properties_Ini(Flag_System_Task, The_Task, The_Task_Item);
            }

            if (Operators.CompareString(The_User, null, true) != 0)
            {
                The_Ini = Module1.Get_User_Agent_Properties_Ini(The_User);
            }

            if (Operators.CompareString(The_System, null, true) != 0)
            {
                The_Ini = Module1.Get_System_Agent_Properties_Ini(The_System);
            }



            return Load_Data_Result;
        }


        public bool Save_Data()
        {
            bool Save_Data_Result = true;
            return Save_Data_Result;
        }


        public bool Delete()
        {
            bool Delete_Result = true;
            return Delete_Result;
        }



        private void PowerUsers_Add_Button_Click(object sender, EventArgs e)
        {
        }

        private void HelpdeskUsers_Add_Button_Click(object sender, EventArgs e)
        {
        }

        private void RO_Users_Add_Button_Click(object sender, EventArgs e)
        {
        }

        private void PowerUsers_Del_Button_Click(object sender, EventArgs e)
        {
        }

        private void HelpdeskUsers_Del_Button_Click(object sender, EventArgs e)
        {
        }

        private void RO_Usesr_Del_Button_Click(object sender, EventArgs e)
        {
        }

        private void Cancel_Button_Click(object sender, EventArgs e)
        {
            // Reloads the ini path and reports the result; Load_Data has no path that returns
            // false.
            if (Load_Data())
            {
                Status_Label.Text = "Data read OK";
            }
            else
            {
                Status_Label.Text = "Data read Error";
            }
        }

        private void Apply_Button_Click(object sender, EventArgs e)
        {
            if (Save_Data())
            {
                Status_Label.Text = "Data save OK";
            }
            else
            {
                Status_Label.Text = "Data save Error. Not saved";
            }
        }
    }
}
