/*
 * Prepares the options form when it loads: captions, grid headers and combo lists are read by
 * number through Funzioni.RisorsaStringa, then every control is filled from the AG_ settings kept
 * on frmBarcode. The grids grdCampiEtichetta and grdWscLister work in column triplets, where the
 * middle column of each triplet is a combo box listing fixed choices plus numbered entries up to
 * frmBarcode.AG_nMaxVariabili, and their single data row is taken from an array indexed like the
 * columns. The serial combos show a saved value only when it is among their items, and the USB
 * checkbox decides which group of controls stays enabled. Any exception stops the rest of the
 * setup, is appended to the error file and is shown to the user.
 */
using System;
using System.Windows.Forms;
using System.Globalization;
using System.IO;

namespace Barcode
{
	/// <summary>
	/// Summary description for frmOpzioni.
	/// </summary>
	public partial class frmOpzioni : System.Windows.Forms.Form
	{

		private void frmOpzioni_Load(object sender, System.EventArgs e)
		{
			try
			{
				// Each load creates its own FunzioniGlobali and sets its frmMain1 to frmBarcode
				// before the first string lookup; every later RisorsaStringa call returns its text
				// through the out parameter sRis, which is reused for each control.
				Funzioni = new FunzioniGlobali();
				Funzioni.frmMain1 = frmBarcode;
								
				string sRis;
				Funzioni.RisorsaStringa(4048,out sRis);
				// Only the part before the first dash becomes the window title, e.g. "Abc - Def"
				// gives "Abc " with its trailing space kept; a dash at index 0 or no dash at all
				// leaves the whole string, because the test is nPos > 0.
				int nPos=sRis.IndexOf("-");
				if (nPos > 0) 
				{ 
					sRis = sRis.Substring(0,nPos);
				}
				this.Text = sRis;

				Funzioni.RisorsaStringa(11440,out sRis);
				tabControl1.TabPages[0].Text = sRis;

				Funzioni.RisorsaStringa(11466,out sRis);
				tabControl1.TabPages[1].Text = sRis;

				Funzioni.RisorsaStringa(10998,out sRis);
				lblDirTpaini.Text = sRis;

				Funzioni.RisorsaStringa(12168,out sRis);
				lblDirProgrammi.Text = sRis;

				Funzioni.RisorsaStringa(11024,out sRis);
				lblDirFileLista.Text = sRis;

				Funzioni.RisorsaStringa(11414,out sRis);
				btnDirTpaini.Text = sRis;

				// The three btnDir buttons all read resource 11414, so they end up with identical
				// text.
				Funzioni.RisorsaStringa(11414,out sRis);
				btnDirFileLista.Text = sRis;

				Funzioni.RisorsaStringa(11414,out sRis);
				btnDirProgrammi.Text = sRis;

				Funzioni.RisorsaStringa(11050,out sRis);
				chkUSB.Text = sRis;

				Funzioni.RisorsaStringa(12376,out sRis);
				chkCulturaEnUS.Text = sRis;

				Funzioni.RisorsaStringa(11986,out sRis);
				chkSimulaTastiera.Text = sRis;

				Funzioni.RisorsaStringa(11076,out sRis);
				grpSeriale.Text = sRis;

				Funzioni.RisorsaStringa(11102,out sRis);
				lblPorta.Text = sRis;

				Funzioni.RisorsaStringa(11128,out sRis);
				lblBaudRate.Text = sRis;

				Funzioni.RisorsaStringa(11154,out sRis);
				lblParity.Text = sRis;

				Funzioni.RisorsaStringa(11180,out sRis);
				lblDataBits.Text = sRis;

				Funzioni.RisorsaStringa(11206,out sRis);
				lblStopBits.Text = sRis;

				Funzioni.RisorsaStringa(11232,out sRis);
				lblCarattereIniziale.Text = sRis;

				Funzioni.RisorsaStringa(12298,out sRis);
				lblCarattereInizialeTxt.Text = sRis;
				
				Funzioni.RisorsaStringa(11258,out sRis);
				lblCarattereFinale.Text = sRis;

				Funzioni.RisorsaStringa(12324,out sRis);
				lblCarattereFinaleTxt.Text = sRis;
				
				Funzioni.RisorsaStringa(11284,out sRis);
				chkAlbatros.Text = sRis;

				Funzioni.RisorsaStringa(11310,out sRis);
				chkStart.Text = sRis;

				Funzioni.RisorsaStringa(11336,out sRis);
				chkFileBarcode.Text = sRis;

				Funzioni.RisorsaStringa(12142,out sRis);
				chkFileBarcodeEsisteEtich.Text = sRis;

				Funzioni.RisorsaStringa(3894,out sRis);
				chkAccodaLista.Text = sRis;

				Funzioni.RisorsaStringa(11804,out sRis);
				chkCNC2000.Text = sRis;

				Funzioni.RisorsaStringa(12246,out sRis);
				chkBKeeper.Text = sRis;

				Funzioni.RisorsaStringa(11362,out sRis);
				chkAlbatrosCmd.Text = sRis;

				Funzioni.RisorsaStringa(11960,out sRis);
				chkTpaEdi32.Text = sRis;

				Funzioni.RisorsaStringa(12272,out sRis);
				chkEstensioneDxf.Text = sRis;

				Funzioni.RisorsaStringa(11388,out sRis);
				lblTimeoutStart.Text = sRis;
				
				Funzioni.RisorsaStringa(12194,out sRis);
				lblTerminatore.Text = sRis;

				Funzioni.RisorsaStringa(11648,out sRis);
				btnOk.Text = sRis;

				Funzioni.RisorsaStringa(11674,out sRis);
				btnAnnulla.Text = sRis;

				Funzioni.RisorsaStringa(11908,out sRis);
				lblDisp.Text = sRis;

				Funzioni.RisorsaStringa(11934,out sRis);
				lblColonne.Text = sRis;

				Funzioni.RisorsaStringa(12038,out sRis);
				lblCampiEtichetta.Text = sRis;

				// c is reused for every combo column cast below; a column at a position where i %
				// 3 == 1 that is not a DataGridViewComboBoxColumn makes the cast throw and sends
				// control to the catch block.
				DataGridViewComboBoxColumn c;
				int i;
				// Headers repeat in groups of three by column position: with 6 columns, positions
				// 0 and 3 get text 12064, 1 and 4 get 11856, 2 and 5 get 11830.
				for (i=0;i<grdCampiEtichetta.Columns.Count;i++)
				{
					if((i % 3)==0)
					{
						Funzioni.RisorsaStringa(12064,out sRis);
						grdCampiEtichetta.Columns[i].HeaderText = sRis;
					}
					if ((i % 3)==1)
					{
						Funzioni.RisorsaStringa(11856,out sRis);
						grdCampiEtichetta.Columns[i].HeaderText = sRis;
					}
					if ((i % 3)==2)
					{
						Funzioni.RisorsaStringa(11830,out sRis);
						grdCampiEtichetta.Columns[i].HeaderText = sRis;
					}
				}

				// Same triplet scheme as above, but the first column of each triplet takes
				// resource 11882 instead of 12064.
				for (i=0;i<grdWscLister.Columns.Count;i++)
				{
					if((i % 3)==0)
					{
						Funzioni.RisorsaStringa(11882,out sRis);
						grdWscLister.Columns[i].HeaderText = sRis;
					}
					if ((i % 3)==1)
					{
						Funzioni.RisorsaStringa(11856,out sRis);
						grdWscLister.Columns[i].HeaderText = sRis;
					}
					if ((i % 3)==2)
					{
						Funzioni.RisorsaStringa(11830,out sRis);
						grdWscLister.Columns[i].HeaderText = sRis;
					}
				}
								

				// Fills the list of every middle column of a triplet: an empty first item, then
				// ten fixed strings, then one numbered item per variable. Items are cleared first,
				// so the list is rebuilt on every load rather than appended to.
				for (i=0;i<grdCampiEtichetta.Columns.Count;i++)
				{
					if((i % 3)==1)
					{
						c =(DataGridViewComboBoxColumn) grdCampiEtichetta.Columns[i];
						c.Items.Clear();
						c.Items.Add("");
						Funzioni.RisorsaStringa(3078,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3104,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3130,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3156,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3182,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3208,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3234,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3260,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3286,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3312,out sRis);
						c.Items.Add(sRis);
						// The string from resource 3338 is a prefix for the numbered items: with
						// prefix P and AG_nMaxVariabili equal to 3, the loop adds P1, P2, P3. Only
						// j from 1 to 50 matches a case, so a j above 50 adds nothing, and a
						// maximum of 0 or less adds no numbered items.
						Funzioni.RisorsaStringa(3338,out sRis);
						for (int j=1; j<= frmBarcode.AG_nMaxVariabili;j++)
						{
							switch(j)
							{
								case 1:
									c.Items.Add(sRis+j.ToString());
									break;
								case 2:
									c.Items.Add(sRis+j.ToString());
									break;
								case 3:
									c.Items.Add(sRis+j.ToString());
									break;
								case 4:
									c.Items.Add(sRis+j.ToString());
									break;
								case 5:
									c.Items.Add(sRis+j.ToString());
									break;
								case 6:
									c.Items.Add(sRis+j.ToString());
									break;
								case 7:
									c.Items.Add(sRis+j.ToString());
									break;
								case 8:
									c.Items.Add(sRis+j.ToString());
									break;
								case 9:
									c.Items.Add(sRis+j.ToString());
									break;
								case 10:
									c.Items.Add(sRis+j.ToString());
									break;
								case 11:
									c.Items.Add(sRis+j.ToString());
									break;
								case 12:
									c.Items.Add(sRis+j.ToString());
									break;
								case 13:
									c.Items.Add(sRis+j.ToString());
									break;
								case 14:
									c.Items.Add(sRis+j.ToString());
									break;
								case 15:
									c.Items.Add(sRis+j.ToString());
									break;
								case 16:
									c.Items.Add(sRis+j.ToString());
									break;
								case 17:
									c.Items.Add(sRis+j.ToString());
									break;
								case 18:
									c.Items.Add(sRis+j.ToString());
									break;
								case 19:
									c.Items.Add(sRis+j.ToString());
									break;
								case 20:
									c.Items.Add(sRis+j.ToString());
									break;
								case 21:
									c.Items.Add(sRis+j.ToString());
									break;
								case 22:
									c.Items.Add(sRis+j.ToString());
									break;
								case 23:
									c.Items.Add(sRis+j.ToString());
									break;
								case 24:
									c.Items.Add(sRis+j.ToString());
									break;
								case 25:
									c.Items.Add(sRis+j.ToString());
									break;
								case 26:
									c.Items.Add(sRis+j.ToString());
									break;
								case 27:
									c.Items.Add(sRis+j.ToString());
									break;
								case 28:
									c.Items.Add(sRis+j.ToString());
									break;
								case 29:
									c.Items.Add(sRis+j.ToString());
									break;
								case 30:
									c.Items.Add(sRis+j.ToString());
									break;
								case 31:
									c.Items.Add(sRis+j.ToString());
									break;
								case 32:
									c.Items.Add(sRis+j.ToString());
									break;
								case 33:
									c.Items.Add(sRis+j.ToString());
									break;
								case 34:
									c.Items.Add(sRis+j.ToString());
									break;
								case 35:
									c.Items.Add(sRis+j.ToString());
									break;
								case 36:
									c.Items.Add(sRis+j.ToString());
									break;
								case 37:
									c.Items.Add(sRis+j.ToString());
									break;
								case 38:
									c.Items.Add(sRis+j.ToString());
									break;
								case 39:
									c.Items.Add(sRis+j.ToString());
									break;
								case 40:
									c.Items.Add(sRis+j.ToString());
									break;
								case 41:
									c.Items.Add(sRis+j.ToString());
									break;
								case 42:
									c.Items.Add(sRis+j.ToString());
									break;
								case 43:
									c.Items.Add(sRis+j.ToString());
									break;
								case 44:
									c.Items.Add(sRis+j.ToString());
									break;
								case 45:
									c.Items.Add(sRis+j.ToString());
									break;
								case 46:
									c.Items.Add(sRis+j.ToString());
									break;
								case 47:
									c.Items.Add(sRis+j.ToString());
									break;
								case 48:
									c.Items.Add(sRis+j.ToString());
									break;
								case 49:
									c.Items.Add(sRis+j.ToString());
									break;
								case 50:
									c.Items.Add(sRis+j.ToString());
									break;
							}
						}
					}
				}

				// grdWscLister gets exactly the same combo list as grdCampiEtichetta, so a saved
				// value is matched the same way in both grids.
				for (i=0;i<grdWscLister.Columns.Count;i++)
				{
					if((i % 3)==1)
					{
						c = (DataGridViewComboBoxColumn) this.grdWscLister.Columns[i];
						c.Items.Clear();
						c.Items.Add("");
						Funzioni.RisorsaStringa(3078,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3104,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3130,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3156,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3182,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3208,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3234,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3260,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3286,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3312,out sRis);
						c.Items.Add(sRis);
						Funzioni.RisorsaStringa(3338,out sRis);
						for (int j=1; j<= frmBarcode.AG_nMaxVariabili;j++)
						{
							switch (j)
							{
								case 1:
									c.Items.Add(sRis+j.ToString());
									break;
								case 2:
									c.Items.Add(sRis+j.ToString());
									break;
								case 3:
									c.Items.Add(sRis+j.ToString());
									break;
								case 4:
									c.Items.Add(sRis+j.ToString());
									break;
								case 5:
									c.Items.Add(sRis+j.ToString());
									break;
								case 6:
									c.Items.Add(sRis+j.ToString());
									break;
								case 7:
									c.Items.Add(sRis+j.ToString());
									break;
								case 8:
									c.Items.Add(sRis+j.ToString());
									break;
								case 9:
									c.Items.Add(sRis+j.ToString());
									break;
								case 10:
									c.Items.Add(sRis+j.ToString());
									break;
								case 11:
									c.Items.Add(sRis+j.ToString());
									break;
								case 12:
									c.Items.Add(sRis+j.ToString());
									break;
								case 13:
									c.Items.Add(sRis+j.ToString());
									break;
								case 14:
									c.Items.Add(sRis+j.ToString());
									break;
								case 15:
									c.Items.Add(sRis+j.ToString());
									break;
								case 16:
									c.Items.Add(sRis+j.ToString());
									break;
								case 17:
									c.Items.Add(sRis+j.ToString());
									break;
								case 18:
									c.Items.Add(sRis+j.ToString());
									break;
								case 19:
									c.Items.Add(sRis+j.ToString());
									break;
								case 20:
									c.Items.Add(sRis+j.ToString());
									break;
								case 21:
									c.Items.Add(sRis+j.ToString());
									break;
								case 22:
									c.Items.Add(sRis+j.ToString());
									break;
								case 23:
									c.Items.Add(sRis+j.ToString());
									break;
								case 24:
									c.Items.Add(sRis+j.ToString());
									break;
								case 25:
									c.Items.Add(sRis+j.ToString());
									break;
								case 26:
									c.Items.Add(sRis+j.ToString());
									break;
								case 27:
									c.Items.Add(sRis+j.ToString());
									break;
								case 28:
									c.Items.Add(sRis+j.ToString());
									break;
								case 29:
									c.Items.Add(sRis+j.ToString());
									break;
								case 30:
									c.Items.Add(sRis+j.ToString());
									break;
								case 31:
									c.Items.Add(sRis+j.ToString());
									break;
								case 32:
									c.Items.Add(sRis+j.ToString());
									break;
								case 33:
									c.Items.Add(sRis+j.ToString());
									break;
								case 34:
									c.Items.Add(sRis+j.ToString());
									break;
								case 35:
									c.Items.Add(sRis+j.ToString());
									break;
								case 36:
									c.Items.Add(sRis+j.ToString());
									break;
								case 37:
									c.Items.Add(sRis+j.ToString());
									break;
								case 38:
									c.Items.Add(sRis+j.ToString());
									break;
								case 39:
									c.Items.Add(sRis+j.ToString());
									break;
								case 40:
									c.Items.Add(sRis+j.ToString());
									break;
								case 41:
									c.Items.Add(sRis+j.ToString());
									break;
								case 42:
									c.Items.Add(sRis+j.ToString());
									break;
								case 43:
									c.Items.Add(sRis+j.ToString());
									break;
								case 44:
									c.Items.Add(sRis+j.ToString());
									break;
								case 45:
									c.Items.Add(sRis+j.ToString());
									break;
								case 46:
									c.Items.Add(sRis+j.ToString());
									break;
								case 47:
									c.Items.Add(sRis+j.ToString());
									break;
								case 48:
									c.Items.Add(sRis+j.ToString());
									break;
								case 49:
									c.Items.Add(sRis+j.ToString());
									break;
								case 50:
									c.Items.Add(sRis+j.ToString());
									break;
							}
						}
					}
				}

				// The device grid has a fixed layout: six headers for columns 0 to 5, matching the
				// six fields copied into each row further down.
				Funzioni.RisorsaStringa(11492,out sRis);
				grdDispositivi.Columns[0].HeaderText = sRis;
	
				Funzioni.RisorsaStringa(11518,out sRis);
				grdDispositivi.Columns[1].HeaderText = sRis;
	
				Funzioni.RisorsaStringa(11544,out sRis);
				grdDispositivi.Columns[2].HeaderText = sRis;
	
				Funzioni.RisorsaStringa(11570,out sRis);
				grdDispositivi.Columns[3].HeaderText = sRis;
	
				Funzioni.RisorsaStringa(11596,out sRis);
				grdDispositivi.Columns[4].HeaderText = sRis;
	
				Funzioni.RisorsaStringa(11622,out sRis);
				grdDispositivi.Columns[5].HeaderText = sRis;
		
				// From here on, the controls show the current values of the frmBarcode settings;
				// this form only reads them during load.
				txtDirTpaini.Text = frmBarcode.AG_sDirTpaini;
				txtDirProgrammi.Text = frmBarcode.AG_sDirProgrammi;
				txtDirFileLista.Text = frmBarcode.AG_sDirFileLista;
				chkUSB.Checked = frmBarcode.AG_bLettoreUSB;
				chkCulturaEnUS.Checked = frmBarcode.AG_bCulturaEnUS;
				chkSimulaTastiera.Checked = frmBarcode.AG_bAbilSimulaTastiera;
				txtSimulaTastiera.Text = frmBarcode.AG_sSimulaTastiera;
				// The key-simulation text box can be edited only while its checkbox is ticked at
				// load.
				if (chkSimulaTastiera.Checked) {
					txtSimulaTastiera.Enabled = true;
				} else {
					txtSimulaTastiera.Enabled = false;	
				}								
				chkStart.Checked = frmBarcode.AG_bStart;
				chkAlbatros.Checked = frmBarcode.AG_bAlbatros;
				chkFileBarcode.Checked = frmBarcode.AG_bFileBarcode;
				chkFileBarcodeEsisteEtich.Checked = frmBarcode.AG_bFileBarcodeEsisteEtich;
				chkAccodaLista.Checked = frmBarcode.AG_bAccodaListe;
				chkAlbatrosCmd.Checked = frmBarcode.AG_bAlbatrosCmd;
				chkWsc.Checked = frmBarcode.AG_bWsc;
				chkCNC2000.Checked = frmBarcode.AG_bCNC2000;
				chkBKeeper.Checked = frmBarcode.AG_bBKeeper;
				chkGenesis.Checked = frmBarcode.AG_bGenesis;
				// This checkbox is inverted: it is ticked when AG_bTpaEdi32 is false.
				chkTpaEdi32.Checked = (!frmBarcode.AG_bTpaEdi32);
				chkEstensioneDxf.Checked = frmBarcode.AG_bEstensioneDxf;

				// The port list holds the ports that SerialPort.GetPortNames reports now, plus the
				// saved port if it is not among them, so the loop below always finds a match for
				// the saved port.
				cmbPorta.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames());
				if (!cmbPorta.Items.Contains(frmBarcode.AG_sPortaSeriale)) cmbPorta.Items.Add(frmBarcode.AG_sPortaSeriale);
				for (i=0; i<cmbPorta.Items.Count;i++)
				{
					if (frmBarcode.AG_sPortaSeriale == cmbPorta.Items[i].ToString())
					{
						cmbPorta.Text = frmBarcode.AG_sPortaSeriale;
					}
				}
				// The baud rate, parity, data bits and stop bits combos keep their item lists and
				// show the saved string only on an exact text match; a saved value that is not
				// among the items leaves the combo's text unchanged.
				for (i=0; i<cmbBaudRate.Items.Count;i++)
				{
					if (frmBarcode.AG_sBaudRateSeriale == cmbBaudRate.Items[i].ToString())
					{
						cmbBaudRate.Text = frmBarcode.AG_sBaudRateSeriale;
					}
				}
				for (i=0; i<cmbParity.Items.Count;i++)
				{
					if (frmBarcode.AG_sParitySeriale == cmbParity.Items[i].ToString())
					{
						cmbParity.Text = frmBarcode.AG_sParitySeriale;
					}
				}
				for (i=0; i<cmbDataBits.Items.Count;i++)
				{
					if (frmBarcode.AG_sDataBitsSeriale == cmbDataBits.Items[i].ToString())
					{
						cmbDataBits.Text = frmBarcode.AG_sDataBitsSeriale;
					}
				}
				for (i=0; i<cmbStopBits.Items.Count;i++)
				{
					if (frmBarcode.AG_sStopBitsSeriale == cmbStopBits.Items[i].ToString())
					{
						cmbStopBits.Text = frmBarcode.AG_sStopBitsSeriale;
					}
				}
				// The integer settings are shown as decimal text through ToString.
				int nAppo;
				nAppo = frmBarcode.AG_nCarattereIniziale;
				txtCarattereIniziale.Text = nAppo.ToString();
				nAppo = frmBarcode.AG_nCarattereFinale;
				txtCarattereFinale.Text = nAppo.ToString();

				nAppo = frmBarcode.AG_nCarattereInizialeTxt;
				txtCarattereInizialeTxt.Text = nAppo.ToString();
				nAppo = frmBarcode.AG_nCarattereFinaleTxt;
				txtCarattereFinaleTxt.Text = nAppo.ToString();

				nAppo = frmBarcode.AG_nTimeoutStart;
				txtTimeoutStart.Text = nAppo.ToString();

				txtTerminatore.Text = frmBarcode.AG_sTerminatoreEtichetta;

				// The index of the new row is read before Rows.Add: while the grid keeps its empty
				// new-row line at the end, Count - 1 is where Add inserts, e.g. Count 1 gives row
				// 0 and the next device goes to row 1. A null AG_aDispositivi leaves the grid with
				// no device rows.
				grdDispositivi.Rows.Clear();
				nAppo = 0;
				if (frmBarcode.AG_aDispositivi != null)
				{
					for (i=0; i<frmBarcode.AG_aDispositivi.Count;i++)
					{
						// Every element of AG_aDispositivi is cast to frmMain.stDispositivo; an
						// element of any other type throws and ends the load in the catch block.
						frmMain.stDispositivo stDisp = (frmMain.stDispositivo) frmBarcode.AG_aDispositivi[i];
						nAppo = grdDispositivi.Rows.Count - 1;
						grdDispositivi.Rows.Add();

						grdDispositivi.Rows[nAppo].Cells[0].Value = stDisp.sIndice;
						grdDispositivi.Rows[nAppo].Cells[1].Value = stDisp.sMacchina;
						grdDispositivi.Rows[nAppo].Cells[2].Value = stDisp.sGruppo;
						grdDispositivi.Rows[nAppo].Cells[3].Value = stDisp.sSottoGruppo;
						grdDispositivi.Rows[nAppo].Cells[4].Value = stDisp.sDispositivo;
						grdDispositivi.Rows[nAppo].Cells[5].Value = stDisp.sDescrizione;
					}
				}

				// After Clear and one Add, Rows[0] is the single data row. Element i of
				// AG_aCampiEtichetta goes to cell i, so the array must have no more elements than
				// the grid has columns, or Cells[i] throws.
				this.grdCampiEtichetta.Rows.Clear();
				grdCampiEtichetta.Rows.Add();
				for (i=0;i<=frmBarcode.AG_aCampiEtichetta.GetUpperBound(0);i++)
				{
					// A combo cell gets the saved value only when it equals one of the list items
					// built above; otherwise the cell stays empty, so the combo never holds a
					// value its list cannot show.
					if ((i % 3)==1)
					{
						c = (DataGridViewComboBoxColumn) grdCampiEtichetta.Columns[i];
						for (int j=0;j<c.Items.Count;j++)
						{
							if (frmBarcode.AG_aCampiEtichetta[i] == c.Items[j].ToString())
							{
								grdCampiEtichetta.Rows[0].Cells[i].Value = frmBarcode.AG_aCampiEtichetta[i];
							}
						}
					}
					else
					{
						grdCampiEtichetta.Rows[0].Cells[i].Value = frmBarcode.AG_aCampiEtichetta[i];
					}
				}

				// Same mapping for grdWscLister, driven by AG_aColonneListerWscCnc2000, with the
				// same limit that the array must fit within the columns.
				this.grdWscLister.Rows.Clear();
				grdWscLister.Rows.Add();
				for (i=0;i<=frmBarcode.AG_aColonneListerWscCnc2000.GetUpperBound(0);i++)
				{
					if ((i % 3)==1)
					{
						c = (DataGridViewComboBoxColumn) grdWscLister.Columns[i];
						for (int j=0;j<c.Items.Count;j++)
						{
							if (frmBarcode.AG_aColonneListerWscCnc2000[i] == c.Items[j].ToString())
							{
								grdWscLister.Rows[0].Cells[i].Value = frmBarcode.AG_aColonneListerWscCnc2000[i];
							}
						}
					}
					else
					{
						grdWscLister.Rows[0].Cells[i].Value = frmBarcode.AG_aColonneListerWscCnc2000[i];
					}
				}

				Funzioni.RisorsaStringa(12116,out sRis);
				lblCustom.Text = sRis;

				Funzioni.RisorsaStringa(12090,out sRis);
				lblSeparatore.Text = sRis;

				Funzioni.RisorsaStringa(12350,out sRis);
				lblSeparatoreTxt.Text = sRis;

				// AG_nCliente is shown as decimal text in txtCustom.
				nAppo = frmBarcode.AG_nCliente;
				txtCustom.Text = nAppo.ToString();				

				txtSeparatore.Text = frmBarcode.AG_sSeparatoreCampiEtichetta;
				txtSeparatoreTxt.Text = frmBarcode.AG_sSeparatoreCampiTxt;

				// A USB reader disables the serial group and enables the start timeout; without
				// USB it is the other way round. The culture checkbox stays disabled unless USB is
				// on, AG_bLangChanged is false and the it-IT input language is installed.
				if (chkUSB.Checked)
				{
					grpSeriale.Enabled = false;					
					lblTimeoutStart.Enabled = true;
					txtTimeoutStart.Enabled = true;
					chkCulturaEnUS.Enabled = false;

					InputLanguage lingua = InputLanguage.FromCulture(CultureInfo.GetCultureInfo("it-IT"));					
					if ((!frmBarcode.AG_bLangChanged)	&& (InputLanguage.InstalledInputLanguages.IndexOf(lingua) >= 0))
					{
						chkCulturaEnUS.Enabled = true;
					}
				} else if (!chkUSB.Checked)
				{						
					grpSeriale.Enabled = true;					
					lblTimeoutStart.Enabled = false;
					txtTimeoutStart.Enabled = false;
					chkCulturaEnUS.Enabled = false;		
				}

				nAppo = grdDispositivi.Rows.Count -1;

				// With the USB reader setting on, the form is kept above other windows.
				if (frmBarcode.AG_bLettoreUSB)
				{
					this.TopMost = true;
				}
				
			}
			catch(Exception Errore)
			{
				// Any failure above skips the rest of the setup. The log line is tab separated
				// (time, file name, code 1 and the stack trace); AppendText opens the file for
				// appending, and it is closed right after the write, before the exception message
				// is shown through VisualizzaErrore.
				frmMain.stErrore Err;
				Err.nErrore = 1;
				Err.sNomeFile="frmOpzioni.cs";
				Err.sErrore = Errore.StackTrace;		
				frmBarcode.swFileErrori = File.AppendText(frmBarcode.AG_sFileErrori);		
				frmBarcode.swFileErrori.WriteLine(System.DateTime.Now + "	" + Err.sNomeFile +"	" + Err.nErrore.ToString() + "	" + Err.sErrore + "	");
				frmBarcode.swFileErrori.Close();
				frmBarcode.VisualizzaErrore(Errore.Message);
			}
		}

	}
}
