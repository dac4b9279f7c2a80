using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace TorbeRa.NX
{
    [DesignerGenerated()]
    public class FrmCaution : Form
    {
        public FrmCaution()
        {
            Load += FrmCaution_Load;
            InitializeComponent();
        }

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

        private System.ComponentModel.IContainer components;

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            Label1 = new Label();
            CloseBtn = new Button();
            CheckBox1 = new CheckBox();
            SuspendLayout();
            // 
            // Label1
            // 
            Label1.BackColor = System.Drawing.Color.Transparent;
            Label1.Font = new System.Drawing.Font("メイリオ", 14.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
            Label1.Location = new System.Drawing.Point(171, 29);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(630, 105);
            Label1.TabIndex = 0;
            Label1.Text = "注意して下さい。\r\n徒然Diary.NXは、今日の日付ではなく、昨日の日付で開いています。";
            Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // CloseBtn
            // 
            CloseBtn.Cursor = Cursors.Hand;
            CloseBtn.Location = new System.Drawing.Point(400, 153);
            CloseBtn.Name = "CloseBtn";
            CloseBtn.Size = new System.Drawing.Size(164, 31);
            CloseBtn.TabIndex = 1;
            CloseBtn.Text = "閉じる";
            CloseBtn.UseVisualStyleBackColor = true;
            // 
            // CheckBox1
            // 
            CheckBox1.AutoSize = true;
            CheckBox1.Location = new System.Drawing.Point(330, 204);
            CheckBox1.Name = "CheckBox1";
            CheckBox1.Size = new System.Drawing.Size(327, 22);
            CheckBox1.TabIndex = 2;
            CheckBox1.Text = "チェックすると次回からこのウィンドウは表示しません";
            CheckBox1.UseVisualStyleBackColor = true;
            // 
            // FrmCaution
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(7f, 18f);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = System.Drawing.Color.Pink;
            ClientSize = new System.Drawing.Size(933, 238);
            Controls.Add(CheckBox1);
            Controls.Add(CloseBtn);
            Controls.Add(Label1);
            Font = new System.Drawing.Font("メイリオ", 9f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
            FormBorderStyle = FormBorderStyle.None;
            Margin = new Padding(3, 4, 3, 4);
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FrmCaution";
            ShowIcon = false;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Text = "警告";
            TopMost = true;
            ResumeLayout(false);
            PerformLayout();
        }

        internal virtual Label Label1 { get; set; }
        private Button _CloseBtn;
        internal virtual Button CloseBtn
        {
            get => _CloseBtn;
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = CloseBtn_Click;
                if (_CloseBtn is not null)
                    _CloseBtn.Click -= handler;
                _CloseBtn = value;
                if (_CloseBtn is not null)
                    _CloseBtn.Click += handler;
            }
        }
        internal virtual CheckBox CheckBox1 { get; set; }

        private void FrmCaution_Load(object sender, EventArgs e)
        {
            CloseBtn.Left = (Width - CloseBtn.Width) / 2;
            Label1.Left = (Width - Label1.Width) / 2;
            CheckBox1.Left = (Width - CheckBox1.Width) / 2;
        }

        private void CloseBtn_Click(object sender, EventArgs e)
        {
            if (CheckBox1.Checked)
            {
                Interaction.SaveSetting("TorbeRa.NP", "StartUp", "CautionWindow", "1");
            }
            else
            {
                Interaction.SaveSetting("TorbeRa.NP", "StartUp", "CautionWindow", "0");
            }

            Close();
        }
    }
}
