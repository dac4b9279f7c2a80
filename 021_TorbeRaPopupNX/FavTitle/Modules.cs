/*
 * Loads shared appearance settings once, when Module1 is first used: the dark mode flag and the
 * main background colour from the TorbeRa.NP settings, colours derived from it by BaseColorComp,
 * and the screen DPI scale. Module2 uses the horizontal scale to size the corners when it clips a
 * form to a rounded rectangle.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using TRZR_ClassLibrary;

namespace TorbeRaPopup.NX
{
    // FrmFavTitle の共通変数（VB 側の Module1 と同じくレジストリ TorbeRa.NP から読む）
    public static class Module1
    {
        public static bool DarkMode;
        public static Color BaseMiddleColor, BaseMiddleColor2, BaseLightColor;
        public static float perDPIX = 1, perDPIY = 1;

        static Module1()
        {
            // Only the exact string "True" turns dark mode on, and a missing value reads as
            // "False".
            DarkMode = Interaction.GetSetting("TorbeRa.NP", "StartUp", "DarkMode", "False") == "True";
            // Val parses the stored VB hex string, such as "&H888888", and FromWin32 reads the
            // number in BGR order.
            var bc = new BaseColorComp(ColorTranslator.FromWin32((int)Conversion.Val(Interaction.GetSetting("TorbeRa.NP", "design", "MainBgColor", "&H888888"))), "render");
            BaseMiddleColor = bc.BaseMiddleColorPro;
            BaseMiddleColor2 = bc.BaseMiddleColor2Pro;
            BaseLightColor = bc.BaseLightColorPro;
            using (var g = Graphics.FromHwnd(System.IntPtr.Zero))
            {
                // 96 DPI is 100%, so 144 DPI gives a factor of 1.5.
                perDPIX = g.DpiX / 96;
                perDPIY = g.DpiY / 96;
            }
        }
    }

    public static class Module2
    {
        // 角を丸めた形のウィンドウにする
        public static void CornerRoundSub(ref Form Frm)
        {
            // Each corner's arc square is 20 pixels at 96 DPI and 30 pixels at 144 DPI.
            int XY = (int)(20 * Module1.perDPIX);
            var g = new GraphicsPath();
            g.StartFigure();
            g.AddArc(new Rectangle(0, 0, XY, XY), 180, 90);
            g.AddArc(new Rectangle(Frm.Width - XY, 0, XY, XY), 270, 90);
            g.AddArc(new Rectangle(Frm.Width - XY, Frm.Height - XY, XY, XY), 0, 90);
            g.AddArc(new Rectangle(0, Frm.Height - XY, XY, XY), 90, 90);
            g.CloseFigure();
            // The region is built from the current Width and Height, so it does not follow later
            // resizes unless this is called again.
            Frm.Region = new Region(g);
            g.Dispose();
        }
    }
}
