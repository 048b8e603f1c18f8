// Stand-in for DevComponents.DotNetBar.Controls.DataGridViewX and DataGridViewButtonXColumn:
// the WinForms DataGridView and button column, with the Style the designer code sets.
using System.ComponentModel;
using System.Windows.Forms;

namespace DevComponents.DotNetBar.Controls
{
    public class DataGridViewX : DataGridView
    {
    }

    public class DataGridViewButtonXColumn : DataGridViewButtonColumn
    {
        [DefaultValue(eDotNetBarStyle.OfficeXP)]
        public eDotNetBarStyle Style { get; set; }
    }
}
