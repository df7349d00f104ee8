/*
 * Runs the main form's commands. The options dialog reloads paths and language from Prod.ini, then
 * reconfigures the serial reader, the timer and which controls are visible. Closing the form
 * stores the window layout and saves the open list, and the piece list file can be saved, saved
 * under a new name or started afresh. Start, hold, stop and reset are forwarded to AG_Albatros,
 * labels typed in txtEtichetta are searched or queued, and old error and warning reports are
 * cleared. These handlers share state through the partial class's AG_ fields: AG_aPezziLista is
 * matched to grdLista rows by index, and AG_sListaAperta is the list file that saves write to.
 * Several handlers append failures to AG_sFileErrori as one dash-separated line (time, empty file
 * name, code 1, message, stack trace) before showing the message.
 */
using System;
using System.Text;

using System.Windows.Forms;
using System.IO;
// Per lettore seriale
using System.IO.Ports;

namespace Barcode
{
	public partial class frmMain : System.Windows.Forms.Form
	{	
		/// <summary>
		/// Keeps AG_aPezziLista aligned with the grid by removing the entry at the deleted row's
		/// index, so rows and list entries must stay in the same order.
		/// </summary>
		private void grdLista_UserDeletingRow(object sender,System.Windows.Forms.DataGridViewRowCancelEventArgs e)
		{
			Cursor.Current=Cursors.WaitCursor;

			// Rows past the end of the list have no entry; for example, with 3 entries, deleting
			// row index 3 removes nothing from the list.
			if(e.Row.Index<AG_aPezziLista.Count)
			{
				AG_aPezziLista.RemoveAt(e.Row.Index);
			}

			// If the row being edited is deleted, the edit buffer is reset and -1 marks that no
			// row is in edit.
			if(e.Row.Index==AG_nRigaInEdit)
			{
				AG_stPezzoListaInEdit.Resetta();
				AG_nRigaInEdit=-1;
			}
			Cursor.Current=Cursors.Default;
		}
		/// <summary>
		/// Settings are reapplied only when the dialog closes with OK; any exception is logged and
		/// shown instead of propagating.
		/// </summary>
		private void opzioniToolStripMenuItem1_Click(object sender, System.EventArgs e)
		{
			try
			{
				frmOpzioni frmForm = new frmOpzioni();
				frmForm.frmBarcode = this;
				// imposto dei parametri iniziali per l'apertura e la ricerca

				if(frmForm.ShowDialog()== DialogResult.OK)
				{

					// When Prod.ini is missing from AG_sDirTpaini, the paths and the language keep
					// their current values.
					string sFile=AG_sDirTpaini;
					Funzioni.AggiungeSep(ref sFile);
					sFile+="Prod.ini" ;
					if( File.Exists(sFile))
					{			
						StringBuilder sDir = new StringBuilder("", 256);
						// The empty default plus the Trim check keep the current directory when
						// the key is absent or blank.
						GetPrivateProfileString("Percorsi", "DirProduct", "", sDir, 256, sFile);
						if(sDir.ToString().Trim() != "")
							AG_sDirProduct=sDir.ToString().Trim();

						StringBuilder sDirReport = new StringBuilder("", 256);
						GetPrivateProfileString("Percorsi", "DirReport", "", sDirReport, 256, sFile);
						if(sDirReport.ToString().Trim() != "")
							AG_sDirReport=sDirReport.ToString().Trim();

						// The error and warning file paths are rebuilt even when DirReport was
						// blank, so they always follow AG_sDirReport, whether it is new or old.
						AG_sFileErrori= AG_sDirReport;

						Funzioni.AggiungeSep(ref AG_sFileErrori);
						AG_sFileErrori+=global::Barcode.Resources.str221;

						AG_sFileAvvisi=AG_sDirReport;
						Funzioni.AggiungeSep(ref AG_sFileAvvisi);
						AG_sFileAvvisi+=global::Barcode.Resources.str224;


						// Lingua
						GetPrivateProfileString("Percorsi", "Lingua", "", sDir, 256, sFile);
						// The sDir buffer is reused for the language key, and the call overwrites
						// its contents.
						string sLin="";
						if(sDir.ToString().Trim() != "")
							sLin=sDir.ToString().Trim();

						// Only the listed codes are accepted; any other value, or none, leaves
						// AG_sLingua unchanged.
						if(sLin=="it-it" || sLin=="en-us" || sLin=="de-de" ||sLin=="fr-fr" ||
							sLin=="uk-ua" || sLin=="zh" || sLin=="es-es" || sLin=="pl-pl" )
							AG_sLingua=sLin;

					}

					// The serial port is closed before AssegnaBarcode because SerialPort cannot
					// change its PortName while open; AperturaBarcode reopens it at the end. With
					// a USB reader the port is not touched.
					if(!AG_bLettoreUSB)
					{
						serialPort1.Close();
					}
					AssegnaBarcode();

					// The timer runs only for AG_nCliente 3, or for a USB reader with a positive
					// start timeout; without one, client 3 keeps the timer's interval. Disabling the
					// timer before setting Interval restarts the countdown with the new value.
					if(AG_nCliente==3 || (AG_bLettoreUSB && AG_nTimeoutStart>0))
					{
						timer1.Enabled=false;
						if(AG_nTimeoutStart>0)
							timer1.Interval= AG_nTimeoutStart;
						timer1.Enabled=true;
					}
					else
					{
						timer1.Enabled=false;
					}

					// The list menu and the grid's panel are shown only when AG_bFileBarcode is
					// set.
					if(AG_bFileBarcode)
					{
						listeToolStripMenuItem.Visible=true;
						splitContainer1.Panel1Collapsed =false;

					}
					else
					{
						listeToolStripMenuItem.Visible=false;
						splitContainer1.Panel1Collapsed =true;
					}

					if(AG_bAlbatrosCmd)
					{
						buttonInizia.Visible  =true;
						buttonFerma.Visible	  =true;
						buttonResetta.Visible =true;
					}
					else
					{
						buttonInizia.Visible  =false;
						buttonFerma.Visible	  =false;
						buttonResetta.Visible =false;
					}

					
					// Settings are written by ScriveXml only after every option above has been
					// applied to the form.
					chkAccodaLista.Checked =AG_bAccodaListe;
					this.Refresh();

					ScriveXml();
						
					if(!AG_bLettoreUSB)
					{
						AperturaBarcode();
					}

				}
			}
			catch( Exception exc)
			{

				// The log file is created if it does not exist, otherwise the line is appended.
				stErrore stErr;	
				stErr.nErrore= 1 ;  
				stErr.sNomeFile="" ;
				stErr.sErrore= exc.Message;

				if(File.Exists(AG_sFileErrori))
				{
					swFileErrori = File.AppendText(AG_sFileErrori);
				}
				else
				{
					swFileErrori = File.CreateText(AG_sFileErrori);
				} 	 						
				swFileErrori.WriteLine(DateTime.Now.ToString() + "-" + stErr.sNomeFile + "-" +  stErr.nErrore.ToString() + "-" +  stErr.sErrore + "-" +  exc.StackTrace.ToString() );
				swFileErrori.Close();

				VisualizzaErrore( exc.Message);
				return; 
			}	

		}
		/// <summary>
		/// Does nothing when AG_bChiave is false; otherwise it closes the serial port, asks
		/// AG_Albatros to close its application and writes the settings.
		/// </summary>
		private void frmMain_FormClosed(object sender, System.Windows.Forms.FormClosedEventArgs e)
		{
			try
			{
				if(AG_bChiave == false)
				{
					return;
				}

				if(!AG_bLettoreUSB)
				{
					serialPort1.Close();				
				}
				
				if(AG_bAlbatros)
				{
					AG_bOkAlbatrosDisp=AG_Albatros.ChiudeApplicazione();
				}

				ScriveXml();

			}
			catch( Exception exc)
			{

				// Same error log format as the options handler; the exception does not leave the
				// closing handler.
				stErrore stErr;	
				stErr.nErrore= 1 ;  
				stErr.sNomeFile="" ;
				stErr.sErrore= exc.Message;

				if(File.Exists(AG_sFileErrori))
				{
					swFileErrori = File.AppendText(AG_sFileErrori);
				}
				else
				{
					swFileErrori = File.CreateText(AG_sFileErrori);
				} 	 						
				swFileErrori.WriteLine(DateTime.Now.ToString() + "-" + stErr.sNomeFile + "-" +  stErr.nErrore.ToString() + "-" +  stErr.sErrore + "-" +  exc.StackTrace.ToString() );
				swFileErrori.Close();

				VisualizzaErrore( exc.Message);

			} 
		}
		/// <summary>
		/// Asks for confirmation only when AG_bChiaveMancante is false and AG_bFinestraChiude is
		/// true. Choosing Cancel keeps the form open and skips all of the saving below.
		/// </summary>
		private void frmMain_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
		{
			string sMsg="";
			string sTit="";

			sTit=	global::Barcode.Resources.str514;
			Funzioni.RisorsaStringa(7908,out sMsg);

			if(!AG_bChiaveMancante && AG_bFinestraChiude)
			{
				if(MessageBox.Show(sMsg,sTit,MessageBoxButtons.OKCancel)==DialogResult.Cancel)
				{
					e.Cancel=true;
					return;
				}
			}
			// The size is stored only when the window is not maximized, so the saved width and
			// height stay those of the normal window.
			AG_bMaximized=false;
			if (this.WindowState == FormWindowState.Maximized)
			{
				AG_bMaximized = true;
			}
			else
			{
				AG_nLarghezzaForm=this.Width;
				AG_nAltezzaForm=this.Height;
			}

			AG_nSplitterDistance=splitContainer1.SplitterDistance;


			// The row header width comes first, then each column width in order, each followed by
			// ";". Reading them back depends on this order.
			AG_sColumnsWidth= grdLista.RowHeadersWidth.ToString() + ";";
			
			// Example: a row header of 41 and columns of 100 and 60 give "41;100;60;".
			for(int i=0;i<grdLista.ColumnCount;i++)
			{
				AG_sColumnsWidth= AG_sColumnsWidth +grdLista.Columns[i].Width.ToString() + ";";
			}

			// An empty AG_sListaAperta means no list is open, so nothing is written.
			if(AG_sListaAperta!="")
			{
				SalvaLista();
			}

			AG_bLangChanged=true;

			if(AG_bLettoreUSB)
			{
				// cedo il focus
				txtEtichetta_Click(null,null);
			}
		}
		private void reportToolStripMenuItem_Click(object sender, System.EventArgs e)
		{
			GestioneErroriAvvisi();			
		}
		private void salvaToolStripMenuItem_Click(object sender, System.EventArgs e)
		{
			if(AG_sListaAperta!="")
			{
				SalvaLista();
			}
		}


		/// <summary>
		/// Overwrites AG_sListaAperta with one line per AG_aPezziLista entry; the using block
		/// closes the file even when a write throws. On failure the cursor is restored and the
		/// error is logged and shown.
		/// </summary>
		private void SalvaLista()
		{
			try
			{
				
				Cursor.Current=Cursors.WaitCursor;
				
				using(StreamWriter  sw = new StreamWriter(AG_sListaAperta))
				{
					for(int i=0;i<AG_aPezziLista.Count;i++)
					{
						
						// Pieces with an empty program have their length and height swapped back
						// before writing.
						stPezzoLista stP=(stPezzoLista)AG_aPezziLista[i];
						
						// ripristino con invertite colonne L e h
						if(stP.sProgramma=="")
						{
							string sLOld=stP.sLunghezza;
							stP.sLunghezza=stP.sAltezza;
							stP.sAltezza=sLOld;
						}
						
						// With 3 variables, a line holds 11 fixed fields, 3 variables and 2
						// trailing fields, 16 in all, each ending with the separator.
						string sVar="";
						// Each variable is written followed by the field separator, so the number of
						// fields per record depends on the size of sVariabile.
						for(int j=0;j<=stP.sVariabile.GetUpperBound(0);j++)
						{
							sVar=sVar+ stP.sVariabile[j]+AG_sSeparatoreCampiTxt;
						}

						// For AG_nCliente 4, a piece is written only if its queue date parses and
						// PuliziaReport returns false for it. Pieces with an unparseable date are
						// left out of the file.
						if(AG_nCliente==4)
						{
							DateTime dt;
							if(DateTime.TryParse(stP.sDataAccodamento,out dt)&&!PuliziaReport(dt))
							{	
								// Fields are separated by AG_sSeparatoreCampiTxt, as LeggeLista
								// reads them, and WriteLine adds the line terminator at the end.
								// This field order is the file layout, so a change here must match
								// whatever reads these files.
								sw.WriteLine(stP.sEtichetta + AG_sSeparatoreCampiTxt +
									stP.sProgramma + AG_sSeparatoreCampiTxt + 
									stP.sCommento + AG_sSeparatoreCampiTxt + 
									stP.sRipetizioni + AG_sSeparatoreCampiTxt + 
									stP.sArea + AG_sSeparatoreCampiTxt +
									stP.sMirror +AG_sSeparatoreCampiTxt +	
									stP.sLunghezza + AG_sSeparatoreCampiTxt + 
									stP.sAltezza + AG_sSeparatoreCampiTxt +	
									stP.sSpessore + AG_sSeparatoreCampiTxt +
									stP.sCarico + AG_sSeparatoreCampiTxt + 
									stP.sScarico + AG_sSeparatoreCampiTxt + 
									sVar + 
									stP.bAccodato.ToString() + AG_sSeparatoreCampiTxt + 
									stP.sDataAccodamento + AG_sSeparatoreCampiTxt );
							}
						}
						else
						{
							sw.WriteLine(stP.sEtichetta + AG_sSeparatoreCampiTxt +
								stP.sProgramma + AG_sSeparatoreCampiTxt + 
								stP.sCommento + AG_sSeparatoreCampiTxt + 
								stP.sRipetizioni + AG_sSeparatoreCampiTxt + 
								stP.sArea + AG_sSeparatoreCampiTxt +	
								stP.sMirror +AG_sSeparatoreCampiTxt +
								stP.sLunghezza + AG_sSeparatoreCampiTxt + 
								stP.sAltezza + AG_sSeparatoreCampiTxt +
								stP.sSpessore + AG_sSeparatoreCampiTxt +	
								stP.sCarico + AG_sSeparatoreCampiTxt + 
								stP.sScarico + AG_sSeparatoreCampiTxt + 
								sVar + 
								stP.bAccodato.ToString() +AG_sSeparatoreCampiTxt + 
								stP.sDataAccodamento + AG_sSeparatoreCampiTxt );
						}
					}


				}
				
				Cursor.Current=Cursors.Default;

			}
			catch( Exception exc)
			{
				Cursor.Current=Cursors.Default;
				
				stErrore stErr;	
				stErr.nErrore= 1 ;  
				stErr.sNomeFile="" ;
				stErr.sErrore= exc.Message;

				if(File.Exists(AG_sFileErrori))
				{
					swFileErrori = File.AppendText(AG_sFileErrori);
				}
				else
				{
					swFileErrori = File.CreateText(AG_sFileErrori);
				} 	 						
				swFileErrori.WriteLine(DateTime.Now.ToString() + "-" + stErr.sNomeFile + "-" +  stErr.nErrore.ToString() + "-" +  stErr.sErrore + "-" +  exc.StackTrace.ToString() );
				swFileErrori.Close();

				VisualizzaErrore( exc.Message);
				return;
			}	
		}
		/// <summary>
		/// Forwarded when any of the four machine flags is set; the result is kept in
		/// AG_bOkAlbatrosDisp, as in the hold and stop handlers.
		/// </summary>
		private void buttonInizia_Click(object sender, System.EventArgs e)
		{	
			if (AG_bAlbatros || AG_bWsc || AG_bCNC2000 || AG_bBKeeper)
			{	
				AG_bOkAlbatrosDisp=AG_Albatros.Inizia();	
			}
		}
		private void buttonHold_Click(object sender, System.EventArgs e)
		{	
			if (AG_bAlbatros || AG_bWsc || AG_bCNC2000 || AG_bBKeeper)
			{	
				AG_bOkAlbatrosDisp=AG_Albatros.Interrompe();	
			}
		}
		private void buttonFerma_Click(object sender, System.EventArgs e)
		{	
			if (AG_bAlbatros || AG_bWsc || AG_bCNC2000 || AG_bBKeeper)
			{	
				AG_bOkAlbatrosDisp=AG_Albatros.Ferma();	
			}
		}
		private void buttonResetta_Click(object sender, System.EventArgs e)
		{  		
			if (AG_bAlbatros || AG_bWsc || AG_bCNC2000 || AG_bBKeeper)
			{	
				// For WSC, Resetta is never called: lists are closed only when GetWSCListInRun
				// reports that no list is running on AG_nCncBoardList, and AG_bApreLista is then
				// set.
				if (AG_bWsc)
				{
					//WSC riscrive anche la stessa lista, ma resta Ferma,quindi non devopoter resettare
					if(!AG_Albatros.GetWSCListInRun(AG_nCncBoardList))
					{
						AG_bOkAlbatrosDisp=AG_Albatros.WSCChiudeListe();
						AG_bApreLista =true;
					}
					return;
				}
				else
				{
					AG_bOkAlbatrosDisp=AG_Albatros.Resetta(AG_nCncBoardList);
				}
			}

		}
		/// <summary>
		/// The dialog opens only when a list is open; the save itself happens in
		/// saveFileDialog1_FileOk.
		/// </summary>
		private void salvaConNomeToolStripMenuItem_Click(object sender, System.EventArgs e)
		{
			if(AG_sListaAperta!="")
			{
				saveFileDialog1.Filter = "File Barcode a due (*.txt)|*.txt" ;
				saveFileDialog1.FileName= AG_sListaAperta;
				saveFileDialog1.ShowDialog();
			}
		}
		private void saveFileDialog1_FileOk(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// The chosen name becomes the open list, so later plain saves also go to this file.
			AG_sListaAperta= (string) saveFileDialog1.FileNames.GetValue(0);
			SalvaLista();
		}
		/// <summary>
		/// Starts a new list at a fixed file name under AG_sDirFileLista; nothing is written to
		/// disk until a save. The grid is left with a single empty row, and the running number
		/// restarts at 1.
		/// </summary>
		private void nuovaToolStripMenuItem_Click(object sender, System.EventArgs e)
		{
			string sFile=AG_sDirFileLista;
			Funzioni.AggiungeSep(ref sFile);

			AG_sListaAperta= sFile+ global::Barcode.Resources.str187;

			grdLista.Rows.Clear();
			AG_aPezziLista.Clear();

			grdLista.Rows.Clear();
			grdLista.RowCount=1;

			AG_nProgressivo=1;
		}
		/// <summary>
		/// Ignored while AG_bElaboraBarcode is set. stPezCanc starts reset and is passed by ref, so
		/// CercaEtichetta can fill it.
		/// </summary>
		private void cmdCerca_Click(object sender, System.EventArgs e)
		{	
			// Lunga elaborazione serata via Seriale o File
			if(AG_bElaboraBarcode) return;
			// Area per cancellare staccate da macchine, eventualmente dai barcode
			stPezzoLista stPezCanc = new stPezzoLista();	
			stPezCanc.Resetta();

			if( txtEtichetta.Text!="")
			{
				CercaEtichetta(txtEtichetta.Text, ref stPezCanc, true,false);
			}	
		}
		/// <summary>
		/// Copies the stored reader settings onto serialPort1 and must run while the port is
		/// closed. Convert.ToInt32 throws on non-numeric baud rate or data bits, and an
		/// unrecognized parity or stop-bits string leaves the port's previous value.
		/// </summary>
		public void AssegnaBarcode()
		{

			serialPort1.PortName	= AG_sPortaSeriale;
			serialPort1.BaudRate	= Convert.ToInt32 ( AG_sBaudRateSeriale);
			switch(AG_sParitySeriale)
			{
				case "None":
					serialPort1.Parity=Parity.None;
				break;
				case "Odd":
					serialPort1.Parity=Parity.Odd;
				break;
				case "Even":
					serialPort1.Parity=Parity.Even;
				break;
				case "Mark":
					serialPort1.Parity=Parity.Mark;
				break;
				case "Space":
					serialPort1.Parity=Parity.Space;
				break;
			}
			
			serialPort1.DataBits	= Convert.ToInt32 ( AG_sDataBitsSeriale);
			switch(AG_sStopBitsSeriale)
			{
				case "One":
				serialPort1.StopBits= StopBits.One;
				break;
				case "OnePointFive":
				serialPort1.StopBits= StopBits.OnePointFive;
				break;
				case "Two":
				serialPort1.StopBits= StopBits.Two;
				break;
				case "None":
				serialPort1.StopBits= StopBits.None;
				break;
			}
			
		}
		private void grdLista_CellBeginEdit(object sender, System.Windows.Forms.DataGridViewCellCancelEventArgs e)
		{
		
		}
		/// <summary>
		/// Queues the label in txtEtichetta, first trimming it to the configured character range;
		/// ignored while AG_bElaboraBarcode is set.
		/// </summary>
		private void accodaToolStripMenuItem_Click(object sender, System.EventArgs e)
		{
			// Lunga elaborazione serata via Seriale o File
			if(AG_bElaboraBarcode) return;

			if( txtEtichetta.Text!="")
			{		
				string sEtichetta=	txtEtichetta.Text;

				// When a text-specific range is set and the label is at least as long as that
				// range, it is queued untrimmed, and the return skips the barcode trimming below.
				if(AG_nCarattereInizialeTxt!=0 || AG_nCarattereFinaleTxt!=0)
				{
					// Se i caratteri da testo sono com filtro barcode, 
					if(sEtichetta.Length>=(AG_nCarattereFinaleTxt-AG_nCarattereInizialeTxt))
					{
						AccodaEtichetta(sEtichetta);
						return;
					}

				}

				// Example: with Iniziale 3 and Finale 6, "ABCDEFGHIJ" becomes "CDEFGHIJ" after the
				// start cut, then "CDEF" (6-3+1 = 4 chars).
				if(sEtichetta.Length>=(AG_nCarattereFinale-AG_nCarattereIniziale) && sEtichetta.Length>=AG_nCarattereIniziale-1)
				{
					if(AG_nCarattereIniziale >1)
					{
						sEtichetta=sEtichetta.Substring(AG_nCarattereIniziale-1);
					}
				
					if(AG_nCarattereFinale > 0 && (AG_nCarattereFinale-AG_nCarattereIniziale +1 )>0 &&
						(AG_nCarattereFinale-AG_nCarattereIniziale +1 )< sEtichetta.Length)
					{
						sEtichetta=sEtichetta.Substring(0 , AG_nCarattereFinale-AG_nCarattereIniziale +1 );
					}
					else if(AG_nCarattereFinale <0)
					{
						sEtichetta=sEtichetta.Substring(0,sEtichetta.Length + AG_nCarattereFinale  );			
					}

					AccodaEtichetta(sEtichetta);
				}
			}
		}
		private void cercaToolStripMenuItem_Click(object sender, System.EventArgs e)
		{
			// Lunga elaborazione serata via Seriale o File
			if(AG_bElaboraBarcode) return;

			stPezzoLista stPezCanc = new stPezzoLista();	
			stPezCanc.Resetta();
	
			if( txtEtichetta.Text!="")
			{
				CercaEtichetta(txtEtichetta.Text, ref stPezCanc, true,false);
			}	
		}
		/// <summary>
		/// Deletes the error and warning reports only when PuliziaReportErroriAvvisi with 5
		/// approves their creation time. It then clears the error display and the label, and with a
		/// USB reader gives focus back to txtEtichetta.
		/// </summary>
		private void resettaToolStripMenuItem_Click(object sender, System.EventArgs e)
		{
			
			// se il file è vecchio di 5 giorni lo cancello
			if(File.Exists(AG_sFileErrori))
			{
				DateTime dtCreationTime=File.GetCreationTime(AG_sFileErrori);
				if(PuliziaReportErroriAvvisi(dtCreationTime, 5))
				{
					File.Delete(AG_sFileErrori);
				}
			}
			if(File.Exists(AG_sFileAvvisi))
			{
				DateTime dtCreationTime=File.GetCreationTime(AG_sFileAvvisi);
				if(PuliziaReportErroriAvvisi(dtCreationTime, 5))
				{
					File.Delete(AG_sFileAvvisi);
				}
			}
			PulisceErrore();
			txtEtichetta.Text="";
		
			if(AG_bLettoreUSB)
			{
				this.ActiveControl=txtEtichetta;
			}
			
			

		}
		/// <summary>
		/// Same clearing as the menu command, but without moving focus to txtEtichetta.
		/// </summary>
		private void btnResetta_Click(object sender, System.EventArgs e)
		{
			// se il file è vecchio di 5 giorni lo cancello
			if(File.Exists(AG_sFileErrori))
			{
				DateTime dtCreationTime=File.GetCreationTime(AG_sFileErrori);
				if(PuliziaReportErroriAvvisi(dtCreationTime, 5))
				{
					File.Delete(AG_sFileErrori);
				}
			}
			if(File.Exists(AG_sFileAvvisi))
			{
				DateTime dtCreationTime=File.GetCreationTime(AG_sFileAvvisi);
				if(PuliziaReportErroriAvvisi(dtCreationTime, 5))
				{
					File.Delete(AG_sFileAvvisi);
				}
			}
			PulisceErrore();
			txtEtichetta.Text="";
		}
	}
}
