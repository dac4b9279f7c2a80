using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace TorbeRa.NX
{
    [DesignerGenerated()]
    public class frmAbout2 : Form
    {
        public frmAbout2()
        {
            Load += frmAbout2_Load;
            FormClosing += frmAbout2_FormClosing;
            InitializeComponent();
        }

        // フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is not null)
                    components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Windows フォーム デザイナで必要です。
        private System.ComponentModel.IContainer components;
        // メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
        // Windows フォーム デザイナを使用して変更できます。  
        // コード エディタを使って変更しないでください。
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(frmAbout2));
            Label1 = new Label();
            CheckBox1 = new CheckBox();
            Button1 = new Button();
            PictureBox1 = new PictureBox();
            Timer1 = new Timer(components);
            ((System.ComponentModel.ISupportInitialize)PictureBox1).BeginInit();
            SuspendLayout();
            // 
            // Label1
            // 
            Label1.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            Label1.BackColor = Color.Transparent;
            Label1.Font = new Font("メイリオ", 9.75f, FontStyle.Regular, GraphicsUnit.Point, 128);
            Label1.Location = new System.Drawing.Point(12, 32);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(331, 149);
            Label1.TabIndex = 0;
            Label1.Text = "現バージョンでは、本文に画像やアイコンを挿入すると、その後、その日の日記を開いた際、部分的に表示が欠けることがあるという障害がまれに発生することが分かっています。\r\nもしもそのような現象が発生した場合は内容を変更することなく一旦画面を閉じてから再度開いてみてください。それによってデータは正常に表示されます。";
            // 
            // CheckBox1
            // 
            CheckBox1.AutoSize = true;
            CheckBox1.BackColor = Color.Transparent;
            CheckBox1.Font = new Font("メイリオ", 9f, FontStyle.Regular, GraphicsUnit.Point, 128);
            CheckBox1.Location = new System.Drawing.Point(14, 184);
            CheckBox1.Name = "CheckBox1";
            CheckBox1.Size = new System.Drawing.Size(231, 22);
            CheckBox1.TabIndex = 1;
            CheckBox1.Text = "次回からこの注意事項は表示しません";
            CheckBox1.UseVisualStyleBackColor = false;
            // 
            // Button1
            // 
            Button1.Cursor = Cursors.Hand;
            Button1.Image = (Image)resources.GetObject("Button1.Image");
            Button1.Location = new System.Drawing.Point(268, 184);
            Button1.Name = "Button1";
            Button1.Size = new System.Drawing.Size(75, 25);
            Button1.TabIndex = 2;
            Button1.Text = "閉じる";
            Button1.TextAlign = ContentAlignment.MiddleRight;
            Button1.TextImageRelation = TextImageRelation.ImageBeforeText;
            Button1.UseVisualStyleBackColor = true;
            // 
            // PictureBox1
            // 
            PictureBox1.BackColor = Color.Transparent;
            PictureBox1.Image = (Image)resources.GetObject("PictureBox1.Image");
            PictureBox1.Location = new System.Drawing.Point(16, 12);
            PictureBox1.Name = "PictureBox1";
            PictureBox1.Size = new System.Drawing.Size(16, 16);
            PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize;
            PictureBox1.TabIndex = 3;
            PictureBox1.TabStop = false;
            // 
            // frmAbout2
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 12f);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = Color.FromArgb(255, 192, 192);
            BackgroundImageLayout = ImageLayout.None;
            ClientSize = new System.Drawing.Size(355, 218);
            ControlBox = false;
            Controls.Add(PictureBox1);
            Controls.Add(Button1);
            Controls.Add(CheckBox1);
            Controls.Add(Label1);
            FormBorderStyle = FormBorderStyle.Fixed3D;
            Name = "frmAbout2";
            ShowIcon = false;
            ShowInTaskbar = false;
            SizeGripStyle = SizeGripStyle.Hide;
            StartPosition = FormStartPosition.CenterParent;
            TopMost = true;
            ((System.ComponentModel.ISupportInitialize)PictureBox1).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        internal virtual Label Label1 { get; set; }
        internal virtual CheckBox CheckBox1 { get; set; }
        private Button _Button1;
        internal virtual Button Button1
        {
            get => _Button1;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Button1_Click;
                if (_Button1 is not null)
                    _Button1.Click -= handler;
                _Button1 = value;
                if (_Button1 is not null)
                    _Button1.Click += handler;
            }
        }

        internal virtual PictureBox PictureBox1 { get; set; }
        private Timer _Timer1;
        internal virtual Timer Timer1
        {
            get => _Timer1;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = Timer1_Tick;
                if (_Timer1 is not null)
                    _Timer1.Tick -= handler;
                _Timer1 = value;
                if (_Timer1 is not null)
                    _Timer1.Tick += handler;
            }
        }

        private int Timer;

        private void frmAbout2_Load(object sender, EventArgs e)
        {
            Opacity = 0d;
            StartPosition = FormStartPosition.CenterParent;
            Timer1.Interval = 25;
            Timer1.Enabled = true;
            Timer = 0;
        }

        private void Timer1_Tick(object sender, EventArgs e)
        {
            Opacity = Timer * 0.025d;
            Timer += 1;
            if (Timer == 40)
            {
                Timer1.Enabled = false;
            }
        }

        private void frmAbout2_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (CheckBox1.Checked)
            {
                Module1.frmAbout2DispSw = false;
                Interaction.SaveSetting("TorbeRa.NP", "StartUp", "frmAbout2DispSw", Conversions.ToString(false));
            }
        }

        private void Button1_Click(object sender, EventArgs e)
        {
            Close();
        }
    }
}
