using System.Data;
using System.Linq;
using System.Windows.Forms;

namespace SysaTec
{
    /// <summary>
    /// Systems per Windows update: the systems that reported the update chosen by its title,
    /// from the managed server (WSUS), from Microsoft Update or from both, as in the Visual Basic
    /// Inventory_Updates_Systems_Class.
    /// </summary>
    public class Inventory_Updates_Title_Class : Inventory_Grid_Class
    {
        internal RadioButton UpdSys_Managed_RadioButton = new RadioButton { Text = "Managed Server", AutoSize = true };
        internal RadioButton UpdSys_MS_RadioButton = new RadioButton { Text = "MS Update", AutoSize = true };
        internal RadioButton UpdSys_Both_RadioButton = new RadioButton { Text = "Both Sources", AutoSize = true, Checked = true };
        internal Asset_DatasetTableAdapters.WU_SysTableAdapter WU_SysTableAdapter = new Asset_DatasetTableAdapters.WU_SysTableAdapter();
        private readonly DataTable Titles = new DataTable();

        public Inventory_Updates_Title_Class()
        {
            Name = "Inventory_Updates_Title_Panel";
            Select_Label.Text = "Select Update";
            Top_Panel.Controls.AddRange(new Control[] { UpdSys_Managed_RadioButton, UpdSys_MS_RadioButton, UpdSys_Both_RadioButton });
            foreach (RadioButton Source in new[] { UpdSys_Managed_RadioButton, UpdSys_MS_RadioButton, UpdSys_Both_RadioButton })
            {
                Top_Panel.Controls.SetChildIndex(Source, 2);
                Source.CheckedChanged += (sender, e) => { if (((RadioButton)sender).Checked) Selection_Changed(); };
            }
            Grid_BindingSource.DataSource = Asset_Dataset;
            Grid_BindingSource.DataMember = "WU_Sys";
        }

        protected override void Load_Data()
        {
            WU_SysTableAdapter.Fill_Update_List(Titles, false);
            Set_Selection(Titles.Rows.Cast<DataRow>().Select(Row => Row[0].ToString()));
        }

        protected override void Show_Selection()
        {
            if (UpdSys_Managed_RadioButton.Checked)
            {
                WU_SysTableAdapter.FillBy_Title_Managed(Asset_Dataset.WU_Sys, Select_ComboBox.Text);
            }
            else if (UpdSys_MS_RadioButton.Checked)
            {
                WU_SysTableAdapter.FillBy_Title_MsUpdate(Asset_Dataset.WU_Sys, Select_ComboBox.Text);
            }
            else
            {
                WU_SysTableAdapter.FillBy_Title(Asset_Dataset.WU_Sys, Select_ComboBox.Text);
            }
        }

        protected override void Keep_Layout()
        {
            Save_Data.Get_DatagridView_Status(The_DataGridView, ref Module1.User_Settings.Columns_WU_Title_DataGridView);
        }
    }
}
