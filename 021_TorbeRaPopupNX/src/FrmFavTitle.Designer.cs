using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace TorbeRaPopup.NX
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public partial class FrmFavTitle : System.Windows.Forms.Form
    {

        // フォームはコンポーネントの一覧に後処理を実行します。
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is not null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Windows フォーム デザイナーで必要です。
        private IContainer components;

        [AccessedThroughProperty("TextBox1")]
        private TextBox _TextBox1;
        [AccessedThroughProperty("CancelBtn")]
        private Button _CancelBtn;
        [AccessedThroughProperty("OkBtn")]
        private Button _OkBtn;
        [AccessedThroughProperty("GroupBox1")]
        private GroupBox _GroupBox1;
        [AccessedThroughProperty("Label1")]
        private Label _Label1;

        // メモ : 以下のプロシージャは Windows フォーム デザイナーで必要です。
        // Windows フォーム デザイナーを使用して変更できます。  
        // コード エディターを使って変更しないでください。
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            var resources = new ComponentResourceManager(typeof(FrmFavTitle));
            TextBox1 = new TextBox();
            CancelBtn = new Button();
            OkBtn = new Button();
            GroupBox1 = new GroupBox();
            Label1 = new Label();
            GroupBox1.SuspendLayout();
            SuspendLayout();
            // 
            // TextBox1
            // 
            TextBox1.ImeMode = ImeMode.On;
            TextBox1.Location = new Point(16, 55);
            TextBox1.Name = "TextBox1";
            TextBox1.Size = new Size(280, 24);
            TextBox1.TabIndex = 1;

            // 
            // CancelBtn
            // 
            CancelBtn.Cursor = Cursors.Hand;
            CancelBtn.Font = new Font("Meiryo UI", 9.0f, FontStyle.Regular, GraphicsUnit.Point, Conversions.ToByte("128"));
            CancelBtn.ImageAlign = ContentAlignment.MiddleRight;
            CancelBtn.Location = new Point(171, 142);
            CancelBtn.Margin = new Padding(0);
            CancelBtn.Name = "CancelBtn";
            CancelBtn.Size = new Size(172, 26);
            CancelBtn.TabIndex = 2;
            CancelBtn.Text = "キャンセル [Esc]";
            CancelBtn.TextImageRelation = TextImageRelation.ImageBeforeText;
            CancelBtn.UseVisualStyleBackColor = true;
            // 
            // OkBtn
            // 
            OkBtn.Cursor = Cursors.Hand;
            OkBtn.Font = new Font("Meiryo UI", 9.0f, FontStyle.Regular, GraphicsUnit.Point, Conversions.ToByte("128"));
            OkBtn.Image = (Image)resources.GetObject("OkBtn.Image");
            OkBtn.Location = new Point(0, 142);
            OkBtn.Margin = new Padding(0);
            OkBtn.Name = "OkBtn";
            OkBtn.Size = new Size(170, 26);
            OkBtn.TabIndex = 2;
            OkBtn.Text = "登録";
            OkBtn.TextAlign = ContentAlignment.MiddleRight;
            OkBtn.TextImageRelation = TextImageRelation.ImageBeforeText;
            OkBtn.UseVisualStyleBackColor = true;
            // 
            // GroupBox1
            // 
            GroupBox1.BackColor = Color.Transparent;
            GroupBox1.Controls.Add(Label1);
            GroupBox1.Controls.Add(TextBox1);
            GroupBox1.Location = new Point(15, 17);
            GroupBox1.Name = "GroupBox1";
            GroupBox1.Size = new Size(311, 94);
            GroupBox1.TabIndex = 3;
            GroupBox1.TabStop = false;
            GroupBox1.Text = "お気に入りに登録する日記のタイトルを入力して下さい";
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Location = new Point(18, 21);
            Label1.Name = "Label1";
            Label1.Size = new Size(168, 17);
            Label1.TabIndex = 2;
            Label1.Text = "（タイトルの入力は任意です）";
            // 
            // FrmFavTitle
            // 
            AutoScaleDimensions = new SizeF(8.0f, 17.0f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(342, 167);
            ControlBox = false;
            Controls.Add(GroupBox1);
            Controls.Add(OkBtn);
            Controls.Add(CancelBtn);
            Font = new Font("Meiryo UI", 9.75f, FontStyle.Regular, GraphicsUnit.Point, Conversions.ToByte("128"));
            FormBorderStyle = FormBorderStyle.None;
            KeyPreview = true;
            Margin = new Padding(4);
            Name = "FrmFavTitle";
            ShowIcon = false;
            ShowInTaskbar = false;
            Text = "Form1";
            GroupBox1.ResumeLayout(false);
            GroupBox1.PerformLayout();
            ResumeLayout(false);
        }

        internal virtual TextBox TextBox1
        {
            get
            {
                return _TextBox1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_TextBox1 is not null)
                {
                    _TextBox1.MouseEnter -= TextBox1_MouseEnter;
                    _TextBox1.TextChanged -= TextBox1_TextChanged;
                }

                _TextBox1 = value;
                if (_TextBox1 is not null)
                {
                    _TextBox1.MouseEnter += TextBox1_MouseEnter;
                    _TextBox1.TextChanged += TextBox1_TextChanged;
                }
            }
        }

        internal virtual Button CancelBtn
        {
            get
            {
                return _CancelBtn;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_CancelBtn is not null)
                {
                    _CancelBtn.MouseEnter -= CancelBtn_MouseEnter;
                    _CancelBtn.Click -= CancelBtn_Click;
                }

                _CancelBtn = value;
                if (_CancelBtn is not null)
                {
                    _CancelBtn.MouseEnter += CancelBtn_MouseEnter;
                    _CancelBtn.Click += CancelBtn_Click;
                }
            }
        }

        internal virtual Button OkBtn
        {
            get
            {
                return _OkBtn;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_OkBtn is not null)
                {
                    _OkBtn.MouseEnter -= OkBtn_MouseEnter;
                    _OkBtn.Click -= OkBtn_Click;
                }

                _OkBtn = value;
                if (_OkBtn is not null)
                {
                    _OkBtn.MouseEnter += OkBtn_MouseEnter;
                    _OkBtn.Click += OkBtn_Click;
                }
            }
        }

        internal virtual GroupBox GroupBox1
        {
            get
            {
                return _GroupBox1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox1 = value;
            }
        }

        internal virtual Label Label1
        {
            get
            {
                return _Label1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }
    }
}
