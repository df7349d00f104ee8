/*
 * These are the options dialog's event handlers. When OK is clicked, btnOk_Click copies the value
 * of each control into the static AG_ settings on frmBarcode, and check-box handlers enable or
 * disable the controls that depend on them. The folder buttons share one folder browser: each
 * starts it at the current path and writes back the chosen path only when the dialog returns OK.
 * The Validating handlers reject text that is not a whole number but accept a blank box, which
 * btnOk_Click then stores as 0. Keys typed into the keyboard-simulation box build up in
 * AG_sTastiera, and SimulazioneTastiera sends a fixed test string as keystrokes, logging and
 * showing an error if that fails.
 */
namespace Barcode
{
	using System;
	using System.Windows.Forms;
	using System.IO;
	using System.Globalization;

	public partial class frmOpzioni : System.Windows.Forms.Form
	{
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
            // The components container is disposed only on an explicit Dispose call, where
            // disposing is true, and never from the finalizer path.
            if (disposing)
            {
                if(components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
		}

		/// <summary>
		/// Settings are written in the order below. An exception from a later conversion leaves the
		/// settings written before it already changed.
		/// </summary>
		private void btnOk_Click(object sender, System.EventArgs e)
		{
            // Salvo le impostazioni
            
            frmBarcode.AG_sDirTpaini = txtDirTpaini.Text;
            frmBarcode.AG_sDirProgrammi = txtDirProgrammi.Text;
            frmBarcode.AG_sDirFileLista = txtDirFileLista.Text;
            
            frmBarcode.AG_bLettoreUSB = chkUSB.Checked;
            frmBarcode.AG_bCulturaEnUS = chkCulturaEnUS.Checked;
            
            frmBarcode.AG_bAbilSimulaTastiera = chkSimulaTastiera.Checked;
            frmBarcode.AG_sSimulaTastiera = txtSimulaTastiera.Text;

            frmBarcode.AG_bStart = chkStart.Checked;
            frmBarcode.AG_bAlbatros = chkAlbatros.Checked;
            frmBarcode.AG_bFileBarcode = chkFileBarcode.Checked;
            frmBarcode.AG_bFileBarcodeEsisteEtich = chkFileBarcodeEsisteEtich.Checked;
            frmBarcode.AG_bAccodaListe = chkAccodaLista.Checked;
            frmBarcode.AG_bAlbatrosCmd = chkAlbatrosCmd.Checked;
            frmBarcode.AG_bWsc = chkWsc.Checked;
            frmBarcode.AG_bCNC2000 = chkCNC2000.Checked;
            frmBarcode.AG_bBKeeper = chkBKeeper.Checked;
            frmBarcode.AG_bGenesis = chkGenesis.Checked;
            // This setting is stored inverted: a checked box saves false and a cleared box saves
            // true.
            frmBarcode.AG_bTpaEdi32 = !chkTpaEdi32.Checked;
            frmBarcode.AG_bEstensioneDxf = chkEstensioneDxf.Checked;

            // The serial-port settings are stored as the raw combo text, with no parsing or range
            // check here.
            frmBarcode.AG_sPortaSeriale = cmbPorta.Text;
            frmBarcode.AG_sBaudRateSeriale = cmbBaudRate.Text;
            frmBarcode.AG_sParitySeriale = cmbParity.Text;
            frmBarcode.AG_sDataBitsSeriale = cmbDataBits.Text;
            frmBarcode.AG_sStopBitsSeriale = cmbStopBits.Text;

            // A blank box, which the validating handlers let through, is stored as 0. Convert.ToInt32
            // parses with the current culture and throws on other text that is not a whole number.
            frmBarcode.AG_nCarattereIniziale=txtCarattereIniziale.Text.Trim() == "" ? 0 : Convert.ToInt32(txtCarattereIniziale.Text);
            frmBarcode.AG_nCarattereFinale=txtCarattereFinale.Text.Trim() == "" ? 0 : Convert.ToInt32(txtCarattereFinale.Text);

            // The ...Txt character pair uses the same blank-to-0 conversion as the pair above.
            frmBarcode.AG_nCarattereInizialeTxt = txtCarattereInizialeTxt.Text.Trim() == "" ? 0 : Convert.ToInt32(txtCarattereInizialeTxt.Text);
            frmBarcode.AG_nCarattereFinaleTxt = txtCarattereFinaleTxt.Text.Trim() == "" ? 0 : Convert.ToInt32(txtCarattereFinaleTxt.Text);

            // The start timeout follows the same rule, so a blank box becomes a timeout of 0.
            frmBarcode.AG_nTimeoutStart = txtTimeoutStart.Text.Trim() == "" ? 0 : Convert.ToInt32(txtTimeoutStart.Text);
            frmBarcode.AG_sTerminatoreEtichetta = txtTerminatore.Text;

            // The device table is rebuilt on every OK. The loop stops one short of Rows.Count,
            // which leaves out the grid's last row, the empty new-row line of an editable
            // DataGridView. With zero rows the loop does not run.
            frmBarcode.AG_aDispositivi.Clear();
            for (int n = 0; n < grdDispositivi.Rows.Count - 1; n++)
            {
                frmMain.stDispositivo stDispositivo = new frmMain.stDispositivo();
                // Resetta runs first, so any field whose cell is null keeps the value Resetta gave
                // it.
                stDispositivo.Resetta();
                
                // Only indices 1 to 99 are kept. A row with any other number, or with no number, is
                // dropped, so the device table can end up shorter than the grid.
                int nIndice;
                // The result of TryParse is ignored. Convert.ToString turns a null cell into an
                // empty string, a failed parse leaves nIndice at 0, and the range test rejects 0.
                // For example, "12" is kept, while "abc", a blank cell and "150" are all dropped.
                Int32.TryParse(Convert.ToString(grdDispositivi.Rows[n].Cells[0].Value), out nIndice);
                if (nIndice > 0 && nIndice <= 99)
                {
                    if (grdDispositivi.Rows[n].Cells[0].Value != null)
                        stDispositivo.sIndice = grdDispositivi.Rows[n].Cells[0].Value.ToString();
                    if (grdDispositivi.Rows[n].Cells[1].Value != null)
                        stDispositivo.sMacchina = grdDispositivi.Rows[n].Cells[1].Value.ToString();
                    if (grdDispositivi.Rows[n].Cells[2].Value != null)
                        stDispositivo.sGruppo = grdDispositivi.Rows[n].Cells[2].Value.ToString();
                    if (grdDispositivi.Rows[n].Cells[3].Value != null)
                        stDispositivo.sSottoGruppo = grdDispositivi.Rows[n].Cells[3].Value.ToString();
                    if (grdDispositivi.Rows[n].Cells[4].Value != null)
                        stDispositivo.sDispositivo = grdDispositivi.Rows[n].Cells[4].Value.ToString();
                    if (grdDispositivi.Rows[n].Cells[5].Value != null)
                        stDispositivo.sDescrizione = grdDispositivi.Rows[n].Cells[5].Value.ToString();
                    
                    frmBarcode.AG_aDispositivi.Add(stDispositivo);
                }
            }

            // Only the first row of the label-fields grid is read, one cell per array slot. The
            // loop length comes from the array, so the grid needs at least one row and at least
            // that many columns, or the indexing throws. A null cell is stored as an empty string.
            for (int n = 0; n <= frmBarcode.AG_aCampiEtichetta.GetUpperBound(0); n++)
            {
                if (grdCampiEtichetta.Rows[0].Cells[n].Value != null)
                {
                    frmBarcode.AG_aCampiEtichetta[n] = grdCampiEtichetta.Rows[0].Cells[n].Value.ToString();
                }
                else
                {
                    frmBarcode.AG_aCampiEtichetta[n] = "";
                }
            }

            // The lister-columns grid uses the same scheme: the array length drives the loop, row
            // 0 is read, and null cells become empty strings.
            for (int n = 0; n <= frmBarcode.AG_aColonneListerWscCnc2000.GetUpperBound(0); n++)
            {
                if (grdWscLister.Rows[0].Cells[n].Value != null)
                {
                    frmBarcode.AG_aColonneListerWscCnc2000[n] = grdWscLister.Rows[0].Cells[n].Value.ToString();
                }
                else
                {
                    frmBarcode.AG_aColonneListerWscCnc2000[n] = "";
                }
            }

            // The customer number is also stored as 0 when the box is blank.
            frmBarcode.AG_nCliente=txtCustom.Text.Trim() == "" ? 0 : Convert.ToInt32(txtCustom.Text);
            frmBarcode.AG_sSeparatoreCampiEtichetta=txtSeparatore.Text;
            frmBarcode.AG_sSeparatoreCampiTxt = txtSeparatoreTxt.Text;
        }

        private void btnDirFileLista_Click(object sender, System.EventArgs e)
        {
            // Seeding SelectedPath opens the browser at the current folder. On cancel the text box
            // is left unchanged.
            fldDirettori.SelectedPath = txtDirFileLista.Text;
            if(fldDirettori.ShowDialog()==DialogResult.OK)
            {
                txtDirFileLista.Text = fldDirettori.SelectedPath;
            }
        }

        /// <summary>
        /// USB mode and serial mode rule each other out: USB disables the serial group and enables
        /// the start timeout, and turning USB off does the reverse.
        /// </summary>
        private void chkUSB_CheckedChanged(object sender, System.EventArgs e)
        {
            if (chkUSB.Checked)
            {
                grpSeriale.Enabled = false;
                lblTimeoutStart.Enabled = true;
                txtTimeoutStart.Enabled = true;
                // The en-US box is disabled first, so it stays off unless both checks below pass.
                chkCulturaEnUS.Enabled = false;

                // The box is enabled only if the input language has not already been changed and
                // an en-US keyboard layout is among the installed input languages.
                InputLanguage inputLanguage = InputLanguage.FromCulture(CultureInfo.GetCultureInfo("en-US"));
                if (!frmBarcode.AG_bLangChanged && InputLanguage.InstalledInputLanguages.IndexOf(inputLanguage) >= 0)
                {
                    chkCulturaEnUS.Enabled = true;                    
                }
            }
            else if (!chkUSB.Checked)
            {
                // The en-US box is always disabled when USB is off, whatever its checked state.
                grpSeriale.Enabled = true;
                lblTimeoutStart.Enabled = false;
                txtTimeoutStart.Enabled = false;
                chkCulturaEnUS.Enabled = false;
            }
        }

        /// <summary>
        /// Cancelling the event keeps focus in the box until the text is blank or a whole number.
        /// Spaces around the number are allowed because the text is trimmed, and Convert.ToInt32 in
        /// btnOk_Click also accepts them.
        /// </summary>
        private void txtCarattereIniziale_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            string sDato = txtCarattereIniziale.Text;
            sDato=sDato.Trim();
            int nDato;

            if (!Int32.TryParse(sDato, out nDato))
            {
                if(sDato!="")
                    e.Cancel=true;
            }

        }

        /// <summary>
        /// This uses the same rule as the start-character box: blank or a whole number is accepted,
        /// anything else keeps focus here.
        /// </summary>
        private void txtCarattereFinale_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            string sDato = txtCarattereFinale.Text;
            sDato = sDato.Trim();
            int nDato;

            if (!Int32.TryParse(sDato, out nDato))
            {
                if (sDato != "")
                    e.Cancel = true;
            }
        }

        private void btnDirTpaini_Click(object sender, System.EventArgs e)
        {
            fldDirettori.SelectedPath = txtDirTpaini.Text;
            if (fldDirettori.ShowDialog() == DialogResult.OK)
            {
                txtDirTpaini.Text = fldDirettori.SelectedPath;
            }
        }

        /// <summary>
        /// The timeout box follows the same accept-blank-or-integer rule, and btnOk_Click saves a
        /// blank box as 0.
        /// </summary>
        private void txtTimeoutStart_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            string sDato = txtTimeoutStart.Text;
            sDato = sDato.Trim();
            int nDato;

            if (!Int32.TryParse(sDato, out nDato))
            {
                if (sDato != "")
                    e.Cancel = true;
            }
        }

        /// <summary>
        /// On every tab change the two one-row grids are resized to the first row's height plus
        /// fixed margins of 34 and 19 pixels. For example, a 22-pixel row gives 75 pixels. An empty
        /// grid keeps its height.
        /// </summary>
        private void tabControl1_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (grdWscLister.Rows.Count > 0)
            {
                grdWscLister.Height = 34 + grdWscLister.Rows[0].Height + 19;
            }
            if (grdCampiEtichetta.Rows.Count > 0)
            {
                grdCampiEtichetta.Height = 34 + grdCampiEtichetta.Rows[0].Height + 19;
            }
        }

        /// <summary>
        /// Every character typed is appended unfiltered, including control characters such as
        /// backspace. Nothing here clears AG_sTastiera.
        /// </summary>
        private void txtSimulaTastiera_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            AG_sTastiera += e.KeyChar.ToString();
            // A carriage return from Enter gets a "\n" appended after it, so Enter is recorded as
            // CR LF.
            if (e.KeyChar.ToString() == "\r")
            {
                AG_sTastiera += "\n";
            }
            
        }

        /// <summary>
        /// The simulation text box is editable only while its check box is checked.
        /// </summary>
        private void chkSimulaTastiera_CheckedChanged(object sender, System.EventArgs e)
        {
            if (chkSimulaTastiera.Checked)
            {
                txtSimulaTastiera.Enabled = true;
            }
            else
            {
                txtSimulaTastiera.Enabled = false;
            }
        }

        /// <summary>
        /// SimulazioneTastiera returns true once the keystrokes are sent, or false after the error
        /// has been logged and shown. Uppercase text is chosen when Caps Lock is on and lowercase
        /// otherwise.
        /// </summary>
        public bool SimulazioneTastiera()
        {
            try
            {
                /* maiuscolo o minuscolo */
                if (Console.CapsLock == true)
                {
                    // SendKeys sends to whichever window has focus, and any exception it throws is
                    // handled by the catch below.
                    SendKeys.Send("TEST BARCODE SCANNER ME11");
                }
                else
                {
                    SendKeys.Send("test barcode scanner me11");
                }
            }
            catch (System.Exception)
            {
                // The error record holds code 1, a fixed source name and a message loaded from the
                // string resources by key.
                frmMain.stErrore stErrore = new frmMain.stErrore();
                stErrore.nErrore = 1;
                stErrore.sNomeFile = "TLS03 - Simulazione tastiera";
                string sRis="";
                Funzioni.RisorsaStringa("STAT-4182", out sRis);
                stErrore.sErrore = sRis;
                
                // Each error appends one line, "timestamp;source;code;message;", and the file is
                // opened and closed on every call. An exception thrown while writing is not caught
                // here and leaves the method.
                frmBarcode.swFileErrori = File.AppendText(frmBarcode.AG_sFileErrori);
                frmBarcode.swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stErrore.sNomeFile + ";" + stErrore.nErrore.ToString() + ";" + stErrore.sErrore + ";");
                frmBarcode.swFileErrori.Close();
                
                // The message is shown only after the log line has been written.
                frmBarcode.VisualizzaErrore(sRis);
                
                return false;
            }		

            return true;
        }

        private void btnDirProgrammi_Click(object sender, System.EventArgs e)
        {
            // Like the other folder buttons, this one writes the chosen folder back only when the
            // dialog returns OK.
            fldDirettori.SelectedPath = txtDirProgrammi.Text;
            if (fldDirettori.ShowDialog() == DialogResult.OK)
            {
                txtDirProgrammi.Text = fldDirettori.SelectedPath;
            }
        }

        private void chkAlbatrosCmd_CheckedChanged(object sender, System.EventArgs e)
        {

        }
	}
}
