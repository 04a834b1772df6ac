using System;
using System.Security.Permissions;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace SysaTec
{
	public partial class Clients_Class : UserControl
	{
		private void ClientsContent_Agent_Delete_Button_Click(object sender, EventArgs e)
		{
			Clients.Client_Actions client_Actions = Clients.Client_Actions.Agent_Uninstall;
			string flag_Client_Type;
			if (Operators.CompareString(flag_Client_Type = Module1.Flag_Client_Type, "Client_Type_System", true) == 0 || Operators.CompareString(flag_Client_Type, "Client_Type_User", true) == 0 || Operators.CompareString(flag_Client_Type, "Client_Type_AD", true) == 0)
			{
				Clients.Client_Do_Treeview(Clients_TreeView, client_Actions);
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Systems", true) == 0)
			{
				string systemName_Gbl = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type = client_Actions;
				Inventory_Systems_Class inventory_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
				Label status_Label = inventory_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl, action_Type, ref status_Label);
				inventory_Systems_Class.Status_Label = status_Label;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Systems_SW", true) == 0)
			{
				string systemName_Gbl2 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type2 = client_Actions;
				Inventory_Systems_Software_Class inventory_Systems_Software_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
				Label status_Label2 = inventory_Systems_Software_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl2, action_Type2, ref status_Label2);
				inventory_Systems_Software_Class.Status_Label = status_Label2;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_SW_Systems", true) == 0)
			{
				string systemName_Gbl3 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type3 = client_Actions;
				Inventory_Software_Systems_Class inventory_Software_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
				Label status_Label3 = inventory_Software_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl3, action_Type3, ref status_Label3);
				inventory_Software_Systems_Class.Status_Label = status_Label3;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdSys", true) == 0)
			{
				string systemName_Gbl4 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type4 = client_Actions;
				Inventory_Updates_Title_Class inventory_Updates_Title_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
				Label status_Label4 = inventory_Updates_Title_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl4, action_Type4, ref status_Label4);
				inventory_Updates_Title_Class.Status_Label = status_Label4;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdKB", true) == 0)
			{
				string systemName_Gbl5 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type5 = client_Actions;
				Inventory_Updates_KB_Class inventory_Updates_KB_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
				Label status_Label5 = inventory_Updates_KB_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl5, action_Type5, ref status_Label5);
				inventory_Updates_KB_Class.Status_Label = status_Label5;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_SysTasks", true) == 0)
			{
				string systemName_Gbl6 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type6 = client_Actions;
				Inventory_Systems_Tasks_Class inventory_Systems_Tasks_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
				Label status_Label6 = inventory_Systems_Tasks_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl6, action_Type6, ref status_Label6);
				inventory_Systems_Tasks_Class.Status_Label = status_Label6;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_TasksSys", true) == 0)
			{
				string systemName_Gbl7 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type7 = client_Actions;
				Inventory_Tasks_Systems_Class inventory_Tasks_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
				Label status_Label7 = inventory_Tasks_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl7, action_Type7, ref status_Label7);
				inventory_Tasks_Systems_Class.Status_Label = status_Label7;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdMIS", true) == 0)
			{
				string systemName_Gbl8 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type8 = client_Actions;
				Updates_Missing updates_Missing = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
				Label status_Label8 = updates_Missing.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl8, action_Type8, ref status_Label8);
				updates_Missing.Status_Label = status_Label8;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Windows_Versions", true) == 0)
			{
				string systemName_Gbl9 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type9 = client_Actions;
				Inventory_Windows_10_Build_Versions_Class inventory_Windows_10_Build_Versions_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
				Label status_Label9 = inventory_Windows_10_Build_Versions_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl9, action_Type9, ref status_Label9);
				inventory_Windows_10_Build_Versions_Class.Status_Label = status_Label9;
			}
		}

		private void Client_ToolStrip_Agent_Delete_Button_Click(object sender, EventArgs e)
		{
			Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Agent_Uninstall);
		}

		private void ClientsContent_Agent_Restart_Button_Click(object sender, EventArgs e)
		{
			Clients.Client_Actions client_Actions = Clients.Client_Actions.Agent_Restart;
			string flag_Client_Type;
			if (Operators.CompareString(flag_Client_Type = Module1.Flag_Client_Type, "Client_Type_System", true) == 0 || Operators.CompareString(flag_Client_Type, "Client_Type_User", true) == 0 || Operators.CompareString(flag_Client_Type, "Client_Type_AD", true) == 0)
			{
				Clients.Client_Do_Treeview(Clients_TreeView, client_Actions);
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Systems", true) == 0)
			{
				string systemName_Gbl = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type = client_Actions;
				Inventory_Systems_Class inventory_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
				Label status_Label = inventory_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl, action_Type, ref status_Label);
				inventory_Systems_Class.Status_Label = status_Label;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Systems_SW", true) == 0)
			{
				string systemName_Gbl2 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type2 = client_Actions;
				Inventory_Systems_Software_Class inventory_Systems_Software_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
				Label status_Label2 = inventory_Systems_Software_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl2, action_Type2, ref status_Label2);
				inventory_Systems_Software_Class.Status_Label = status_Label2;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_SW_Systems", true) == 0)
			{
				string systemName_Gbl3 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type3 = client_Actions;
				Inventory_Software_Systems_Class inventory_Software_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
				Label status_Label3 = inventory_Software_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl3, action_Type3, ref status_Label3);
				inventory_Software_Systems_Class.Status_Label = status_Label3;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdSys", true) == 0)
			{
				string systemName_Gbl4 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type4 = client_Actions;
				Inventory_Updates_Title_Class inventory_Updates_Title_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
				Label status_Label4 = inventory_Updates_Title_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl4, action_Type4, ref status_Label4);
				inventory_Updates_Title_Class.Status_Label = status_Label4;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdKB", true) == 0)
			{
				string systemName_Gbl5 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type5 = client_Actions;
				Inventory_Updates_KB_Class inventory_Updates_KB_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
				Label status_Label5 = inventory_Updates_KB_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl5, action_Type5, ref status_Label5);
				inventory_Updates_KB_Class.Status_Label = status_Label5;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_SysTasks", true) == 0)
			{
				string systemName_Gbl6 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type6 = client_Actions;
				Inventory_Systems_Tasks_Class inventory_Systems_Tasks_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
				Label status_Label6 = inventory_Systems_Tasks_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl6, action_Type6, ref status_Label6);
				inventory_Systems_Tasks_Class.Status_Label = status_Label6;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_TasksSys", true) == 0)
			{
				string systemName_Gbl7 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type7 = client_Actions;
				Inventory_Tasks_Systems_Class inventory_Tasks_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
				Label status_Label7 = inventory_Tasks_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl7, action_Type7, ref status_Label7);
				inventory_Tasks_Systems_Class.Status_Label = status_Label7;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdMIS", true) == 0)
			{
				string systemName_Gbl8 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type8 = client_Actions;
				Updates_Missing updates_Missing = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
				Label status_Label8 = updates_Missing.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl8, action_Type8, ref status_Label8);
				updates_Missing.Status_Label = status_Label8;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Windows_Versions", true) == 0)
			{
				string systemName_Gbl9 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type9 = client_Actions;
				Inventory_Windows_10_Build_Versions_Class inventory_Windows_10_Build_Versions_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
				Label status_Label9 = inventory_Windows_10_Build_Versions_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl9, action_Type9, ref status_Label9);
				inventory_Windows_10_Build_Versions_Class.Status_Label = status_Label9;
			}
		}

		private void Client_ToolStrip_Agent_Restart_Button_Click(object sender, EventArgs e)
		{
			Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Agent_Restart);
		}

		private void ClientsContent_BlackList_Button_Click(object sender, EventArgs e)
		{
			Clients.Client_Actions client_Actions = Clients.Client_Actions.Blacklist;
			string flag_Client_Type;
			if (Operators.CompareString(flag_Client_Type = Module1.Flag_Client_Type, "Client_Type_System", true) == 0 || Operators.CompareString(flag_Client_Type, "Client_Type_User", true) == 0 || Operators.CompareString(flag_Client_Type, "Client_Type_AD", true) == 0)
			{
				Clients.Client_Do_Treeview(Clients_TreeView, client_Actions);
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Systems", true) == 0)
			{
				string systemName_Gbl = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type = client_Actions;
				Inventory_Systems_Class inventory_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
				Label status_Label = inventory_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl, action_Type, ref status_Label);
				inventory_Systems_Class.Status_Label = status_Label;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Systems_SW", true) == 0)
			{
				string systemName_Gbl2 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type2 = client_Actions;
				Inventory_Systems_Software_Class inventory_Systems_Software_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
				Label status_Label2 = inventory_Systems_Software_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl2, action_Type2, ref status_Label2);
				inventory_Systems_Software_Class.Status_Label = status_Label2;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_SW_Systems", true) == 0)
			{
				string systemName_Gbl3 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type3 = client_Actions;
				Inventory_Software_Systems_Class inventory_Software_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
				Label status_Label3 = inventory_Software_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl3, action_Type3, ref status_Label3);
				inventory_Software_Systems_Class.Status_Label = status_Label3;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdSys", true) == 0)
			{
				string systemName_Gbl4 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type4 = client_Actions;
				Inventory_Updates_Title_Class inventory_Updates_Title_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
				Label status_Label4 = inventory_Updates_Title_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl4, action_Type4, ref status_Label4);
				inventory_Updates_Title_Class.Status_Label = status_Label4;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdKB", true) == 0)
			{
				string systemName_Gbl5 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type5 = client_Actions;
				Inventory_Updates_KB_Class inventory_Updates_KB_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
				Label status_Label5 = inventory_Updates_KB_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl5, action_Type5, ref status_Label5);
				inventory_Updates_KB_Class.Status_Label = status_Label5;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_SysTasks", true) == 0)
			{
				string systemName_Gbl6 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type6 = client_Actions;
				Inventory_Systems_Tasks_Class inventory_Systems_Tasks_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
				Label status_Label6 = inventory_Systems_Tasks_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl6, action_Type6, ref status_Label6);
				inventory_Systems_Tasks_Class.Status_Label = status_Label6;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_TasksSys", true) == 0)
			{
				string systemName_Gbl7 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type7 = client_Actions;
				Inventory_Tasks_Systems_Class inventory_Tasks_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
				Label status_Label7 = inventory_Tasks_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl7, action_Type7, ref status_Label7);
				inventory_Tasks_Systems_Class.Status_Label = status_Label7;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdMIS", true) == 0)
			{
				string systemName_Gbl8 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type8 = client_Actions;
				Updates_Missing updates_Missing = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
				Label status_Label8 = updates_Missing.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl8, action_Type8, ref status_Label8);
				updates_Missing.Status_Label = status_Label8;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Windows_Versions", true) == 0)
			{
				string systemName_Gbl9 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type9 = client_Actions;
				Inventory_Windows_10_Build_Versions_Class inventory_Windows_10_Build_Versions_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
				Label status_Label9 = inventory_Windows_10_Build_Versions_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl9, action_Type9, ref status_Label9);
				inventory_Windows_10_Build_Versions_Class.Status_Label = status_Label9;
			}
		}

		private void Client_ToolStrip_Blacklist_Button_Click(object sender, EventArgs e)
		{
			Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Blacklist);
		}

		private void ClientsContent_User_Affinity_Button_Click(object sender, EventArgs e)
		{
			Clients.Client_Actions client_Actions = Clients.Client_Actions.Toggle_Affinity;
			string flag_Client_Type;
			if (Operators.CompareString(flag_Client_Type = Module1.Flag_Client_Type, "Client_Type_System", true) == 0 || Operators.CompareString(flag_Client_Type, "Client_Type_User", true) == 0 || Operators.CompareString(flag_Client_Type, "Client_Type_AD", true) == 0)
			{
				Clients.Client_Do_Treeview(Clients_TreeView, client_Actions);
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Systems", true) == 0)
			{
				string systemName_Gbl = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type = client_Actions;
				Inventory_Systems_Class inventory_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
				Label status_Label = inventory_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl, action_Type, ref status_Label);
				inventory_Systems_Class.Status_Label = status_Label;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Systems_SW", true) == 0)
			{
				string systemName_Gbl2 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type2 = client_Actions;
				Inventory_Systems_Software_Class inventory_Systems_Software_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
				Label status_Label2 = inventory_Systems_Software_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl2, action_Type2, ref status_Label2);
				inventory_Systems_Software_Class.Status_Label = status_Label2;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_SW_Systems", true) == 0)
			{
				string systemName_Gbl3 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type3 = client_Actions;
				Inventory_Software_Systems_Class inventory_Software_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
				Label status_Label3 = inventory_Software_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl3, action_Type3, ref status_Label3);
				inventory_Software_Systems_Class.Status_Label = status_Label3;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdSys", true) == 0)
			{
				string systemName_Gbl4 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type4 = client_Actions;
				Inventory_Updates_Title_Class inventory_Updates_Title_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
				Label status_Label4 = inventory_Updates_Title_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl4, action_Type4, ref status_Label4);
				inventory_Updates_Title_Class.Status_Label = status_Label4;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdKB", true) == 0)
			{
				string systemName_Gbl5 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type5 = client_Actions;
				Inventory_Updates_KB_Class inventory_Updates_KB_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
				Label status_Label5 = inventory_Updates_KB_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl5, action_Type5, ref status_Label5);
				inventory_Updates_KB_Class.Status_Label = status_Label5;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_SysTasks", true) == 0)
			{
				string systemName_Gbl6 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type6 = client_Actions;
				Inventory_Systems_Tasks_Class inventory_Systems_Tasks_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
				Label status_Label6 = inventory_Systems_Tasks_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl6, action_Type6, ref status_Label6);
				inventory_Systems_Tasks_Class.Status_Label = status_Label6;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_TasksSys", true) == 0)
			{
				string systemName_Gbl7 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type7 = client_Actions;
				Inventory_Tasks_Systems_Class inventory_Tasks_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
				Label status_Label7 = inventory_Tasks_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl7, action_Type7, ref status_Label7);
				inventory_Tasks_Systems_Class.Status_Label = status_Label7;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdMIS", true) == 0)
			{
				string systemName_Gbl8 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type8 = client_Actions;
				Updates_Missing updates_Missing = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
				Label status_Label8 = updates_Missing.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl8, action_Type8, ref status_Label8);
				updates_Missing.Status_Label = status_Label8;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Windows_Versions", true) == 0)
			{
				string systemName_Gbl9 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type9 = client_Actions;
				Inventory_Windows_10_Build_Versions_Class inventory_Windows_10_Build_Versions_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
				Label status_Label9 = inventory_Windows_10_Build_Versions_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl9, action_Type9, ref status_Label9);
				inventory_Windows_10_Build_Versions_Class.Status_Label = status_Label9;
			}
		}

		private void Client_ToolStrip_User_Affinity_Button_Click(object sender, EventArgs e)
		{
			Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Toggle_Affinity);
		}

		private void Clients_Remote_Button_Click(object sender, EventArgs e)
		{
			Clients.Client_Actions client_Actions = Clients.Client_Actions.Remote_Control;
			string flag_Client_Type;
			if (Operators.CompareString(flag_Client_Type = Module1.Flag_Client_Type, "Client_Type_System", true) == 0 || Operators.CompareString(flag_Client_Type, "Client_Type_User", true) == 0 || Operators.CompareString(flag_Client_Type, "Client_Type_AD", true) == 0)
			{
				Clients.Client_Do_Treeview(Clients_TreeView, client_Actions);
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Systems", true) == 0)
			{
				string systemName_Gbl = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type = client_Actions;
				Inventory_Systems_Class inventory_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel;
				Label status_Label = inventory_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl, action_Type, ref status_Label);
				inventory_Systems_Class.Status_Label = status_Label;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Systems_SW", true) == 0)
			{
				string systemName_Gbl2 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type2 = client_Actions;
				Inventory_Systems_Software_Class inventory_Systems_Software_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel;
				Label status_Label2 = inventory_Systems_Software_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl2, action_Type2, ref status_Label2);
				inventory_Systems_Software_Class.Status_Label = status_Label2;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_SW_Systems", true) == 0)
			{
				string systemName_Gbl3 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type3 = client_Actions;
				Inventory_Software_Systems_Class inventory_Software_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel;
				Label status_Label3 = inventory_Software_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl3, action_Type3, ref status_Label3);
				inventory_Software_Systems_Class.Status_Label = status_Label3;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdSys", true) == 0)
			{
				string systemName_Gbl4 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type4 = client_Actions;
				Inventory_Updates_Title_Class inventory_Updates_Title_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Title_Panel;
				Label status_Label4 = inventory_Updates_Title_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl4, action_Type4, ref status_Label4);
				inventory_Updates_Title_Class.Status_Label = status_Label4;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdKB", true) == 0)
			{
				string systemName_Gbl5 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type5 = client_Actions;
				Inventory_Updates_KB_Class inventory_Updates_KB_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_KB_Panel;
				Label status_Label5 = inventory_Updates_KB_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl5, action_Type5, ref status_Label5);
				inventory_Updates_KB_Class.Status_Label = status_Label5;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_SysTasks", true) == 0)
			{
				string systemName_Gbl6 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type6 = client_Actions;
				Inventory_Systems_Tasks_Class inventory_Systems_Tasks_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel;
				Label status_Label6 = inventory_Systems_Tasks_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl6, action_Type6, ref status_Label6);
				inventory_Systems_Tasks_Class.Status_Label = status_Label6;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_TasksSys", true) == 0)
			{
				string systemName_Gbl7 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type7 = client_Actions;
				Inventory_Tasks_Systems_Class inventory_Tasks_Systems_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel;
				Label status_Label7 = inventory_Tasks_Systems_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl7, action_Type7, ref status_Label7);
				inventory_Tasks_Systems_Class.Status_Label = status_Label7;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_UpdMIS", true) == 0)
			{
				string systemName_Gbl8 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type8 = client_Actions;
				Updates_Missing updates_Missing = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Updates_Missing_Panel;
				Label status_Label8 = updates_Missing.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl8, action_Type8, ref status_Label8);
				updates_Missing.Status_Label = status_Label8;
			}
			else if (Operators.CompareString(flag_Client_Type, "Client_Type_Inventory_Windows_Versions", true) == 0)
			{
				string systemName_Gbl9 = Module1.SystemName_Gbl;
				Clients.Client_Actions action_Type9 = client_Actions;
				Inventory_Windows_10_Build_Versions_Class inventory_Windows_10_Build_Versions_Class = SysaTec.My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Windows_10_Build_Versions_Panel;
				Label status_Label9 = inventory_Windows_10_Build_Versions_Class.Status_Label;
				Clients.Initiate_Action(true, systemName_Gbl9, action_Type9, ref status_Label9);
				inventory_Windows_10_Build_Versions_Class.Status_Label = status_Label9;
			}
		}

		private void System_Client_Remote_Control_Button_Click(object sender, EventArgs e)
		{
			Clients.Client_Do_Treeview(Clients_TreeView, Clients.Client_Actions.Remote_Control);
		}
	}
}
