/*
 * Writes three keys into a new INI file, then reads them back: single values, key lists and
 * section lists. Deleting a key with a null value is checked last.
 */
using System;
using System.Collections.Specialized;
using System.IO;
using System.Linq;
using Xunit;

namespace SysaTec.Tests
{
    /// <summary>
    /// The console's INI writer and readers under Mono (stubs/win32), on a new file under a
    /// backslash path.
    /// </summary>
    public class IniTests
    {
        [Fact]
        public void Put_Ini_Then_Get_Ini_Lists_Keys_And_Sections()
        {
            string Dir = Path.Combine(Path.GetTempPath(), "SysaTec-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(Dir);
            string Ini = Dir + @"\System.Ini";
            Assert.True(Save_Data.Put_Ini("Tasks", "Office", "1", Ini));
            Assert.True(Save_Data.Put_Ini("Tasks", "Acrobat", "2", Ini));
            Assert.True(Save_Data.Put_Ini("Office", "Status", "Active", Ini));
            // Section and key are matched without regard to case.
            Assert.Equal("2", Module1.Get_Ini("tasks", "ACROBAT", "", Ini));
            Assert.Equal("@", Module1.Get_Ini("Tasks", "Missing", "@", Ini));
            var Keys = new StringCollection();
            // Returns the count and fills Keys in the order the keys were written.
            Assert.Equal(2, Module1.Get_Ini_Keys("Tasks", ref Keys, "", Ini));
            Assert.Equal(new[] { "Office", "Acrobat" }, Keys.Cast<string>());
            var Sections = new StringCollection();
            Assert.Equal(2, Module1.Get_Ini_Sections(ref Sections, Ini));
            // Sections are listed in the order they were first written.
            Assert.Equal(new[] { "Tasks", "Office" }, Sections.Cast<string>());
            // A null value deletes the key.
            Assert.True(Save_Data.Put_Ini("Tasks", "Office", null, Ini));
            Module1.Get_Ini_Keys("Tasks", ref Keys, "", Ini);
            Assert.Equal(new[] { "Acrobat" }, Keys.Cast<string>());
            // Runs only when every assertion passes.
            Directory.Delete(Dir, true);
        }
    }
}
