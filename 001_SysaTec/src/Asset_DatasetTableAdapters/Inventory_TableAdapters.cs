using System;
using System.Data;
using System.Linq;

namespace SysaTec.Asset_DatasetTableAdapters
{
    /// <summary>
    /// The Windows updates on systems as the update panels select them: all, by title (from either
    /// update source or one of them), by KB article, or those not installed.
    /// </summary>
    public partial class WU_SysTableAdapter
    {
        private int Fill_Where(Asset_Dataset.WU_SysDataTable dataTable, string where, params string[] name_value)
        {
            return this.Fill(dataTable, "SELECT Systems.SystemName, WU.Title, WU.Category, WU.Revision, WU.KBArticles, WU.Description, WU.MoreInfoUrl, "
                + "WU.LastDeploymentChangeTime, Systems_WU.Deadline, Systems_WU.IsInstalled, Systems_WU.IsManagedServer, Systems_WU.IsWindowsUpdate, "
                + "Systems.Last_ScanTime FROM Systems_WU JOIN WU ON WU.WU_ID = Systems_WU.WU_ID JOIN Systems ON Systems.Systems_ID = Systems_WU.Systems_ID "
                + "WHERE " + where + " ORDER BY Systems.SystemName, WU.Title", name_value);
        }

        public virtual int Fill(Asset_Dataset.WU_SysDataTable dataTable)
        {
            return this.Fill_Where(dataTable, "(1 = 1)");
        }

        public virtual int FillBy_Title(Asset_Dataset.WU_SysDataTable dataTable, string Title)
        {
            return this.Fill_Where(dataTable, "(WU.Title = @Title)", "@Title", Title);
        }

        public virtual int FillBy_Title_Managed(Asset_Dataset.WU_SysDataTable dataTable, string Title)
        {
            return this.Fill_Where(dataTable, "(WU.Title = @Title) AND (Systems_WU.IsManagedServer = 1)", "@Title", Title);
        }

        public virtual int FillBy_Title_MsUpdate(Asset_Dataset.WU_SysDataTable dataTable, string Title)
        {
            return this.Fill_Where(dataTable, "(WU.Title = @Title) AND (Systems_WU.IsWindowsUpdate = 1)", "@Title", Title);
        }

        public virtual int FillBy_KBArticles(Asset_Dataset.WU_SysDataTable dataTable, string KBArticles)
        {
            return this.Fill_Where(dataTable, "(WU.KBArticles = @KBArticles)", "@KBArticles", KBArticles);
        }

        public virtual int FillBy_Missing(Asset_Dataset.WU_SysDataTable dataTable)
        {
            return this.Fill_Where(dataTable, "(Systems_WU.IsInstalled = 0)");
        }

        /// <summary>
        /// The distinct titles or KB articles of the updates that systems reported, for a panel's
        /// selection list (one column, named as in WU).
        /// </summary>
        public virtual int Fill_Update_List(DataTable dataTable, bool KBArticles)
        {
            string column = KBArticles ? "WU.KBArticles" : "WU.Title";
            return this.Fill(dataTable, "SELECT DISTINCT " + column + " FROM WU JOIN Systems_WU ON Systems_WU.WU_ID = WU.WU_ID WHERE " + column + " <> '' ORDER BY " + column);
        }
    }

    public partial class Sys_TaskActionsTableAdapter
    {
        /// <summary>
        /// The items each task ran on one system; TaskDurationTime is the time from the first
        /// item's start to the last item's end of that task.
        /// </summary>
        public virtual int FillBy_SystemName(Asset_Dataset.Sys_TaskActionsDataTable dataTable, string SystemName)
        {
            int count = this.Fill(dataTable, "SELECT Systems.SystemName, Tasks.Name AS TaskName, Tasks.Description AS TaskDescription, A.ItemName, A.ItemDescription, "
                + "A.Action, A.ExitCode, A.ExitString, A.StartTime, A.EndTime FROM Systems_TaskActions AS A JOIN Tasks ON Tasks.Tasks_ID = A.Tasks_ID "
                + "JOIN Systems ON Systems.Systems_ID = A.Systems_ID WHERE (Systems.SystemName = @SystemName) ORDER BY Tasks.Name, A.StartTime", "@SystemName", SystemName);
            foreach (var Task_Rows in dataTable.Rows.Cast<DataRow>().Where(Row => !Row.IsNull("StartTime") && !Row.IsNull("EndTime")).GroupBy(Row => Row["TaskName"]))
            {
                string Task_Time = (Task_Rows.Max(Row => (DateTime)Row["EndTime"]) - Task_Rows.Min(Row => (DateTime)Row["StartTime"])).ToString();
                foreach (DataRow Row in Task_Rows)
                {
                    Row["DurationTime"] = ((DateTime)Row["EndTime"] - (DateTime)Row["StartTime"]).ToString();
                    Row["TaskDurationTime"] = Task_Time;
                }
            }
            dataTable.AcceptChanges();
            return count;
        }
    }
}
