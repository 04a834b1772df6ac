namespace SysaTec
{
    public partial class Sys_Updates { }
}
