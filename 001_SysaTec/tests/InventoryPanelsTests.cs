using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace SysaTec.Tests
{
    public class InventoryPanelsTests
    {
        /// <summary>
        /// A share whose status folder holds what the agent leaves for PC01 and user alice.
        /// </summary>
        private static string Share_With_Inventory()
        {
            string Share = Path.Combine(Path.GetTempPath(), "SysaTec-" + Guid.NewGuid().ToString("N"));
            string Inventory = Path.Combine(Share, "Status", "PC01", "Inventory");
            Directory.CreateDirectory(Path.Combine(Inventory, "HardWare"));
            Directory.CreateDirectory(Path.Combine(Inventory, "SoftWare"));
            File.WriteAllText(Path.Combine(Inventory, "HardWare", "Processor.Html"), "<html>\r\n<head>\r\n<title>Processor</title>\r\n</head>\r\n<body>\r\n<H2><center>Processor</H2>\r\n<table border=\"1\">\r\n<tr><td width=\"35%\">Name</td><td>Test CPU &amp; Co</td></tr>\r\n</table>\r\n<br />\r\n");
            File.WriteAllText(Path.Combine(Inventory, "SoftWare", "SW_Inventory.Ini"), "; Software \r\n[Editor]\r\nDisplayName=Editor\r\nDisplayVersion=2.1\r\n[U_1]\r\nParentName=Editor\r\nDisplayName=Editor Fix\r\n");
            File.WriteAllText(Path.Combine(Share, "Status", "PC01", "User_alice.Ini"), "[Tasks]\r\n");
            Directory.CreateDirectory(Path.Combine(Share, "Schedule"));
            File.WriteAllText(Path.Combine(Share, "Schedule", "System.Ini"), "[Deploy-Product-Information]\r\nDeploy_Share=" + Share + "\r\n");
            Module1.System_Ini = Share + @"\Schedule\System.Ini";
            Module1.User_Ini = Share + @"\Schedule\User.Ini";
            Module1.Deploy_Share_Gbl = Share;
            Module1.Deploy_Status_Dir_Gbl = Share + @"\Status";
            return Share;
        }

        private static string[] Rows(ListView List)
        {
            return List.Items.Cast<ListViewItem>().Select(Item => string.Join("|", Item.SubItems.Cast<ListViewItem.ListViewSubItem>().Select(Sub => Sub.Text))).ToArray();
        }

        /// <summary>
        /// Job 6: the per-system inventory window opens on the view of its button type, shows the
        /// agent's page rows, switches to the software list and keeps that choice; the user info
        /// window lists the systems the user was seen on.
        /// </summary>
        [Fact]
        public void Inventory_Window_Shows_The_Agent_Pages_And_The_User_Window_Its_Systems()
        {
            Share_With_Inventory();
            var Window = new Class_Inventory("PC01", Class_Inventory.Button_Types.Processor);
            Window.Show();
            var View = Window.Panel1.Controls.OfType<System_InventoryControl>().Single();
            Assert.Equal(System_InventoryControl.Button_Types.Processor, View.Current_View);
            Assert.Equal(new[] { "Processor", "Name|Test CPU & Co", "" }, Rows(View.Info_ListView));

            ((Button)View.Button_Panel.Controls["Software_Button"]).PerformClick();
            Assert.Equal(new[] { "Editor|2.1||||", "Editor Fix|||||Editor" }, Rows(View.Info_ListView));
            Assert.Equal((int)Class_Inventory.Button_Types.Software, Module1.User_Settings.Systems_Inventory_Button);
            ((Button)View.Button_Panel.Controls["Battery_Button"]).PerformClick();
            Assert.Equal(new[] { "No Data Available" }, Rows(View.Info_ListView));
            Window.Dispose();

            var User_Window = new User_Info_Form("alice");
            User_Window.Show();
            Application.DoEvents();
            var User_View = User_Window.Controls.OfType<User_InventoryControl>().Single();
            Assert.StartsWith("Systems|PC01", Rows(User_View.Info_ListView).Last());
            User_Window.Close();
        }
    }
}
