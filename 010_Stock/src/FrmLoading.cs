/*
 * A fixed, always-on-top, centred notice window that shows a "loading" caption and an optional
 * progress bar.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Stock
{
    /// <summary>
    /// 数据加载提示窗体
    /// </summary>
    public class FrmLoading : Form
    {
        private Label label1;
        internal ProgressBar progressBar1;

        public FrmLoading()
        {
            InitializeComponent();
        }

        /// <summary>
        /// 是否显示进度条
        /// </summary>
        public bool ShowProgressBar
        {
            get { return progressBar1.Visible; }
            // InitializeComponent hides the bar, so callers must set this to true to show it.
            set { progressBar1.Visible = value; }
        }

        private void InitializeComponent()
        {
            this.label1 = new Label();
            this.progressBar1 = new ProgressBar();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new Point(20, 18);
            this.label1.Name = "label1";
            this.label1.Size = new Size(179, 12);
            this.label1.TabIndex = 0;
            this.label1.Text = "正在加载数据,请稍候……";
            // 
            // progressBar1
            // 
            this.progressBar1.Location = new Point(20, 42);
            this.progressBar1.Name = "progressBar1";
            this.progressBar1.Size = new Size(260, 18);
            this.progressBar1.TabIndex = 1;
            this.progressBar1.Visible = false;
            // 
            // FrmLoading
            // 
            this.AutoScaleDimensions = new SizeF(6F, 12F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(300, 78);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.progressBar1);
            this.FormBorderStyle = FormBorderStyle.FixedToolWindow;
            this.Name = "FrmLoading";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "加载数据";
            this.TopMost = true;
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
