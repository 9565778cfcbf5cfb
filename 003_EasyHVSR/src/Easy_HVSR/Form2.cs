/*
 * A designer-built window that lays out a 2D chart, a flex grid, a numeric editor, an input panel,
 * a text editor, a web browser and a 3D chart at fixed positions. Both charts load their settings
 * from property strings stored in the form's resources.
 */
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;

namespace Easy_HVSR
{
    public class Form2 : Form
    {
        private IContainer components;
        private C1.Win.C1Chart.C1Chart ChartUD;
        private C1.Win.C1FlexGrid.C1FlexGrid c1FlexGrid1;
        private C1.Win.C1Input.C1NumericEdit c1NumericEdit1;
        private C1.Win.C1InputPanel.C1InputPanel c1InputPanel1;
        private C1.Win.C1SuperTooltip.C1SuperTooltip c1SuperTooltip1;
        private TXTextControl.TextControl textControl1;
        private WebBrowser webBrowser1;
        private C1.Win.C1Chart3D.C1Chart3D c1Chart3D1;

        public Form2()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Only the tooltip lives in components; the base Form disposes the child controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            components = new Container();
            var resources = new ComponentResourceManager(typeof(Form2));
            ChartUD = new C1.Win.C1Chart.C1Chart();
            c1FlexGrid1 = new C1.Win.C1FlexGrid.C1FlexGrid();
            c1NumericEdit1 = new C1.Win.C1Input.C1NumericEdit();
            c1InputPanel1 = new C1.Win.C1InputPanel.C1InputPanel();
            c1SuperTooltip1 = new C1.Win.C1SuperTooltip.C1SuperTooltip(components);
            textControl1 = new TXTextControl.TextControl();
            webBrowser1 = new WebBrowser();
            c1Chart3D1 = new C1.Win.C1Chart3D.C1Chart3D();
            ((ISupportInitialize)ChartUD).BeginInit();
            ((ISupportInitialize)c1FlexGrid1).BeginInit();
            ((ISupportInitialize)c1NumericEdit1).BeginInit();
            ((ISupportInitialize)c1InputPanel1).BeginInit();
            ((ISupportInitialize)c1Chart3D1).BeginInit();
            SuspendLayout();
            // 
            // ChartUD
            // 
            ChartUD.BackColor = Color.White;
            ChartUD.ForeColor = Color.FromArgb(68, 68, 68);
            ChartUD.Location = new Point(51, 46);
            ChartUD.Margin = new Padding(0);
            ChartUD.Name = "ChartUD";
            ChartUD.PropBag = resources.GetString("ChartUD.PropBag");
            ChartUD.Size = new Size(330, 355);
            ChartUD.TabIndex = 3;
            // 
            // c1FlexGrid1
            // 
            c1FlexGrid1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None;
            c1FlexGrid1.ColumnInfo = "10,1,0,0,0,95,Columns:";
            c1FlexGrid1.Location = new Point(250, 91);
            c1FlexGrid1.Name = "c1FlexGrid1";
            c1FlexGrid1.Rows.DefaultSize = 19;
            c1FlexGrid1.Size = new Size(553, 327);
            c1FlexGrid1.TabIndex = 4;
            // 
            // c1NumericEdit1
            // 
            c1NumericEdit1.ImagePadding = new Padding(0);
            c1NumericEdit1.Location = new Point(29, 495);
            c1NumericEdit1.Name = "c1NumericEdit1";
            c1NumericEdit1.Size = new Size(200, 18);
            c1NumericEdit1.TabIndex = 5;
            c1NumericEdit1.Tag = null;
            // 
            // c1InputPanel1
            // 
            c1InputPanel1.AutoSizeElement = C1.Framework.AutoSizeElement.Both;
            c1InputPanel1.Font = new Font("Segoe UI", 9F);
            c1InputPanel1.Location = new Point(903, 63);
            c1InputPanel1.Name = "c1InputPanel1";
            c1InputPanel1.Size = new Size(96, 102);
            c1InputPanel1.TabIndex = 6;
            // 
            // c1SuperTooltip1
            // 
            c1SuperTooltip1.Font = new Font("Tahoma", 8F);
            c1SuperTooltip1.RightToLeft = RightToLeft.Inherit;
            // 
            // textControl1
            // 
            textControl1.Font = new Font("Arial", 10F);
            textControl1.Location = new Point(851, 205);
            textControl1.Name = "textControl1";
            textControl1.PageMargins.Bottom = 79;
            textControl1.PageMargins.Left = 79;
            textControl1.PageMargins.Right = 79;
            textControl1.PageMargins.Top = 79;
            textControl1.Size = new Size(177, 98);
            textControl1.TabIndex = 7;
            textControl1.Text = "textControl1";
            // 
            // webBrowser1
            // 
            webBrowser1.Location = new Point(238, 611);
            webBrowser1.MinimumSize = new Size(20, 20);
            webBrowser1.Name = "webBrowser1";
            webBrowser1.Size = new Size(250, 250);
            webBrowser1.TabIndex = 8;
            // 
            // c1Chart3D1
            // 
            c1Chart3D1.Location = new Point(861, 361);
            c1Chart3D1.Name = "c1Chart3D1";
            c1Chart3D1.PropBag = resources.GetString("c1Chart3D1.PropBag");
            c1Chart3D1.Size = new Size(228, 305);
            c1Chart3D1.TabIndex = 9;
            // 
            // Form2
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(1114, 622);
            Controls.Add(c1Chart3D1);
            Controls.Add(webBrowser1);
            Controls.Add(textControl1);
            Controls.Add(c1InputPanel1);
            Controls.Add(c1NumericEdit1);
            Controls.Add(c1FlexGrid1);
            Controls.Add(ChartUD);
            Name = "Form2";
            Text = "Form2";
            ((ISupportInitialize)ChartUD).EndInit();
            ((ISupportInitialize)c1FlexGrid1).EndInit();
            ((ISupportInitialize)c1NumericEdit1).EndInit();
            ((ISupportInitialize)c1InputPanel1).EndInit();
            ((ISupportInitialize)c1Chart3D1).EndInit();
            ResumeLayout(false);
        }
    }
}
