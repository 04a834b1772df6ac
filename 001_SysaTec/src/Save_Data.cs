namespace SysaTec
{
using System;
using System.Collections;
using System.IO;
using System.Threading;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using System.Security.AccessControl;

/// <summary>
/// Marked as a VB standard module, so all members are static and VB callers can use them without
/// the class name.
/// </summary>
[Microsoft.VisualBasic.CompilerServices.StandardModule]
internal static class Save_Data
{
	/// <summary>
	/// ANSI entry point of the Win32 profile writer; SetLastError is required so that
	/// Err().LastDllError in Put_Ini can report the failing call's error code.
	/// </summary>
	[DllImport("Kernel32", EntryPoint="WritePrivateProfileStringA", SetLastError=true, CharSet=CharSet.Ansi, ExactSpelling=true)]
	private static extern bool WritePrivateProfileString(string lpAppName, string lpKeyName, string lpString, string lpFileName);
	/// <summary>
	/// Writes one key and returns true on success. On failure it waits 500 ms, pumping UI messages
	/// around the wait, and tries again. Traced: the first attempt sets TryCount to 1, and the
	/// eleventh failure makes TryCount 11, which passes the &gt;10 test after its sleep, so the
	/// caller blocks for about 5.5 seconds before the critical message box and a false result. A
	/// null key deletes the whole section and a null value deletes the key, which every delete
	/// helper below relies on.
	/// </summary>
	public static bool Put_Ini(string sSection, string sKeyName, string sValue, string sInifile)
	{
		int TryCount = 0;
		bool Put_Ini = false;
		int IO_Return = 0;
		while (IO_Return == 0)
		{
			TryCount = TryCount + 1;
			IO_Return = (WritePrivateProfileString(sSection, sKeyName, sValue, sInifile) ? 1 : 0);
			if (IO_Return != 0)
			{
				Put_Ini = true;
				return Put_Ini;
			}
			// DoEvents before and after the sleep keeps the window repainting and responsive while
			// a locked or unreachable file is being retried.
			Application.DoEvents();
			Thread.Sleep(500);
			Application.DoEvents();
			if (TryCount > 10)
			{
				// LastDllError is only meaningful because the import sets SetLastError; it holds
				// the code from the most recent failed write.
				Interaction.MsgBox(string.Concat(new string[]{"IO write error: ", IO_Return.ToString(), "\r\n", Information.Err().LastDllError.ToString(), " to file \"", sInifile, "\"\r\nMake sure your changes are saved, before leaving application"}), MsgBoxStyle.Critical, null);
				Put_Ini = false;
				return Put_Ini;
			}
		}
		Put_Ini = IO_Return != 0;
		return Put_Ini;
	}
	/// <summary>
	/// Saves one task's settings into its own section, named after the task, and its value into the
	/// shared "Tasks" section. Nothing is written unless the name and status are non-empty and the
	/// index, value and concurrency limit are numeric; Max_Value_Ever is written as given without a
	/// numeric check.
	/// </summary>
	public static void Save_Task(string The_Ini, string Task_Name, string Description, string Status, string Index, string Max_Concurrent, string Max_Value_Ever, bool Local_copy, bool Keep_Local_Copy, string Task_Value)
	{
		// C# binds & tighter than &&, so this is (name, status and index checks together) && value
		// numeric && limit numeric; every part must hold. VB CompareString treats null like "", so
		// a null name or status also fails.
		if (Operators.CompareString(Task_Name, "", true) != 0 & Operators.CompareString(Status, "", true) != 0 & Information.IsNumeric(Index) && Information.IsNumeric(Task_Value) && Information.IsNumeric(Max_Concurrent))
		{
			Save_Data.Put_Ini(Task_Name, "Description", Description.Trim(), The_Ini);
			Save_Data.Put_Ini(Task_Name, "Status", Status.Trim(), The_Ini);
			Save_Data.Put_Ini(Task_Name, "Index", Index.Trim(), The_Ini);
			Save_Data.Put_Ini(Task_Name, "Max_Value_Ever", Max_Value_Ever.Trim(), The_Ini);
			Save_Data.Put_Ini(Task_Name, "Max_Concurrent", Max_Concurrent.Trim(), The_Ini);
			// The "Tasks" section maps each task name to its current value; Save_Task_Delete and
			// the redeployment helpers work on the same key.
			Save_Data.Put_Ini("Tasks", Task_Name, Task_Value.Trim(), The_Ini);
			// Booleans are stored as the text "Yes" or "No" rather than True/False, so readers of
			// these keys must compare against those words.
			if (Local_copy)
			{
				Save_Data.Put_Ini(Task_Name, "_Local_Copy", "Yes", The_Ini);
			}
			else
			{
				Save_Data.Put_Ini(Task_Name, "_Local_Copy", "No", The_Ini);
			}
			if (Keep_Local_Copy)
			{
				Save_Data.Put_Ini(Task_Name, "_Keep_Local_Copy", "Yes", The_Ini);
			}
			else
			{
				Save_Data.Put_Ini(Task_Name, "_Keep_Local_Copy", "No", The_Ini);
			}
		}
		else
		{
			Interaction.MsgBox("Error writing Task Data.\nTask Name: " + Task_Name + " _Missing Values or other data error", MsgBoxStyle.OkOnly, null);
		}
	}
	/// <summary>
	/// Writes one sub-task item of a task as a set of keys whose names end in Task_Item_Value, for
	/// example item 3 gives "_SubTask_Name_3", "_SubTask_Action_3" and so on. The item is rejected
	/// with a message box unless the type is one of the seven listed names and both name and action
	/// are non-empty.
	/// </summary>
	public static void Save_Task_Item(string Ini_File, string Task_Name, string Task_Item_Value, string Subtask_Name, string SubTask_Action, string Subtask_Type, string Subtask_Description, string Command_Line_Options, string Msi_Options, string Error_Options, string NewProfile_Options)
	{
		if ((Operators.CompareString(Subtask_Type, "Any", true) == 0 || Operators.CompareString(Subtask_Type, "Command", true) == 0 || Operators.CompareString(Subtask_Type, "PowerShell Script", true) == 0 || Operators.CompareString(Subtask_Type, "Registry Script", true) == 0 || Operators.CompareString(Subtask_Type, "VB Script", true) == 0 || Operators.CompareString(Subtask_Type, "Windows Installer", true) == 0 || Operators.CompareString(Subtask_Type, "Windows Update Stand Alone", true) == 0) & Operators.CompareString(Subtask_Name, "", true) != 0 & Operators.CompareString(SubTask_Action, "", true) != 0)
		{
			Save_Data.Put_Ini(Task_Name, "_SubTask_Name_" + Task_Item_Value, Subtask_Name, Ini_File);
			Save_Data.Put_Ini(Task_Name, "_SubTask_Action_" + Task_Item_Value, SubTask_Action, Ini_File);
			Save_Data.Put_Ini(Task_Name, "_SubTask_Type_" + Task_Item_Value, Subtask_Type, Ini_File);
			Save_Data.Put_Ini(Task_Name, "_SubTask_Description_" + Task_Item_Value, Subtask_Description, Ini_File);
			Save_Data.Put_Ini(Task_Name, "_SubTask_Options_" + Task_Item_Value, Command_Line_Options, Ini_File);
			// The installer-options key is only written for Install, Repair or Uninstall; for any
			// other value an existing key from an earlier save is left as it was.
			if (Operators.CompareString(Msi_Options, "Install", true) == 0 || Operators.CompareString(Msi_Options, "Repair", true) == 0 || Operators.CompareString(Msi_Options, "Uninstall", true) == 0)
			{
				Save_Data.Put_Ini(Task_Name, "_SubTask_Windows_Installer_Options_" + Task_Item_Value, Msi_Options, Ini_File);
			}
			// Two keys come from one input: the first holds a derived policy, "Ignore,Log" when
			// the option is ANY (any case) and "Check,Log" otherwise, and the second keeps the
			// option text itself upper-cased. Example: "any" gives "Ignore,Log" plus "ANY";
			// "0,3010" gives "Check,Log" plus "0,3010".
			if (Operators.CompareString(Error_Options.ToUpper(), "ANY", true) == 0)
			{
				Save_Data.Put_Ini(Task_Name, "_SubTask_Error_Options_" + Task_Item_Value, "Ignore,Log", Ini_File);
				Save_Data.Put_Ini(Task_Name, "_SubTask_Error2_Options_" + Task_Item_Value, Error_Options.ToUpper(), Ini_File);
			}
			else
			{
				Save_Data.Put_Ini(Task_Name, "_SubTask_Error_Options_" + Task_Item_Value, "Check,Log", Ini_File);
				Save_Data.Put_Ini(Task_Name, "_SubTask_Error2_Options_" + Task_Item_Value, Error_Options.ToUpper(), Ini_File);
			}
			Save_Data.Put_Ini(Task_Name, "_SubTask_NewProfile_Options_" + Task_Item_Value, NewProfile_Options, Ini_File);
		}
		else
		{
			Interaction.MsgBox("Error writing Task Item Data.\nTask Name: " + Task_Name + "\nTask Item: " + Subtask_Name + " Missing Values", MsgBoxStyle.OkOnly, null);
		}
	}
	/// <summary>
	/// Removes the keys of one sub-task item, identified by its numeric suffix, from the system or
	/// user INI. The list of suffixed key names here has to cover what Save_Task_Item writes, or
	/// leftover keys remain in the task section.
	/// </summary>
	public static void Save_Delete_Task_Item(bool System_Item, string Task_Name, string Task_Item_Value)
	{
		string ini = null;
		if (System_Item)
		{
			ini = Module1.System_Ini;
		}
		else
		{
			ini = Module1.User_Ini;
		}
		// A null value makes WritePrivateProfileString delete the key instead of writing an empty
		// string.
		Save_Data.Put_Ini(Task_Name, "_SubTask_Name_" + Task_Item_Value, null, ini);
		Save_Data.Put_Ini(Task_Name, "_SubTask_Action_" + Task_Item_Value, null, ini);
		Save_Data.Put_Ini(Task_Name, "_SubTask_Type_" + Task_Item_Value, null, ini);
		Save_Data.Put_Ini(Task_Name, "_SubTask_Description_" + Task_Item_Value, null, ini);
		Save_Data.Put_Ini(Task_Name, "_SubTask_Options_" + Task_Item_Value, null, ini);
		Save_Data.Put_Ini(Task_Name, "_SubTask_Windows_Installer_Options_" + Task_Item_Value, null, ini);
		Save_Data.Put_Ini(Task_Name, "_SubTask_Error_Options_" + Task_Item_Value, null, ini);
		Save_Data.Put_Ini(Task_Name, "_SubTask_Error2_Options_" + Task_Item_Value, null, ini);
		Save_Data.Put_Ini(Task_Name, "_SubTask_Log_Options_" + Task_Item_Value, null, ini);
	}
	/// <summary>
	/// Sets a task's value in the "Tasks" section, accepting only "Always" (any case) or a numeric
	/// string, and raises the task's Max_Value_Ever when the new value is larger.
	/// </summary>
	public static void Save_Task_Value(bool System_Task, string Task_Name, string Value)
	{
		string ini = null;
		if (System_Task)
		{
			ini = Module1.System_Ini;
		}
		else
		{
			ini = Module1.User_Ini;
		}
		if (Operators.CompareString(Value, "Always", true) == 0 || Information.IsNumeric(Value))
		{
			Save_Data.Put_Ini("Tasks", Task_Name, Value, ini);
			// Both sides go through Val, which reads the leading number and gives 0 for text, so
			// "Always" counts as 0 and never raises the maximum. Example: stored maximum "5" and
			// new value "7" give 7 > 5, so Max_Value_Ever becomes "7"; a new value of "4" leaves
			// it at 5.
			if (Conversion.Val(Value) > Conversion.Val(Module1.Get_Ini(Task_Name, "Max_Value_Ever", Conversions.ToString(0), ini)))
			{
				Save_Data.Put_Ini(Task_Name, "Max_Value_Ever", Value, ini);
			}
		}
		else
		{
			Interaction.MsgBox("Unable to save Task Value. \nTask Name: " + Task_Name + " Must be \"Always\" or a valid number", MsgBoxStyle.OkOnly, null);
		}
	}
	/// <summary>
	/// Writes a task's Index key after checking that the text is numeric; otherwise only a message
	/// box is shown and nothing changes.
	/// </summary>
	public static void Save_Task_Index(bool System_Task, string Task_Name, string Index_Value)
	{
		string ini = null;
		if (System_Task)
		{
			ini = Module1.System_Ini;
		}
		else
		{
			ini = Module1.User_Ini;
		}
		if (Information.IsNumeric(Index_Value))
		{
			Save_Data.Put_Ini(Task_Name, "Index", Index_Value, ini);
			return;
		}
		Interaction.MsgBox("Unable to save Task Index Value. \nTask Name: " + Task_Name + " Must be a valid number. But is: " + Index_Value, MsgBoxStyle.OkOnly, null);
	}
	/// <summary>
	/// Deletes every sub-task item key of a task in one pass by scanning all keys of the task's
	/// section instead of going item by item.
	/// </summary>
	public static void Save_Task_SubItems_Delete(bool System_Task, string Task_Name)
	{
		System.Collections.Specialized.StringCollection subitems = new System.Collections.Specialized.StringCollection();
		string ini = null;
		if (System_Task)
		{
			ini = Module1.System_Ini;
		}
		else
		{
			ini = Module1.User_Ini;
		}
		// Reads the current key names of the task section into subitems; deletions below do not
		// change that list, so the loop walks a fixed snapshot.
		Module1.Get_Ini_Keys(Task_Name, ref subitems, "", ini);
		System.Collections.Specialized.StringEnumerator enumerator = subitems.GetEnumerator();
			while (enumerator.MoveNext())
            {
				string subitem = enumerator.Current;
				// Only keys with these prefixes are deleted; task-level keys such as Description,
				// Status, Index or Max_Value_Ever stay. StartsWith here is case-sensitive, so a
				// key stored with different letter case is kept.
				if (subitem.StartsWith("_SubTask_Action_") || subitem.StartsWith("_SubTask_Name_") || subitem.StartsWith("_SubTask_Description_") || subitem.StartsWith("_SubTask_Options_") || subitem.StartsWith("_SubTask_Windows_Installer_Options_") || subitem.StartsWith("_SubTask_Type_") || subitem.StartsWith("_SubTask_Error_Options_") || subitem.StartsWith("_SubTask_Error2_Options_") || subitem.StartsWith("_SubTask_NewProfile_Options_"))
				{
					Save_Data.Put_Ini(Task_Name, subitem, null, ini);
				}
			}
	}
	/// <summary>
	/// Removes a task completely: its entry in "Tasks" and, through a null key name, its whole
	/// section with all item and assignment keys.
	/// </summary>
	public static void Save_Task_Delete(string The_Ini, string Task_Name)
	{
		Save_Data.Put_Ini("Tasks", Task_Name, null, The_Ini);
		Save_Data.Put_Ini(Task_Name, null, null, The_Ini);
	}
	/// <summary>
	/// Stores an assignment object under its name in four parallel sections (definition, type,
	/// description, available values). Returns true only when the type is in the allowed list and
	/// every write succeeded; an invalid type shows a message box and returns false.
	/// </summary>
	public static bool Save_Sch_Obj(bool System_Task, string Obj_Name, string Obj_Description, string Obj_Type, string Obj_Definition, string[] Obj_Available_Values)
	{
		string ini = null;
		bool Save_Sch_Obj = false;
		if (System_Task)
		{
			ini = Module1.System_Ini;
		}
		else
		{
			ini = Module1.User_Ini;
		}
		// Type names are compared case-insensitively; the same list appears in the message text
		// below, so both must be changed together.
		if (Operators.CompareString(Obj_Type, "Program Output", true) == 0 || Operators.CompareString(Obj_Type, "Environment Variable", true) == 0 || Operators.CompareString(Obj_Type, "Domain Group", true) == 0 || Operators.CompareString(Obj_Type, "Domain Group", true) == 0 || Operators.CompareString(Obj_Type, "Domain Organizational Unit", true) == 0 || Operators.CompareString(Obj_Type, "Registry Value", true) == 0 || Operators.CompareString(Obj_Type, "Installed Software", true) == 0 || Operators.CompareString(Obj_Type, "Installed Task", true) == 0)
		{
			// Each later write runs only if all earlier ones succeeded, and the method returns true
			// only when every write did.
			bool all_written = Save_Data.Put_Ini("Schedule_Translation", Obj_Name, Obj_Definition, ini);
			if (all_written)
			{
				all_written = Save_Data.Put_Ini("Schedule_Translation_Type", Obj_Name, Obj_Type, ini);
			}
			if (all_written)
			{
				all_written = Save_Data.Put_Ini("Schedule_Translation_Description", Obj_Name, Obj_Description, ini);
			}
			if (all_written)
			{
				all_written = Save_Data.Put_Ini("Schedule_Translation", Obj_Name, Obj_Definition, ini);
			}
			// Joins the available values with ";". Example: {"A","B","C"} gives "A;B;C"; an empty
			// array gives ""; because the test checks whether the result so far is empty, {"",
			// "B"} gives "B" without a leading separator.
			string available = "";
			string[] available_values = Obj_Available_Values;
			int i = 0;
			while (i < available_values.Length)
            {
				string v = available_values[i];
				if (Operators.CompareString(available, "", true) == 0)
				{
					available = v;
				}
				else
				{
					available = available + ";" + v;
				}
				i = checked(i + 1);
			}
			if (all_written)
			{
				all_written = Save_Data.Put_Ini("Schedule_Translation_Available_Values", Obj_Name, available, ini);
			}
			// A failed write has already shown Put_Ini's own message box, so the method returns
			// false quietly here.
			if (!all_written)
			{
				return Save_Sch_Obj;
			}
			else
			{
				Save_Sch_Obj = true;
			}
		}
		else
		{
			Interaction.MsgBox("Unable to save Assignment Object\r\nObject Name: " + Obj_Name + "\r\n Object Type not valid: " + Obj_Type + "\r\nMust be one of:\r\n     Program Output     Environment Variable     Registry Value     Domain Group     Domain Group     Domain Organizational Unit     Installed Software     Installed Task", MsgBoxStyle.OkOnly, null);
			Save_Sch_Obj = false;
		}
		return Save_Sch_Obj;
	}
	/// <summary>
	/// Deletes an assignment object from the four definition sections and removes every task
	/// assignment that refers to it, then reloads the matching assignment panel so the UI no longer
	/// lists it.
	/// </summary>
	public static void Save_Sch_Obj_Delete(bool System_Task, string Obj_Name)
	{
		System.Collections.Specialized.StringCollection tasklist = new System.Collections.Specialized.StringCollection();
		System.Collections.Specialized.StringCollection assignmentlist = new System.Collections.Specialized.StringCollection();
		string ini = null;
		if (System_Task)
		{
			ini = Module1.System_Ini;
		}
		else
		{
			ini = Module1.User_Ini;
		}
		Save_Data.Put_Ini("Schedule_Translation", Obj_Name, null, ini);
		Save_Data.Put_Ini("Schedule_Translation_Description", Obj_Name, null, ini);
		Save_Data.Put_Ini("Schedule_Translation_Type", Obj_Name, null, ini);
		Save_Data.Put_Ini("Schedule_Translation_Available_Values", Obj_Name, null, ini);
		// Task names come from the keys of the "Tasks" section, so a task section without an entry
		// there is not searched.
		Module1.Get_Ini_Keys("Tasks", ref tasklist, "", ini);
		System.Collections.Specialized.StringEnumerator enumerator = tasklist.GetEnumerator();
		while (enumerator.MoveNext())
        {
			string taskname = enumerator.Current;
			Module1.Get_Ini_Keys(taskname, ref assignmentlist, "", ini);
			System.Collections.Specialized.StringEnumerator assignment_enumerator = assignmentlist.GetEnumerator();
			while (assignment_enumerator.MoveNext())
			{
				string assignment = assignment_enumerator.Current;
				// Assignment keys have the form "<index>_Include_<object>" or
				// "<index>_Exclude_<object>", so a match starts after the numeric prefix and the
				// test requires a position above 0. It is a substring test, so any key containing
				// "_Include_" plus this name as text is removed, including longer object names
				// that begin with it.
				if (assignment.IndexOf("_Exclude_" + Obj_Name) > 0 || assignment.IndexOf("_Include_" + Obj_Name) > 0)
				{
					Save_Data.Put_Ini(taskname, assignment, null, ini);
				}
			}
		}
		// The reload uses the system or user panel to match the INI that was edited.
		if (System_Task)
		{
			My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Load_Assignments_Task();
		}
		else
		{
			My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Load_Assignments_Task();
		}
	}
	/// <summary>
	/// Removes every include and exclude line for one client, by plain text rewrite, from both
	/// Module1.System_Ini and Module1.User_Ini; is_System only decides which key prefix to look
	/// for, computer name or user name. Returns false if reading or writing either file throws;
	/// each file has its own try, so a failure on the first does not stop the second.
	/// </summary>
	public static bool Delete_Assignment(string The_Client, bool is_System)
	{
		bool Delete_Assignment = true;
		// Lines are matched after upper-casing, as written by Save_Task_Assignment with keys like
		// "4_Include_PC_COMPUTERNAME" and the client as value. Example: client "pc01" is searched
		// as "_INCLUDE_PC_COMPUTERNAME=PC01", which matches the line
		// "4_Include_PC_COMPUTERNAME=PC01" and also "4_Include_PC_COMPUTERNAME=PC010".
		string include = "_INCLUDE_PC_COMPUTERNAME=";
		string exclude = "_EXCLUDE_PC_COMPUTERNAME=";
		if (!is_System)
		{
			include = "_INCLUDE_USERNAME=";
			exclude = "_EXCLUDE_USERNAME=";
		}
		try
		{
			string path1 = Module1.System_Ini;
			checked
			{
				string[] textlines = new string[]{""};
				string[] newlines = new string[]{""};
				textlines = File.ReadAllLines(path1);
				// newlines gets one slot more than the file has lines; a matching line leaves its
				// slot at null because i still advances, so lines keep their positions instead of
				// being packed together.
				newlines = (string[])Utils.CopyArray(newlines, new string[textlines.Length + 1]);

				int i = 0;
				foreach (string s in textlines)
				{
					if (s.ToUpper().IndexOf(include + The_Client.ToUpper()) == -1 && s.ToUpper().IndexOf(exclude + The_Client.ToUpper()) == -1)
					{
						newlines[i] = s;
					}
					i++;
				}
				// The file is rewritten directly with File.WriteAllLines, bypassing Put_Ini and
				// its retries, so an exception here is only reported through the false result.
				System.IO.File.WriteAllLines(path1, newlines);
			}
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			Delete_Assignment = false;
			ProjectData.ClearProjectError();
		}
		// Same filtering for the user INI, with the same prefixes chosen above.
		try
		{
			string path2 = Module1.User_Ini;
			checked
			{
				string[] textlines = new string[]{""};
				string[] newlines = new string[]{""};
				textlines = File.ReadAllLines(path2);
				newlines = (string[])Utils.CopyArray(newlines, new string[textlines.Length + 1]);
				int i = 0;
				string[] userlines = textlines;
				for (int j = 0; j < userlines.Length; j++)
				{
					string s = userlines[j];
					if (s.ToUpper().IndexOf(include + The_Client.ToUpper()) == -1 && s.ToUpper().IndexOf(exclude + The_Client.ToUpper()) == -1)
					{
                        newlines[i] = s;
					}
					i++;
				}
				File.WriteAllLines(path2, newlines);
			}
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			Delete_Assignment = false;
			ProjectData.ClearProjectError();
		}
		return Delete_Assignment;
	}
	/// <summary>
	/// Deletes one include or exclude assignment key of a task; index, Allow and Obj_Name must
	/// equal the values used by Save_Task_Assignment, since the key is
	/// "&lt;index&gt;_Include_&lt;name&gt;" or "&lt;index&gt;_Exclude_&lt;name&gt;". Returns
	/// Put_Ini's result, or false with a message when task or object name is empty.
	/// </summary>
	public static bool Delete_Task_Assignment(bool System_Task, string Task_Name, string Obj_Name, string Obj_Value, bool Allow, int index)
	{
		string ini = null;
		if (System_Task)
		{
			ini = Module1.System_Ini;
		}
		else
		{
			ini = Module1.User_Ini;
		}
		// Mirrors the renaming in Save_Task_Assignment: an "Installed Task" assignment is stored
		// under "Is Installed - <task>", so the same name must be rebuilt before the key can be
		// found.
		if (Operators.CompareString(Obj_Name, "Installed Task", true) == 0)
		{
			Obj_Name = "Is Installed - " + Obj_Value;
			Obj_Value = "TRUE";
		}
		bool Delete_Task_Assignment_ = false;
		if (Operators.CompareString(Task_Name, "", true) != 0 & Operators.CompareString(Obj_Name, "", true) != 0)
		{
			if (Allow)
			{
				Delete_Task_Assignment_ = Save_Data.Put_Ini(Task_Name, Conversions.ToString(index) + "_Include_" + Obj_Name, null, ini);
			}
			else
			{
				Delete_Task_Assignment_ = Save_Data.Put_Ini(Task_Name, Conversions.ToString(index) + "_Exclude_" + Obj_Name, null, ini);
			}
		}
		else
		{
			Interaction.MsgBox("Unable to Delete Task assignment\nTask Name: " + Task_Name + "Object Name: " + Obj_Name, MsgBoxStyle.OkOnly, null);
			Delete_Task_Assignment_ = false;
		}
		return Delete_Task_Assignment_;
	}
	/// <summary>
	/// Writes one task assignment key "&lt;DB_index&gt;_Include_&lt;name&gt;" or
	/// "&lt;DB_index&gt;_Exclude_&lt;name&gt;" with Obj_Value as its value. Domain groups are first
	/// resolved to a SID, which becomes the stored value, and get a marker file in the ACL
	/// directory; installed-task assignments are renamed as in Delete_Task_Assignment. Returns
	/// Put_Ini's result, or false after a message box.
	/// </summary>
	public static bool Save_Task_Assignment(bool System_Task, string Task_Name, string Obj_Name, string Obj_Value, bool Allow, int DB_index)
	{
		string ini = null;
		bool Save_Task_Assignment_ = false;
		if (System_Task)
		{
			ini = Module1.System_Ini;
		}
		else
		{
			ini = Module1.User_Ini;
		}
		// The same condition is tested twice, so only the object name "Domain Group" (any case)
		// takes this path.
		if (Operators.CompareString(Obj_Name, "Domain Group", true) == 0 || Operators.CompareString(Obj_Name, "Domain Group", true) == 0)
		{
			System.Security.Principal.SecurityIdentifier account = null;
			string errorstring = "";
			try
			{
				// errorstring is replaced before each risky step, so the catch below reports which
				// step failed: SID lookup, directory creation, file creation or setting the ACL.
				errorstring = "Error lookup SID for Domain Group: " + Obj_Value + "\r\n\r\nAssignment not created";
				System.Security.Principal.NTAccount ntAccount;
				// A distinguished name is reduced to its first component. Example: "CN=Sales
				// Team,OU=Groups,DC=corp" loses "CN=" and is split on commas, leaving "Sales Team"
				// as the account name in the deploy domain.
				if (Obj_Value.ToUpper().StartsWith("CN="))
				{
					ntAccount = new System.Security.Principal.NTAccount(My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.Deploy_Domain, Strings.Split(Obj_Value.Remove(0, 3), ",", -1, CompareMethod.Text)[0]);
				}
				else
				{
					ntAccount = new System.Security.Principal.NTAccount(My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.Deploy_Domain, Obj_Value);
				}
				// Translate throws when the name cannot be resolved, which ends up in the catch
				// and cancels the assignment before any file is written.
				account = (System.Security.Principal.SecurityIdentifier)ntAccount.Translate(typeof(System.Security.Principal.SecurityIdentifier));
				errorstring = "Error creating directory \"" + Module1.Deploy_ACL_Dir_Gbl + "\"";
				Directory.CreateDirectory(Module1.Deploy_ACL_Dir_Gbl + "\\");
				// The file name is the SID text plus ".ACL", for example "S-1-5-21-...-1104.ACL",
				// so one file exists per group regardless of how many tasks use it; it is
				// overwritten each time.
				string filepath = Module1.Deploy_ACL_Dir_Gbl + "\\" + account.ToString() + ".ACL";
				errorstring = "Error creating file \"" + filepath + "\"\r\n\r\nAssignment not created";
				// A new FileSecurity holding only the rule added below is applied to the file
				// after it has been written, which must happen after the StreamWriter is closed.
				FileSecurity acl = new FileSecurity();
				StreamWriter writer = new StreamWriter(filepath, false);
				try
				{
					writer.WriteLine("[Domain Group]");
					writer.WriteLine(account.ToString() + "=" + Obj_Name);
					writer.Close();
				}
				finally
				{
					if (writer != null)
					{
						((IDisposable)writer).Dispose();
					}
				}
				errorstring = "Error setting ACL on file \"" + filepath + "\"\r\n\r\nAssignment not created";
				// Denies Read on the file to the resolved group itself.
				acl.AddAccessRule(new FileSystemAccessRule(account, FileSystemRights.Read, AccessControlType.Deny));
				File.SetAccessControl(filepath, acl);
			}
			catch (Exception ex)
			{
				// Any failure in the group handling shows the step message plus the exception text
				// and returns false without writing the INI key.
				ProjectData.SetProjectError(ex);
				Interaction.MsgBox(errorstring + "\r\n\r\n" + ex.Message, MsgBoxStyle.Critical, null);
				Save_Task_Assignment_ = false;
				ProjectData.ClearProjectError();
				return Save_Task_Assignment_;
			}
			// From here on the stored value is the SID string instead of the name that was
			// entered.
			Obj_Value = account.ToString();
		}
		if (Operators.CompareString(Obj_Name, "Installed Task", true) == 0)
		{
			Obj_Name = "Is Installed - " + Obj_Value;
			Obj_Value = "TRUE";
		}
		// In effect only Task_Name and Obj_Name must be non-empty: an empty Obj_Value still passes
		// the last part because VB string comparison treats null and "" as equal.
		if (Operators.CompareString(Task_Name, "", true) != 0 & Operators.CompareString(Obj_Name, "", true) != 0 && (Operators.CompareString(Obj_Value, "", true) != 0 || Operators.CompareString(Obj_Value, null, true) == 0))
		{
			if (Allow)
			{
				Save_Task_Assignment_ = Save_Data.Put_Ini(Task_Name, Conversions.ToString(DB_index) + "_Include_" + Obj_Name, Obj_Value, ini);
			}
			else
			{
				Save_Task_Assignment_ = Save_Data.Put_Ini(Task_Name, Conversions.ToString(DB_index) + "_Exclude_" + Obj_Name, Obj_Value, ini);
			}
		}
		else
		{
			Interaction.MsgBox("Unable to save Task assignment\nTask Name: " + Task_Name + "Object Name: " + Obj_Name + "Object Value: " + Obj_Value, MsgBoxStyle.OkOnly, null);
			Save_Task_Assignment_ = false;
		}
		return Save_Task_Assignment_;
	}
	/// <summary>
	/// Rebuilds all include and exclude assignments of one task from the rows of the assignment
	/// panel's grid. It first checks write access with a test key, then deletes every existing
	/// assignment key of the task, then saves each grid row again.
	/// </summary>
	public static void Save_All_Task_Assignments(bool System_Task, string Task_Name)
	{
		Audit.Audit_Assign(System_Task, Task_Name);
		DataGridView DG = new DataGridView();
		System.Collections.Specialized.StringCollection assignment_list = new System.Collections.Specialized.StringCollection();
		string ini = null;
		if (System_Task)
		{
			ini = Module1.System_Ini;
			DG = My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.DGV;
			// Clearing the selector text first makes the following assignment a change even when
			// this task is already selected.
			My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Task_Select.Text = "";
			My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_System_Panel.Task_Select.Text = Task_Name;
		}
		else
		{
			ini = Module1.User_Ini;
			DG = My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.DGV;
			DG = My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.DGV;
			My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Task_Select.Text = "";
			My.MyProject.Forms.SOLMEREN_Deploy_Form.Assign_User_Panel.Task_Select.Text = Task_Name;
		}
		// Writes and then removes key "1000_Include_WriteTest" in section "WriteTest"; only if
		// both calls return true is the task's assignment data touched, so a locked INI stops the
		// method before anything is deleted.
		if (Save_Task_Assignment(System_Task, "WriteTest", "WriteTest", "WriteTest", true, 1000) && Delete_Task_Assignment(System_Task, "WriteTest", "WriteTest", "WriteTest", true, 1000))
		{
			// Existing keys are collected first and every key containing "_Include_" or
			// "_Exclude_" after its index prefix is deleted, so rows removed from the grid do not
			// survive.
			Module1.Get_Ini_Keys(Task_Name, ref assignment_list, "", ini);
			System.Collections.Specialized.StringEnumerator enumerator = assignment_list.GetEnumerator();
				while (enumerator.MoveNext())
            {
				string assignment = enumerator.Current;
				if (assignment.IndexOf("_Include_") > 0 | assignment.IndexOf("_Exclude_") > 0)
				{
					Save_Data.Put_Ini(Task_Name, assignment, null, ini);
				}
			}
			try
			{
				// Grid columns used per row: cell 0 holds the action (ALLOW in any case means
				// include, anything else exclude), cell 1 the object name, cell 3 the value and
				// cell 4 the index that becomes the key prefix. Conversions.ToInteger on cell 4
				// throws on a non-numeric value, and the empty finally does not catch it.
				foreach (DataGridViewRow drv in DG.Rows)
				{
					Save_Data.Save_Task_Assignment(System_Task, Task_Name, Conversions.ToString(drv.Cells[1].Value), Conversions.ToString(drv.Cells[3].Value), Operators.CompareString(Conversions.ToString(drv.Cells[0].Value).ToUpper(), "ALLOW", true) == 0, Conversions.ToInteger(drv.Cells[4].Value));
				}
			}
			finally
			{
			}
        }
	}
	/// <summary>
	/// Writes the grid layouts and last-selection values into User.Ini under the roaming AppData
	/// folder, all in the "Deploy-Product-Information" section. The values come from the shared
	/// Module1.User_Settings. Key names such as DG1 to DG93, B1, LS and LUT must match those read
	/// in Get_UserPreferences.
	/// </summary>
	public static void Save_UserPreferences(Module1.User_Settings_Type Settings)
	{
		string ini_dir = Environment.GetEnvironmentVariable("AppData") + "\\SOLMEREN-Deploy";
		string ini_name = "User.Ini";
		string ini_file = ini_dir + "\\" + ini_name;
		// The directory is created if missing and then checked again; if it still does not exist
		// nothing is saved and only a log line is attempted.
		if (!Module1.FileOrDirExists(ini_dir + "\\"))
		{
			Directory.CreateDirectory(ini_dir + "\\");
		}
		if (!Module1.FileOrDirExists(ini_dir + "\\"))
		{
			// Write_Log only appends when that client's log file already exists, so this line may
			// be dropped without notice.
			Save_Data.Write_Log("xxxx", "Unable to create logfile for user " + Environment.GetEnvironmentVariable("UserName"));
		}
		else
		{
			Save_Data.Put_Ini("Deploy-Product-Information", "DG1", Module1.User_Settings.Columns_SystemsDatagridview, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG2", Module1.User_Settings.Columns_SW_Installations_1DataGridView, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG3", Module1.User_Settings.Columns_SW_Installations_1DataGridView1, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG4", Module1.User_Settings.Columns_ManufacturersDataGridView, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG5", Module1.User_Settings.Columns_VendorsDataGridView, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG6", Module1.User_Settings.Columns_PurchasesDataGridView, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG7", Module1.User_Settings.Columns_CostCentersDataGridView, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG8", Module1.User_Settings.Columns_Sys_WU_DataGridView, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG90", Module1.User_Settings.Columns_WU_Missing_DataGridView, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG91", Module1.User_Settings.Columns_WU_Category_DataGridView, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG92", Module1.User_Settings.Columns_WU_KB_DataGridView, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG93", Module1.User_Settings.Columns_WU_Title_DataGridView, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG10", Module1.User_Settings.Columns_Systems_TaskActions_DataGridView, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "DG11", Module1.User_Settings.Columns_TaskActions_Systems_DataGridView, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "B1", Conversions.ToString(Module1.User_Settings.Systems_Inventory_Button), ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "LS", Module1.User_Settings.Last_System, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "LU", Module1.User_Settings.Last_User, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "LA", Module1.User_Settings.Last_AD_Object, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "LST", Module1.User_Settings.Last_System_Task, ini_file);
			Save_Data.Put_Ini("Deploy-Product-Information", "LUT", Module1.User_Settings.Last_User_Task, ini_file);
		}
	}
	/// <summary>
	/// Loads saved user settings into user_Settings and returns true only when a User.Ini with the
	/// expected version marker exists. A missing file is created holding just the marker, and a
	/// file with any other marker is deleted and recreated the same way; in both cases false is
	/// returned and the grids keep their defaults.
	/// </summary>
	public static bool Get_UserPreferences(ref Module1.User_Settings_Type user_Settings)
	{
		bool Get_UserPreferences = false;
		// Reset before any check, so callers see 0 for the inventory button whenever no settings
		// are loaded.
		user_Settings.Systems_Inventory_Button = 0;
		string ini_dir = Environment.GetEnvironmentVariable("AppData") + "\\SOLMEREN-Deploy";
		string ini_name = "User.Ini";
		string ini_file = ini_dir + "\\" + ini_name;
		if (!Module1.FileOrDirExists(ini_dir + "\\"))
		{
			Directory.CreateDirectory(ini_dir + "\\");
		}
		if (!Module1.FileOrDirExists(ini_file))
		{
			Save_Data.Write_Log("xxxx", "No user settings to load for user " + Environment.GetEnvironmentVariable("UserName") + "on System: " + Environment.GetEnvironmentVariable("Computername"));
			Save_Data.Put_Ini("Deploy-Product-Information", "Version", "9.0.0", ini_file);
		}
		else
		{
            // A file written by another version is discarded as a whole instead of being read key
            // by key; errors while deleting it are swallowed.
            if (!string.Equals("9.0.0", Module1.Get_Ini("Deploy-Product-Information", "Version", "", ini_file)))
			{
				try
				{
					Save_Data.Write_Log("xxxx", "OLD user settings found. And deleted. " + Environment.GetEnvironmentVariable("UserName") + "on System: " + Environment.GetEnvironmentVariable("Computername"));
					File.Delete(ini_file);
					Save_Data.Put_Ini("Deploy-Product-Information", "Version", "9.0.0", ini_file);
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
			}
			else
			{
				// Changes is cleared because the values now match what is on disk.
				Get_UserPreferences = true;
				user_Settings.Changes = false;
				user_Settings.Columns_SystemsDatagridview = Module1.Get_Ini("Deploy-Product-Information", "DG1", "", ini_file);
				user_Settings.Columns_SW_Installations_1DataGridView = Module1.Get_Ini("Deploy-Product-Information", "DG2", "", ini_file);
				user_Settings.Columns_SW_Installations_1DataGridView1 = Module1.Get_Ini("Deploy-Product-Information", "DG3", "", ini_file);
				user_Settings.Columns_ManufacturersDataGridView = Module1.Get_Ini("Deploy-Product-Information", "DG4", "", ini_file);
				user_Settings.Columns_VendorsDataGridView = Module1.Get_Ini("Deploy-Product-Information", "DG5", "", ini_file);
				user_Settings.Columns_PurchasesDataGridView = Module1.Get_Ini("Deploy-Product-Information", "DG6", "", ini_file);
				user_Settings.Columns_CostCentersDataGridView = Module1.Get_Ini("Deploy-Product-Information", "DG7", "", ini_file);
				user_Settings.Columns_Sys_WU_DataGridView = Module1.Get_Ini("Deploy-Product-Information", "DG8", "", ini_file);
				user_Settings.Columns_WU_Missing_DataGridView = Module1.Get_Ini("Deploy-Product-Information", "DG90", "", ini_file);
				user_Settings.Columns_WU_Category_DataGridView = Module1.Get_Ini("Deploy-Product-Information", "DG91", "", ini_file);
				user_Settings.Columns_WU_KB_DataGridView = Module1.Get_Ini("Deploy-Product-Information", "DG92", "", ini_file);
				user_Settings.Columns_WU_Title_DataGridView = Module1.Get_Ini("Deploy-Product-Information", "DG93", "", ini_file);
				user_Settings.Columns_Systems_TaskActions_DataGridView = Module1.Get_Ini("Deploy-Product-Information", "DG10", "", ini_file);
				user_Settings.Columns_TaskActions_Systems_DataGridView = Module1.Get_Ini("Deploy-Product-Information", "DG11", "", ini_file);
				// Conversions.ToInteger throws on non-numeric text, which would end the load with
				// an exception since no try surrounds this block.
				user_Settings.Systems_Inventory_Button = Conversions.ToInteger(Module1.Get_Ini("Deploy-Product-Information", "B1", Conversions.ToString(0), ini_file));
				user_Settings.Last_System = Module1.Get_Ini("Deploy-Product-Information", "LS", Conversions.ToString(0), ini_file);
				user_Settings.Last_User = Module1.Get_Ini("Deploy-Product-Information", "LU", Conversions.ToString(0), ini_file);
				user_Settings.Last_AD_Object = Module1.Get_Ini("Deploy-Product-Information", "LA", Conversions.ToString(0), ini_file);
				user_Settings.Last_System_Task = Module1.Get_Ini("Deploy-Product-Information", "LST", Conversions.ToString(0), ini_file);
				user_Settings.Last_User_Task = Module1.Get_Ini("Deploy-Product-Information", "LUT", Conversions.ToString(0), ini_file);
			}
		}
		return Get_UserPreferences;
	}
	/// <summary>
	/// Applies stored layout strings to eight inventory grids. Each string holds entries
	/// "column,visible,displayIndex" separated by ";", as produced by Get_DatagridView_Status. Each
	/// grid is handled in its own try block, so a bad string or missing panel only skips that grid.
	/// </summary>
	public static void Set_UserPreferences(Module1.User_Settings_Type User_Settings)
	{
		try
		{
			DataGridView dg = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Panel.The_DataGridView;
			// Splitting "0,1,0;1,0,1;" gives "0,1,0", "1,0,1" and a final empty entry; the empty
			// one parses no number and is skipped.
			string[] column_entries = Strings.Split(User_Settings.Columns_SystemsDatagridview, ";", -1, CompareMethod.Text);
			int first_entry = 0;
			int last_entry = column_entries.Length - 1;
			for (int entry_index = first_entry; entry_index <= last_entry; entry_index++)
			{
				string column_entry = column_entries[entry_index];
				int column_number = 0;
				int visible_flag = 0;
				int display_index = 0;
				bool enabled = true;
				bool argsuccess = false;
				// Fields are read by position: 0 is the column number, 1 the visibility flag (0
				// means hidden), 2 the display index. Example: "1,0,1" hides column 1 and moves it
				// to display position 1.
				string[] entry_fields = Strings.Split(column_entry, ",", -1, CompareMethod.Text);
				int first_field = 0;
				int last_field = entry_fields.Length - 1;
				for (int field_index = first_field; field_index <= last_field; field_index++)
				{
					string field_text = entry_fields[field_index];
					switch (field_index)
					{
					case 0:
						argsuccess = int.TryParse(field_text, out column_number);
						break;
					case 1:
						argsuccess = int.TryParse(field_text, out visible_flag);
						// Visibility only changes when a second field exists; an entry such as "2"
						// keeps enabled at true and display_index at 0.
						enabled = (visible_flag != 0);
						break;
					case 2:
						argsuccess = int.TryParse(field_text, out display_index);
						break;
					}
				}
				// argsuccess reflects only the last field parsed, so an earlier unparsable field
				// does not stop the entry. Columns beyond the grid are skipped, but a negative
				// column number throws, ending this grid's remaining entries in the catch.
				if (argsuccess && column_number <= dg.ColumnCount - 1)
				{
					dg.Columns[column_number].DisplayIndex = display_index;
					dg.Columns[column_number].Visible = enabled;
				}
			}
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			ProjectData.ClearProjectError();
		}
		try
		{
			// Same parsing applied to the system-software grid with its own stored string.
			DataGridView dg = My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_Systems_Software_Panel.The_DataGridView;
			string[] column_entries = Strings.Split(User_Settings.Columns_SW_Installations_1DataGridView, ";", -1, CompareMethod.Text);
			int first_entry = 0;
			int last_entry = column_entries.Length - 1;
			for (int entry_index = first_entry; entry_index <= last_entry; entry_index++)
			{
				string column_entry = column_entries[entry_index];
				int column_number = 0;
				int visible_flag = 0;
				int display_index = 0;
				bool enabled = true;
				bool argsuccess = false;
				string[] entry_fields = Strings.Split(column_entry, ",", -1, CompareMethod.Text);
				int first_field = 0;
				int last_field = entry_fields.Length - 1;
				for (int field_index = first_field; field_index <= last_field; field_index++)
				{
					string field_text = entry_fields[field_index];
					switch (field_index)
					{
					case 0:
						argsuccess = int.TryParse(field_text, out column_number);
						break;
					case 1:
						argsuccess = int.TryParse(field_text, out visible_flag);
						enabled = (visible_flag != 0);
						break;
					case 2:
						argsuccess = int.TryParse(field_text, out display_index);
						break;
					}
				}
				if (argsuccess && column_number <= dg.ColumnCount - 1)
				{
					dg.Columns[column_number].DisplayIndex = display_index;
					dg.Columns[column_number].Visible = enabled;
				}
			}
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			ProjectData.ClearProjectError();
		}
		try
		{
			// Same parsing for the software-to-systems grid.
			DataGridView dg = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Software_Systems_Panel.The_DataGridView;
			string[] column_entries = Strings.Split(User_Settings.Columns_SW_Installations_1DataGridView1, ";", -1, CompareMethod.Text);
			int first_entry = 0;
			int last_entry = column_entries.Length - 1;
			for (int entry_index = first_entry; entry_index <= last_entry; entry_index++)
			{
				string column_entry = column_entries[entry_index];
				int column_number = 0;
				int visible_flag = 0;
				int display_index = 0;
				bool enabled = true;
				bool argsuccess = false;
				string[] entry_fields = Strings.Split(column_entry, ",", -1, CompareMethod.Text);
				int first_field = 0;
				int last_field = entry_fields.Length - 1;
				for (int field_index = first_field; field_index <= last_field; field_index++)
				{
					string field_text = entry_fields[field_index];
					switch (field_index)
					{
					case 0:
						argsuccess = int.TryParse(field_text, out column_number);
						break;
					case 1:
						argsuccess = int.TryParse(field_text, out visible_flag);
						enabled = (visible_flag != 0);
						break;
					case 2:
						argsuccess = int.TryParse(field_text, out display_index);
						break;
					}
				}
				if (argsuccess && column_number <= dg.ColumnCount - 1)
				{
					dg.Columns[column_number].DisplayIndex = display_index;
					dg.Columns[column_number].Visible = enabled;
				}
			}
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			ProjectData.ClearProjectError();
		}
		try
		{
			// Same parsing for the vendors grid.
			DataGridView dg = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Vendors_Panel.The_DataGridView;
			string[] column_entries = Strings.Split(User_Settings.Columns_VendorsDataGridView, ";", -1, CompareMethod.Text);
			int first_entry = 0;
			int last_entry = column_entries.Length - 1;
			for (int entry_index = first_entry; entry_index <= last_entry; entry_index++)
			{
				string column_entry = column_entries[entry_index];
				int column_number = 0;
				int visible_flag = 0;
				int display_index = 0;
				bool enabled = true;
				bool argsuccess = false;
				string[] entry_fields = Strings.Split(column_entry, ",", -1, CompareMethod.Text);
				int first_field = 0;
				int last_field = entry_fields.Length - 1;
				for (int field_index = first_field; field_index <= last_field; field_index++)
				{
					string field_text = entry_fields[field_index];
					switch (field_index)
					{
					case 0:
						argsuccess = int.TryParse(field_text, out column_number);
						break;
					case 1:
						argsuccess = int.TryParse(field_text, out visible_flag);
						enabled = (visible_flag != 0);
						break;
					case 2:
						argsuccess = int.TryParse(field_text, out display_index);
						break;
					}
				}
				if (argsuccess && column_number <= dg.ColumnCount - 1)
				{
					dg.Columns[column_number].DisplayIndex = display_index;
					dg.Columns[column_number].Visible = enabled;
				}
			}
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			ProjectData.ClearProjectError();
		}
		try
		{
			// Same parsing for the manufacturers grid.
			DataGridView dg = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Manufacturers_Panel.The_DataGridView;
			string[] column_entries = Strings.Split(User_Settings.Columns_ManufacturersDataGridView, ";", -1, CompareMethod.Text);
			int first_entry = 0;
			int last_entry = column_entries.Length - 1;
			for (int entry_index = first_entry; entry_index <= last_entry; entry_index++)
			{
				string column_entry = column_entries[entry_index];
				int column_number = 0;
				int visible_flag = 0;
				int display_index = 0;
				bool enabled = true;
				bool argsuccess = false;
				string[] entry_fields = Strings.Split(column_entry, ",", -1, CompareMethod.Text);
				int first_field = 0;
				int last_field = entry_fields.Length - 1;
				for (int field_index = first_field; field_index <= last_field; field_index++)
				{
					string field_text = entry_fields[field_index];
					switch (field_index)
					{
					case 0:
						argsuccess = int.TryParse(field_text, out column_number);
						break;
					case 1:
						argsuccess = int.TryParse(field_text, out visible_flag);
						enabled = (visible_flag != 0);
						break;
					case 2:
						argsuccess = int.TryParse(field_text, out display_index);
						break;
					}
				}
				if (argsuccess && column_number <= dg.ColumnCount - 1)
				{
					dg.Columns[column_number].DisplayIndex = display_index;
					dg.Columns[column_number].Visible = enabled;
				}
			}
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			ProjectData.ClearProjectError();
		}
		try
		{
			// Same parsing for the hardware purchases grid.
			DataGridView dg = My.MyProject.Forms.SOLMEREN_Deploy_Form.inventory_HWPurchases_Panel.The_DataGridView;
			string[] column_entries = Strings.Split(User_Settings.Columns_PurchasesDataGridView, ";", -1, CompareMethod.Text);
			int first_entry = 0;
			int last_entry = column_entries.Length - 1;
			for (int entry_index = first_entry; entry_index <= last_entry; entry_index++)
			{
				string column_entry = column_entries[entry_index];
				int column_number = 0;
				int visible_flag = 0;
				int display_index = 0;
				bool enabled = true;
				bool argsuccess = false;
				string[] entry_fields = Strings.Split(column_entry, ",", -1, CompareMethod.Text);
				int first_field = 0;
				int last_field = entry_fields.Length - 1;
				for (int field_index = first_field; field_index <= last_field; field_index++)
				{
					string field_text = entry_fields[field_index];
					switch (field_index)
					{
					case 0:
						argsuccess = int.TryParse(field_text, out column_number);
						break;
					case 1:
						argsuccess = int.TryParse(field_text, out visible_flag);
						enabled = (visible_flag != 0);
						break;
					case 2:
						argsuccess = int.TryParse(field_text, out display_index);
						break;
					}
				}
				if (argsuccess && column_number <= dg.ColumnCount - 1)
				{
					dg.Columns[column_number].DisplayIndex = display_index;
					dg.Columns[column_number].Visible = enabled;
				}
			}
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			ProjectData.ClearProjectError();
		}
		try
		{
			// Same parsing for the cost centers grid.
			DataGridView dg = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_CostCenters_Panel.The_DataGridView;
			string[] column_entries = Strings.Split(User_Settings.Columns_CostCentersDataGridView, ";", -1, CompareMethod.Text);
			int first_entry = 0;
			int last_entry = column_entries.Length - 1;
			for (int entry_index = first_entry; entry_index <= last_entry; entry_index++)
			{
				string column_entry = column_entries[entry_index];
				int column_number = 0;
				int visible_flag = 0;
				int display_index = 0;
				bool enabled = true;
				bool argsuccess = false;
				string[] entry_fields = Strings.Split(column_entry, ",", -1, CompareMethod.Text);
				int first_field = 0;
				int last_field = entry_fields.Length - 1;
				for (int field_index = first_field; field_index <= last_field; field_index++)
				{
					string field_text = entry_fields[field_index];
					switch (field_index)
					{
					case 0:
						argsuccess = int.TryParse(field_text, out column_number);
						break;
					case 1:
						argsuccess = int.TryParse(field_text, out visible_flag);
						enabled = (visible_flag != 0);
						break;
					case 2:
						argsuccess = int.TryParse(field_text, out display_index);
						break;
					}
				}
				if (argsuccess && column_number <= dg.ColumnCount - 1)
				{
					dg.Columns[column_number].DisplayIndex = display_index;
					dg.Columns[column_number].Visible = enabled;
				}
			}
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			ProjectData.ClearProjectError();
		}
		try
		{
			// Same parsing for the system-to-task-actions grid.
			DataGridView dg = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Systems_Tasks_Panel.The_DataGridView;
			string[] column_entries = Strings.Split(User_Settings.Columns_Systems_TaskActions_DataGridView, ";", -1, CompareMethod.Text);
			int first_entry = 0;
			int last_entry = column_entries.Length - 1;
			for (int entry_index = first_entry; entry_index <= last_entry; entry_index++)
			{
				string column_entry = column_entries[entry_index];
				int column_number = 0;
				int visible_flag = 0;
				int display_index = 0;
				bool enabled = true;
				bool argsuccess = false;
				string[] entry_fields = Strings.Split(column_entry, ",", -1, CompareMethod.Text);
				int first_field = 0;
				int last_field = entry_fields.Length - 1;
				for (int field_index = first_field; field_index <= last_field; field_index++)
				{
					string field_text = entry_fields[field_index];
					switch (field_index)
					{
					case 0:
						argsuccess = int.TryParse(field_text, out column_number);
						break;
					case 1:
						argsuccess = int.TryParse(field_text, out visible_flag);
						enabled = (visible_flag != 0);
						break;
					case 2:
						argsuccess = int.TryParse(field_text, out display_index);
						break;
					}
				}
				if (argsuccess && column_number <= dg.ColumnCount - 1)
				{
					dg.Columns[column_number].DisplayIndex = display_index;
					dg.Columns[column_number].Visible = enabled;
				}
			}
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			ProjectData.ClearProjectError();
		}
		try
		{
			// Same parsing for the task-actions-to-systems grid, the last one applied.
			DataGridView dg = My.MyProject.Forms.SOLMEREN_Deploy_Form.Inventory_Tasks_Systems_Panel.The_DataGridView;
			string[] column_entries = Strings.Split(User_Settings.Columns_TaskActions_Systems_DataGridView, ";", -1, CompareMethod.Text);
			int first_entry = 0;
			int last_entry = column_entries.Length - 1;
			for (int entry_index = first_entry; entry_index <= last_entry; entry_index++)
			{
				string column_entry = column_entries[entry_index];
				int column_number = 0;
				int visible_flag = 0;
				int display_index = 0;
				bool enabled = true;
				bool argsuccess = false;
				string[] entry_fields = Strings.Split(column_entry, ",", -1, CompareMethod.Text);
				int first_field = 0;
				int last_field = entry_fields.Length - 1;
				for (int field_index = first_field; field_index <= last_field; field_index++)
				{
					string field_text = entry_fields[field_index];
					switch (field_index)
					{
					case 0:
						argsuccess = int.TryParse(field_text, out column_number);
						break;
					case 1:
						argsuccess = int.TryParse(field_text, out visible_flag);
						enabled = (visible_flag != 0);
						break;
					case 2:
						argsuccess = int.TryParse(field_text, out display_index);
						break;
					}
				}
				if (argsuccess && column_number <= dg.ColumnCount - 1)
				{
					dg.Columns[column_number].DisplayIndex = display_index;
					dg.Columns[column_number].Visible = enabled;
				}
			}
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			ProjectData.ClearProjectError();
		}
	}
	/// <summary>
	/// Clears every task value and error entry in one client's INI, system-wide or for one user, by
	/// deleting the whole "Tasks" and "ERRORS" sections.
	/// </summary>
	public static void Save_All_Task_Redeployment(bool System_Task, string The_Client, string The_User)
	{
		string ini = null;
		if (System_Task)
		{
			ini = Module1.Get_Client_System_Ini(The_Client);
		}
		else
		{
			ini = Module1.Get_Client_User_Ini(The_Client, The_User);
		}
		// With a null key WritePrivateProfileString removes the section; section names are matched
		// without regard to case, so "ERRORS" and "Errors" refer to the same section.
		Save_Data.Put_Ini("Tasks", null, null, ini);
		Save_Data.Put_Ini("ERRORS", null, null, ini);
	}
	/// <summary>
	/// Removes one task's entries from a client's "Tasks" and "Errors" sections.
	/// </summary>
	public static void Save_Task_Redeployment(bool System_Task, string The_Client, string The_User, string The_Task)
	{
		string ini = null;
		if (System_Task)
		{
			ini = Module1.Get_Client_System_Ini(The_Client);
		}
		else
		{
			ini = Module1.Get_Client_User_Ini(The_Client, The_User);
		}
		Save_Data.Put_Ini("Tasks", The_Task, null, ini);
		Save_Data.Put_Ini("Errors", The_Task, null, ini);
	}
	/// <summary>
	/// Sets one task's value in a client's INI to From_Value and removes that task's error entry.
	/// </summary>
	public static void Save_Task_Items_Redeployment(bool System_Task, string The_Client, string The_User, string The_Task, string From_Value)
	{
		string ini = null;
		if (System_Task)
		{
			ini = Module1.Get_Client_System_Ini(The_Client);
		}
		else
		{
			ini = Module1.Get_Client_User_Ini(The_Client, The_User);
		}
		Save_Data.Put_Ini("Tasks", The_Task, From_Value, ini);
		Save_Data.Put_Ini("Errors", The_Task, null, ini);
	}
	/// <summary>
	/// Renumbers every sub-task item of a task whose number is at least From_Value to new numbers
	/// above the highest ever used, keeping their order. Each key's value is copied to the new name
	/// and the old key deleted; the task value is then set to the new top, which also raises
	/// Max_Value_Ever through Save_Task_Value.
	/// </summary>
	public static void Redeploy_Task_From_Value(bool System_Task, string Task_Name, string From_Value)
	{
		System.Collections.Specialized.StringCollection subitems = new System.Collections.Specialized.StringCollection();
		string newitem = "";
		double Max_Value_Ever = 0.0;
		double Item_Count = 0.0;
		double Current_Value = 0.0;
		double Reversed_Value = 0.0;
		string ini = null;
		if (System_Task)
		{
			ini = Module1.System_Ini;
		}
		else
		{
			ini = Module1.User_Ini;
		}
		Max_Value_Ever = Conversions.ToDouble(Module1.Get_Ini(Task_Name, "Max_Value_Ever", Conversions.ToString(0), ini));
		Item_Count = Module1.Get_Task_Item_Count(ini, Task_Name);
		ArrayList Reverser = new ArrayList();
		Module1.Get_Ini_Keys(Task_Name, ref subitems, "", ini);
		System.Collections.Specialized.StringEnumerator enumerator = subitems.GetEnumerator();
		while (enumerator.MoveNext())
		{
			string sub = enumerator.Current;
			if (sub.ToUpper().StartsWith("_SubTask_Name_".ToUpper()))
			{
				Current_Value = Conversions.ToDouble(sub.Substring(sub.LastIndexOf("_") + 1));
				Reverser.Add(Current_Value);
			}
		}
		// Sorted descending, so a number's position in Reverser is its rank from the top: for
		// items 1, 2, 3 the list is [3, 2, 1].
		Reverser.Sort();
		Reverser.Reverse();
		Module1.Get_Ini_Keys(Task_Name, ref subitems, "", ini);
		System.Collections.Specialized.StringEnumerator enumerator2 = subitems.GetEnumerator();
		while (enumerator2.MoveNext())
		{
			string sub2 = enumerator2.Current;
			// This loop covers all keys of an item (name, action, type, options...), since each
			// one carries the item number as suffix.
			if (sub2.ToUpper().StartsWith("_SubTask_".ToUpper()))
			{
				Current_Value = Conversions.ToDouble(sub2.Substring(sub2.LastIndexOf("_") + 1));
				if (Current_Value >= Conversions.ToDouble(From_Value))
				{
					// Example: Max_Value_Ever 5, items 1, 2, 3 and an item count of 3, From_Value
					// 2. Item 3 has rank 0 and becomes 5+3-0=8; item 2 has rank 1 and becomes 7;
					// item 1 is below From_Value and stays. A number missing from the name keys
					// has rank -1 and moves to Max+Count+1.
					Reversed_Value = Max_Value_Ever + Item_Count - Reverser.IndexOf(Current_Value);
					newitem = sub2.Substring(0, sub2.LastIndexOf("_") + 1) + Reversed_Value.ToString();
					// Copy before delete, so a failure between the two calls leaves the value
					// under both names rather than losing it.
					Save_Data.Put_Ini(Task_Name, newitem, Module1.Get_Ini(Task_Name, sub2, "", ini), ini);
					Save_Data.Put_Ini(Task_Name, sub2, null, ini);
				}
			}
		}
		// Example continued: the task value becomes 8, and because 8 exceeds the stored 5
		// Max_Value_Ever is raised to 8 as well.
		Save_Data.Save_Task_Value(System_Task, Task_Name, Conversions.ToString(Max_Value_Ever + Item_Count));
	}
	/// <summary>
	/// Marks a system or user as blacklisted, first in the matching blacklist INI and then, when
	/// the database is available, in the Systems table.
	/// </summary>
	public static void Save_BlackList(string The_Object, bool System)
	{
		string ini = null;
		if (System)
		{
			ini = Module1.BlackList_System_Ini;
		}
		else
		{
			ini = Module1.BlackList_User_Ini;
		}
		Save_Data.Put_Ini("BlackList", The_Object, "True", ini);
		if (Module1.SQL_Data_OK)
		{
			try
			{
				SqlCommand Cmd = new SqlCommand("", Module1.cn);
				// Update-or-insert in one batch: if no row has this name, @@ROWCOUNT is 0 and a
				// new row with BlackList=1 is inserted.
				Cmd.CommandText = "UPDATE Systems SET BlackList=1 Where (SystemName=@SystemName) ";
				Cmd.CommandText = Cmd.CommandText + " IF @@ROWCOUNT=0 INSERT INTO Systems (SystemName,BlackList) VALUES (@NewSystemName,1)";
				// The update matches the trimmed name while the insert stores the name as passed,
				// so a name with surrounding spaces is inserted untrimmed.
				Cmd.Parameters.AddWithValue("@SystemName", The_Object.Trim());
				Cmd.Parameters.AddWithValue("@NewSystemName", The_Object);
				// The shared connection is opened only if needed and closed after the command,
				// also in the catch, so later users of Module1.cn find it closed.
				if (Module1.cn.State != ConnectionState.Open)
				{
					Module1.cn.Open();
				}
				Cmd.ExecuteNonQuery();
				Module1.cn.Close();
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				Interaction.MsgBox(" Error setting blacklist in DB " + ex.Message, MsgBoxStyle.OkOnly, null);
				Module1.cn.Close();
				ProjectData.ClearProjectError();
			}
		}
	}
	/// <summary>
	/// Clears a blacklist mark from the INI and sets BlackList=0 in the database; unlike
	/// Save_BlackList it never inserts a row for an unknown name.
	/// </summary>
	public static void Delete_BlackList(string The_Object, bool system)
	{
		string ini = null;
		if (system)
		{
			ini = Module1.BlackList_System_Ini;
		}
		else
		{
			ini = Module1.BlackList_User_Ini;
		}
		Save_Data.Put_Ini("BlackList", The_Object, null, ini);
		if (Module1.SQL_Data_OK)
		{
			try
			{
				SqlCommand Cmd = new SqlCommand("", Module1.cn);
				Cmd.CommandText = "UPDATE Systems SET BlackList=0 Where (SystemName=@SystemName) ";
				Cmd.Parameters.AddWithValue("@SystemName", The_Object.Trim());
				if (Module1.cn.State != ConnectionState.Open)
				{
					Module1.cn.Open();
				}
				Cmd.ExecuteNonQuery();
				Module1.cn.Close();
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				Interaction.MsgBox(" Error setting blacklist in DB " + ex.Message, MsgBoxStyle.OkOnly, null);
				Module1.cn.Close();
				ProjectData.ClearProjectError();
			}
		}
	}
	/// <summary>
	/// Flips the blacklist state of one object and then reloads the whole blacklist INI into the
	/// matching Module1 line cache, so code reading the cache sees the change.
	/// </summary>
	public static void Toggle_BlackList(string The_Object, bool System)
	{
		string ini = null;
		if (System)
		{
			ini = Module1.BlackList_System_Ini;
		}
		else
		{
			ini = Module1.BlackList_User_Ini;
		}
		// Any stored value other than "true" in some letter case, including a missing key (default
		// "False"), counts as not blacklisted.
		if (Module1.Get_Ini("blacklist", The_Object, "False", ini).ToUpper() == "TRUE")
		{
			Save_Data.Delete_BlackList(The_Object, System);
		}
		else
		{
			Save_Data.Save_BlackList(The_Object, System);
		}
		if (System)
		{
			Module1.BlackList_System_Ini_Cache = File.ReadAllLines(Module1.BlackList_System_Ini);
			return;
		}
		Module1.BlackList_User_Ini_Cache = File.ReadAllLines(Module1.BlackList_User_Ini);
	}
	/// <summary>
	/// Adds a 'Green' affinity row linking one system and one user by name, then refills the
	/// affinity table of the form's dataset. The join yields one row per matching system and user
	/// pair, so nothing is inserted when either name is unknown.
	/// </summary>
	public static void Toggle_Affinity(string SystemName, string UserName)
	{
		if (Module1.SQL_Data_OK)
		{
			try
			{
				SqlCommand Cmd = new SqlCommand("INSERT INTO Systems_Users (Systems_ID, Users_ID, Affinity_Code) select Systems_ID, Users_ID, 'Green' FROM Systems JOIN Users on 1=1 WHERE Systems.SystemName=@SystemName and Users.UserName=@UserName", Module1.cn);
				Cmd.Parameters.AddWithValue("@SystemName", SystemName);
				Cmd.Parameters.AddWithValue("@UserName", UserName);
				Cmd.Parameters.AddWithValue("@DomainName", My.MyProject.Forms.SOLMEREN_Deploy_Form.Preferences_Panel.Deploy_Domain);
				// Open is called without checking the state; if the connection is already open it
				// throws and the catch shows the message and closes it.
				Module1.cn.Open();
				Cmd.ExecuteNonQuery();
				Module1.cn.Close();
				My.MyProject.Forms.SOLMEREN_Deploy_Form.Systems_UsersTableAdapter.FillBy_Affinity(My.MyProject.Forms.SOLMEREN_Deploy_Form.Asset_Dataset.Systems_Users, "Green");
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly, null);
				Module1.cn.Close();
				ProjectData.ClearProjectError();
			}
		}
	}
	/// <summary>
	/// Builds the string that Set_UserPreferences reads. Example: three columns, the second hidden,
	/// give "0,1,0;1,0,1;2,1,2;". column_index is the position in the Columns collection.
	/// </summary>
	public static void Get_DatagridView_Status(DataGridView DG, ref string User_Setting)
	{
		checked
		{
			string data = "";
			int column_index = 0;
			IEnumerator enumerator = DG.Columns.GetEnumerator();
            try
			{
				while (enumerator.MoveNext())
                {
					// column_index moves in step with the enumerator and is used to index Columns,
					// so the enumerated item itself is never read.
					if (DG.Columns[column_index].Visible)
					{
						data = string.Concat(new string[]{data, Conversions.ToString(column_index), ",1,", Conversions.ToString(DG.Columns[column_index].DisplayIndex), ";"});
					}
					else
					{
						data = string.Concat(new string[]{data, Conversions.ToString(column_index), ",0,", Conversions.ToString(DG.Columns[column_index].DisplayIndex), ";"});
					}
					column_index++;
				}
			}
			finally
			{
				if (enumerator is IDisposable)
				{
					(enumerator as IDisposable).Dispose();
				}
			}
			User_Setting = data;
		}
	}
	/// <summary>
	/// Appends a line to System.Log in the client's status folder and returns a boxed bool. Returns
	/// true even when the file does not exist and nothing is written; false only when opening or
	/// writing throws.
	/// </summary>
	public static object Write_Log(string Client, string line)
	{
		string path = Module1.Deploy_Status_Dir_Gbl + "\\" + Client + "\\System.Log";
		ProjectData.ClearProjectError();
		object Write_Log;
		try
		{
			if (Module1.FileOrDirExists(path))
			{
				StreamWriter writer = new StreamWriter(path, true);
				try
				{
					writer.WriteLine(line);
					writer.Close();
				}
				finally
				{
					if (writer != null)
					{
						((IDisposable)writer).Dispose();
					}
				}
			}
			Write_Log = true;
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			Write_Log = false;
			ProjectData.ClearProjectError();
		}
		return Write_Log;
	}
	/// <summary>
	/// Removes a user from the deploy data: the user's INI and log in every client status folder,
	/// the user's log folder, assignment lines, blacklist entry and Users row, and finally the
	/// user's entries in the form's caches and trees. Returns false only when a user INI cannot be
	/// deleted, in which case files removed before that point stay removed.
	/// </summary>
	public static bool Delete_User(string The_UserName)
	{
		My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.WaitCursor;
		My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.WaitCursor;
		string DirName = Module1.Deploy_Status_Dir_Gbl;
		string[] NamePath = new string[0];
		try
		{
			// A missing or unreadable status directory leaves NamePath empty, so the file loop
			// does nothing but the later cleanup steps still run.
			NamePath = Directory.GetDirectories(DirName, "*.*", SearchOption.TopDirectoryOnly);
		}
		catch (Exception ex)
		{
			ProjectData.SetProjectError(ex);
			ProjectData.ClearProjectError();
		}
		checked
		{
			foreach (string dir in NamePath)
			{
				Application.DoEvents();
				string[] Usr_Names = new string[0];
				try
				{
					Usr_Names = Directory.GetFiles(dir, "User_*.Ini", SearchOption.TopDirectoryOnly);
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
				string[] Usr_Files = Usr_Names;
				for (int j = 0; j < Usr_Files.Length; j++)
				{
					string Usr_Name = Usr_Files[j];
					// Extracts the name between "\User_" and ".Ini". Example: dir "C:\S\PC01" (9
					// chars) and file "C:\S\PC01\User_bob.Ini" (22 chars) give start 9+5+1=15 and
					// length 22-9-5-4-1=3, which is "bob".
					string extractedUserName = Usr_Name.Substring(dir.Length + "User_".Length + 1, Usr_Name.Length - dir.Length - "User_".Length - ".Ini".Length - 1);
					if (Operators.CompareString(extractedUserName.ToUpper(), The_UserName.ToUpper(), true) == 0)
					{
						try
						{
							// Only this delete decides success; the log file and log folder
							// deletes below ignore their own errors.
							File.Delete(Usr_Name);
							try
							{
								File.Delete(Usr_Name.Replace(".Ini", ".Log"));
							}
							catch (Exception ex)
							{
								ProjectData.SetProjectError(ex);
								ProjectData.ClearProjectError();
							}
							try
							{
								Directory.Delete(dir + "\\Log\\User\\User_" + extractedUserName, true);
							}
							catch (Exception ex)
							{
								ProjectData.SetProjectError(ex);
								ProjectData.ClearProjectError();
							}
						}
						catch (Exception ex)
						{
							// Stops the whole removal here; assignments, blacklist and database
							// rows are not touched for this user.
							ProjectData.SetProjectError(ex);
							Interaction.MsgBox("User not removed from SOLMEREN-Deploy\r\nFile: " + Usr_Name + "File delete error: " + ex.Message, MsgBoxStyle.OkOnly, null);
							My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.Default;
							bool result = false;
							ProjectData.ClearProjectError();
							return result;
						}
					}
				}
			}
			// These run after the file loop regardless of whether any user file was found.
			Save_Data.Delete_Assignment(The_UserName, false);
			Save_Data.Delete_BlackList(The_UserName, false);
			if (Module1.SQL_Data_OK)
			{
				try
				{
					SqlCommand Cmd = new SqlCommand("DELETE FROM Users WHERE (UserName=@UserName)", Module1.cn);
					Cmd.Parameters.AddWithValue("@UserName", The_UserName);
					if (Module1.cn.State != ConnectionState.Open)
					{
						Module1.cn.Open();
					}
					Cmd.ExecuteNonQuery();
					Module1.cn.Close();
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					Module1.cn.Close();
					ProjectData.ClearProjectError();
				}
			}
			try
			{
				// FindItemWithText matches the first item whose text begins with the name, and
				// returns null when none does, in which case Remove throws and is swallowed.
				My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_User_Cache.FindItemWithText(The_UserName).Remove();
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				ProjectData.ClearProjectError();
			}
			try
			{
				TreeNode[] Users_Panel_Nodes = My.MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.Find(The_UserName, true);
				for (int i = 0; i < Users_Panel_Nodes.Length; i++)
				{
					TreeNode node = Users_Panel_Nodes[i];
					// Only nodes with image index 3 are removed for a user; Delete_System uses 2
					// for the same step, so a system node with the same name stays.
					if (node.ImageIndex == 3)
					{
						node.Remove();
					}
				}
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				ProjectData.ClearProjectError();
			}
			try
			{
				TreeNode[] Systems_Panel_Nodes = My.MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Nodes.Find(The_UserName, true);
				for (int i = 0; i < Systems_Panel_Nodes.Length; i++)
				{
					TreeNode node2 = Systems_Panel_Nodes[i];
					if (node2.ImageIndex == 3)
					{
						node2.Remove();
					}
				}
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				ProjectData.ClearProjectError();
			}
			try
			{
				TreeNode[] AD_Panel_Nodes = My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.Clients_TreeView.Nodes.Find(The_UserName, true);
				for (int i = 0; i < AD_Panel_Nodes.Length; i++)
				{
					TreeNode node3 = AD_Panel_Nodes[i];
					if (node3.ImageIndex == 3)
					{
						node3.Remove();
					}
				}
				// The selected node is removed when its text starts with the user name; a null
				// selection throws into the catch.
				if (My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.Clients_TreeView.SelectedNode.Text.StartsWith(The_UserName))
				{
					My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.Clients_TreeView.SelectedNode.Remove();
				}
			}
			catch (Exception ex)
			{
				ProjectData.SetProjectError(ex);
				ProjectData.ClearProjectError();
			}
			My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.Default;
			return true;
		}
	}
	/// <summary>
	/// Removes a system: its status directory first, and only if that succeeds its database row,
	/// assignment lines, blacklist entry, cached AD item and tree nodes. Returns false with a
	/// message box when the directory cannot be deleted, leaving everything else unchanged.
	/// </summary>
	public static bool Delete_System(string The_SystemName)
	{
		My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.WaitCursor;
		My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.WaitCursor;
		checked
		{
			bool result;
			if (!Module1.DelTree(Module1.Deploy_Status_Dir_Gbl + "\\" + The_SystemName))
			{
				Interaction.MsgBox("system not removed from SOLMEREN-Deploy\r\nError deleting Directory: " + Module1.Deploy_Status_Dir_Gbl + "\\" + The_SystemName, MsgBoxStyle.OkOnly, null);
				My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.Default;
				result = false;
			}
			else
			{
				if (Module1.SQL_Data_OK)
				{
					try
					{
						SqlCommand Cmd = new SqlCommand("DELETE FROM systems WHERE (systemName=@SystemName)", Module1.cn);
						Cmd.Parameters.AddWithValue("@SystemName", The_SystemName);
						if (Module1.cn.State != ConnectionState.Open)
						{
							Module1.cn.Open();
						}
						Cmd.ExecuteNonQuery();
						Module1.cn.Close();
					}
					catch (Exception ex)
					{
						ProjectData.SetProjectError(ex);
						Module1.cn.Close();
						ProjectData.ClearProjectError();
					}
				}
				// Assignment lines are matched with the computer-name prefix because is_System is
				// true here.
				Save_Data.Delete_Assignment(The_SystemName, true);
				Save_Data.Delete_BlackList(The_SystemName, true);
				try
				{
					My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.AD_Computer_Cache.FindItemWithText(The_SystemName).Remove();
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
				try
				{
					TreeNode[] Users_Panel_Nodes = My.MyProject.Forms.SOLMEREN_Deploy_Form.Users_Panel.Clients_TreeView.Nodes.Find(The_SystemName, true);
					for (int i = 0; i < Users_Panel_Nodes.Length; i++)
					{
						TreeNode Node = Users_Panel_Nodes[i];
						// Image index 2 selects the nodes removed for a system, in contrast to 3
						// in Delete_User.
						if (Node.ImageIndex == 2)
						{
							Node.Remove();
						}
					}
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
				try
				{
					TreeNode[] Systems_Panel_Nodes = My.MyProject.Forms.SOLMEREN_Deploy_Form.Systems_Panel.Clients_TreeView.Nodes.Find(The_SystemName, true);
					for (int i = 0; i < Systems_Panel_Nodes.Length; i++)
					{
						TreeNode Node2 = Systems_Panel_Nodes[i];
						if (Node2.ImageIndex == 2)
						{
							Node2.Remove();
						}
					}
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
				try
				{
					TreeNode[] AD_Panel_Nodes = My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.Clients_TreeView.Nodes.Find(The_SystemName, true);
					for (int i = 0; i < AD_Panel_Nodes.Length; i++)
					{
						TreeNode Node3 = AD_Panel_Nodes[i];
						if (Node3.ImageIndex == 2)
						{
							Node3.Remove();
						}
					}
					// As in Delete_User, a selected node whose text starts with the name is
					// removed, and a missing selection is swallowed by the catch.
					if (My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.Clients_TreeView.SelectedNode.Text.StartsWith(The_SystemName))
					{
						My.MyProject.Forms.SOLMEREN_Deploy_Form.AD_Panel.Clients_TreeView.SelectedNode.Remove();
					}
				}
				catch (Exception ex)
				{
					ProjectData.SetProjectError(ex);
					ProjectData.ClearProjectError();
				}
				My.MyProject.Forms.SOLMEREN_Deploy_Form.Cursor = Cursors.Default;
				result = true;
			}
			return result;
		}
	}
}
}
