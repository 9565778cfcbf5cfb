using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Win32;
using Easy_HVSR.Properties;
using C1.Win.Input;
using Dormeto.Translation;

namespace Easy_HVSR
{
    public class Splash : Form
    {

        /// <summary>
        /// These labels are internal, so any code in the assembly can change their text while the
        /// window is open.
        /// </summary>
        internal Label LabelCode;
        internal C1Button C1Button1;
        internal Label LabelInfoProgress;
        internal Label LabelInfoGen;
        internal Label LabelProductName;
        private PictureBox pictureBox1;
        internal Label labelVersionMajor;

        public Splash()
        {
            InitializeComponent();
        }

        private void timer1_Tick(object sender, EventArgs e)
        {
            Close();
            return;
        }

        private void Splash_Load(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Disposes the designer container only on an explicit dispose, then lets the base form
        /// release the rest.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private System.ComponentModel.IContainer components;
        private Label label1;

        private void InitializeComponent()
        {
            LabelCode = new Label();
            C1Button1 = new C1Button();
            LabelInfoProgress = new Label();
            LabelInfoGen = new Label();
            LabelProductName = new Label();
            pictureBox1 = new PictureBox();
            labelVersionMajor = new Label();
            label1 = new Label();
            ((ISupportInitialize)C1Button1).BeginInit();
            ((ISupportInitialize)pictureBox1).BeginInit();
            SuspendLayout();
            // 
            // LabelCode
            // 
            LabelCode.BackColor = Color.Transparent;
            LabelCode.Font = new Font("Tahoma", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
            LabelCode.ForeColor = Color.DarkGray;
            LabelCode.Location = new Point(328, 18);
            LabelCode.MaximumSize = new Size(340, 100);
            LabelCode.Name = "LabelCode";
            LabelCode.Size = new Size(174, 12);
            LabelCode.TabIndex = 27;
            LabelCode.Text = "Code:xx";
            LabelCode.TextAlign = ContentAlignment.TopRight;
            // 
            // C1Button1
            // 
            C1Button1.Location = new Point(448, 231);
            C1Button1.Name = "C1Button1";
            C1Button1.Size = new Size(36, 23);
            C1Button1.TabIndex = 26;
            C1Button1.Text = "Ok";
            C1Button1.Visible = false;
            // 
            // LabelInfoProgress
            // 
            LabelInfoProgress.AutoSize = true;
            LabelInfoProgress.Font = new Font("Tahoma", 6.75F, FontStyle.Bold, GraphicsUnit.Point, 0);
            LabelInfoProgress.ForeColor = Color.DarkGray;
            LabelInfoProgress.Location = new Point(12, 238);
            LabelInfoProgress.MaximumSize = new Size(340, 100);
            LabelInfoProgress.Name = "LabelInfoProgress";
            LabelInfoProgress.Size = new Size(117, 11);
            LabelInfoProgress.TabIndex = 25;
            LabelInfoProgress.Text = "Please wait: Starting...";
            // 
            // LabelInfoGen
            // 
            LabelInfoGen.BackColor = Color.Transparent;
            LabelInfoGen.Font = new Font("Tahoma", 8.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
            LabelInfoGen.ForeColor = Color.Black;
            LabelInfoGen.Location = new Point(248, 215);
            LabelInfoGen.Name = "LabelInfoGen";
            LabelInfoGen.Size = new Size(254, 45);
            LabelInfoGen.TabIndex = 23;
            LabelInfoGen.Text = "[INFO]";
            LabelInfoGen.Visible = false;
            // 
            // LabelProductName
            // 
            LabelProductName.BackColor = Color.Transparent;
            LabelProductName.Font = new Font("Tahoma", 20.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
            LabelProductName.ForeColor = Color.White;
            LabelProductName.Location = new Point(8, 86);
            LabelProductName.Name = "LabelProductName";
            LabelProductName.Size = new Size(500, 33);
            LabelProductName.TabIndex = 22;
            LabelProductName.Text = "PRODUCT NAME";
            LabelProductName.TextAlign = ContentAlignment.MiddleRight;
            // 
            // pictureBox1
            // 
            pictureBox1.Image = Resources.logo_dormeto_white_155;
            pictureBox1.Location = new Point(8, 8);
            pictureBox1.Name = "pictureBox1";
            pictureBox1.Size = new Size(211, 59);
            pictureBox1.TabIndex = 28;
            pictureBox1.TabStop = false;
            // 
            // labelVersionMajor
            // 
            labelVersionMajor.BackColor = Color.Transparent;
            labelVersionMajor.Font = new Font("Tahoma", 20.25F, FontStyle.Bold, GraphicsUnit.Point, 0);
            labelVersionMajor.ForeColor = Color.White;
            labelVersionMajor.Location = new Point(2, 134);
            labelVersionMajor.Name = "labelVersionMajor";
            labelVersionMajor.Size = new Size(500, 33);
            labelVersionMajor.TabIndex = 29;
            labelVersionMajor.Text = "2016";
            labelVersionMajor.TextAlign = ContentAlignment.MiddleRight;
            // 
            // label1
            // 
            label1.Font = new Font("Tahoma", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            label1.ForeColor = Color.White;
            label1.Location = new Point(12, 183);
            label1.Name = "label1";
            label1.Size = new Size(491, 32);
            label1.TabIndex = 30;
            label1.Text = "Copyright laws protect this product. Unauthorized reproduction and or distribution will lead to civil and penal prosecution";
            // 
            // Splash
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = Color.FromArgb(33, 115, 69);
            ClientSize = new Size(514, 259);
            ControlBox = false;
            Controls.Add(label1);
            Controls.Add(labelVersionMajor);
            Controls.Add(pictureBox1);
            Controls.Add(LabelCode);
            Controls.Add(C1Button1);
            Controls.Add(LabelInfoProgress);
            Controls.Add(LabelInfoGen);
            Controls.Add(LabelProductName);
            FormBorderStyle = FormBorderStyle.FixedSingle;
            Name = "Splash";
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterScreen;
            TopMost = true;
            Load += Splash_Load;
            ((ISupportInitialize)C1Button1).EndInit();
            ((ISupportInitialize)pictureBox1).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
