/*
 * Shows a popup listing error and warning records, read from two semicolon-separated files whose
 * paths come from the owning frmMain. On load it fills its captions from resource strings through
 * FunzioniGlobali, then reads each file line by line into its own read-only rich text box. The
 * reset button deletes both files, empties the boxes and calls back into frmMain. The caller must
 * assign frmBarcode before the form loads, because both loading and resetting read from it.
 */
using System;
using System.Windows.Forms;
using System.IO;

namespace Barcode
{
    /// <summary>
    /// Form popup errori
    /// </summary>
    public class frmReport : System.Windows.Forms.Form
    {
        /// <summary>
        /// Owning form, to be set by the caller before showing; supplies the file paths, the
        /// AG_bLettoreUSB flag and PulisceErrore.
        /// </summary>
        public frmMain frmBarcode;
        private FunzioniGlobali Funzioni;

        #region Controlli
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Label lblErrori;
        private System.Windows.Forms.FolderBrowserDialog fldDirettori;
        /// <summary>
        /// Has no click handler: as a button with DialogResult Cancel that is also the form's
        /// CancelButton, it closes the dialog when clicked or when Escape is pressed.
        /// </summary>
        private System.Windows.Forms.Button btnChiudi;
        private System.Windows.Forms.Label lblAvvisi;
        private System.Windows.Forms.RichTextBox rtbAvvisi;
        private System.Windows.Forms.RichTextBox rtbErrori;
        private System.Windows.Forms.Button btnResetta;
        #endregion


        public frmReport()
        {
            InitializeComponent();
        }

        private void frmReport_Load(object sender, System.EventArgs e)
        {
            string sRitStringa;
            Funzioni = new FunzioniGlobali();
            // Hands the owner to the helper before any resource string is looked up.
            Funzioni.frmMain1 = frmBarcode;

            Funzioni.RisorsaStringa(3738, out sRitStringa);
            // Keeps only the text before the first dash, so "Abc - Def" becomes "Abc ". A dash at
            // position 0, or no dash at all, leaves the whole string as the title.
            int nIndice = sRitStringa.IndexOf("-");
            if (nIndice > 0)
            {
                sRitStringa = sRitStringa.Substring(0, nIndice);
            }
            this.Text = sRitStringa;

            Funzioni.RisorsaStringa(10946, out sRitStringa);
            lblErrori.Text = sRitStringa;

            Funzioni.RisorsaStringa(10972, out sRitStringa);
            lblAvvisi.Text = sRitStringa;

            Funzioni.RisorsaStringa(3842, out sRitStringa);
            btnResetta.Text = sRitStringa;

            Funzioni.RisorsaStringa(7908, out sRitStringa);
            btnChiudi.Text = sRitStringa;

            // The wait cursor stays on while both files are read and is restored further down.
            Cursor.Current = Cursors.WaitCursor;

            // A missing file simply leaves the box empty, with no message.
            if (System.IO.File.Exists(frmBarcode.AG_sFileErrori))
            {
                using (StreamReader sr = new StreamReader(frmBarcode.AG_sFileErrori))
                {
                    String sRiga;
                    while ((sRiga = sr.ReadLine()) != null)
                    {
                        // Fields are joined with three spaces. A line with five or more fields
                        // shows only the first five, "a;b;c" shows as "a   b   c", and a line with
                        // fewer than three fields is skipped.
                        String[] sCampo = sRiga.Split(';');
                        int nCampi = sCampo.GetLength(0);
                        if (nCampi >= 5)
                        {
                            rtbErrori.AppendText(sCampo[0] + "   " + sCampo[1] + "   " + sCampo[2] + "   " + sCampo[3] + "   " + sCampo[4] + "\r\n");
                        }
                        else if (nCampi >= 4)
                        {
                            rtbErrori.AppendText(sCampo[0] + "   " + sCampo[1] + "   " + sCampo[2] + "   " + sCampo[3] + "\r\n");
                        }
                        else if (nCampi >= 3)
                        {
                            rtbErrori.AppendText(sCampo[0] + "   " + sCampo[1] + "   " + sCampo[2] + "\r\n");
                        }
                    }
                }
            }
            if (System.IO.File.Exists(frmBarcode.AG_sFileAvvisi))
            {
                using (StreamReader sr = new StreamReader(frmBarcode.AG_sFileAvvisi))
                {
                    String sRiga;
                    while ((sRiga = sr.ReadLine()) != null)
                    {
                        String[] sCampo = sRiga.Split(';');
                        int nCampi = sCampo.GetLength(0);
                        // Warning lines need at least four fields, and only the first four are
                        // shown; shorter lines are dropped.
                        if (nCampi >= 4)
                        {
                            rtbAvvisi.AppendText(sCampo[0] + "   " + sCampo[1] + "   " + sCampo[2] + "   " + sCampo[3] + "\r\n");
                        }
                    }
                }
            }
            Cursor.Current = Cursors.Default;
            // Keeps the report above other windows while frmBarcode.AG_bLettoreUSB is true.
            if (frmBarcode.AG_bLettoreUSB)
            {
                this.TopMost = true;
            }
            return;
        }

        /// <summary>
        /// Deletes whichever files exist and clears both boxes before notifying the owner, so the
        /// form and the disk agree when PulisceErrore runs.
        /// </summary>
        private void btnResetta_Click(object sender, System.EventArgs e)
        {
            if (System.IO.File.Exists(frmBarcode.AG_sFileErrori))
            {
                System.IO.File.Delete(frmBarcode.AG_sFileErrori);
            }
            if (System.IO.File.Exists(frmBarcode.AG_sFileAvvisi))
            {
                System.IO.File.Delete(frmBarcode.AG_sFileAvvisi);
            }
            rtbErrori.Clear();
            rtbAvvisi.Clear();
            frmBarcode.PulisceErrore();
        }
        

        #region Dispose
        /// <summary>
        /// Liberare le risorse in uso.
        /// </summary>
        /// <param name="disposing">ha valore true se le risorse gestite devono essere eliminate, false in caso contrario.</param>
        protected override void Dispose(bool disposing)
        {
            // The components container is disposed only on explicit disposal, not from a
            // finalizer.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion

        #region Codice generato da Progettazione Windows Form

        /// <summary>
        /// Metodo necessario per il supporto della finestra di progettazione. Non modificare
        /// il contenuto del metodo con l'editor di codice.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmReport));
            this.lblErrori = new System.Windows.Forms.Label();
            this.fldDirettori = new System.Windows.Forms.FolderBrowserDialog();
            this.btnChiudi = new System.Windows.Forms.Button();
            this.lblAvvisi = new System.Windows.Forms.Label();
            this.rtbAvvisi = new System.Windows.Forms.RichTextBox();
            this.rtbErrori = new System.Windows.Forms.RichTextBox();
            this.btnResetta = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lblErrori
            // 
            this.lblErrori.AutoSize = true;
            this.lblErrori.Location = new System.Drawing.Point(16, 11);
            this.lblErrori.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblErrori.Name = "lblErrori";
            this.lblErrori.Size = new System.Drawing.Size(43, 17);
            this.lblErrori.TabIndex = 0;
            this.lblErrori.Text = "Errori";
            // 
            // btnChiudi
            // 
            this.btnChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnChiudi.Location = new System.Drawing.Point(483, 389);
            this.btnChiudi.Margin = new System.Windows.Forms.Padding(4);
            this.btnChiudi.Name = "BtnChiudi";
            this.btnChiudi.Size = new System.Drawing.Size(113, 28);
            this.btnChiudi.TabIndex = 4;
            this.btnChiudi.Text = "Chiudi";
            this.btnChiudi.UseVisualStyleBackColor = true;
            // 
            // lblAvvisi
            // 
            this.lblAvvisi.AutoSize = true;
            this.lblAvvisi.Location = new System.Drawing.Point(16, 194);
            this.lblAvvisi.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblAvvisi.Name = "LblAvvisi";
            this.lblAvvisi.Size = new System.Drawing.Size(44, 17);
            this.lblAvvisi.TabIndex = 2;
            this.lblAvvisi.Text = "Avvisi";
            // 
            // rtbAvvisi
            // 
            this.rtbAvvisi.Location = new System.Drawing.Point(19, 214);
            this.rtbAvvisi.Margin = new System.Windows.Forms.Padding(4);
            this.rtbAvvisi.Name = "RtbAvvisi";
            this.rtbAvvisi.ReadOnly = true;
            this.rtbAvvisi.Size = new System.Drawing.Size(576, 159);
            this.rtbAvvisi.TabIndex = 3;
            this.rtbAvvisi.Text = "";
            this.rtbAvvisi.WordWrap = false;
            // 
            // rtbErrori
            // 
            this.rtbErrori.Location = new System.Drawing.Point(19, 31);
            this.rtbErrori.Margin = new System.Windows.Forms.Padding(4);
            this.rtbErrori.Name = "RtbErrori";
            this.rtbErrori.ReadOnly = true;
            this.rtbErrori.Size = new System.Drawing.Size(576, 159);
            this.rtbErrori.TabIndex = 1;
            this.rtbErrori.Text = "";
            this.rtbErrori.WordWrap = false;
            // 
            // btnResetta
            // 
            this.btnResetta.Location = new System.Drawing.Point(361, 389);
            this.btnResetta.Margin = new System.Windows.Forms.Padding(4);
            this.btnResetta.Name = "BtnResetta";
            this.btnResetta.Size = new System.Drawing.Size(113, 28);
            this.btnResetta.TabIndex = 5;
            this.btnResetta.Text = "Resetta";
            this.btnResetta.UseVisualStyleBackColor = true;
            this.btnResetta.Click += new System.EventHandler(this.btnResetta_Click);
            // 
            // frmReport
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.btnChiudi;
            this.ClientSize = new System.Drawing.Size(612, 432);
            this.Controls.Add(this.btnResetta);
            this.Controls.Add(this.rtbErrori);
            this.Controls.Add(this.rtbAvvisi);
            this.Controls.Add(this.lblAvvisi);
            this.Controls.Add(this.btnChiudi);
            this.Controls.Add(this.lblErrori);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.MaximizeBox = false;
            this.Name = "frmReport";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Riepilogo operazioni";
            this.Load += new System.EventHandler(this.frmReport_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }

}
