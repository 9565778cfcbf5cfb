using System;
using System.Collections.Generic;

using C1.Win.Input;
using Dormeto.Translation;

namespace Easy_HVSR
{
    partial class fOpzioni
    {
        /// <summary>
        /// Variabile di progettazione necessaria.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Pulisci le risorse in uso.
        /// </summary>
        /// <param name="disposing">ha valore true se le risorse gestite devono essere eliminate, false in caso contrario.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Codice generato da Progetto di progettazione Windows Form

        /// <summary>
        /// Metodo necessario per il supporto della finestra di progettazione. Non modificare
        /// il contenuto del metodo con l'editor di codice.
        /// </summary>
        private void InitializeComponent()
        {
            System.Windows.Forms.TreeNode treeNode1 = new System.Windows.Forms.TreeNode("Generale");
            System.Windows.Forms.TreeNode treeNode2 = new System.Windows.Forms.TreeNode("Grafica");
            this.colorDialog1 = new System.Windows.Forms.ColorDialog();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.panelDescrizione = new System.Windows.Forms.Panel();
            this.labelDescrizione = new System.Windows.Forms.Label();
            this.panel2 = new System.Windows.Forms.Panel();
            this.c1ButtonAnnulla = new C1.Win.Input.C1Button();
            this.c1ButtonOK = new C1.Win.Input.C1Button();
            this.c1InputPanel1 = new C1.Win.InputPanel.C1InputPanel();
            this.inputGroupHeader1 = new C1.Win.InputPanel.InputGroupHeader();
            this.inputLabel1 = new C1.Win.InputPanel.InputLabel();
            this.inputNumericBoxRecenti = new C1.Win.InputPanel.InputNumericBox();
            this.inputLabel2 = new C1.Win.InputPanel.InputLabel();
            this.inputNumericBoxUndo = new C1.Win.InputPanel.InputNumericBox();
            this.inputGroupHeader2 = new C1.Win.InputPanel.InputGroupHeader();
            this.inputLabel5 = new C1.Win.InputPanel.InputLabel();
            this.inputLabel6 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost3 = new Easy_HVSR.PanelControlHost();
            this.inputLabel7 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost4 = new Easy_HVSR.PanelControlHost();
            this.inputLabel3 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost2 = new Easy_HVSR.PanelControlHost();
            this.panelControlHost1 = new Easy_HVSR.PanelControlHost();
            this.inputLabel4 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost5 = new Easy_HVSR.PanelControlHost();
            this.panelControlHost6 = new Easy_HVSR.PanelControlHost();
            this.inputLabel13 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost13 = new Easy_HVSR.PanelControlHost();
            this.panelControlHost14 = new Easy_HVSR.PanelControlHost();
            this.inputLabel14 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost15 = new Easy_HVSR.PanelControlHost();
            this.panelControlHost16 = new Easy_HVSR.PanelControlHost();
            this.inputLabel12 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost11 = new Easy_HVSR.PanelControlHost();
            this.panelControlHost12 = new Easy_HVSR.PanelControlHost();
            this.inputLabel9 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost9 = new Easy_HVSR.PanelControlHost();
            this.panelControlHost10 = new Easy_HVSR.PanelControlHost();
            this.inputLabel15 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost17 = new Easy_HVSR.PanelControlHost();
            this.panelControlHost18 = new Easy_HVSR.PanelControlHost();
            this.inputLabel8 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost7 = new Easy_HVSR.PanelControlHost();
            this.panelControlHost8 = new Easy_HVSR.PanelControlHost();
            this.inputLabel16 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost19 = new Easy_HVSR.PanelControlHost();
            this.panelControlHost20 = new Easy_HVSR.PanelControlHost();
            this.inputLabel17 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost21 = new Easy_HVSR.PanelControlHost();
            this.panelControlHost22 = new Easy_HVSR.PanelControlHost();
            this.inputLabel18 = new C1.Win.InputPanel.InputLabel();
            this.panelControlHost23 = new Easy_HVSR.PanelControlHost();
            this.panelControlHost24 = new Easy_HVSR.PanelControlHost();
            this.inputLabel11 = new C1.Win.InputPanel.InputLabel();
            this.inputComboBoxStaz = new C1.Win.InputPanel.InputComboBox();
            this.inputLabel10 = new C1.Win.InputPanel.InputLabel();
            this.inputComboBoxDir = new C1.Win.InputPanel.InputComboBox();
            this.treeViewGenere = new System.Windows.Forms.TreeView();
            this.panel3 = new System.Windows.Forms.Panel();
            this.label1 = new System.Windows.Forms.Label();
            this.tableLayoutPanel1.SuspendLayout();
            this.panelDescrizione.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.c1ButtonAnnulla)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1ButtonOK)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel1)).BeginInit();
            this.panel3.SuspendLayout();
            this.SuspendLayout();
            // 
            // colorDialog1
            // 
            this.colorDialog1.AnyColor = true;
            // 
            // tableLayoutPanel1
            // 
            this.tableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(241)))), ((int)(((byte)(241)))), ((int)(((byte)(241)))));
            this.tableLayoutPanel1.ColumnCount = 2;
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0F));
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanel1.Controls.Add(this.panelDescrizione, 1, 0);
            this.tableLayoutPanel1.Controls.Add(this.panel2, 0, 2);
            this.tableLayoutPanel1.Controls.Add(this.c1InputPanel1, 1, 1);
            this.tableLayoutPanel1.Controls.Add(this.treeViewGenere, 0, 1);
            this.tableLayoutPanel1.Controls.Add(this.panel3, 0, 0);
            this.tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.tableLayoutPanel1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(68)))), ((int)(((byte)(68)))));
            this.tableLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel1.Margin = new System.Windows.Forms.Padding(4);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 3;
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10F));
            this.tableLayoutPanel1.Size = new System.Drawing.Size(519, 788);
            this.tableLayoutPanel1.TabIndex = 0;
            // 
            // panelDescrizione
            // 
            this.panelDescrizione.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(241)))), ((int)(((byte)(241)))), ((int)(((byte)(241)))));
            this.panelDescrizione.Controls.Add(this.labelDescrizione);
            this.panelDescrizione.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelDescrizione.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.panelDescrizione.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(68)))), ((int)(((byte)(68)))));
            this.panelDescrizione.Location = new System.Drawing.Point(4, 4);
            this.panelDescrizione.Margin = new System.Windows.Forms.Padding(4);
            this.panelDescrizione.Name = "panelDescrizione";
            this.panelDescrizione.Size = new System.Drawing.Size(511, 110);
            this.panelDescrizione.TabIndex = 0;
            // 
            // labelDescrizione
            // 
            this.labelDescrizione.AutoSize = true;
            this.labelDescrizione.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(241)))), ((int)(((byte)(241)))), ((int)(((byte)(241)))));
            this.labelDescrizione.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.labelDescrizione.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(68)))), ((int)(((byte)(68)))));
            this.labelDescrizione.Location = new System.Drawing.Point(9, 14);
            this.labelDescrizione.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.labelDescrizione.MaximumSize = new System.Drawing.Size(457, 0);
            this.labelDescrizione.Name = "labelDescrizione";
            this.labelDescrizione.Size = new System.Drawing.Size(35, 13);
            this.labelDescrizione.TabIndex = 1;
            this.labelDescrizione.Text = "label2";
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(241)))), ((int)(((byte)(241)))), ((int)(((byte)(241)))));
            this.tableLayoutPanel1.SetColumnSpan(this.panel2, 2);
            this.panel2.Controls.Add(this.c1ButtonAnnulla);
            this.panel2.Controls.Add(this.c1ButtonOK);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.panel2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(68)))), ((int)(((byte)(68)))));
            this.panel2.Location = new System.Drawing.Point(4, 713);
            this.panel2.Margin = new System.Windows.Forms.Padding(4);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(511, 71);
            this.panel2.TabIndex = 2;
            // 
            // c1ButtonAnnulla
            // 
            this.c1ButtonAnnulla.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.c1ButtonAnnulla.Location = new System.Drawing.Point(373, 17);
            this.c1ButtonAnnulla.Margin = new System.Windows.Forms.Padding(4);
            this.c1ButtonAnnulla.Name = "c1ButtonAnnulla";
            this.c1ButtonAnnulla.Size = new System.Drawing.Size(100, 28);
            this.c1ButtonAnnulla.TabIndex = 1;
            this.c1ButtonAnnulla.Text = "Annulla";
            this.c1ButtonAnnulla.Click += new System.EventHandler(this.c1ButtonAnnulla_Click);
            // 
            // c1ButtonOK
            // 
            this.c1ButtonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.c1ButtonOK.Location = new System.Drawing.Point(251, 17);
            this.c1ButtonOK.Margin = new System.Windows.Forms.Padding(4);
            this.c1ButtonOK.Name = "c1ButtonOK";
            this.c1ButtonOK.Size = new System.Drawing.Size(100, 28);
            this.c1ButtonOK.TabIndex = 0;
            this.c1ButtonOK.Text = "OK";
            this.c1ButtonOK.Click += new System.EventHandler(this.c1ButtonOK_Click);
            // 
            // c1InputPanel1
            // 
            this.c1InputPanel1.AutoSizeElement = C1.Framework.AutoSizeElement.Both;
            this.c1InputPanel1.DesignScaleFactor = 1.282051F;
            this.c1InputPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.c1InputPanel1.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.c1InputPanel1.Items.AddRange(new C1.Win.InputPanel.InputComponent[] {
            this.inputGroupHeader1,
            this.inputLabel1,
            this.inputNumericBoxRecenti,
            this.inputLabel2,
            this.inputNumericBoxUndo,
            this.inputGroupHeader2,
            this.inputLabel5,
            this.inputLabel6,
            this.panelControlHost3,
            this.inputLabel7,
            this.panelControlHost4,
            this.inputLabel3,
            this.panelControlHost2,
            this.panelControlHost1,
            this.inputLabel4,
            this.panelControlHost5,
            this.panelControlHost6,
            this.inputLabel13,
            this.panelControlHost13,
            this.panelControlHost14,
            this.inputLabel14,
            this.panelControlHost15,
            this.panelControlHost16,
            this.inputLabel12,
            this.panelControlHost11,
            this.panelControlHost12,
            this.inputLabel9,
            this.panelControlHost9,
            this.panelControlHost10,
            this.inputLabel15,
            this.panelControlHost17,
            this.panelControlHost18,
            this.inputLabel8,
            this.panelControlHost7,
            this.panelControlHost8,
            this.inputLabel16,
            this.panelControlHost19,
            this.panelControlHost20,
            this.inputLabel17,
            this.panelControlHost21,
            this.panelControlHost22,
            this.inputLabel18,
            this.panelControlHost23,
            this.panelControlHost24,
            this.inputLabel11,
            this.inputComboBoxStaz,
            this.inputLabel10,
            this.inputComboBoxDir});
            this.c1InputPanel1.Location = new System.Drawing.Point(4, 122);
            this.c1InputPanel1.Margin = new System.Windows.Forms.Padding(4);
            this.c1InputPanel1.Name = "c1InputPanel1";
            this.c1InputPanel1.Size = new System.Drawing.Size(511, 583);
            this.c1InputPanel1.TabIndex = 1;
            // 
            // inputGroupHeader1
            // 
            this.inputGroupHeader1.Collapsible = true;
            this.inputGroupHeader1.Name = "inputGroupHeader1";
            this.inputGroupHeader1.Text = "Generale";
            // 
            // inputLabel1
            // 
            this.inputLabel1.Name = "inputLabel1";
            this.inputLabel1.Text = "5145Numero massimo di files recenti:";
            this.inputLabel1.Width = 230;
            // 
            // inputNumericBoxRecenti
            // 
            this.inputNumericBoxRecenti.DecimalPlaces = 0;
            this.inputNumericBoxRecenti.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.inputNumericBoxRecenti.Name = "inputNumericBoxRecenti";
            this.inputNumericBoxRecenti.OutOfRangeErrorText = "\'{0}\' è fuori dall\'intervallo di validità: [{1}, {2}]";
            this.inputNumericBoxRecenti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.inputNumericBoxRecenti.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.inputNumericBoxRecenti.Width = 75;
            this.inputNumericBoxRecenti.Validated += new System.EventHandler(this.inputNumericBoxRecenti_Validated);
            this.inputNumericBoxRecenti.MouseMove += new System.Windows.Forms.MouseEventHandler(this.inputNumericBoxRecenti_MouseMove);
            // 
            // inputLabel2
            // 
            this.inputLabel2.Name = "inputLabel2";
            this.inputLabel2.Text = "5146Numero massimo di undo possibili:";
            this.inputLabel2.Width = 230;
            // 
            // inputNumericBoxUndo
            // 
            this.inputNumericBoxUndo.DecimalPlaces = 0;
            this.inputNumericBoxUndo.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.inputNumericBoxUndo.Name = "inputNumericBoxUndo";
            this.inputNumericBoxUndo.OutOfRangeErrorText = "\'{0}\' è fuori dall\'intervallo di validità: [{1}, {2}]";
            this.inputNumericBoxUndo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.inputNumericBoxUndo.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.inputNumericBoxUndo.Width = 75;
            this.inputNumericBoxUndo.Validated += new System.EventHandler(this.inputNumericBoxUndo_Validated);
            this.inputNumericBoxUndo.MouseMove += new System.Windows.Forms.MouseEventHandler(this.inputNumericBoxUndo_MouseMove);
            // 
            // inputGroupHeader2
            // 
            this.inputGroupHeader2.Collapsible = true;
            this.inputGroupHeader2.Name = "inputGroupHeader2";
            this.inputGroupHeader2.Text = "Grafica";
            // 
            // inputLabel5
            // 
            this.inputLabel5.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel5.Name = "inputLabel5";
            this.inputLabel5.Padding = new System.Windows.Forms.Padding(0, 18, 3, 10);
            this.inputLabel5.Text = "5147Colore traccia/spettro in direzione Nord-Sud:  ";
            // 
            // inputLabel6
            // 
            this.inputLabel6.Break = C1.Win.InputPanel.BreakType.Row;
            this.inputLabel6.Name = "inputLabel6";
            this.inputLabel6.Padding = new System.Windows.Forms.Padding(0, 0, 0, 3);
            this.inputLabel6.Text = "Attuale";
            // 
            // panelControlHost3
            // 
            this.panelControlHost3.BackColor = System.Drawing.Color.Red;
            this.panelControlHost3.Break = C1.Win.InputPanel.BreakType.Column;
            this.panelControlHost3.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost3.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost3.Height = 15;
            this.panelControlHost3.Name = "panelControlHost3";
            this.panelControlHost3.Padding = new System.Windows.Forms.Padding(2, 0, 7, 0);
            this.panelControlHost3.Width = 35;
            this.panelControlHost3.MouseHover += new System.EventHandler(this.panelControlHost4_MouseHover);
            // 
            // inputLabel7
            // 
            this.inputLabel7.Break = C1.Win.InputPanel.BreakType.Row;
            this.inputLabel7.Name = "inputLabel7";
            this.inputLabel7.Padding = new System.Windows.Forms.Padding(1, 0, 0, 3);
            this.inputLabel7.Text = "Nuovo";
            // 
            // panelControlHost4
            // 
            this.panelControlHost4.BackColor = System.Drawing.Color.Red;
            this.panelControlHost4.Break = C1.Win.InputPanel.BreakType.Group;
            this.panelControlHost4.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost4.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost4.Height = 15;
            this.panelControlHost4.Name = "panelControlHost4";
            this.panelControlHost4.Padding = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.panelControlHost4.Text = "1";
            this.panelControlHost4.Width = 30;
            this.panelControlHost4.MouseHover += new System.EventHandler(this.panelControlHost4_MouseHover);
            // 
            // inputLabel3
            // 
            this.inputLabel3.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel3.Name = "inputLabel3";
            this.inputLabel3.Padding = new System.Windows.Forms.Padding(0, 0, 0, 10);
            this.inputLabel3.Text = "5148Colore traccia/spettro in direzione Est-Ovest:  ";
            // 
            // panelControlHost2
            // 
            this.panelControlHost2.BackColor = System.Drawing.Color.Red;
            this.panelControlHost2.Break = C1.Win.InputPanel.BreakType.Column;
            this.panelControlHost2.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost2.Height = 15;
            this.panelControlHost2.Name = "panelControlHost2";
            this.panelControlHost2.Padding = new System.Windows.Forms.Padding(2, 0, 7, 0);
            this.panelControlHost2.Width = 35;
            this.panelControlHost2.MouseHover += new System.EventHandler(this.panelControlHost1_MouseHover);
            // 
            // panelControlHost1
            // 
            this.panelControlHost1.BackColor = System.Drawing.Color.Red;
            this.panelControlHost1.Break = C1.Win.InputPanel.BreakType.Group;
            this.panelControlHost1.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost1.Height = 15;
            this.panelControlHost1.Name = "panelControlHost1";
            this.panelControlHost1.Padding = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.panelControlHost1.Text = "2";
            this.panelControlHost1.Width = 30;
            this.panelControlHost1.MouseHover += new System.EventHandler(this.panelControlHost1_MouseHover);
            // 
            // inputLabel4
            // 
            this.inputLabel4.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel4.Name = "inputLabel4";
            this.inputLabel4.Padding = new System.Windows.Forms.Padding(0, 0, 7, 10);
            this.inputLabel4.Text = "5149Colore traccia/spettro in direzione Verticale:  ";
            // 
            // panelControlHost5
            // 
            this.panelControlHost5.BackColor = System.Drawing.Color.Red;
            this.panelControlHost5.Break = C1.Win.InputPanel.BreakType.Column;
            this.panelControlHost5.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost5.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost5.Height = 15;
            this.panelControlHost5.Name = "panelControlHost5";
            this.panelControlHost5.Padding = new System.Windows.Forms.Padding(2, 0, 7, 0);
            this.panelControlHost5.Width = 35;
            this.panelControlHost5.MouseHover += new System.EventHandler(this.panelControlHost6_MouseHover);
            // 
            // panelControlHost6
            // 
            this.panelControlHost6.BackColor = System.Drawing.Color.Red;
            this.panelControlHost6.Break = C1.Win.InputPanel.BreakType.Group;
            this.panelControlHost6.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost6.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost6.Height = 15;
            this.panelControlHost6.Name = "panelControlHost6";
            this.panelControlHost6.Padding = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.panelControlHost6.Text = "3";
            this.panelControlHost6.Width = 30;
            this.panelControlHost6.MouseHover += new System.EventHandler(this.panelControlHost6_MouseHover);
            // 
            // inputLabel13
            // 
            this.inputLabel13.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel13.Name = "inputLabel13";
            this.inputLabel13.Padding = new System.Windows.Forms.Padding(0, 0, 148, 10);
            this.inputLabel13.Text = "5150Colore finestre:";
            // 
            // panelControlHost13
            // 
            this.panelControlHost13.BackColor = System.Drawing.Color.Red;
            this.panelControlHost13.Break = C1.Win.InputPanel.BreakType.Column;
            this.panelControlHost13.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost13.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost13.Height = 15;
            this.panelControlHost13.Name = "panelControlHost13";
            this.panelControlHost13.Padding = new System.Windows.Forms.Padding(2, 0, 7, 0);
            this.panelControlHost13.Width = 35;
            this.panelControlHost13.MouseHover += new System.EventHandler(this.panelControlHost14_MouseHover);
            // 
            // panelControlHost14
            // 
            this.panelControlHost14.BackColor = System.Drawing.Color.Red;
            this.panelControlHost14.Break = C1.Win.InputPanel.BreakType.Group;
            this.panelControlHost14.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost14.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost14.Height = 15;
            this.panelControlHost14.Name = "panelControlHost14";
            this.panelControlHost14.Padding = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.panelControlHost14.Text = "4";
            this.panelControlHost14.Width = 30;
            this.panelControlHost14.MouseHover += new System.EventHandler(this.panelControlHost14_MouseHover);
            // 
            // inputLabel14
            // 
            this.inputLabel14.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel14.Name = "inputLabel14";
            this.inputLabel14.Padding = new System.Windows.Forms.Padding(0, 0, 90, 10);
            this.inputLabel14.Text = "5151Colore finestra di selezione:";
            // 
            // panelControlHost15
            // 
            this.panelControlHost15.BackColor = System.Drawing.Color.Red;
            this.panelControlHost15.Break = C1.Win.InputPanel.BreakType.Column;
            this.panelControlHost15.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost15.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost15.Height = 15;
            this.panelControlHost15.Name = "panelControlHost15";
            this.panelControlHost15.Padding = new System.Windows.Forms.Padding(2, 0, 7, 0);
            this.panelControlHost15.Width = 35;
            this.panelControlHost15.MouseHover += new System.EventHandler(this.panelControlHost16_MouseHover);
            // 
            // panelControlHost16
            // 
            this.panelControlHost16.BackColor = System.Drawing.Color.Red;
            this.panelControlHost16.Break = C1.Win.InputPanel.BreakType.Group;
            this.panelControlHost16.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost16.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost16.Height = 15;
            this.panelControlHost16.Name = "panelControlHost16";
            this.panelControlHost16.Padding = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.panelControlHost16.Text = "5";
            this.panelControlHost16.Width = 30;
            this.panelControlHost16.MouseHover += new System.EventHandler(this.panelControlHost16_MouseHover);
            // 
            // inputLabel12
            // 
            this.inputLabel12.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel12.Name = "inputLabel12";
            this.inputLabel12.Padding = new System.Windows.Forms.Padding(0, 0, 24, 10);
            this.inputLabel12.Text = "5152Colore della finestra durante la selezione:";
            // 
            // panelControlHost11
            // 
            this.panelControlHost11.BackColor = System.Drawing.Color.Red;
            this.panelControlHost11.Break = C1.Win.InputPanel.BreakType.Column;
            this.panelControlHost11.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost11.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost11.Height = 15;
            this.panelControlHost11.Name = "panelControlHost11";
            this.panelControlHost11.Padding = new System.Windows.Forms.Padding(2, 0, 7, 0);
            this.panelControlHost11.Width = 35;
            this.panelControlHost11.MouseHover += new System.EventHandler(this.panelControlHost12_MouseHover);
            // 
            // panelControlHost12
            // 
            this.panelControlHost12.BackColor = System.Drawing.Color.Red;
            this.panelControlHost12.Break = C1.Win.InputPanel.BreakType.Group;
            this.panelControlHost12.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost12.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost12.Height = 15;
            this.panelControlHost12.Name = "panelControlHost12";
            this.panelControlHost12.Padding = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.panelControlHost12.Text = "6";
            this.panelControlHost12.Width = 30;
            this.panelControlHost12.MouseHover += new System.EventHandler(this.panelControlHost12_MouseHover);
            // 
            // inputLabel9
            // 
            this.inputLabel9.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel9.Name = "inputLabel9";
            this.inputLabel9.Padding = new System.Windows.Forms.Padding(0, 0, 47, 10);
            this.inputLabel9.Text = "5153Colore curva rapporto spettrale H/V:";
            // 
            // panelControlHost9
            // 
            this.panelControlHost9.BackColor = System.Drawing.Color.Red;
            this.panelControlHost9.Break = C1.Win.InputPanel.BreakType.Column;
            this.panelControlHost9.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost9.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost9.Height = 15;
            this.panelControlHost9.Name = "panelControlHost9";
            this.panelControlHost9.Padding = new System.Windows.Forms.Padding(2, 0, 7, 0);
            this.panelControlHost9.Width = 35;
            this.panelControlHost9.MouseHover += new System.EventHandler(this.panelControlHost10_MouseHover);
            // 
            // panelControlHost10
            // 
            this.panelControlHost10.BackColor = System.Drawing.Color.Red;
            this.panelControlHost10.Break = C1.Win.InputPanel.BreakType.Group;
            this.panelControlHost10.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost10.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost10.Height = 15;
            this.panelControlHost10.Name = "panelControlHost10";
            this.panelControlHost10.Padding = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.panelControlHost10.Text = "7";
            this.panelControlHost10.Width = 30;
            this.panelControlHost10.MouseHover += new System.EventHandler(this.panelControlHost10_MouseHover);
            // 
            // inputLabel15
            // 
            this.inputLabel15.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel15.Name = "inputLabel15";
            this.inputLabel15.Padding = new System.Windows.Forms.Padding(0, 0, 66, 10);
            this.inputLabel15.Text = "5154Colore curve intervallo di fiducia:";
            // 
            // panelControlHost17
            // 
            this.panelControlHost17.BackColor = System.Drawing.Color.Red;
            this.panelControlHost17.Break = C1.Win.InputPanel.BreakType.Column;
            this.panelControlHost17.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost17.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost17.Height = 15;
            this.panelControlHost17.Name = "panelControlHost17";
            this.panelControlHost17.Padding = new System.Windows.Forms.Padding(2, 0, 7, 0);
            this.panelControlHost17.Width = 35;
            this.panelControlHost17.MouseHover += new System.EventHandler(this.panelControlHost18_MouseHover);
            // 
            // panelControlHost18
            // 
            this.panelControlHost18.BackColor = System.Drawing.Color.Red;
            this.panelControlHost18.Break = C1.Win.InputPanel.BreakType.Group;
            this.panelControlHost18.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost18.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost18.Height = 15;
            this.panelControlHost18.Name = "panelControlHost18";
            this.panelControlHost18.Padding = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.panelControlHost18.Text = "8";
            this.panelControlHost18.Width = 30;
            this.panelControlHost18.MouseHover += new System.EventHandler(this.panelControlHost18_MouseHover);
            // 
            // inputLabel8
            // 
            this.inputLabel8.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel8.Name = "inputLabel8";
            this.inputLabel8.Padding = new System.Windows.Forms.Padding(0, 0, 98, 10);
            this.inputLabel8.Text = "5155Colore curva dell\'ellitticità:";
            // 
            // panelControlHost7
            // 
            this.panelControlHost7.BackColor = System.Drawing.Color.Red;
            this.panelControlHost7.Break = C1.Win.InputPanel.BreakType.Column;
            this.panelControlHost7.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost7.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost7.Height = 15;
            this.panelControlHost7.Name = "panelControlHost7";
            this.panelControlHost7.Padding = new System.Windows.Forms.Padding(2, 0, 7, 0);
            this.panelControlHost7.Width = 35;
            this.panelControlHost7.MouseHover += new System.EventHandler(this.panelControlHost8_MouseHover);
            // 
            // panelControlHost8
            // 
            this.panelControlHost8.BackColor = System.Drawing.Color.Red;
            this.panelControlHost8.Break = C1.Win.InputPanel.BreakType.Group;
            this.panelControlHost8.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost8.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost8.Height = 15;
            this.panelControlHost8.Name = "panelControlHost8";
            this.panelControlHost8.Padding = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.panelControlHost8.Text = "9";
            this.panelControlHost8.Width = 30;
            this.panelControlHost8.MouseHover += new System.EventHandler(this.panelControlHost8_MouseHover);
            // 
            // inputLabel16
            // 
            this.inputLabel16.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel16.Name = "inputLabel16";
            this.inputLabel16.Padding = new System.Windows.Forms.Padding(0, 0, 42, 10);
            this.inputLabel16.Text = "5156Colore curve ellitticità modelli ulteriori:";
            // 
            // panelControlHost19
            // 
            this.panelControlHost19.BackColor = System.Drawing.Color.Red;
            this.panelControlHost19.Break = C1.Win.InputPanel.BreakType.Column;
            this.panelControlHost19.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost19.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost19.Height = 15;
            this.panelControlHost19.Name = "panelControlHost19";
            this.panelControlHost19.Padding = new System.Windows.Forms.Padding(2, 0, 7, 0);
            this.panelControlHost19.Width = 35;
            // 
            // panelControlHost20
            // 
            this.panelControlHost20.BackColor = System.Drawing.Color.Red;
            this.panelControlHost20.Break = C1.Win.InputPanel.BreakType.Group;
            this.panelControlHost20.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost20.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost20.Height = 15;
            this.panelControlHost20.Name = "panelControlHost20";
            this.panelControlHost20.Padding = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.panelControlHost20.Text = "10";
            this.panelControlHost20.Width = 30;
            this.panelControlHost20.MouseHover += new System.EventHandler(this.panelControlHost20_MouseHover);
            // 
            // inputLabel17
            // 
            this.inputLabel17.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel17.Name = "inputLabel17";
            this.inputLabel17.Padding = new System.Windows.Forms.Padding(0, 0, 73, 10);
            this.inputLabel17.Text = "5157Colore del profilo delle velocità:";
            // 
            // panelControlHost21
            // 
            this.panelControlHost21.BackColor = System.Drawing.Color.Red;
            this.panelControlHost21.Break = C1.Win.InputPanel.BreakType.Column;
            this.panelControlHost21.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost21.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost21.Height = 15;
            this.panelControlHost21.Name = "panelControlHost21";
            this.panelControlHost21.Padding = new System.Windows.Forms.Padding(2, 0, 7, 0);
            this.panelControlHost21.Width = 35;
            // 
            // panelControlHost22
            // 
            this.panelControlHost22.BackColor = System.Drawing.Color.Red;
            this.panelControlHost22.Break = C1.Win.InputPanel.BreakType.Group;
            this.panelControlHost22.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost22.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost22.Height = 15;
            this.panelControlHost22.Name = "panelControlHost22";
            this.panelControlHost22.Padding = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.panelControlHost22.Text = "11";
            this.panelControlHost22.Width = 30;
            this.panelControlHost22.MouseHover += new System.EventHandler(this.panelControlHost22_MouseHover);
            // 
            // inputLabel18
            // 
            this.inputLabel18.Break = C1.Win.InputPanel.BreakType.Column;
            this.inputLabel18.Name = "inputLabel18";
            this.inputLabel18.Padding = new System.Windows.Forms.Padding(0, 0, 71, 10);
            this.inputLabel18.Text = "5158Colore riempimento stratigrafia:";
            // 
            // panelControlHost23
            // 
            this.panelControlHost23.BackColor = System.Drawing.Color.Red;
            this.panelControlHost23.Break = C1.Win.InputPanel.BreakType.Column;
            this.panelControlHost23.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost23.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost23.Height = 15;
            this.panelControlHost23.Name = "panelControlHost23";
            this.panelControlHost23.Padding = new System.Windows.Forms.Padding(2, 0, 7, 0);
            this.panelControlHost23.Width = 35;
            // 
            // panelControlHost24
            // 
            this.panelControlHost24.BackColor = System.Drawing.Color.Red;
            this.panelControlHost24.Break = C1.Win.InputPanel.BreakType.Group;
            this.panelControlHost24.Font = new System.Drawing.Font("Tahoma", 8.25F);
            this.panelControlHost24.ForeColor = System.Drawing.SystemColors.ControlText;
            this.panelControlHost24.Height = 15;
            this.panelControlHost24.Name = "panelControlHost24";
            this.panelControlHost24.Padding = new System.Windows.Forms.Padding(2, 0, 2, 0);
            this.panelControlHost24.Text = "12";
            this.panelControlHost24.Width = 30;
            this.panelControlHost24.MouseHover += new System.EventHandler(this.panelControlHost24_MouseHover);
            // 
            // inputLabel11
            // 
            this.inputLabel11.Name = "inputLabel11";
            this.inputLabel11.Padding = new System.Windows.Forms.Padding(0, 0, 97, 0);
            this.inputLabel11.Text = "5159Mappa colori stazionarietà:  ";
            // 
            // inputComboBoxStaz
            // 
            this.inputComboBoxStaz.DropDownStyle = C1.Win.InputPanel.InputComboBoxStyle.DropDownList;
            this.inputComboBoxStaz.Name = "inputComboBoxStaz";
            this.inputComboBoxStaz.Width = 75;
            this.inputComboBoxStaz.SelectedIndexChanged += new System.EventHandler(this.inputComboBoxStaz_SelectedIndexChanged);
            this.inputComboBoxStaz.MouseMove += new System.Windows.Forms.MouseEventHandler(this.inputComboBoxStaz_MouseMove);
            // 
            // inputLabel10
            // 
            this.inputLabel10.Name = "inputLabel10";
            this.inputLabel10.Padding = new System.Windows.Forms.Padding(0, 0, 102, 0);
            this.inputLabel10.Text = "5333Mappa colori direzionalità:  ";
            // 
            // inputComboBoxDir
            // 
            this.inputComboBoxDir.DropDownStyle = C1.Win.InputPanel.InputComboBoxStyle.DropDownList;
            this.inputComboBoxDir.Name = "inputComboBoxDir";
            this.inputComboBoxDir.Width = 75;
            this.inputComboBoxDir.SelectedIndexChanged += new System.EventHandler(this.inputComboBoxDir_SelectedIndexChanged);
            this.inputComboBoxDir.MouseMove += new System.Windows.Forms.MouseEventHandler(this.inputComboBoxDir_MouseMove);
            // 
            // treeViewGenere
            // 
            this.treeViewGenere.BackColor = System.Drawing.Color.White;
            this.treeViewGenere.Dock = System.Windows.Forms.DockStyle.Fill;
            this.treeViewGenere.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.treeViewGenere.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(68)))), ((int)(((byte)(68)))));
            this.treeViewGenere.LineColor = System.Drawing.Color.FromArgb(((int)(((byte)(165)))), ((int)(((byte)(172)))), ((int)(((byte)(181)))));
            this.treeViewGenere.Location = new System.Drawing.Point(4, 122);
            this.treeViewGenere.Margin = new System.Windows.Forms.Padding(4);
            this.treeViewGenere.Name = "treeViewGenere";
            treeNode1.Name = "NodoGenerale";
            treeNode1.Text = "Generale";
            treeNode2.Name = "NodoGrafica";
            treeNode2.Text = "Grafica";
            this.treeViewGenere.Nodes.AddRange(new System.Windows.Forms.TreeNode[] {
            treeNode1,
            treeNode2});
            this.treeViewGenere.Size = new System.Drawing.Size(1, 583);
            this.treeViewGenere.TabIndex = 3;
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(241)))), ((int)(((byte)(241)))), ((int)(((byte)(241)))));
            this.panel3.Controls.Add(this.label1);
            this.panel3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.panel3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(68)))), ((int)(((byte)(68)))));
            this.panel3.Location = new System.Drawing.Point(4, 4);
            this.panel3.Margin = new System.Windows.Forms.Padding(4);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(1, 110);
            this.panel3.TabIndex = 4;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(241)))), ((int)(((byte)(241)))), ((int)(((byte)(241)))));
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(68)))), ((int)(((byte)(68)))), ((int)(((byte)(68)))));
            this.label1.Location = new System.Drawing.Point(39, 25);
            this.label1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(35, 13);
            this.label1.TabIndex = 0;
            this.label1.Text = "label1";
            // 
            // fOpzioni
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(519, 788);
            this.Controls.Add(this.tableLayoutPanel1);
            this.Margin = new System.Windows.Forms.Padding(4);
            this.Name = "fOpzioni";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "741";
            this.Text = "Opzioni";
            this.TopMost = true;
            this.Load += new System.EventHandler(this.fOpzioni_Load);
            this.HelpRequested += new System.Windows.Forms.HelpEventHandler(this.fOpzioni_HelpRequested);
            this.tableLayoutPanel1.ResumeLayout(false);
            this.panelDescrizione.ResumeLayout(false);
            this.panelDescrizione.PerformLayout();
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.c1ButtonAnnulla)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1ButtonOK)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.c1InputPanel1)).EndInit();
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.ColorDialog colorDialog1;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
        private System.Windows.Forms.Panel panelDescrizione;
        private System.Windows.Forms.Label labelDescrizione;
        private System.Windows.Forms.Panel panel2;
        private C1.Win.Input.C1Button c1ButtonAnnulla;
        private C1.Win.Input.C1Button c1ButtonOK;
        private C1.Win.InputPanel.C1InputPanel c1InputPanel1;
        
        private C1.Win.InputPanel.InputLabel inputLabel1;
        private C1.Win.InputPanel.InputNumericBox inputNumericBoxRecenti;
        private C1.Win.InputPanel.InputLabel inputLabel2;
        private C1.Win.InputPanel.InputNumericBox inputNumericBoxUndo;
        private C1.Win.InputPanel.InputGroupHeader inputGroupHeader1;
        private C1.Win.InputPanel.InputGroupHeader inputGroupHeader2;
        private System.Windows.Forms.TreeView treeViewGenere;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.Label label1;
        private C1.Win.InputPanel.InputLabel inputLabel11;
        private C1.Win.InputPanel.InputComboBox inputComboBoxStaz;
        private C1.Win.InputPanel.InputLabel inputLabel10;
        private C1.Win.InputPanel.InputComboBox inputComboBoxDir;
        private PanelControlHost panelControlHost1;
        private C1.Win.InputPanel.InputLabel inputLabel5;
        private C1.Win.InputPanel.InputLabel inputLabel6;
        private PanelControlHost panelControlHost3;
        private C1.Win.InputPanel.InputLabel inputLabel7;
        private PanelControlHost panelControlHost4;
        private C1.Win.InputPanel.InputLabel inputLabel3;
        private PanelControlHost panelControlHost2;
        private C1.Win.InputPanel.InputLabel inputLabel4;
        private PanelControlHost panelControlHost5;
        private PanelControlHost panelControlHost6;
        private C1.Win.InputPanel.InputLabel inputLabel13;
        private PanelControlHost panelControlHost13;
        private PanelControlHost panelControlHost14;
        private C1.Win.InputPanel.InputLabel inputLabel14;
        private PanelControlHost panelControlHost15;
        private PanelControlHost panelControlHost16;
        private C1.Win.InputPanel.InputLabel inputLabel12;
        private PanelControlHost panelControlHost11;
        private PanelControlHost panelControlHost12;
        private C1.Win.InputPanel.InputLabel inputLabel9;
        private PanelControlHost panelControlHost9;
        private PanelControlHost panelControlHost10;
        private C1.Win.InputPanel.InputLabel inputLabel8;
        private PanelControlHost panelControlHost7;
        private PanelControlHost panelControlHost8;
        private C1.Win.InputPanel.InputLabel inputLabel15;
        private PanelControlHost panelControlHost17;
        private PanelControlHost panelControlHost18;
        private C1.Win.InputPanel.InputLabel inputLabel16;
        private PanelControlHost panelControlHost19;
        private PanelControlHost panelControlHost20;
        private C1.Win.InputPanel.InputLabel inputLabel18;
        private PanelControlHost panelControlHost23;
        private PanelControlHost panelControlHost24;
        private C1.Win.InputPanel.InputLabel inputLabel17;
        private PanelControlHost panelControlHost21;
        private PanelControlHost panelControlHost22;
    }
}
