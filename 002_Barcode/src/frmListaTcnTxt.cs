/*
 * Lists, without extensions, the files whose names start with the trimmed code in AG_sFileEti.
 * They come from the product directory or, when not queuing lists and a programs directory is set,
 * from that directory. OK, Enter or a double-click copies the selected name into AG_sFileSel and
 * closes with OK; Cancel leaves it unchanged. frmBarcode must be set before the form loads.
 */
using System.IO;
using System.Windows.Forms;

namespace Barcode
{
    /// <summary>
    /// Form scelta programma/lista: elenca i file che la ricerca di AccodaEtichetta troverebbe
    /// per il codice scritto (liste se bAccodaListe, altrimenti programmi) e rende il codice
    /// scelto in AG_sFileSel, come lo scriverebbe il lettore.
    /// </summary>
    public class frmListaTcnTxt : System.Windows.Forms.Form
    {
        public frmMain frmBarcode;
        public string AG_sFileEti = "";
        public bool bAccodaListe = false;
        public string AG_sFileSel = "";

        #region Controlli
        private System.Windows.Forms.ListBox lstFile;
        private System.Windows.Forms.Button btnOk;
        private System.Windows.Forms.Button btnAnnulla;
        #endregion

        public frmListaTcnTxt()
        {
            InitializeComponent();
        }

        private void frmListaTcnTxt_Load(object sender, System.EventArgs e)
        {
            // I programmi stanno nella directory programmi se impostata, le liste e gli altri
            // programmi nella directory prodotti.
            string sDir = frmBarcode.AG_sDirProduct;
            if (!bAccodaListe && frmBarcode.AG_sDirProgrammi != "")
            {
                sDir = frmBarcode.AG_sDirProgrammi;
            }
            if (Directory.Exists(sDir))
            {
                // An empty code matches every file; for example, "AB" matches both "AB1.tcn" and
                // "AB12.txt".
                foreach (string sFile in Directory.GetFiles(sDir, AG_sFileEti.Trim() + "*"))
                {
                    lstFile.Items.Add(Path.GetFileNameWithoutExtension(sFile));
                }
            }
        }

        private void btnOk_Click(object sender, System.EventArgs e)
        {
            // A click or double-click with nothing selected leaves the dialog open.
            if (lstFile.SelectedItem == null)
            {
                return;
            }
            AG_sFileSel = lstFile.SelectedItem.ToString();
            // Setting DialogResult closes the form when it is shown as a modal dialog.
            this.DialogResult = DialogResult.OK;
        }

        #region Codice generato da Progettazione Windows Form
        private void InitializeComponent()
        {
            this.lstFile = new System.Windows.Forms.ListBox();
            this.btnOk = new System.Windows.Forms.Button();
            this.btnAnnulla = new System.Windows.Forms.Button();
            this.SuspendLayout();
            this.lstFile.Location = new System.Drawing.Point(12, 12);
            this.lstFile.Name = "lstFile";
            this.lstFile.Size = new System.Drawing.Size(360, 199);
            this.lstFile.TabIndex = 0;
            this.lstFile.DoubleClick += new System.EventHandler(this.btnOk_Click);
            this.btnOk.Location = new System.Drawing.Point(216, 222);
            this.btnOk.Name = "btnOk";
            this.btnOk.Size = new System.Drawing.Size(75, 23);
            this.btnOk.TabIndex = 1;
            this.btnOk.Text = "OK";
            this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
            this.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnAnnulla.Location = new System.Drawing.Point(297, 222);
            this.btnAnnulla.Name = "btnAnnulla";
            this.btnAnnulla.Size = new System.Drawing.Size(75, 23);
            this.btnAnnulla.TabIndex = 2;
            this.btnAnnulla.Text = "Annulla";
            this.AcceptButton = this.btnOk;
            this.CancelButton = this.btnAnnulla;
            this.ClientSize = new System.Drawing.Size(384, 257);
            this.Controls.Add(this.lstFile);
            this.Controls.Add(this.btnOk);
            this.Controls.Add(this.btnAnnulla);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmListaTcnTxt";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Barcode";
            this.Load += new System.EventHandler(this.frmListaTcnTxt_Load);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
