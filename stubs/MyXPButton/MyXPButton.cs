// Stand-in for the third-party MyXPButton.dll: a plain WinForms Button carrying the
// properties and enums the designers set (AdjustImageLocation, BtnShape, BtnStyle).
// The XP styles are not drawn; the button looks like a standard Button.
using System.Drawing;

namespace MyXPButton
{
    public class MyXPButton : System.Windows.Forms.Button
    {
        public Point AdjustImageLocation { get; set; }
        public emunType.BtnShape BtnShape { get; set; }
        public emunType.XPStyle BtnStyle { get; set; }
    }

    // "emunType" is spelt as the designers write it.
    public class emunType
    {
        public enum BtnShape { Rectangle }

        public enum XPStyle
        {
            Default, DropDown, Explorer, Flat, MSOffice2003, NoBorderToolBar, OfficeXP, OnlyText,
            Popup, SilverTinc, Standard, Star, UnThemed, UseCustomForeColor, VS2005, XPExplorerBar, Xp3
        }
    }
}
