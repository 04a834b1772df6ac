// Stand-in for the Windows Installer automation type library (msi.dll, "WindowsInstaller"), which
// is COM and not to be had here: the interfaces the console calls, so that its code compiles as
// against the interop types. There is no installer behind them: Interaction.CreateObject
// ("WindowsInstaller.Installer") fails off Windows, and the caller swallows that error.
namespace WindowsInstaller
{
    public interface Installer
    {
        Database OpenDatabase(string DatabasePath, object OpenMode);
        Record CreateRecord(int Count);
    }

    public interface Database
    {
        View OpenView(string Sql);
        void Commit();
    }

    public interface View
    {
        void Execute(Record Params);
        Record Fetch();
        void Close();
    }

    public interface Record
    {
        string get_StringData(int Field);
        void set_StringData(int Field, string Value);
    }
}
