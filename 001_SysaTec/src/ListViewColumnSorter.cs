using System.Collections;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace SysaTec
{
    /// <summary>
    /// Sorts ListView rows on one column. With Binary_Sort the column is compared by its numeric
    /// value (task order, item index), else as text without regard to case.
    /// </summary>
    public class ListViewColumnSorter : IComparer
    {
        public int SortColumn = 0;
        public SortOrder Order = SortOrder.None;
        public bool Binary_Sort = true;

        private readonly CaseInsensitiveComparer Text_Compare = new CaseInsensitiveComparer();

        public int Compare(object x, object y)
        {
            string Text_X = Column_Text((ListViewItem)x);
            string Text_Y = Column_Text((ListViewItem)y);
            int Result;
            if (Binary_Sort)
            {
                Result = Conversion.Val(Text_X).CompareTo(Conversion.Val(Text_Y));
            }
            else
            {
                Result = Text_Compare.Compare(Text_X, Text_Y);
            }

            if (Order == SortOrder.Ascending)
            {
                return Result;
            }
            else if (Order == SortOrder.Descending)
            {
                return -Result;
            }
            return 0;
        }

        private string Column_Text(ListViewItem Item)
        {
            if (SortColumn < Item.SubItems.Count)
            {
                return Item.SubItems[SortColumn].Text;
            }
            return "";
        }
    }
}
