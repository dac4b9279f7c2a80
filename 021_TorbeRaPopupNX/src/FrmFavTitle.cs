/*
 * Prompts for a single line of text, either a favorite title or a folder name, and hands it back
 * to the caller. The caller sets argKubun and argTitle before showing the form; Load then picks
 * the prompt texts, places the borderless form near the mouse and copies argTitle into the text
 * box. OK or Cancel stores the result in StrTitle and BtnType and closes, and the caller reads
 * them back through StrTitleLink and BtnTypeLink.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using TRZR_ClassLibrary;

namespace TorbeRaPopup.NX
{
    public partial class FrmFavTitle
    {
        /// <summary>
        /// Prompt mode from 0 to 3. Mode 1 accepts empty input, modes 2 and 3 require text, and any
        /// other value keeps the designer's prompt texts.
        /// </summary>
        private int StrKubun;
        /// <summary>
        /// Carries the initial text in and the result out. Cancel clears it, while Escape leaves
        /// the value the caller passed in.
        /// </summary>
        private string StrTitle;
        /// <summary>
        /// Set to "" in Load, then to "OK" or "CANCEL" by the buttons. Escape closes without
        /// changing it, so the caller then reads "".
        /// </summary>
        private string BtnType;

        public FrmFavTitle()
        {
            Load += FrmFavTitle_Load;
            Paint += FrmFavTitle_Paint;
            Shown += FrmFavTitle_Shown;
            KeyDown += FrmFavTitle_KeyDown;
            InitializeComponent();
        }
        public int argKubun
        {
            set
            {
                StrKubun = value;
            }
        }

        public string argTitle
        {
            set
            {
                StrTitle = value;
            }
        }

        public string StrTitleLink
        {
            get
            {
                return StrTitle;
            }
        }

        public string BtnTypeLink
        {
            get
            {
                return BtnType;
            }
        }

        // =========================================================================
        // フォーム関係
        // =========================================================================
        private void FrmFavTitle_Load(object sender, EventArgs e)
        {
            DarkMode objs = new DarkMode();
            objs.ControlDarkMode(Module1.DarkMode, this, Module1.BaseMiddleColor, Module1.BaseMiddleColor2, Module1.BaseLightColor);
            // Puts the top-left corner 20 DPI-scaled pixels up and left of the cursor. For
            // example, a cursor at (500, 300) with a scale of 1.5 gives a location of (470, 270).
            Location = new Point(Conversions.ToInteger(Math.Round(Cursor.Position.X - Conversions.ToSingle("20") * Module1.perDPIX)), Conversions.ToInteger(Math.Round(Cursor.Position.Y - Conversions.ToSingle("20") * Module1.perDPIY)));
            {
                Form objf = this;
                Module2.CornerRoundSub(ref objf);
                switch (StrKubun)
                {
                    case 0:
                        {
                            GroupBox1.Text = "お気に入りに登録する日記のタイトルを入力して下さい";
                            Label1.Text = "（タイトルの入力は任意です）";
                            break;
                        }
                    case 1:
                        {
                            GroupBox1.Text = "新しいタイトルを入力して下さい（入力は任意です）";
                            Label1.Text = "";
                            break;
                        }
                    case 2:
                        {
                            GroupBox1.Text = "フォルダの名前を入力して下さい";
                            Label1.Text = "";
                            break;
                        }
                    case 3:
                        {
                            GroupBox1.Text = "新しいフォルダ名を入力して下さい";
                            Label1.Text = "";
                            break;
                        }
                }

                BtnType = "";
                // If this assignment changes the text, it raises TextChanged, which sets
                // OkBtn.Enabled for the current mode.
                TextBox1.Text = StrTitle;
                // Enter in the text box triggers OkBtn_Click.
                AcceptButton = OkBtn;
            }
        }

        /// <summary>
        /// コントロールにグラデーションを付けます
        /// </summary>
        public void FrmFavTitle_Paint(object sender, PaintEventArgs e)
        {
            var Gradation = new Gradation();
            object argobj = this;
            Gradation.ControlGradation(argobj, e.Graphics, Module1.BaseMiddleColor2, Module1.BaseLightColor, SystemColors.Control, 3);
        }

        private void FrmFavTitle_Shown(object sender, EventArgs e)
        {
            TextBox1.Select();
        }
        private void FrmFavTitle_KeyDown(object sender, KeyEventArgs e)
        {
            // ESC

            if (e.KeyCode == Keys.Escape)
            {
                Close();
            }
        }

        private void TextBox1_MouseEnter(object sender, EventArgs e)
        {
            TextBox1.Select();
        }

        private void TextBox1_TextChanged(object sender, EventArgs e)
        {
            // Mode 1 always allows OK. Every other mode disables it while the trimmed text is
            // empty, so "   " also disables it.
            if (StrKubun == 1)
            {
                OkBtn.Enabled = true;
            }
            else
            {
                OkBtn.Enabled = Conversions.ToBoolean(Interaction.IIf(Operators.CompareString(TextBox1.Text.Trim(), "", false) == 0, false, true));
            }
        }

        private void CancelBtn_MouseEnter(object sender, EventArgs e)
        {
            CancelBtn.Select();
        }

        private void OkBtn_MouseEnter(object sender, EventArgs e)
        {
            OkBtn.Select();
        }

        private void CancelBtn_Click(object sender, EventArgs e)
        {
            StrTitle = "";
            BtnType = "CANCEL";
            Close();
        }

        private void OkBtn_Click(object sender, EventArgs e)
        {
            // In the folder modes 2 and 3, an exactly empty box shows a message and keeps the form
            // open. The text is not trimmed here.
            if (StrKubun == 2 && Operators.CompareString(TextBox1.Text, "", false) == 0 || StrKubun == 3 && Operators.CompareString(TextBox1.Text, "", false) == 0)
            {
                Interaction.MsgBox("フォルダ名は必須です", MsgBoxStyle.Information, "徒然Diary.NX");
                return;
            }

            // Replaces characters such as & < > \ / ' and double quotes with full-width lookalikes
            // before returning, so "a/b" comes back as "a／b".
            StrTitle = TextBox1.Text;
            StrTitle = StrTitle.Replace("&", "＆");
            StrTitle = StrTitle.Replace("<", "＜");
            StrTitle = StrTitle.Replace(">", "＞");
            StrTitle = StrTitle.Replace(@"\", "￥");
            StrTitle = StrTitle.Replace("/", "／");
            StrTitle = StrTitle.Replace("'", "’");
            StrTitle = StrTitle.Replace(@"""", "’");
            BtnType = "OK";
            Close();
        }
    }
}
