// Stand-in for DevComponents.DotNetBar.ButtonX: a plain WinForms Button that keeps the colour
// table and style the designer code sets and paints its background from the colour table.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public enum eButtonColor
    {
        Blue, BlueWithBackground, Orange, OrangeWithBackground, Magenta, MagentaWithBackground,
        Office2007WithBackground, BlueOrb, Flat
    }

    public enum eDotNetBarStyle
    {
        OfficeXP, Office2000, Office2003, VS2005, Office2007, Office2010, Windows7, StyleManagerControlled
    }

    public class ButtonX : Button
    {
        private eButtonColor _colorTable = eButtonColor.Blue;

        [DefaultValue(eButtonColor.Blue)]
        public eButtonColor ColorTable
        {
            get { return _colorTable; }
            set
            {
                _colorTable = value;
                switch (value)
                {
                    case eButtonColor.Orange:
                    case eButtonColor.OrangeWithBackground: BackColor = Color.FromArgb(255, 224, 178); break;
                    case eButtonColor.Magenta:
                    case eButtonColor.MagentaWithBackground: BackColor = Color.FromArgb(244, 214, 236); break;
                    default: BackColor = Color.FromArgb(214, 228, 248); break;
                }
            }
        }

        /// <summary>
        /// Style is only stored here and draws nothing, unlike DotNetBar's ButtonX, where it picks
        /// the style the button is drawn in.
        /// </summary>
        [DefaultValue(eDotNetBarStyle.OfficeXP)]
        public eDotNetBarStyle Style { get; set; }
    }
}
