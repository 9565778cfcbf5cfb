/*
 * Dialog that reads a start time in seconds and passes it to the main form's AggiungiFinestra,
 * once per button click or Enter key in the numeric field. Nothing here closes the form after an
 * insert, so several values can be entered in turn.
 */
using C1.Win.Input;
using Dormeto.Translation;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Easy_HVSR
{
    public class fInserisciFinestra : C1.Win.Ribbon.C1RibbonForm
    {
        /// <summary>
        /// Form that receives every inserted start time.
        /// </summary>
        private FMain main;

        private IContainer components;

        private C1Label c1Label1;

        private C1NumericEdit c1NumericEdit1;

        private C1Button c1Button1;

        public fInserisciFinestra(FMain principale)
        {
            InitializeComponent();
            // Runs after InitializeComponent so the controls already exist to be translated.
            ClassTranslate.Translate().translateForm(this);
            main = principale;
            c1Label1.Value = ClassTranslate.Translate().Lr(5054, "Istante iniziale [s]:");
            c1NumericEdit1.Value = 0;
        }

        private void c1NumericEdit1_KeyUp(object sender, KeyEventArgs e)
        {
            // Enter goes through the button's click handler, so both inputs share one path.
            if (e.KeyCode == Keys.Return)
            {
                c1Button1.PerformClick();
            }
        }

        private void c1Button1_Click(object sender, EventArgs e)
        {
            Application.UseWaitCursor = true;
            // The cast matches the double DataType set on the numeric field.
            main.AggiungiFinestra((double)c1NumericEdit1.Value);
            Application.UseWaitCursor = false;
        }

        private void fInserisciFinestra_HelpRequested(object sender, HelpEventArgs hlpevent)
        {
            // F1 opens the help file at the keyword "Selezione".
            FMain.ShowHelp(this, Program.HelpFile, HelpNavigator.KeywordIndex, "Selezione");
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            c1Label1 = new C1.Win.Input.C1Label();
            c1NumericEdit1 = new C1.Win.Input.C1NumericEdit();
            c1Button1 = new C1.Win.Input.C1Button();
            ((System.ComponentModel.ISupportInitialize)c1Label1).BeginInit();
            ((System.ComponentModel.ISupportInitialize)c1NumericEdit1).BeginInit();
            ((System.ComponentModel.ISupportInitialize)c1Button1).BeginInit();
            SuspendLayout();
            c1Label1.AutoSize = true;
            c1Label1.BackColor = System.Drawing.Color.Transparent;
            c1Label1.ForeColor = System.Drawing.Color.Black;
            c1Label1.Location = new System.Drawing.Point(29, 28);
            c1Label1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            c1Label1.Name = "c1Label1";
            c1Label1.Size = new System.Drawing.Size(63, 16);
            c1Label1.TabIndex = 0;
            c1Label1.Tag = null;
            c1NumericEdit1.BackColor = System.Drawing.Color.FromArgb(234, 242, 251);
            c1NumericEdit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            c1NumericEdit1.DataType = typeof(double);
            c1NumericEdit1.Location = new System.Drawing.Point(184, 26);
            c1NumericEdit1.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            c1NumericEdit1.Name = "c1NumericEdit1";
            c1NumericEdit1.Size = new System.Drawing.Size(160, 20);
            c1NumericEdit1.TabIndex = 1;
            c1NumericEdit1.Tag = null;
            c1NumericEdit1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            c1NumericEdit1.KeyUp += c1NumericEdit1_KeyUp;
            c1Button1.Anchor = System.Windows.Forms.AnchorStyles.Top;
            c1Button1.Location = new System.Drawing.Point(133, 66);
            c1Button1.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            c1Button1.Name = "c1Button1";
            c1Button1.Size = new System.Drawing.Size(100, 28);
            c1Button1.TabIndex = 2;
            c1Button1.Tag = "377";
            c1Button1.Text = "Inserisci";
            c1Button1.Click += c1Button1_Click;
            base.AutoScaleDimensions = new System.Drawing.SizeF(8f, 16f);
            base.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            base.ClientSize = new System.Drawing.Size(364, 106);
            base.Controls.Add(c1Label1);
            base.Controls.Add(c1Button1);
            base.Controls.Add(c1NumericEdit1);
            base.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            base.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            base.MaximizeBox = false;
            base.MinimizeBox = false;
            base.Name = "fInserisciFinestra";
            base.ShowIcon = false;
            base.ShowInTaskbar = false;
            base.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            base.Tag = "5167";
            Text = "Inserisci finestra";
            base.TopMost = true;
            HelpRequested += fInserisciFinestra_HelpRequested;
            ((System.ComponentModel.ISupportInitialize)c1Label1).EndInit();
            ((System.ComponentModel.ISupportInitialize)c1NumericEdit1).EndInit();
            ((System.ComponentModel.ISupportInitialize)c1Button1).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
