/*
 * Shows a dialog that sends one email over SMTP, built from its text boxes, and can attach the
 * file whose path is set through FileName. Texts are translated when the dialog loads. Invia sends
 * the message and closes the dialog with OK, and Annulla closes it with Cancel. If the send fails,
 * the dialog stays open and shows the exception message, so the user can try again. The sender box
 * is read-only and starts empty, so other code must fill it through its internal field.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.Ribbon;
using C1.Win.Input;
using System.Net;
using System.Net.Mail;
using Dormeto.Translation;

namespace Easy_HVSR
{
    public class DialogSendEmail : C1RibbonForm
    {
        string _fileName;
        /// <summary>
        /// Path of the attachment; null or empty means the message is sent without one. It is read
        /// only when Invia is pressed, and nothing here copies it into C1TextBoxFile.
        /// </summary>
        public string FileName
        {
            get { return _fileName; }
            set { _fileName = value; }
        }

        private System.ComponentModel.IContainer components;
        internal TableLayoutPanel TableLayoutPanel2;
        internal Label Label4;
        internal C1TextBox C1TextBoxOggetto;
        internal Label Label2;
        internal Label Label1;
        internal C1TextBox C1TextBoxA;
        internal Label Label3;
        internal C1TextBox C1TextBoxFile;
        internal C1TextBox C1TextBoxCorpo;
        internal C1TextBox C1TextBoxDa;
        internal Panel Panel1;
        internal C1Button C1ButtonInvia;
        internal C1Button C1ButtonAnnulla;

        public DialogSendEmail()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Runs the translation over the whole form once it loads, so labels and buttons show their
        /// translated text.
        /// </summary>
        private void DialogSendEmail_Load(object sender, EventArgs e)
        {
            ClassTranslate.Translate().translateForm(this);
        }

        private void C1ButtonInvia_Click(object sender, EventArgs e)
        {
            SmtpClient mailClient = null;
            MailMessage msgMail = null;
            try
            {
                mailClient = new SmtpClient();
                msgMail = new MailMessage();

                // The account comes from the environment, not from the program, and goes over TLS.
                mailClient.Credentials = new NetworkCredential(Environment.GetEnvironmentVariable("EASYHVSR_SMTP_USER"), Environment.GetEnvironmentVariable("EASYHVSR_SMTP_PASSWORD"));
                mailClient.Port = 25;
                mailClient.Host = "mail.vendor.example";
                mailClient.EnableSsl = true;

                // MailAddress throws on empty or malformed text, for example an unfilled sender
                // box; the catch below reports it and nothing is sent.
                msgMail.From = new MailAddress(C1TextBoxDa.Text);
                msgMail.To.Add(C1TextBoxA.Text);
                msgMail.Subject = C1TextBoxOggetto.Text;
                msgMail.Body = C1TextBoxCorpo.Text;

                // Creating the Attachment opens the file, so a missing path fails here, before any
                // connection is made.
                if (!string.IsNullOrEmpty(_fileName))
                    msgMail.Attachments.Add(new Attachment(_fileName));

                mailClient.Send(msgMail);

                MessageBox.Show("Email inviata correttamente", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information);

                // ShowDialog's caller gets OK only after Send has returned without throwing.
                DialogResult = DialogResult.OK;
                this.Close();
            }
            catch (Exception ex)
            {
                MessageBox.Show("Errore nell'invio della email. " + ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            finally
            {
                // Runs on both paths; disposing the message also releases the attachment's file.
                // The null checks cover a constructor that threw.
                if (msgMail != null)
                    msgMail.Dispose();
                if (mailClient != null)
                    mailClient.Dispose();
            }
        }

        /// <summary>
        /// Closes without sending and reports Cancel to the caller.
        /// </summary>
        private void C1ButtonAnnulla_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            this.Close();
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
            TableLayoutPanel2 = new TableLayoutPanel();
            Label4 = new Label();
            C1TextBoxOggetto = new C1TextBox();
            Label2 = new Label();
            Label1 = new Label();
            C1TextBoxA = new C1TextBox();
            Label3 = new Label();
            C1TextBoxFile = new C1TextBox();
            C1TextBoxCorpo = new C1TextBox();
            C1TextBoxDa = new C1TextBox();
            Panel1 = new Panel();
            C1ButtonInvia = new C1Button();
            C1ButtonAnnulla = new C1Button();
            TableLayoutPanel2.SuspendLayout();
            ((ISupportInitialize)C1TextBoxOggetto).BeginInit();
            ((ISupportInitialize)C1TextBoxA).BeginInit();
            ((ISupportInitialize)C1TextBoxFile).BeginInit();
            ((ISupportInitialize)C1TextBoxCorpo).BeginInit();
            ((ISupportInitialize)C1TextBoxDa).BeginInit();
            Panel1.SuspendLayout();
            ((ISupportInitialize)C1ButtonInvia).BeginInit();
            ((ISupportInitialize)C1ButtonAnnulla).BeginInit();
            SuspendLayout();
            // 
            // TableLayoutPanel2
            // 
            TableLayoutPanel2.BackColor = Color.FromArgb(241, 241, 241);
            TableLayoutPanel2.ColumnCount = 2;
            TableLayoutPanel2.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 90F));
            TableLayoutPanel2.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100F));
            TableLayoutPanel2.Controls.Add(Label4, 0, 0);
            TableLayoutPanel2.Controls.Add(C1TextBoxOggetto, 1, 2);
            TableLayoutPanel2.Controls.Add(Label2, 0, 2);
            TableLayoutPanel2.Controls.Add(Label1, 0, 1);
            TableLayoutPanel2.Controls.Add(C1TextBoxA, 1, 1);
            TableLayoutPanel2.Controls.Add(Label3, 0, 3);
            TableLayoutPanel2.Controls.Add(C1TextBoxFile, 1, 3);
            TableLayoutPanel2.Controls.Add(C1TextBoxCorpo, 0, 4);
            TableLayoutPanel2.Controls.Add(C1TextBoxDa, 1, 0);
            TableLayoutPanel2.Dock = DockStyle.Fill;
            TableLayoutPanel2.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            TableLayoutPanel2.ForeColor = Color.FromArgb(68, 68, 68);
            TableLayoutPanel2.Location = new Point(0, 0);
            TableLayoutPanel2.Margin = new Padding(4);
            TableLayoutPanel2.Name = "TableLayoutPanel2";
            TableLayoutPanel2.RowCount = 7;
            TableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 29F));
            TableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 29F));
            TableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 29F));
            TableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 29F));
            TableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 29F));
            TableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 23F));
            TableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 23F));
            TableLayoutPanel2.RowStyles.Add(new RowStyle(SizeType.Absolute, 23F));
            TableLayoutPanel2.Size = new Size(576, 468);
            TableLayoutPanel2.TabIndex = 5;
            // 
            // Label4
            // 
            Label4.AutoSize = true;
            Label4.BackColor = Color.FromArgb(241, 241, 241);
            Label4.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            Label4.ForeColor = Color.FromArgb(68, 68, 68);
            Label4.Location = new Point(4, 7);
            Label4.Margin = new Padding(4, 7, 4, 0);
            Label4.Name = "Label4";
            Label4.Size = new Size(24, 13);
            Label4.TabIndex = 9;
            Label4.Tag = "5481";
            Label4.Text = "Da:";
            // 
            // C1TextBoxOggetto
            // 
            C1TextBoxOggetto.Dock = DockStyle.Fill;
            C1TextBoxOggetto.Location = new Point(93, 61);
            C1TextBoxOggetto.Name = "C1TextBoxOggetto";
            C1TextBoxOggetto.Size = new Size(480, 21);
            C1TextBoxOggetto.TabIndex = 3;
            C1TextBoxOggetto.Value = "";
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.BackColor = Color.FromArgb(241, 241, 241);
            Label2.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            Label2.ForeColor = Color.FromArgb(68, 68, 68);
            Label2.Location = new Point(4, 65);
            Label2.Margin = new Padding(4, 7, 4, 0);
            Label2.Name = "Label2";
            Label2.Size = new Size(48, 13);
            Label2.TabIndex = 4;
            Label2.Tag = "5483";
            Label2.Text = "Oggetto:";
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.BackColor = Color.FromArgb(241, 241, 241);
            Label1.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            Label1.ForeColor = Color.FromArgb(68, 68, 68);
            Label1.Location = new Point(4, 36);
            Label1.Margin = new Padding(4, 7, 4, 0);
            Label1.Name = "Label1";
            Label1.Size = new Size(17, 13);
            Label1.TabIndex = 2;
            Label1.Tag = "5482";
            Label1.Text = "A:";
            // 
            // C1TextBoxA
            // 
            C1TextBoxA.Dock = DockStyle.Fill;
            C1TextBoxA.Location = new Point(93, 32);
            C1TextBoxA.Name = "C1TextBoxA";
            C1TextBoxA.ReadOnly = true;
            C1TextBoxA.Size = new Size(480, 21);
            C1TextBoxA.TabIndex = 2;
            C1TextBoxA.Value = "support@vendor.example";
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.BackColor = Color.FromArgb(241, 241, 241);
            Label3.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            Label3.ForeColor = Color.FromArgb(68, 68, 68);
            Label3.Location = new Point(4, 94);
            Label3.Margin = new Padding(4, 7, 4, 0);
            Label3.Name = "Label3";
            Label3.Size = new Size(48, 13);
            Label3.TabIndex = 6;
            Label3.Tag = "5484";
            Label3.Text = "Allegato:";
            // 
            // C1TextBoxFile
            // 
            C1TextBoxFile.Dock = DockStyle.Fill;
            C1TextBoxFile.Location = new Point(93, 90);
            C1TextBoxFile.Name = "C1TextBoxFile";
            C1TextBoxFile.ReadOnly = true;
            C1TextBoxFile.Size = new Size(480, 21);
            C1TextBoxFile.TabIndex = 4;
            C1TextBoxFile.Value = "";
            // 
            // C1TextBoxCorpo
            // 
            C1TextBoxCorpo.AutoSize = false;
            TableLayoutPanel2.SetColumnSpan(C1TextBoxCorpo, 2);
            C1TextBoxCorpo.Dock = DockStyle.Fill;
            C1TextBoxCorpo.Location = new Point(3, 119);
            C1TextBoxCorpo.Multiline = true;
            C1TextBoxCorpo.Name = "C1TextBoxCorpo";
            TableLayoutPanel2.SetRowSpan(C1TextBoxCorpo, 3);
            C1TextBoxCorpo.ScrollBars = ScrollBars.Vertical;
            C1TextBoxCorpo.Size = new Size(570, 346);
            C1TextBoxCorpo.TabIndex = 5;
            C1TextBoxCorpo.Value = "";
            // 
            // C1TextBoxDa
            // 
            C1TextBoxDa.Dock = DockStyle.Fill;
            C1TextBoxDa.Location = new Point(93, 3);
            C1TextBoxDa.Name = "C1TextBoxDa";
            C1TextBoxDa.ReadOnly = true;
            C1TextBoxDa.Size = new Size(480, 21);
            C1TextBoxDa.TabIndex = 1;
            // 
            // Panel1
            // 
            Panel1.BackColor = Color.FromArgb(241, 241, 241);
            Panel1.Controls.Add(C1ButtonInvia);
            Panel1.Controls.Add(C1ButtonAnnulla);
            Panel1.Dock = DockStyle.Bottom;
            Panel1.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, 0);
            Panel1.ForeColor = Color.FromArgb(68, 68, 68);
            Panel1.Location = new Point(0, 468);
            Panel1.Margin = new Padding(4);
            Panel1.Name = "Panel1";
            Panel1.Size = new Size(576, 35);
            Panel1.TabIndex = 6;
            // 
            // C1ButtonInvia
            // 
            C1ButtonInvia.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            C1ButtonInvia.Location = new Point(409, 4);
            C1ButtonInvia.Name = "C1ButtonInvia";
            C1ButtonInvia.Size = new Size(78, 26);
            C1ButtonInvia.TabIndex = 1;
            C1ButtonInvia.Tag = "5485";
            C1ButtonInvia.Text = "Invia";
            C1ButtonInvia.Click += C1ButtonInvia_Click;
            // 
            // C1ButtonAnnulla
            // 
            C1ButtonAnnulla.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            C1ButtonAnnulla.Location = new Point(495, 4);
            C1ButtonAnnulla.Name = "C1ButtonAnnulla";
            C1ButtonAnnulla.Size = new Size(78, 26);
            C1ButtonAnnulla.TabIndex = 2;
            C1ButtonAnnulla.Tag = "5486";
            C1ButtonAnnulla.Text = "Annulla";
            C1ButtonAnnulla.Click += C1ButtonAnnulla_Click;
            // 
            // DialogSendEmail
            // 
            AutoScaleDimensions = new SizeF(7F, 15F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(576, 503);
            Controls.Add(TableLayoutPanel2);
            Controls.Add(Panel1);
            Margin = new Padding(4);
            Name = "DialogSendEmail";
            ShowIcon = false;
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Invia email";
            Load += DialogSendEmail_Load;
            TableLayoutPanel2.ResumeLayout(false);
            TableLayoutPanel2.PerformLayout();
            ((ISupportInitialize)C1TextBoxOggetto).EndInit();
            ((ISupportInitialize)C1TextBoxA).EndInit();
            ((ISupportInitialize)C1TextBoxFile).EndInit();
            ((ISupportInitialize)C1TextBoxCorpo).EndInit();
            ((ISupportInitialize)C1TextBoxDa).EndInit();
            Panel1.ResumeLayout(false);
            ((ISupportInitialize)C1ButtonInvia).EndInit();
            ((ISupportInitialize)C1ButtonAnnulla).EndInit();
            ResumeLayout(false);
        }
    }
}
