/*
 * Runs the main form's startup and the opening of barcode list files. The load handler localises
 * the captions, checks for the hardware key (closing the form if it is missing), and connects to
 * AS/400 and Albatros Control when configured. It then restores the saved layout, registers the
 * Albatros devices with one retry after two seconds, and loads LISTA.BRC in barcode-file mode.
 * Finally it focuses the text box for a USB reader or opens the serial port. Error and warning
 * lines go to AG_sFileErrori and AG_sFileAvvisi, each opened and closed around one WriteLine. The
 * menu command and the FileOk handler let the user pick another list for LeggeLista.
 */
using System;
using System.Windows.Forms;
namespace Barcode
{
	public partial class frmMain : System.Windows.Forms.Form
	{
		/// <summary>
		/// Only prepares and shows the dialog; its return value is ignored, because loading happens
		/// in openFileDialog1_FileOk, which runs only when the user confirms a file. The filter
		/// text holds description and pattern pairs separated by '|'.
		/// </summary>
		private void apreToolStripMenuItem_Click(object sender, System.EventArgs e)
		{
			openFileDialog1.InitialDirectory = AG_sDirFileLista;
			string sTod;
			Funzioni.RisorsaStringa("Lista barcode (*.brc)|*.brc|Tutti i file|*.*",out sTod);
			openFileDialog1.Filter =sTod;
			openFileDialog1.ShowDialog();
		}
		private void frmMain_Load(object sender, System.EventArgs e)
		{
			try
			{
				// Stored before anything else, so Funzioni has the form reference even if a later
				// step throws.
				Funzioni.frmMain1 = this;
				string sTod; // String utilizzate per i text box dell'utente
				string[] sArrayColumnsWidth; // Array di width delle colonne della lista di pezzi
				int x; // Contatore
				stErrore sErrore = new stErrore();
				string sDirAlbatros; // Directory di debug di Albatros Control
				stAvviso stAvvisoAS400= new stAvviso(); // Struttura avvisi e relativa stringa, girata ai file e visualizzata all'utente
				int nCont; // Contatore
				bool bErrorAvviso; // Se trovo errore di comunicazione Albatros Control
				int nCont2; // Contatore
				stDispositivo stDispositivoLetto = new stDispositivo(); // Struttura dispositivo letta dalla lista dei dispositivi
				stAvviso stAvvisoAlbatros= new stAvviso(); // Struttura avvisi e relativa stringa, girata ai file e visualizzata all'utente
				string sDir; // Stringa da completare per i path
				stAvviso stAvvisoDispositivo= new stAvviso(); // Struttura avvisi e relativa stringa, girata ai file e visualizzata all'utente
				stDispositivo stDispositivoTmp = new stDispositivo();
				stPezzoLista stPezzoLetto = new stPezzoLista(); // Struttura pezzo di lista passata in riferimento

				// Imposto i language
				this.Text="Barcode";
				// RisorsaStringa returns the localised text through its out parameter, and sTod is
				// reused for every caption. Some keys are shared: bar0003_14 labels both the
				// append menu item and btnAccoda, bar0003_16 both reset controls, and bar0003_17
				// the label and the Etichetta column.
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_06,out sTod);
				listeToolStripMenuItem.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_07,out sTod);
				nuovaToolStripMenuItem.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_08,out sTod);
				apreToolStripMenuItem.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_09,out sTod);
				salvaToolStripMenuItem.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_10,out sTod);
				salvaConNomeToolStripMenuItem.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_11,out sTod);
				opzioniToolStripMenuItem.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_12,out sTod);
				reportToolStripMenuItem.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_13,out sTod);
				opzioniToolStripMenuItem1.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_14,out sTod);
				accodaToolStripMenuItem.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_15,out sTod);
				cercaToolStripMenuItem.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_16,out sTod);
				resettaToolStripMenuItem.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_17,out sTod);
				lblEtichetta.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_14,out sTod);
				btnAccoda.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_16,out sTod);
				btnResetta.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_18,out sTod);
				chkAccodaLista.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_19,out sTod);
				buttonInizia.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_20,out sTod);
				buttonFerma.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_21,out sTod);
				buttonResetta.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_22,out sTod);
				buttonHold.Text=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_17,out sTod);
				Etichetta.HeaderText=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_24,out sTod);
				Programma.HeaderText=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_25,out sTod);
				Commento.HeaderText=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_26,out sTod);
				Ripetizioni.HeaderText=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_27,out sTod);
				Area.HeaderText=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_28,out sTod);
				Mirror.HeaderText=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_29,out sTod);
				Lunghezza.HeaderText=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_30,out sTod);
				Altezza.HeaderText=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_31,out sTod);
				Spessore.HeaderText=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_32,out sTod);
				Carico.HeaderText=sTod;
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_33,out sTod);
				Scarico.HeaderText=sTod;
				// This prefix is fetched once and combined with the column number inside the loop.
				Funzioni.RisorsaStringa(global::Barcode.Resources.bar0003_34,out sTod);
				// The header of each variable column VarN becomes the prefix followed by N, for
				// example prefix plus "7" for Var7. Only columns up to AG_nMaxVariabili are
				// relabelled, and values of x above 50 match no case, so no column is touched for
				// them.
				for(x=1;x<=AG_nMaxVariabili;x++)
				{
					switch(x)
					{
						case 1:
						{
							Var1.HeaderText=sTod+x.ToString();
							break;
						}
						case 2:
						{
							Var2.HeaderText=sTod+x.ToString();
							break;
						}
						case 3:
						{
							Var3.HeaderText=sTod+x.ToString();
							break;
						}
						case 4:
						{
							Var4.HeaderText=sTod+x.ToString();
							break;
						}
						case 5:
						{
							Var5.HeaderText=sTod+x.ToString();
							break;
						}
						case 6:
						{
							Var6.HeaderText=sTod+x.ToString();
							break;
						}
						case 7:
						{
							Var7.HeaderText=sTod+x.ToString();
							break;
						}
						case 8:
						{
							Var8.HeaderText=sTod+x.ToString();
							break;
						}
						case 9:
						{
							Var9.HeaderText=sTod+x.ToString();
							break;
						}
						case 10:
						{
							Var10.HeaderText=sTod+x.ToString();
							break;
						}
						case 11:
						{
							Var11.HeaderText=sTod+x.ToString();
							break;
						}
						case 12:
						{
							Var12.HeaderText=sTod+x.ToString();
							break;
						}
						case 13:
						{
							Var13.HeaderText=sTod+x.ToString();
							break;
						}
						case 14:
						{
							Var14.HeaderText=sTod+x.ToString();
							break;
						}
						case 15:
						{
							Var15.HeaderText=sTod+x.ToString();
							break;
						}
						case 16:
						{
							Var16.HeaderText=sTod+x.ToString();
							break;
						}
						case 17:
						{
							Var17.HeaderText=sTod+x.ToString();
							break;
						}
						case 18:
						{
							Var18.HeaderText=sTod+x.ToString();
							break;
						}
						case 19:
						{
							Var19.HeaderText=sTod+x.ToString();
							break;
						}
						case 20:
						{
							Var20.HeaderText=sTod+x.ToString();
							break;
						}
						case 21:
						{
							Var21.HeaderText=sTod+x.ToString();
							break;
						}
						case 22:
						{
							Var22.HeaderText=sTod+x.ToString();
							break;
						}
						case 23:
						{
							Var23.HeaderText=sTod+x.ToString();
							break;
						}
						case 24:
						{
							Var24.HeaderText=sTod+x.ToString();
							break;
						}
						case 25:
						{
							Var25.HeaderText=sTod+x.ToString();
							break;
						}
						case 26:
						{
							Var26.HeaderText=sTod+x.ToString();
							break;
						}
						case 27:
						{
							Var27.HeaderText=sTod+x.ToString();
							break;
						}
						case 28:
						{
							Var28.HeaderText=sTod+x.ToString();
							break;
						}
						case 29:
						{
							Var29.HeaderText=sTod+x.ToString();
							break;
						}
						case 30:
						{
							Var30.HeaderText=sTod+x.ToString();
							break;
						}
						case 31:
						{
							Var31.HeaderText=sTod+x.ToString();
							break;
						}
						case 32:
						{
							Var32.HeaderText=sTod+x.ToString();
							break;
						}
						case 33:
						{
							Var33.HeaderText=sTod+x.ToString();
							break;
						}
						case 34:
						{
							Var34.HeaderText=sTod+x.ToString();
							break;
						}
						case 35:
						{
							Var35.HeaderText=sTod+x.ToString();
							break;
						}
						case 36:
						{
							Var36.HeaderText=sTod+x.ToString();
							break;
						}
						case 37:
						{
							Var37.HeaderText=sTod+x.ToString();
							break;
						}
						case 38:
						{
							Var38.HeaderText=sTod+x.ToString();
							break;
						}
						case 39:
						{
							Var39.HeaderText=sTod+x.ToString();
							break;
						}
						case 40:
						{
							Var40.HeaderText=sTod+x.ToString();
							break;
						}
						case 41:
						{
							Var41.HeaderText=sTod+x.ToString();
							break;
						}
						case 42:
						{
							Var42.HeaderText=sTod+x.ToString();
							break;
						}
						case 43:
						{
							Var43.HeaderText=sTod+x.ToString();
							break;
						}
						case 44:
						{
							Var44.HeaderText=sTod+x.ToString();
							break;
						}
						case 45:
						{
							Var45.HeaderText=sTod+x.ToString();
							break;
						}
						case 46:
						{
							Var46.HeaderText=sTod+x.ToString();
							break;
						}
						case 47:
						{
							Var47.HeaderText=sTod+x.ToString();
							break;
						}
						case 48:
						{
							Var48.HeaderText=sTod+x.ToString();
							break;
						}
						case 49:
						{
							Var49.HeaderText=sTod+x.ToString();
							break;
						}
						case 50:
						{
							Var50.HeaderText=sTod+x.ToString();
							break;
						}
					} // fine switch
				}

				// Passed as a literal rather than a resource key, like the other message texts in
				// this file.
				Funzioni.RisorsaStringa("Data di accodamento",out sTod);
				DataAccodamento.HeaderText=sTod;
				
				// Leggo il sentinel per sapere se è attaccata la chiave
				AG_bChiaveMancante=false;
				// With no key the form records the time in AG_dtChiaveMancante, logs error 1,
				// shows the message, and closes. The return skips all the remaining setup.
				if (TestaChiave()==false)
				{
					AG_bChiaveMancante=true;
					AG_dtChiaveMancante=DateTime.Now;
					sErrore.nErrore=1;
					sErrore.sNomeFile="";
					Funzioni.RisorsaStringa("Chiave non presente",out sTod);
					sErrore.sErrore=sTod;
					// Riporto errore nel file già aperto
					if(System.IO.File.Exists(AG_sFileErrori))
					{
						swFileErrori = System.IO.File.AppendText(AG_sFileErrori);
					}
					else
					{
						swFileErrori = System.IO.File.CreateText(AG_sFileErrori);
					}
					// Error lines hold the timestamp, the file name (empty here), the code and the
					// text, each followed by Funzioni.C_SEP_EDP.
					swFileErrori.WriteLine(System.DateTime.Now.ToString()+Funzioni.C_SEP_EDP+sErrore.sNomeFile+Funzioni.C_SEP_EDP+sErrore.nErrore.ToString()+Funzioni.C_SEP_EDP+sErrore.sErrore+Funzioni.C_SEP_EDP);
					swFileErrori.Close();
					MessageBox.Show(sTod, "Barcode");
					this.Close();
                    return;
				}
				else
				{
					AG_bChiave=true;
				}
				
				// Se la connessione ODBC è abilitata, faccio la connessione a AS/400
				if (AG_sConnAS400!="")
				{
					// A failed connection is only a warning: it is logged as warning 1 with the
					// connection string appended and shown, and startup goes on.
					if (Funzioni.ApreConnessioneAS400(AG_sConnAS400,AG_sTabella,ref AG_connAS400,false)==false)
					{
						stAvvisoAS400.nAvviso=1;
						stAvvisoAS400.sNomeFile="";
						
						Funzioni.RisorsaStringa("Non sono riuscito a connettermi a AS/400 utilizzando ",out sTod);
						sTod=sTod+AG_sConnAS400;
						stAvvisoAS400.sAvviso=sTod;

						// Riporto avviso nel file già aperto
						if(System.IO.File.Exists(AG_sFileAvvisi))
						{
							swFileAvvisi = System.IO.File.AppendText(AG_sFileAvvisi);
						}
						else
						{
							swFileAvvisi = System.IO.File.CreateText(AG_sFileAvvisi);
						}
						// Unlike the error lines, warning lines have no separator after the last
						// field.
						swFileAvvisi.WriteLine(System.DateTime.Now.ToString()+Funzioni.C_SEP_EDP+stAvvisoAS400.sNomeFile+Funzioni.C_SEP_EDP+stAvvisoAS400.nAvviso.ToString()+Funzioni.C_SEP_EDP+stAvvisoAS400.sAvviso);
						swFileAvvisi.Close();
						VisualizzaAvviso(sTod);
					}
				}

				// Se ce n'è la necessità, apro Albatros Control
				if (AG_bAlbatros || AG_bWsc || AG_bCNC2000 || AG_bBKeeper) 
				{
					// The report directory, with a separator added, is handed to Albatros Control
					// as its debug directory.
					sDirAlbatros=AG_sDirReport;
					Funzioni.AggiungeSep(ref sDirAlbatros);
					AG_Albatros = new OLEAlbatros.AlbatrosApp();
					AG_Albatros.SettaDebug(true);
					AG_Albatros.SettaDirDebug(sDirAlbatros);
					AG_Albatros.SettaRitardo(50);
					AG_Albatros.SettaAlbatrosLister(true);
					// Defaults are applied first, with the lister on and mode 0; the else-if chain
					// below then overrides them for the first flag that matches.
					AG_Albatros.SettaAlbatros(AG_bAlbatros);
					AG_Albatros.SettaAlbatrosWindows7(AG_bWindows7);
					AG_Albatros.SettaAlbatros32(AG_bAlbatros32);
					AG_Albatros.SettaAlbatros_CNC2000_WSC(0);
					// Only one branch runs, in this order. The Genesis and Albatros32 branches are
					// reached only when none of WSC, CNC2000 or BKeeper is set, which means the
					// block was entered through AG_bAlbatros.
					if (AG_bWsc)
					{
						AG_Albatros.SettaAlbatrosLister(false);
						AG_Albatros.SettaAlbatros_CNC2000_WSC(2);	
					}
					else if (AG_bCNC2000)
					{
						AG_Albatros.SettaAlbatros_CNC2000_WSC(1);	
					}
					else if (AG_bBKeeper) 
					{
						AG_Albatros.SettaAlbatros_CNC2000_WSC(3);	
					}
					else if (AG_bGenesis) 
					{
						AG_Albatros.ListerGenesis();
					}
					else if (AG_bAlbatros32) 
					{
						AG_Albatros.SettaAlbatrosLister(false);							
					}

					// The result of Applicazione is kept in AG_bOkAlbatrosDisp, which the device
					// loop below overwrites.
					AG_bOkAlbatrosDisp=AG_Albatros.Applicazione();
					if (AG_bOkAlbatrosDisp==false) 
					{
						// Logged as warning 2; startup continues without a working Albatros
						// connection.
						stAvvisoAlbatros.nAvviso=2;
						stAvvisoAlbatros.sNomeFile="";
						
						Funzioni.RisorsaStringa("Non sono riuscito a connettermi a Albatros Control (tools.dll). Controlla che esso sia installato e/o configurato correttamente",out sTod);
						stAvvisoAlbatros.sAvviso=sTod;

						// Riporto avviso nel file già aperto
						if(System.IO.File.Exists(AG_sFileAvvisi))
						{
							swFileAvvisi = System.IO.File.AppendText(AG_sFileAvvisi);
						}
						else
						{
							swFileAvvisi = System.IO.File.CreateText(AG_sFileAvvisi);
						}
						swFileAvvisi.WriteLine(System.DateTime.Now.ToString()+Funzioni.C_SEP_EDP+stAvvisoAlbatros.sNomeFile+Funzioni.C_SEP_EDP+stAvvisoAlbatros.nAvviso.ToString()+Funzioni.C_SEP_EDP+stAvvisoAlbatros.sAvviso);
						swFileAvvisi.Close();
						VisualizzaAvviso(sTod);
					}
				} 

				// Se devo lavorare a schermo intero lo ripristino qui
				if (AG_bMaximized)
				{
					// The saved width and height apply only in the normal window state.
					this.WindowState = System.Windows.Forms.FormWindowState.Maximized;				
				}
				else
				{
					this.WindowState = System.Windows.Forms.FormWindowState.Normal;				
					this.Width=AG_nLarghezzaForm;	
					this.Height=AG_nAltezzaForm;					
				}

				// Imposto la SplitterDistance dalla configurazione
				splitContainer1.SplitterDistance=AG_nSplitterDistance;	
			
				// Se nel file è presente la configurazione della width delle colonne imposto tale valore
				// Il primo valore è la rowheaderswidth, il secondo la prima colonna e cosi via.
				if (AG_sColumnsWidth!="")
				{
					// Traced example: "80;120;;60" gives RowHeadersWidth 80, width 120 for column
					// 0, no change for column 1 (empty entry), and width 60 for column 2. Entries
					// beyond ColumnCount are ignored. Convert.ToInt32 throws on a non-numeric
					// entry, which sends control to the catch and skips the rest of startup.
					sArrayColumnsWidth=AG_sColumnsWidth.Split(';');
					grdLista.RowHeadersWidth=Convert.ToInt32(sArrayColumnsWidth[0]);
					for (x=1;x<sArrayColumnsWidth.Length & x<=grdLista.ColumnCount ;x++)
					{
						if (sArrayColumnsWidth[x]!="")
						{
							grdLista.Columns[x-1].Width=Convert.ToInt32(sArrayColumnsWidth[x]);
						}
					}
				}	
			
				if (AG_bFileBarcode) // LETTURA BARCODE
				{
					// Mostro il file di lista e e la grid
					listeToolStripMenuItem.Visible=true;
					// Panel1 holds the list grid, so collapsing it hides the list when barcode
					// files are not used.
					splitContainer1.Panel1Collapsed=false;
				}
				else
				{
					// Nascondo le liste
					listeToolStripMenuItem.Visible=false;
					splitContainer1.Panel1Collapsed=true;
				}
				// Se necessario, mostro i bottoni di comando di Albatros
				if (AG_bAlbatrosCmd)
				{
					buttonInizia.Visible=true;
					buttonFerma.Visible=true;
					buttonResetta.Visible=true;
				}
				else
				{
					buttonInizia.Visible=false;
					buttonFerma.Visible=false;
					buttonResetta.Visible=false;
				}

				// Setto il check "Accoda lista"
				chkAccodaLista.Checked=AG_bAccodaListe;

				// The timer starts only with a positive timeout when using a USB reader, or always
				// for client 3, which keeps the timer's own interval without a positive timeout.
				if (AG_nCliente==3 || (AG_bLettoreUSB && AG_nTimeoutStart>0)) // Cliente 3 o qualsiasi altro cliente che usa lettore USB con timeout
				{
					// A timeout of zero or less leaves timer1's existing Interval unchanged.
					if (AG_nTimeoutStart>0)
						timer1.Interval=AG_nTimeoutStart;
					timer1.Enabled=true;
				}

				// Se ho Albatros, imposto i dispositivi; in caso di errore avviso e riprovo dopo due secondi
				if (AG_bAlbatros) 
				{	
					bErrorAvviso=false;	
					for (nCont2=0; nCont2<AG_aDispositivi.Count; nCont2++)
					{
						stDispositivoLetto=(stDispositivo) AG_aDispositivi[nCont2];
						AG_bOkAlbatrosDisp=AG_Albatros.ImpostaDispositivo(Convert.ToInt32(stDispositivoLetto.sIndice),stDispositivoLetto.sMacchina,stDispositivoLetto.sGruppo,stDispositivoLetto.sSottoGruppo,stDispositivoLetto.sDispositivo);

						if (AG_bOkAlbatrosDisp==false) 
						{
							// Logged as warning 3 with the device index appended; the loop moves
							// on to the next device.
							stAvvisoDispositivo.nAvviso=3;
							stAvvisoDispositivo.sNomeFile="";
							
							Funzioni.RisorsaStringa("Non sono riuscito a connettermi a Albatros Control (tools.dll) per l'indice ",out sTod);
							sTod=sTod+stDispositivoLetto.sIndice;
							stAvvisoDispositivo.sAvviso=sTod;

							// Riporto avviso nel file già aperto
							if(System.IO.File.Exists(AG_sFileAvvisi))
							{
								swFileAvvisi = System.IO.File.AppendText(AG_sFileAvvisi);
							}
							else
							{
								swFileAvvisi = System.IO.File.CreateText(AG_sFileAvvisi);
							}
							swFileAvvisi.WriteLine(System.DateTime.Now.ToString()+Funzioni.C_SEP_EDP+stAvvisoDispositivo.sNomeFile+Funzioni.C_SEP_EDP+stAvvisoDispositivo.nAvviso.ToString()+Funzioni.C_SEP_EDP+stAvvisoDispositivo.sAvviso);
							swFileAvvisi.Close();
							VisualizzaAvviso(sTod);
							bErrorAvviso=true;
						}
					}		
					// The retry runs once over every device, including those that succeeded the
					// first time. Failures in this round are logged and shown, but no further
					// retry follows.
					if (bErrorAvviso) // Se ho trovato errore di comunicazion, riprovo dopo due secondi
					{
						// The two-second sleep runs on the UI thread, so the form does not respond
						// during the wait.
						System.Threading.Thread.Sleep(2000);
						for (nCont=0; nCont<AG_aDispositivi.Count; nCont++)
						{
							stDispositivoTmp=(stDispositivo) AG_aDispositivi[nCont];
							// At the end AG_bOkAlbatrosDisp holds only the result for the last
							// device in the list.
							AG_bOkAlbatrosDisp=AG_Albatros.ImpostaDispositivo(Convert.ToInt32(stDispositivoTmp.sIndice),stDispositivoTmp.sMacchina,stDispositivoTmp.sGruppo,stDispositivoTmp.sSottoGruppo,stDispositivoTmp.sDispositivo);

							if (AG_bOkAlbatrosDisp==false) 
							{
								stAvvisoDispositivo.nAvviso=3;
								stAvvisoDispositivo.sNomeFile="";
								
								Funzioni.RisorsaStringa("Non sono riuscito a connettermi a Albatros Control (tools.dll) per l'indice ",out sTod);
								sTod=sTod+stDispositivoTmp.sIndice;
								stAvvisoDispositivo.sAvviso=sTod;

								// Riporto avviso nel file già aperto
								if(System.IO.File.Exists(AG_sFileAvvisi))
								{
									swFileAvvisi = System.IO.File.AppendText(AG_sFileAvvisi);
								}
								else
								{
									swFileAvvisi = System.IO.File.CreateText(AG_sFileAvvisi);
								}
								swFileAvvisi.WriteLine(System.DateTime.Now.ToString()+Funzioni.C_SEP_EDP+stAvvisoDispositivo.sNomeFile+Funzioni.C_SEP_EDP+stAvvisoDispositivo.nAvviso.ToString()+Funzioni.C_SEP_EDP+stAvvisoDispositivo.sAvviso);
								swFileAvvisi.Close();
								VisualizzaAvviso(sTod);
								bErrorAvviso=true;
							}
						}
					}
				}


				// Se voglio leggere il file di puntamento lo faccio
				sDir=AG_sDirFileLista;
				Funzioni.AggiungeSep(ref sDir);
			
				if (AG_bFileBarcode) // LETTURA BARCODE
				{
					// In barcode-file mode the list is always read from LISTA.BRC in the list
					// directory. The open-list path goes through AG_sListaAperta, which LeggeLista
					// is given no other way.
					AG_sListaAperta = sDir +"LISTA.BRC";
					stPezzoLetto.Resetta();
					LeggeLista(ref stPezzoLetto);		
				}

				if (AG_bLettoreUSB)
				{
					// With a USB reader, input arrives as keystrokes in txtEtichetta, so the form
					// stays on top and that box takes focus; otherwise the serial port is opened.
					TopMost=true;
					this.ActiveControl=txtEtichetta;
				}
				else
				{
					AperturaBarcode();
				}
			}
			catch(Exception exp)
			{
				// Any exception that escapes the steps above is logged as error 1 with its stack
				// trace and then shown. The form stays open with whatever setup finished before
				// the throw.
				stErrore stErr = new stErrore();
				stErr.nErrore=1;
				stErr.sNomeFile="";
				stErr.sErrore=exp.Message;

				// Riporto errore nel file già aperto
				if(System.IO.File.Exists(AG_sFileErrori))
				{
					swFileErrori = System.IO.File.AppendText(AG_sFileErrori);
				}
				else
				{
					swFileErrori = System.IO.File.CreateText(AG_sFileErrori);
				}
				swFileErrori.WriteLine(System.DateTime.Now.ToString()+Funzioni.C_SEP_EDP+stErr.sNomeFile+Funzioni.C_SEP_EDP+stErr.nErrore.ToString()+Funzioni.C_SEP_EDP+stErr.sErrore+Funzioni.C_SEP_EDP+exp.StackTrace.ToString());
				swFileErrori.Close();
				VisualizzaErrore(exp.Message);
			}
		}
		/// <summary>
		/// Configures serialPort1 and opens it, returning true on success. Any exception while
		/// configuring or opening is logged as error 1, shown, and turned into false.
		/// </summary>
		private bool AperturaBarcode()
		{
			try
			{
				serialPort1.ReadTimeout=AG_nTimeoutSeriale;
				// DiscardNull is assigned only when the flag is true, so a false setting keeps the
				// port's current value.
				if (AG_bDiscardNullSeriale) serialPort1.DiscardNull=AG_bDiscardNullSeriale;
				// SerialPort refuses a new ReadBufferSize once the port is open, so this
				// assignment has to come before Open.
				serialPort1.ReadBufferSize=AG_nReadBufferSize;
				serialPort1.Open();
			}
			catch(Exception)
			{
				stErrore sErrore = new stErrore();
				sErrore.nErrore=1;
				sErrore.sNomeFile="";
				string sTod = "";
				Funzioni.RisorsaStringa("Non riesco ad aprire la seriale. E' collegata? E' la porta corretta (ragioni i numeri di porta consecutivamente)?", out sTod);
				sErrore.sErrore=sTod;

				// Riporto errore nel file già aperto
				if(System.IO.File.Exists(AG_sFileErrori))
				{
					swFileErrori = System.IO.File.AppendText(AG_sFileErrori);
				}
				else
				{
					swFileErrori = System.IO.File.CreateText(AG_sFileErrori);
				}
				swFileErrori.WriteLine(System.DateTime.Now.ToString()+Funzioni.C_SEP_EDP+sErrore.sNomeFile+Funzioni.C_SEP_EDP+sErrore.nErrore.ToString()+Funzioni.C_SEP_EDP+sErrore.sErrore+Funzioni.C_SEP_EDP);
				swFileErrori.Close();
				VisualizzaErrore(sTod);
				return false;
			}
			
			return true;
		}
		/// <summary>
		/// Succeeds if either byte 19 or byte 18 of key 16034 passes the access mask in ReadKeyHW.
		/// The &amp;&amp; means byte 18 is read only when byte 19 fails. Exceptions count as a
		/// missing key, but ReadKeyHW already catches its own exceptions and returns 1 for them.
		/// </summary>
		private bool TestaChiave()
		{
			int nAccessCode=66;
			try
			{
				// Sentinel 16034
				if (ReadKeyHW(16034,false,19,ref nAccessCode) != 0 && ReadKeyHW(16034,false,18,ref nAccessCode) != 0)
				{
					return false;
				}
			}
			catch(Exception)
			{
				return false;
			}

			return true;
		}

		///////////////////////////////////////////////////////////
		//////////FUNZIONI PER LETTURA CHIAVE SENTINEL NET/////////
		///////////////////////////////////////////////////////////

		public int ReadKeyHW(int nHardestSentinel, bool onlyIs, int nAddr, ref int valRead)
		{
			try 
			{
				byte[] bytes;
				int evalBit = 0;
				TpaUBQ.HWKeysQuery hwkeyObj	= new TpaUBQ.HWKeysQueryClass();
				int iresult = ((TpaUBQ.IHWKeysQuery)hwkeyObj).CheckHardwareKeyPresence(nHardestSentinel);

				if (iresult == 0) 
				{ 
					// With onlyIs the call reports presence alone and reads no bytes.
					if (onlyIs) 
					{ 
						return 0; 
					}

					object value = ((TpaUBQ.IHWKeysQuery)hwkeyObj).ReadHardwareKey(nHardestSentinel);
					if (value != null) 
					{
						bytes = (byte[])value;

						// An index outside the returned byte array fails with 1 instead of
						// throwing.
						if (nAddr < 0 || nAddr > bytes.GetUpperBound(0)) 
						{
							return 1;
						}

						evalBit = bytes[nAddr];
					
						// Traced example: mask 6 against byte 7 gives 6 & 7 = 6, which passes;
						// against byte 4 it gives 4, which is not 6 and fails.
						if ((valRead & evalBit) != valRead) 
						{
							iresult = 1;
						}

						return iresult;
					} 
					else 
					{							
						return 1;
					}					
				} 
				else 
				{
					return iresult;
				}
			} 
			catch(Exception exp) 
			{	
				// Failures are logged with their stack trace and shown to the user, so a failed
				// key read can bring up a message before TestaChiave's own result is known.
				stErrore stErrore_1 = new stErrore();
				stErrore_1.nErrore=1;
				stErrore_1.sNomeFile="";
				stErrore_1.sErrore=exp.Message;
				
				// Riporto errore nel file già aperto
				if(System.IO.File.Exists(AG_sFileErrori))
				{
					swFileErrori = System.IO.File.AppendText(AG_sFileErrori);
				}
				else
				{
					swFileErrori = System.IO.File.CreateText(AG_sFileErrori);
				}
				swFileErrori.WriteLine(System.DateTime.Now.ToString()+Funzioni.C_SEP_EDP+stErrore_1.sNomeFile+Funzioni.C_SEP_EDP+stErrore_1.nErrore.ToString()+Funzioni.C_SEP_EDP+stErrore_1.sErrore+Funzioni.C_SEP_EDP+exp.StackTrace.ToString());
				swFileErrori.Close();
				VisualizzaErrore(exp.Message);
				return 1;
			}			
		}

		private void openFileDialog1_FileOk(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// Only the first selected file is used. A fresh, reset stPezzoLista is passed to
			// LeggeLista, the same as the startup path.
			AG_sListaAperta = openFileDialog1.FileNames.GetValue(0).ToString();
			stPezzoLista stPezzoLetto = new stPezzoLista(); // Struttura pezzo di lista passata in riferimento
			stPezzoLetto.Resetta();
			LeggeLista(ref stPezzoLetto);
		}
	}
}
