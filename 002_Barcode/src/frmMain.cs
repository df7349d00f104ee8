using System;
using System.Text;
using System.IO;
using System.Globalization;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Threading; //Sleep


namespace Barcode
{
	public partial class frmMain : Form
	{
		//Definizione costanti utilizzate su piu' moduli
		public string AG_sDirEseguibile = "";
		private string AG_strFileXml = "";
		public string AG_sDirFileLista = "";
		public string AG_sDirTpaini = "";
		public string AG_sDirProgrammi = "";
		public string AG_sDirProduct = "";
		public string AG_sDirReport = "";
		public string AG_sLingua = ""; //mi devo basare sulla lingua di windows
		public string AG_sSeparatoreReport = "";   //separatore nei report campi in argomento a programma
		public string AG_sSeparatoreCampiEtichetta = "";
		public string AG_sTerminatoreEtichetta = "";
		public string AG_sSeparatoreCampiTxt = "";
		public bool AG_bMaximized = false;
		public bool AG_bLettoreUSB = false;
		public bool AG_bAccodaUSB = false;
		public bool AG_bStart = true;
		public bool AG_bAlbatros = false;
		public bool AG_bFileBarcode = false;
		public bool AG_bFileBarcodeEsisteEtich = false;
		public bool AG_bAccodaListe = false;
		public bool AG_bAlbatrosCmd = false;
		public bool AG_bChiave = false;
		public bool AG_bWsc = false;
		public bool AG_bCNC2000 = false;
		public bool AG_bTpaEdi32 = true;
		public bool AG_bWindows7 = false;
		public bool AG_bAlbatros32 = false;
		public bool AG_bRS232 = true;
		public bool AG_bGenesis = false;
		public bool AG_bEstensioneDxf = false;
		public bool AG_bBKeeper = false;
		public bool AG_bCulturaEnUS = true; //se _True esclude conversi0ni decilali da virgola a punto ecc.
        public bool AG_bLogoTPA = false;
        public bool AG_bLogoTOP = false;
        public bool AG_bFinestraChiude = false;

        public int AG_nCarattereIniziale = 1;    //barcode iniziale
		public int AG_nCarattereFinale = 0; //carattere da dove iniziare a prendere DataMatrix
		public int AG_nTimeoutStart = 0;
		/// <summary>
		/// -1 means no row is being executed.
		/// </summary>
		public int AG_nRigaEsecuzione = -1;
		public int AG_nGiorniPulizia = 30;
		public int AG_nCarattereInizialeTxt = 0;
		public int AG_nCarattereFinaleTxt = 0;
		public int AG_nCliente = 0;
		/// <summary>
		/// -1 is the starting serial timeout, also set again in the constructor.
		/// </summary>
		public int AG_nTimeoutSeriale = -1;
		/// <summary>
		/// Read buffer size for the serial port, in bytes.
		/// </summary>
		public int AG_nReadBufferSize = 4096; //tanto non va a capo comunque

		public bool AG_bDiscardNullSeriale = false;

		private int AG_nLarghezzaForm = 540;
		private int AG_nAltezzaForm = 470;
		private int AG_nSplitterDistance = 325;
		private int AG_nProgressivo = 1; //variabile di appoggio default nome exp file

		public string AG_sPortaSeriale = "COM1";
		public string AG_sBaudRateSeriale = "9600";
		public string AG_sParitySeriale = "N";
		public string AG_sDataBitsSeriale = "8";
		public string AG_sStopBitsSeriale = "1";
		public bool AG_bApreChiudeSeriale = false;

		public System.IO.StreamWriter swFileErrori;
		public System.IO.StreamWriter swFileAvvisi;
		public System.Collections.ArrayList AG_aPezziLista = null; //memorizza i pezzi scaricati da BarcodeTxt
		public System.Collections.ArrayList AG_aDispositivi = null; //memorizza la lista dei barcode tema: perfrmance
		public bool AG_bAbilSimulaTastiera = false;
		public string AG_sSimulaTastiera = "";
		public string AG_sSimulaTastieraRusso = "";
		public string AG_sFileBarcodeTxt = "";
		public string AG_sFileExcel = "";
		public string AG_sFileExcelMacro = ""; //con estensione
		/// <summary>
		/// Both arrays are sized 180, well above the 50 variables, and they are recreated at that
		/// size in the constructor.
		/// </summary>
		public string[] AG_aColonneListerWscCnc2000 = new string[180];
		public string[] AG_aCampiEtichetta = new string[180];
		public OLEAlbatros.AlbatrosApp AG_Albatros;
		public int AG_nCncBoardList = 1;
		private bool AG_bOkAlbatrosDisp = false;
		private stPezzoLista AG_stPezzoListaInEdit;
		private int AG_nRigaInEdit;
		private bool AG_bElaboraBarcode = false;
		private bool AG_bApreLista = true;
		public string AG_sFileErrori = "";
		public string AG_sFileAvvisi = "";
		public string AG_sListaAperta = "";
		public string AG_sColumnsWidth;
		private DateTime AG_dtPrima = System.DateTime.Now;

		//codici lingua confrontati con AG_sLingua
		public const string MAR_sITA = "ITA";
		public const string MAR_sENG = "ENG";
		public const string MAR_sGBR = "GBR";
		public const string MAR_sFRA = "FRA";
		public const string MAR_sDEU = "GER";
		public const string MAR_sESP = "SPA";
		public const string MAR_sCHS = "zh";
		public const string MAR_sRUS = "RUS";
		//nomi delle funzioni matematiche (stessa lunghezza per gruppo)
		public const string MA_sLOGN = "LOG";
		public const string MA_sSIN = "SIN";
		public const string MA_sCOS = "COS";
		public const string MA_sTAN = "TAN";
		public const string MA_sPOW2 = "SQR";
		public const string MA_sINT = "INT";
		public const string MA_sABS = "ABS";
		public const string MA_sSQRT = "SQRT";
		public const string MA_sFRAC = "FRAC";
		public const string MA_sASIN = "ASIN";
		public const string MA_sACOS = "ACOS";
		public const string MA_sATAN = "ATAN";
		//file xml di default, copiato quando manca TPALAYOUT.XML
		private const string FILE_XML = @"Barcode\TPALAYOUT.XML";

		public string AG_sConnAS400 = "";  
		public string AG_sTabella = "";
		public System.Data.Odbc.OdbcConnection AG_connAS400 = null;
		private FunzioniGlobali Funzioni = null;
		/// <summary>
		/// Once the missing-key message has been shown this becomes false, so it is shown only
		/// once.
		/// </summary>
		private bool AG_bChiaveMancante = false; //una volta visualizzato e' a False
		private DateTime AG_dtChiaveMancante; //Data a cui non risulta dongle

		//gestione e controllo del file Excel
		public int AG_nFileExcelUpdateLinks = 0;
		public bool AG_bFileExcelReadOnly = false;
		public int AG_nFileExcelFormat = 5;
		public string AG_sFileExcelPassword = "";
		public string AG_sFileExcelWriteResPassword = "";
		public bool AG_bFileExcelIgnoreReadOnlyRecommended = false;
		public string AG_sFileExcelOrigin = "";
		public string AG_sFileExcelDelimiter = "";
		public bool AG_bFileExcelEditable = true;
		public bool AG_bFileExcelNotify = false;
		public int AG_nFileExcelConverter = 0;
		public bool AG_bFileExcelAddToMru = true;
		public bool AG_bFileExcelLocal = false;
		public string AG_sFileExcelCorruptLoad = "";

		public string AG_sNomeProgrammaStandard = "";

		/// <summary>
		/// Largest number of program variables, matching the Var1 to Var50 grid columns. The
		/// working limit starts equal to it.
		/// </summary>
		public const int AG_cMaxVariabili = 50;
		public int AG_nMaxVariabili = AG_cMaxVariabili;
		//******************* impostazioni layout da file XML ***********************
		public InputLanguage AG_langCurrent = InputLanguage.CurrentInputLanguage;
		public bool AG_bLangChanged = false;
		public string AG_sLinguaPrec = "";

		//controlli della form
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.SplitContainer splitContainer1;
		private System.Windows.Forms.DataGridView grdLista;
		private System.Windows.Forms.Label lblEtichetta;
		private System.Windows.Forms.TextBox txtEtichetta;
		private System.Windows.Forms.MenuStrip menuStrip1;
		private System.Windows.Forms.ToolStripMenuItem listeToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem apreToolStripMenuItem;
		private System.Windows.Forms.OpenFileDialog openFileDialog1;
		private System.IO.Ports.SerialPort serialPort1;
		private System.Windows.Forms.ToolStripMenuItem opzioniToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem opzioniToolStripMenuItem1;
		private System.Windows.Forms.ToolStripMenuItem reportToolStripMenuItem;
		private System.Windows.Forms.StatusStrip statusStrip1;
		private System.Windows.Forms.ToolStripMenuItem salvaToolStripMenuItem;
		private System.Windows.Forms.Button buttonHold;
		private System.Windows.Forms.Button buttonResetta;
		private System.Windows.Forms.Button buttonFerma;
		private System.Windows.Forms.Button buttonInizia;
		private System.Windows.Forms.SaveFileDialog saveFileDialog1;
		private System.Windows.Forms.ToolStripMenuItem salvaConNomeToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem nuovaToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem accodaToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem cercaToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem resettaToolStripMenuItem;
		private System.Windows.Forms.Button btnResetta;
		private System.Windows.Forms.Timer timer1;
		private System.Windows.Forms.Button btnAccoda;
		private System.Windows.Forms.StatusStrip statusStrip2;
		private System.Windows.Forms.Button btnExcel;
		private System.Windows.Forms.CheckBox chkAccodaLista;
		private System.Windows.Forms.DataGridViewTextBoxColumn Etichetta;
		private System.Windows.Forms.DataGridViewTextBoxColumn Programma;
		private System.Windows.Forms.DataGridViewTextBoxColumn Commento;
		private System.Windows.Forms.DataGridViewTextBoxColumn Ripetizioni;
		private System.Windows.Forms.DataGridViewTextBoxColumn Area;
		private System.Windows.Forms.DataGridViewTextBoxColumn Mirror;
		private System.Windows.Forms.DataGridViewTextBoxColumn Lunghezza;
		private System.Windows.Forms.DataGridViewTextBoxColumn Altezza;
		private System.Windows.Forms.DataGridViewTextBoxColumn Spessore;
		private System.Windows.Forms.DataGridViewTextBoxColumn Carico;
		private System.Windows.Forms.DataGridViewTextBoxColumn Scarico;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var1;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var2;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var3;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var4;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var5;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var6;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var7;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var8;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var9;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var10;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var11;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var12;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var13;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var14;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var15;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var16;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var17;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var18;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var19;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var20;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var21;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var22;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var23;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var24;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var25;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var26;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var27;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var28;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var29;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var30;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var31;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var32;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var33;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var34;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var35;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var36;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var37;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var38;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var39;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var40;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var41;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var42;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var43;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var44;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var45;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var46;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var47;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var48;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var49;
		private System.Windows.Forms.DataGridViewTextBoxColumn Var50;
		private System.Windows.Forms.DataGridViewTextBoxColumn DataAccodamento;

		public void SetTxtEtichetta(string value) 
		{
			txtEtichetta.Text = value;
		}

		public void SetGrdLista(int nRighe)
		{
			// Setting RowCount adds or removes rows at the end to reach nRighe.
			this.grdLista.RowCount = nRighe;
		}

		public void SetGrdListaCurCell(int nRiga)
		{
			// nRiga must be a valid row index, or Rows[] throws. The current cell is always placed
			// on column 0.
			this.grdLista.CurrentCell = this.grdLista.Rows[nRiga].Cells[0]; 
		}

		public void SetGrdListaSelected(int nRiga)
		{
			this.grdLista.Rows[nRiga].Selected = true; 
		}

		// scrive nella status strip il nome del file programma corrente
		public void SetStatusStrip1(string sRisorsa)
		{
            // All items are removed from the end backwards so the remaining indices stay valid.
            // Afterwards the strip holds exactly one item, the new text, shown on yellow.
            if (statusStrip1.Items.Count > 0)
            {
                for (int i = statusStrip1.Items.Count - 1; i >= 0; i--)
                {
                    this.statusStrip1.Items.RemoveAt(i);
                }
            }

            this.statusStrip1.Items.Add(sRisorsa);
            this.statusStrip1.Items[statusStrip1.Items.Count - 1].BackColor = System.Drawing.Color.Yellow; 
            
		}

		// scrive nella status strip il nome del file programma corrente
		public void SetStatusStrip2(string sRisorsa)
		{
            // Same as the first strip: the strip keeps exactly one item, here shown on red.
            if (statusStrip2.Items.Count > 0)
            {
                for (int i = statusStrip2.Items.Count - 1; i >= 0; i--)
                {
                    this.statusStrip2.Items.RemoveAt(i);
                }
            }

            this.statusStrip2.Items.Add(sRisorsa);
            this.statusStrip2.Items[statusStrip2.Items.Count - 1].BackColor = System.Drawing.Color.Red; 
            
		}

		[DllImport("Kernel32", CharSet = CharSet.Auto)]
		private static extern int GetPrivateProfileString(
		 string lpApplicationName,
		 string lpKeyName,
		 string lpDefault,
		 StringBuilder lpReturnedString,
		 int lSize,
		 string lpFileName);

		[DllImport("User32.dll")]
		private static extern short GetAsyncKeyState(Keys vKey);

		[DllImport("User32.dll")]
		private static extern bool SetForegroundWindow(IntPtr hWnd);

		[DllImport("User32.dll")]
		private static extern bool CloseWindow(IntPtr hWnd);

		// clear the grid 
		public void SetGrdListaClear()
		{
			this.grdLista.Rows.Clear();
		}


		//costruttore della form frmMain
		public frmMain()
		{
			// Field defaults are set again here as well as at declaration. Both places must be
			// kept in step, because the XML read below overwrites these values.
			AG_sConnAS400 = "";
			AG_sTabella = "";
			AG_nMaxVariabili = AG_cMaxVariabili;
			AG_sLinguaPrec = "";
			
			InitializeComponent();
			//assicuro che ci sia il punto come separatore decimale anche per il win in italiano
            CultureInfo ciCorrente = (CultureInfo)Thread.CurrentThread.CurrentCulture.Clone();
			ciCorrente.NumberFormat.NumberDecimalSeparator = "."; //separatore decimale punto
			ciCorrente.NumberFormat.NumberGroupSeparator = ""; //separatore gruppo nulla
			Thread.CurrentThread.CurrentCulture = ciCorrente;

            this.AG_langCurrent = System.Windows.Forms.InputLanguage.CurrentInputLanguage;

			Funzioni = new FunzioniGlobali(); //serve sempre 

			AG_sLingua = ""; //default lingua
			// The language code comes from the English name of the cloned culture, matched by
			// substring, for example "German (Germany)" gives "GER". Any language not listed,
			// English included, falls back to "ENG". A LINGUA key in TPA.INI can still override it
			// further down.
			string sLinguaWindows = ciCorrente.EnglishName.ToString().ToUpper();
			if (sLinguaWindows.IndexOf("DUTCH") >= 0)
				AG_sLingua = "NLD";
			else if (sLinguaWindows.IndexOf("FRENCH") >= 0)
				AG_sLingua = "FRA";
			else if (sLinguaWindows.IndexOf("GERMAN") >= 0)
				AG_sLingua = "GER";
			else if (sLinguaWindows.IndexOf("SPANISH") >= 0)
				AG_sLingua = "SPA";
			else if (sLinguaWindows.IndexOf("RUSSIAN") >= 0)
				AG_sLingua = "RUS";
			else //altre lingue o inglese
				AG_sLingua = "ENG";

			//per default. Poi se consentito sara' modificato da XML
			AG_sDirEseguibile = Application.ExecutablePath;
			// The executable path is cut at its last separator to keep only the folder, then a
			// separator is appended. Every default directory below is built from this value.
			int nPosSep = AG_sDirEseguibile.LastIndexOfAny(new char[] { '\\', '/' });
			if (nPosSep >= 0) 
			{
				AG_sDirEseguibile = AG_sDirEseguibile.Substring(0, nPosSep);
			}
			Funzioni.AggiungeSep(ref AG_sDirEseguibile);      //directory corrente da dove partire	
			// The layout XML is looked for in the executable's folder before the XML is read, so
			// only this location can supply the configuration.
			AG_strFileXml = AG_sDirEseguibile + "TPALAYOUT.XML";

			AG_sDirTpaini = AG_sDirEseguibile;       //directory del file TPA.INI configurazioni generali
			AG_sDirProduct = AG_sDirEseguibile;         //directory prodotti
			AG_sDirReport = AG_sDirEseguibile;  //directory report scansioni
			AG_sDirProgrammi = "";      //directory programmi      //directory dove parte XL4

			AG_sDirFileLista = AG_sDirEseguibile;      //directory file da aprire e modificare una volta costruita una lista

			//le imposto su DirReport ma le cambio poi
			AG_sFileErrori = AG_sDirReport;
			Funzioni.AggiungeSep(ref AG_sFileErrori);      
			AG_sFileErrori += "TpaBarErr.txt";

			AG_sFileAvvisi = AG_sDirReport;
			Funzioni.AggiungeSep(ref AG_sFileAvvisi);      
			AG_sFileAvvisi += "TpaBarWrn.txt";

			AG_sSeparatoreReport = ";";  //separatore nei report campi in argomento a programma
			AG_sSeparatoreCampiEtichetta = ";";
			AG_sTerminatoreEtichetta = "";
			AG_sSeparatoreCampiTxt  = ";";
			AG_sListaAperta = "";  //quando apro una lista, ne mantengo memoria

            AG_bLogoTPA = false;
            AG_bLogoTOP = false;
            AG_bMaximized = false;
			AG_nLarghezzaForm = 540;
			AG_nAltezzaForm = 470;
			AG_nSplitterDistance = 325;
			AG_nProgressivo = 1;

			AG_bLettoreUSB = false;
			AG_bCulturaEnUS = true; //se _True esclude conversi0ni decilali da vgl a punto ecc.
			AG_bRS232 = true;
			AG_bAccodaUSB = false;
			AG_bStart = true;
			AG_bAlbatros = false;
			AG_bTpaEdi32 = true;
			AG_bEstensioneDxf = false;
			AG_bWindows7 = false;
			AG_bAlbatros32 = false;
			AG_bWsc= false;
			AG_bCNC2000 = false;
			AG_bBKeeper = false;
			AG_bGenesis = false;
            AG_bFinestraChiude = false;
			AG_bFileBarcode = false;
			AG_bFileBarcodeEsisteEtich = false;
			AG_bAccodaListe = false;
			AG_bAlbatrosCmd = false;
			AG_bChiave = false;
			//estrae le caratteristiche della stampante Ovvero parametri della comunicazione seriale
			//per ricevere il testo dal Barcode
			AG_sPortaSeriale = "COM1";
			AG_sBaudRateSeriale = "9600";
			AG_sParitySeriale = "N";
			AG_sDataBitsSeriale = "8";
			AG_sStopBitsSeriale = "1";
			AG_bApreChiudeSeriale = false;

			AG_nCarattereIniziale = 1;   //barcode iniziale
			AG_nCarattereInizialeTxt = 0;//carattere da dove iniziare a prendere nomefile .txt
			AG_nCarattereFinale = 0; //carattere da dove iniziare a prendere qtaPezzi.DataMatrix
			AG_nCarattereFinaleTxt = 0;  //carattere da dove iniziare a prendere richiesta.DataMatrix
			AG_nCliente = 0; //parametro da usarsi solo per nuova gestione
			AG_nTimeoutStart = 0; //contatore timeout per avviare programma fuori da barcode
			AG_nTimeoutSeriale = -1;
			AG_nReadBufferSize = 4096; //buffer   tanto non va a capo
			AG_bDiscardNullSeriale = false;  //elimina un byte nullo dal buffer

			AG_nRigaEsecuzione = -1;  //gestione sblocco postazione wsc
			AG_nCncBoardList = 1; //gestione sblocco postazione wsc
			AG_dtPrima = System.DateTime.Now;

			AG_aDispositivi = new System.Collections.ArrayList(); //memorizza la lista dei Barcode LNX, USB, ecc...
			AG_aColonneListerWscCnc2000 = new string[180]; //array colonne lister
			AG_aCampiEtichetta = new string[180];
			AG_bAbilSimulaTastiera = false;  
			AG_sSimulaTastiera = "";
			AG_sSimulaTastieraRusso = "";
			AG_sFileBarcodeTxt = "_Barcode.txt";   //file richiesta Wscavi/Cnc2000
			AG_sFileExcel = "Tpabar.xls"; //default, poi letto da xml
			// Default Excel macro file name, which the XML can replace.
			AG_sFileExcelMacro = "Excel\\" + "TpaMacro.xlam"; //default, poi letto da xml
			//****************** excel -> solo oletpaauto***********************
			AG_nFileExcelUpdateLinks = 0; //setta a xlUpdateLinksNever
			AG_bFileExcelReadOnly = false; //true in sola lettura
			AG_nFileExcelFormat = 5;//viene impostato dall' xml in base al tipo di office
			AG_sFileExcelPassword = "";
			AG_sFileExcelWriteResPassword = "";
			AG_bFileExcelIgnoreReadOnlyRecommended = false;
			AG_sFileExcelOrigin = ""; //non settabile da xml in caso di scrittura su file
			AG_sFileExcelDelimiter = "";
			AG_bFileExcelEditable = true;
			AG_bFileExcelNotify = false;
			AG_nFileExcelConverter = 0;
			AG_bFileExcelAddToMru = true;
			AG_bFileExcelLocal = false;
			AG_sFileExcelCorruptLoad = "";

			// Default name of the standard product program.
			AG_sNomeProgrammaStandard = @"prodotto.EIA";

			AG_nGiorniPulizia = 30;
			// ******  legge l'xml di configurazione e imposta le variabili. Eventualmente sovrascrive file tpalayout.xml
			bool bErrore;
			// The XML is read first, because it can change the directories used below, TPA.INI's
			// folder among them. When the first read reports an error it is read once more, and
			// the result of that second read is not checked. Only an error-free read goes on to
			// copy the layout file.
			LeggeXml(null, out bErrore);
			if (bErrore) 
			{
				LeggeXml(null, out bErrore);
			}
			else 
			{
				//nessun errore, provo a mantenere allineati i file Xml
				if (File.Exists(AG_strFileXml))
				{
					string strDirAmicaBarcode = AG_sDirEseguibile;  //directory corrente da dove partire
					Funzioni.AggiungeSep(ref strDirAmicaBarcode);
					string strFile = strDirAmicaBarcode + @"Barcode\TPALAYOUT.XML";
					//cancella l'XML nella cartella di programma se esiste
					if (File.Exists(strFile)) 
					{
						File.Delete(strFile);
					}
					//copia nella cartella di programma
					File.Copy(AG_strFileXml, strFile);
				}
			}
			//vuedo se lingua russa
			if (AG_sSimulaTastiera == "" && sLinguaWindows.IndexOf("RUSSIAN") >= 0)
			{
				AG_sSimulaTastiera = AG_sSimulaTastieraRusso;
			}
			//********************************************** LEGGO TPA.INI
			//******************************************************************
			//******************************************************************   
			string strFileTpaIni = AG_sDirTpaini;
			Funzioni.AggiungeSep(ref strFileTpaIni);
			strFileTpaIni += "TPA.INI";
			// Every TPA.INI value is optional. An empty or blank key keeps the default set
			// earlier. The 256 passed to the API must match the StringBuilder capacity, so longer
			// values come back cut short.
			if (File.Exists(strFileTpaIni)) 
			{
				StringBuilder buffer = new StringBuilder("", 256);
				GetPrivateProfileString("RAC-TPA", "EDIRAC", "", buffer, 256, strFileTpaIni);
				if (buffer.ToString().Trim() != "") 
				{
					AG_sDirProduct = buffer.ToString().Trim();
				}
				buffer = new StringBuilder("", 256);
				GetPrivateProfileString("RAC-TPA", "PATHREP", "", buffer, 256, strFileTpaIni);
				if (buffer.ToString().Trim() != "") 
				{
					AG_sDirReport = buffer.ToString().Trim();
				}

				// The error and warning log paths are rebuilt here because PATHREP may have moved
				// the report folder. This happens only when TPA.INI exists; otherwise they stay in
				// the executable's folder.
				AG_sFileErrori = AG_sDirReport;
				Funzioni.AggiungeSep(ref AG_sFileErrori);
				AG_sFileErrori += "TpaBarErr.txt";

				AG_sFileAvvisi = AG_sDirReport;
				Funzioni.AggiungeSep(ref AG_sFileAvvisi);
				AG_sFileAvvisi += "TpaBarWrn.txt";
			
				//lingua
				buffer = new StringBuilder("", 256);
				GetPrivateProfileString("RAC-TPA", "LINGUA", "", buffer, 256, strFileTpaIni);
				string strLingua = "";
				if (buffer.ToString().Trim() != "") 
				{
					strLingua = buffer.ToString().Trim();
				}
				// Only these codes are accepted from the INI. Any other value, lowercase ones
				// included, is ignored and the Windows-derived language stays.
				if (strLingua == "ENG" || strLingua == "FRA" || strLingua == "GER" || 
					strLingua == "ITA" || strLingua == "NLD" || strLingua == "SPA" || strLingua == "RUS"
					|| strLingua == "TURK") 
				{
					AG_sLingua = strLingua;    
				}
			}
			//Controlla config.xml TpaLayout
			LeggeXmlCampi(null);

			//************** CANCELLA I FILE LOG DI TPABAR DATATI PRIMA DI 5 GG ***************************
			//************** AG_sFileErrori E AG_sFileAvvisi verranno impattati
			if (File.Exists(AG_sFileErrori)) 
			{
				// Log age is taken from the creation time, not the last write, and the age passed
				// is a fixed 5, not AG_nGiorniPulizia. Deletion runs once, at startup, before any
				// writer opens these files.
				DateTime dtCreation = File.GetCreationTime(AG_sFileErrori);
				if (PuliziaReportErroriAvvisi(dtCreation, 5)) 
				{
					File.Delete(AG_sFileErrori);
				}
			}
			//************** CANCELLA I FILE LOG DI TPABAR DATATI PRIMA DI 5 GG
			if (File.Exists(AG_sFileAvvisi)) 
			{
				DateTime dtCreation = File.GetCreationTime(AG_sFileAvvisi);
				if (PuliziaReportErroriAvvisi(dtCreation, 5)) 
				{
					File.Delete(AG_sFileAvvisi);
				}
			}

			// The barcode devices are assigned once, here, because the main form is entered only a
			// single time. It runs after all configuration is read, since it depends on the serial
			// and USB settings.
			AssegnaBarcode();//basta farlo qui xche entro nella form principale una sola volta
			AG_aPezziLista = new System.Collections.ArrayList(); //memorizza i pezzi scaricati da BarcodeTxt      
			// The piece being edited starts reset, and the edited row at -1 means no row is in
			// edit.
			AG_stPezzoListaInEdit = new stPezzoLista();
			AG_stPezzoListaInEdit.Resetta();
			AG_nRigaInEdit = -1; //serve per dds combobox
			// The splitter is set to 100 here, after the form is built, so it takes the place of
			// the designer value and of AG_nSplitterDistance.
			splitContainer1.SplitterDistance=100;            
			AG_bElaboraBarcode = false;
			AG_bApreLista = true;
		}

	}
}
