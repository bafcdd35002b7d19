/*
 * Shows a small always-on-top pad of five numbered buttons and passes each pick to
 * FormHelper.b_Reg as the string "1" to "5", along with mode 2, z1AppId, section z2Sec and kind
 * z2Knd. Button clicks and numeric keypad keys both lead into aX34_BtnClk, and closing the form
 * sends "end" through the same call. On Shown the form closes itself unless the command line
 * contains "mcb5". The button properties attach their Click handlers when InitializeComponent
 * assigns them, so clicks only reach aX34_BtnClk after that assignment.
 */
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace MultiClickPad
{
    [DesignerGenerated]
    public class MultiClickForm : Form
    {
        /// <summary>
        /// Used both as the command-line argument that keeps the form open and as the second
        /// argument of every b_Reg call.
        /// </summary>
        public const string z1AppId = "mcb5";
        public const string z1AppNme = "『マルチクリック番５』";

        /// <summary>
        /// Section and kind sent with every b_Reg call; the constructor sets them to "x34" and
        /// "clk" and nothing shown here changes them.
        /// </summary>
        private string z2Sec;
        private string z2Knd;

        /// <summary>
        /// Copied into BackColor only when Load runs, so setting this field after the form has
        /// loaded has no visible effect.
        /// </summary>
        public Color BackdropColor;

        private IContainer components;

        [AccessedThroughProperty("BtnPtn1")]
        private Button _BtnPtn1;

        [AccessedThroughProperty("BtnPtn2")]
        private Button _BtnPtn2;

        [AccessedThroughProperty("BtnPtn4")]
        private Button _BtnPtn4;

        [AccessedThroughProperty("BtnPtn3")]
        private Button _BtnPtn3;

        [AccessedThroughProperty("BtnPtn5")]
        private Button _BtnPtn5;

        [AccessedThroughProperty("LblBak1")]
        private Label _LblBak1;

        /// <summary>
        /// The fields get their values before InitializeComponent runs, so z2Sec and z2Knd are
        /// already set when any button or key handler can fire.
        /// </summary>
        public MultiClickForm()
        {
            FormClosing += new FormClosingEventHandler(MultiClickForm_FormClosing);
            KeyUp += new KeyEventHandler(MultiClickForm_KeyUp);
            Load += new EventHandler(MultiClickForm_Load);
            Shown += new EventHandler(MultiClickForm_Shown);
            z2Sec = "x34";
            z2Knd = "clk";
            BackdropColor = Color.FromArgb(224, 224, 192);
            InitializeComponent();
        }

        //Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            // The finally block makes sure base.Dispose runs even if disposing the component
            // container throws.
            try
            {
                if (disposing && components != null)
                    components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.
        // Do not modify it using the code editor.
        [DebuggerStepThrough]
        private void InitializeComponent()
        {
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(MultiClickForm));
            BtnPtn1 = new Button();
            BtnPtn2 = new Button();
            BtnPtn4 = new Button();
            BtnPtn3 = new Button();
            BtnPtn5 = new Button();
            LblBak1 = new Label();
            SuspendLayout();
            // 
            // BtnPtn1
            // 
            BtnPtn1.Font = new Font("メイリオ", 12.0f, FontStyle.Regular, GraphicsUnit.Point, ((byte)(128)));
            BtnPtn1.Location = new Point(12, 10);
            BtnPtn1.Name = "BtnPtn1";
            BtnPtn1.Size = new Size(48, 36);
            BtnPtn1.TabIndex = 0;
            BtnPtn1.TabStop = false;
            BtnPtn1.Text = "1";
            BtnPtn1.UseVisualStyleBackColor = true;
            // 
            // BtnPtn2
            // 
            BtnPtn2.Font = new Font("メイリオ", 12.0f, FontStyle.Regular, GraphicsUnit.Point, ((byte)(128)));
            BtnPtn2.Location = new Point(72, 10);
            BtnPtn2.Name = "BtnPtn2";
            BtnPtn2.Size = new Size(48, 36);
            BtnPtn2.TabIndex = 1;
            BtnPtn2.TabStop = false;
            BtnPtn2.Text = "2";
            BtnPtn2.UseVisualStyleBackColor = true;
            // 
            // BtnPtn4
            // 
            BtnPtn4.Font = new Font("メイリオ", 12.0f, FontStyle.Regular, GraphicsUnit.Point, ((byte)(128)));
            BtnPtn4.Location = new Point(192, 10);
            BtnPtn4.Name = "BtnPtn4";
            BtnPtn4.Size = new Size(48, 36);
            BtnPtn4.TabIndex = 3;
            BtnPtn4.TabStop = false;
            BtnPtn4.Text = "4";
            BtnPtn4.UseVisualStyleBackColor = true;
            // 
            // BtnPtn3
            // 
            BtnPtn3.Font = new Font("メイリオ", 12.0f, FontStyle.Regular, GraphicsUnit.Point, ((byte)(128)));
            BtnPtn3.Location = new Point(132, 10);
            BtnPtn3.Name = "BtnPtn3";
            BtnPtn3.Size = new Size(48, 36);
            BtnPtn3.TabIndex = 2;
            BtnPtn3.TabStop = false;
            BtnPtn3.Text = "3";
            BtnPtn3.UseVisualStyleBackColor = true;
            // 
            // BtnPtn5
            // 
            BtnPtn5.Font = new Font("メイリオ", 12.0f, FontStyle.Regular, GraphicsUnit.Point, ((byte)(128)));
            BtnPtn5.Location = new Point(252, 10);
            BtnPtn5.Name = "BtnPtn5";
            BtnPtn5.Size = new Size(48, 36);
            BtnPtn5.TabIndex = 4;
            BtnPtn5.TabStop = false;
            BtnPtn5.Text = "5";
            BtnPtn5.UseVisualStyleBackColor = true;
            // 
            // LblBak1
            // 
            LblBak1.BackColor = Color.DarkKhaki;
            LblBak1.Location = new Point(4, 4);
            LblBak1.Name = "LblBak1";
            LblBak1.Size = new Size(304, 49);
            LblBak1.TabIndex = 5;
            // 
            // MultiClickForm
            // 
            AutoScaleDimensions = new SizeF(7.0f, 13.0f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(312, 57);
            Controls.Add(BtnPtn5);
            Controls.Add(BtnPtn4);
            Controls.Add(BtnPtn3);
            Controls.Add(BtnPtn2);
            Controls.Add(BtnPtn1);
            Controls.Add(LblBak1);
            Font = new Font("MS UI Gothic", 9.75f, FontStyle.Regular, GraphicsUnit.Point, ((byte)(128)));
            FormBorderStyle = FormBorderStyle.FixedSingle;
            Icon = (Icon)resources.GetObject("$this.Icon");
            MaximizeBox = false;
            Name = "x341";
            ResumeLayout(false);
        }

        /// <summary>
        /// Windows Forms needs a single-threaded apartment on the UI thread; Application.Run blocks
        /// until this form closes.
        /// </summary>
        [STAThread]
        public static void Main()
        {
            Application.Run(new MultiClickForm());
        }

        /// <summary>
        /// Runs on every close, including the Close call in the Shown handler when the argument is
        /// missing, so "end" is sent in that case too. The values b_Reg may write back through the
        /// ref arguments are thrown away.
        /// </summary>
        private void MultiClickForm_FormClosing(object sender, FormClosingEventArgs e)
        {
            string sVal = "end";
            int nVal = 0;
            string sMsg = "";
            FormHelper.b0Dmy = FormHelper.b_Reg(2, z1AppId, z2Sec, z2Knd, ref sVal, ref nVal, ref sMsg);
        }

        /// <summary>
        /// Maps keypad keys to button numbers: NumPad1 to NumPad4 keep their digit, NumPad6 becomes
        /// 5, and NumPad0, NumPad2 and NumPad5 all become 2. For example, NumPad6 sets nIdx to 5
        /// and sends "5". Any other key returns early, so nothing is sent. KeyPreview, set in Load,
        /// lets the form see these keys even when a control has focus.
        /// </summary>
        private void MultiClickForm_KeyUp(object sender, KeyEventArgs e)
        {
            int nIdx = 0;
            switch (e.KeyCode)
            {
                case Keys.NumPad0:
                    {
                        nIdx = 2;
                        break;
                    }

                case Keys.NumPad1:
                    {
                        nIdx = 1;
                        break;
                    }

                case Keys.NumPad2:
                    {
                        nIdx = 2;
                        break;
                    }

                case Keys.NumPad3:
                    {
                        nIdx = 3;
                        break;
                    }

                case Keys.NumPad4:
                    {
                        nIdx = 4;
                        break;
                    }

                case Keys.NumPad5:
                    {
                        nIdx = 2;
                        break;
                    }

                case Keys.NumPad6:
                    {
                        nIdx = 5;
                        break;
                    }

                default:
                    {
                        return;
                    }
            }

            aX34_BtnClk(nIdx);
        }

        /// <summary>
        /// Sets up the window's look and behaviour before it first appears: backdrop colour, a
        /// title built from the application name, topmost display and key preview.
        /// </summary>
        private void MultiClickForm_Load(object sender, EventArgs e)
        {
            Application.EnableVisualStyles();
            FormHelper.a_FrmHid(this, true);
            // 背景色
            BackColor = BackdropColor;
            // titleバー
            Text = "『マルチクリック番５』" + "－リンク";
            // フォームを常に最前面表示
            TopMost = true;
            // キー プレビュー
            KeyPreview = true;
        }

        private void MultiClickForm_Shown(object sender, EventArgs e)
        {
            var bFlg = false;
            string[] sArgs;
            // 起動時引数 配列 取得
            sArgs = Environment.GetCommandLineArgs();
            // 起動時引数 数 分
            int nCnt = 0;
            // Checks every argument, including index 0, which is normally the program path; a
            // match anywhere sets the flag, and extra matches change nothing.
            while (nCnt < sArgs.Length)
            {
                // 起動時引数 ：
                // ダブルクリックで起動された場合は 値 が返らない
                if (sArgs[nCnt] == z1AppId)
                {
                    // 起動時引数 mcb5 発見
                    bFlg = true;
                }
                nCnt++;
            }
            // Without the marker argument the form closes; this also raises FormClosing, which
            // sends "end".
            if (!bFlg)
            {
                // 『マルチクリック番５』 本体 未起動
                Close();
            }
            FormHelper.a_FrmCtr(this, false);
        }


        private void BtnPtn1_Click(object sender, EventArgs e)
        {
            aX34_BtnClk(1);
        }

        private void BtnPtn2_Click(object sender, EventArgs e)
        {
            aX34_BtnClk(2);
        }

        private void BtnPtn3_Click(object sender, EventArgs e)
        {
            aX34_BtnClk(3);
        }

        private void BtnPtn4_Click(object sender, EventArgs e)
        {
            aX34_BtnClk(4);
        }

        private void BtnPtn5_Click(object sender, EventArgs e)
        {
            aX34_BtnClk(5);
        }

        /// <summary>
        /// Sends the button number as its decimal string, so 3 becomes "3". The result of b_Reg is
        /// stored in FormHelper.b0Dmy and is not checked here.
        /// </summary>
        private void aX34_BtnClk(int nIdx)
        {
            string sVal = nIdx.ToString();
            int nVal = 0;
            string sMsg = "";
            FormHelper.b0Dmy = FormHelper.b_Reg(2, z1AppId, z2Sec, z2Knd, ref sVal, ref nVal, ref sMsg);
        }

        /// <summary>
        /// The setter removes BtnPtn1_Click from the old button before adding it to the new one, so
        /// reassigning the button never leaves the handler on a replaced button or adds it twice.
        /// The removal works because a new delegate for the same method and instance counts as
        /// equal. The Synchronized attribute locks the instance during the swap.
        /// </summary>
        internal virtual Button BtnPtn1
        {
            get
            {
                return _BtnPtn1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var value_EventHandler = new EventHandler(BtnPtn1_Click);
                if (_BtnPtn1 != null)
                {
                    _BtnPtn1.Click -= value_EventHandler;
                }

                _BtnPtn1 = value;
                if (_BtnPtn1 != null)
                {
                    _BtnPtn1.Click += value_EventHandler;
                }
            }
        }

        /// <summary>
        /// Same swap as BtnPtn1, with BtnPtn2_Click, which sends "2".
        /// </summary>
        internal virtual Button BtnPtn2
        {
            get
            {
                return _BtnPtn2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var value_EventHandler = new EventHandler(BtnPtn2_Click);
                if (_BtnPtn2 != null)
                {
                    _BtnPtn2.Click -= value_EventHandler;
                }

                _BtnPtn2 = value;
                if (_BtnPtn2 != null)
                {
                    _BtnPtn2.Click += value_EventHandler;
                }
            }
        }

        /// <summary>
        /// Same swap as BtnPtn1, with BtnPtn4_Click, which sends "4".
        /// </summary>
        internal virtual Button BtnPtn4
        {
            get
            {
                return _BtnPtn4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var value_EventHandler = new EventHandler(BtnPtn4_Click);
                if (_BtnPtn4 != null)
                {
                    _BtnPtn4.Click -= value_EventHandler;
                }

                _BtnPtn4 = value;
                if (_BtnPtn4 != null)
                {
                    _BtnPtn4.Click += value_EventHandler;
                }
            }
        }

        /// <summary>
        /// Same swap as BtnPtn1, with BtnPtn3_Click, which sends "3".
        /// </summary>
        internal virtual Button BtnPtn3
        {
            get
            {
                return _BtnPtn3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var value_EventHandler = new EventHandler(BtnPtn3_Click);
                if (_BtnPtn3 != null)
                {
                    _BtnPtn3.Click -= value_EventHandler;
                }

                _BtnPtn3 = value;
                if (_BtnPtn3 != null)
                {
                    _BtnPtn3.Click += value_EventHandler;
                }
            }
        }

        /// <summary>
        /// Same swap as BtnPtn1, with BtnPtn5_Click, which sends "5".
        /// </summary>
        internal virtual Button BtnPtn5
        {
            get
            {
                return _BtnPtn5;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                var value_EventHandler = new EventHandler(BtnPtn5_Click);
                if (_BtnPtn5 != null)
                {
                    _BtnPtn5.Click -= value_EventHandler;
                }

                _BtnPtn5 = value;
                if (_BtnPtn5 != null)
                {
                    _BtnPtn5.Click += value_EventHandler;
                }
            }
        }

        /// <summary>
        /// The backdrop label has no event handler, so its setter only stores the value.
        /// </summary>
        internal virtual Label LblBak1
        {
            get
            {
                return _LblBak1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _LblBak1 = value;
            }
        }
    }
}
