/*
 * Turns raw scanner and data-file input into values for the barcode form, and records what
 * happened in two log files. Serial data arrives on the port's event thread and is guarded by the
 * AG_bElaboraBarcode busy flag. It is then read, logged, cut to a configured character window and
 * passed to AccodaEtichetta, with the text box updated through Invoke. Load codes are matched
 * against a semicolon-separated data file to fill the thickness and add length and height offsets,
 * and scanned letters and digits can be remapped through a character table. Errors and warnings
 * are appended to the AG_sFileErrori and AG_sFileAvvisi files, and a report window opens when
 * either file holds content.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Raldenia.Traduzioni;
using System.IO.Ports;


namespace Barcode
{
	public partial class frmMain : System.Windows.Forms.Form
	{
		#region LeggeSpessori
		/// <summary>
		/// Looks up the piece's load code (sCarico) in the thickness data file. On the first
		/// matching line it writes the thickness and adds the length and height offsets into the
		/// caller's struct through ref. Returns true when the file was read, whether or not a line
		/// matched, and false only after an exception has been logged and shown.
		/// </summary>
		private bool LeggeSpessori(ref frmMain.stPezzoLista stPezzoLista1)
		{
			try
			{
				string sLetto;
				string sLettoTrim;
				string[] sLettoSplit;


				// The path is the executable directory joined with a file name taken from the
				// string resources. The using block closes the reader even when a conversion below
				// throws.
				using (StreamReader srFile = new StreamReader(AG_sDirEseguibile + Stringhe.Risorsa(Stringhe.DatiSpessori)))
				{
					sLetto = "";
					sLettoTrim = "";

					while ((sLetto = srFile.ReadLine()) != null)
					{
						sLettoTrim = sLetto.Trim();
						// A line counts only if it holds the field separator. It is then split on
						// semicolons and must give at least four fields: code, thickness, length
						// offset and height offset.
						if (sLettoTrim.IndexOf(Stringhe.SeparatoreCampi) >= 0)
						{
							sLettoSplit = sLettoTrim.Split(';');
							if (sLettoSplit.Length >= 4)
							{
								// The code comparison is exact and case-sensitive, and only the
								// whole line is trimmed, so spaces around the first field prevent
								// a match.
								if (sLettoSplit[0] == stPezzoLista1.sCarico)
								{
									stPezzoLista1.sSpessore = sLettoSplit[1].Replace(Stringhe.RitornoCarrello, Stringhe.Nessuno);

									// Offsets are added, not assigned: with sLunghezza "1000" and
									// a field of "20", the length becomes "1020". Both values must
									// parse as Int32. A non-numeric value throws into the catch,
									// and because the struct is passed by ref, any field already
									// set above stays changed for the caller.
									stPezzoLista1.sLunghezza = (Convert.ToInt32(stPezzoLista1.sLunghezza) + Convert.ToInt32(sLettoSplit[2])).ToString();
									stPezzoLista1.sAltezza = (Convert.ToInt32(stPezzoLista1.sAltezza) + Convert.ToInt32(sLettoSplit[3])).ToString();
									// Only the first matching line is applied; later lines with
									// the same code are ignored.
									break;
								}
							}
						}
					}
				}

				return true;
			}
			catch (Exception exp)
			{
				Cursor.Current = Cursors.Default;

				stErrore stErrore1;
				stErrore1.nErrore = 1;
				stErrore1.sNomeFile = "";
				stErrore1.sErrore = exp.Message;

				// Each error is appended as one line to the error log, which is created on first
				// use. The line holds the timestamp, the file name (empty here), error number 1,
				// the message and the stack trace, joined by the field separator.
				if (File.Exists(AG_sFileErrori) == true)
				{
					swFileErrori = File.AppendText(AG_sFileErrori);
				}
				else
				{
					swFileErrori = File.CreateText(AG_sFileErrori);
				}

				swFileErrori.WriteLine(DateTime.Now.ToString() + Stringhe.SeparatoreCampi + stErrore1.sNomeFile + Stringhe.SeparatoreCampi + stErrore1.nErrore.ToString() + Stringhe.SeparatoreCampi + stErrore1.sErrore + Stringhe.SeparatoreCampi + exp.StackTrace.ToString());
				swFileErrori.Close();

				// The message is also shown to the user, and the method then falls through to
				// return false.
				VisualizzaErrore(exp.Message);
			}

			return false;
		}
		#endregion

		#region GestioneErroriAvvisi
		/// <summary>
		/// Opens the report window modally when the error log or the warning log exists and is not
		/// empty. A missing or zero-length file counts as nothing to report. The report receives
		/// this form through frmBarcode.
		/// </summary>
		private void GestioneErroriAvvisi()
		{
			FileInfo fiErrori = new FileInfo(AG_sFileErrori);
			FileInfo fiAvvisi = new FileInfo(AG_sFileAvvisi);

			bool bVisualizzaReport = false;

			if (fiErrori.Exists == true && fiErrori.Length > 0)
			{
				bVisualizzaReport = true;
			}
			if (fiAvvisi.Exists == true && fiAvvisi.Length > 0)
			{
				bVisualizzaReport = true;
			}

			if (bVisualizzaReport == true)
			{
				Barcode.frmReport frmReport1 = new Barcode.frmReport();
				frmReport1.frmBarcode =this;
				frmReport1.ShowDialog();
			}
		}
		#endregion

		#region Renvalin AS/400
		private void opzioniToolStripMenuItem_DropDownOpening(object sender, System.EventArgs e)
		{
			string sTod;
			// The Renvalin window is offered only when an AS/400 connection is configured.
			renvalinToolStripMenuItem.Visible = (AG_sConnAS400 != "");
			// The menu caption is fetched from the string resources each time the menu opens,
			// keyed by the literal text.
			Funzioni.RisorsaStringa("Renvalin AS/400...", out sTod);
			renvalinToolStripMenuItem.Text = sTod;
		}

		private void renvalinToolStripMenuItem_Click(object sender, System.EventArgs e)
		{
			Barcode.frmRenvalin frmRenvalin1 = new Barcode.frmRenvalin();
			// The window reads the connection and the table through this form.
			frmRenvalin1.frmBarcode = this;
			frmRenvalin1.ShowDialog();
		}
		#endregion

		#region serialPort1_DataReceived
		/// <summary>
		/// Handles characters arriving from the scanner. SerialPort raises this event on a worker
		/// thread, so the handler reads the port directly and reaches the text box only through
		/// Invoke. AG_bElaboraBarcode marks a scan in progress: an event raised during that time
		/// has its data drained and counted as discarded instead of processed.
		/// </summary>
		private void serialPort1_DataReceived(object sender, System.IO.Ports.SerialDataReceivedEventArgs e)
		{
			try
			{
				frmMain.stAvviso stAvviso1 = new frmMain.stAvviso();
				
				string sReadString = "";
				
				// Busy path: waits 150 ms, reads whatever has arrived, waits 100 ms more and drops
				// anything left, then logs a warning with the number of characters read. The flag
				// is not touched here, because the call that set it clears it.
				if (AG_bElaboraBarcode == true)
				{
					SerialPort spScarto = (SerialPort)sender;

					System.Threading.Thread.Sleep(150);

					sReadString = spScarto.ReadExisting();

					System.Threading.Thread.Sleep(100);                
               
					spScarto.DiscardInBuffer();

					frmMain.stAvviso stAvviso2 = new frmMain.stAvviso();
					stAvviso2.nAvviso = 1;
					stAvviso2.sNomeFile = "";

					string sAppoggio;

					Funzioni.RisorsaStringa(Stringhe.CaratteriScartatiSeriale, out sAppoggio);
					// The warning text is the resource message followed by the discarded count; 12
					// discarded characters give the message plus "12".
					sAppoggio = sAppoggio + sReadString.Length.ToString();

					stAvviso2.sAvviso = sAppoggio;

					if (File.Exists(AG_sFileAvvisi) == true)
					{
						swFileAvvisi = File.AppendText(AG_sFileAvvisi);
					}
					else
					{
						swFileAvvisi = File.CreateText(AG_sFileAvvisi);
					}

					swFileAvvisi.WriteLine(DateTime.Now.ToString() + Stringhe.SeparatoreCampi + stAvviso2.sNomeFile + Stringhe.SeparatoreCampi + stAvviso2.nAvviso.ToString() + Stringhe.SeparatoreCampi + stAvviso2.sAvviso);
					swFileAvvisi.Close();

					VisualizzaAvviso(sAppoggio);

					return;
				}

				// The busy flag is claimed before any reading, so events raised during the waits
				// below take the discard path.
				AG_bElaboraBarcode = true;
				stAvviso1.nAvviso = 1;
				stAvviso1.sNomeFile = "";

				string sAppoggio2;
			
				Funzioni.RisorsaStringa(Stringhe.CaratteriLettiSeriale, out sAppoggio2);

				// sReadString is still empty here, so this first type-1 entry always records a
				// count of 0 and no text. The type-2 entry below carries the actual reading.
				sAppoggio2 = sAppoggio2 + sReadString.Length.ToString();
				sAppoggio2 = sAppoggio2 + System.Environment.NewLine;
				sAppoggio2 = sAppoggio2 + sReadString;
				sAppoggio2 = sAppoggio2 + System.Environment.NewLine;
			
				stAvviso1.sAvviso = sAppoggio2; 
			
				if (File.Exists(AG_sFileAvvisi) == true)
				{
					swFileAvvisi = File.AppendText(AG_sFileAvvisi);
				}
				else
				{
					swFileAvvisi = File.CreateText(AG_sFileAvvisi);
				}
          
				swFileAvvisi.WriteLine(DateTime.Now.ToString() + Stringhe.SeparatoreCampi + stAvviso1.sNomeFile + Stringhe.SeparatoreCampi + stAvviso1.nAvviso.ToString() + Stringhe.SeparatoreCampi + stAvviso1.sAvviso);
				swFileAvvisi.Close();

				SerialPort spLettura = (SerialPort)sender;

                // The pause gives more of the scan time to reach the input buffer before it is
                // read.
                System.Threading.Thread.Sleep(100);

				// With AG_bRS232 set, all available characters are taken as text. Otherwise up to
				// AG_nReadBufferSize characters go into a fresh buffer that starts filled with
				// zero characters. The loop stops at the first zero, so unfilled slots and any NUL
				// sent by the device end the string: 9 characters read into a 64-slot buffer give
				// a 9-character string.
				if (AG_bRS232 == true)
				{
                    sReadString = sReadString + spLettura.ReadExisting();
				}
				else
				{
					char[] cBuffer = new char[AG_nReadBufferSize];
					spLettura.Read(cBuffer, 0, cBuffer.Length);
					for (int i = 0; i < cBuffer.Length; i++)
					{
						if (cBuffer[i] == 0)
						{
							break;
						}
						sReadString = sReadString + cBuffer[i].ToString();			
					}
				}

                System.Threading.Thread.Sleep(100);                
               
				// Anything that arrived after the read is dropped, so it does not become the start
				// of the next event's data.
				spLettura.DiscardInBuffer();

				// For AG_nCliente 4, or when the reopen option is set, the port is closed, left
				// closed for 50 ms and reopened after each scan.
				if (AG_nCliente == 4 || AG_bApreChiudeSeriale == true)
				{
					serialPort1.Close();
					System.Threading.Thread.Sleep(50);
					AperturaBarcode();
				}                
           
				// The second entry uses warning number 2 and records the reading as received,
				// before any trimming.
				stAvviso1.nAvviso = 2;
           
				Funzioni.RisorsaStringa(Stringhe.CaratteriLettiSeriale, out sAppoggio2);

				sAppoggio2 = sAppoggio2 + sReadString.Length.ToString();
				sAppoggio2 = sAppoggio2 + System.Environment.NewLine;
				sAppoggio2 = sAppoggio2 + sReadString;
				sAppoggio2 = sAppoggio2 + System.Environment.NewLine;

				stAvviso1.sAvviso = sAppoggio2;


				if (File.Exists(AG_sFileAvvisi) == true)
				{
					swFileAvvisi = File.AppendText(AG_sFileAvvisi);
				}
				else
				{
					swFileAvvisi = File.CreateText(AG_sFileAvvisi);
				}
          
				swFileAvvisi.WriteLine(DateTime.Now.ToString() + Stringhe.SeparatoreCampi + stAvviso1.sNomeFile + Stringhe.SeparatoreCampi + stAvviso1.nAvviso.ToString() + Stringhe.SeparatoreCampi + stAvviso1.sAvviso);
				swFileAvvisi.Close();

				// If either Txt bound is non-zero, the reading is queued whole once its length
				// reaches their difference, with no trimming and no text box update. With both
				// bounds at 0, or with a reading too short for them, the else branch applies the
				// other trimming settings.
				if ((AG_nCarattereInizialeTxt != 0 || AG_nCarattereFinaleTxt != 0) && sReadString.Length >= (AG_nCarattereFinaleTxt - AG_nCarattereInizialeTxt))
				{
					AccodaEtichetta(sReadString);
				}
				else
				{
					// Trimming uses 1-based inclusive positions. With start 3 and end 10, a
					// reading must be at least 7 characters long. It then loses its first 2
					// characters and keeps the next 8. A reading that ends before the start
					// position is not queued.
					if (sReadString.Length >= (AG_nCarattereFinale - AG_nCarattereIniziale) && sReadString.Length >= AG_nCarattereIniziale - 1)
					{


						if (AG_nCarattereIniziale > 1)
						{
							sReadString = sReadString.Substring(AG_nCarattereIniziale - 1);
						}

						// The end cut applies only when the kept length is positive and shorter
						// than what remains; otherwise the rest of the string is kept. A negative
						// AG_nCarattereFinale instead drops that many characters from the end:
						// with -2, a 10-character remainder becomes 8.
						if (AG_nCarattereFinale > 0 && (AG_nCarattereFinale - AG_nCarattereIniziale + 1) > 0 && 
							(AG_nCarattereFinale - AG_nCarattereIniziale + 1) < sReadString.Length)
						{
							sReadString = sReadString.Substring(0, (AG_nCarattereFinale - AG_nCarattereIniziale + 1));
						}
						else if (AG_nCarattereFinale < 0)
						{
							// If the remainder is shorter than the count to drop, Substring
							// throws, and the catch logs the error without queuing the reading.
							sReadString = sReadString.Substring(0, sReadString.Length + AG_nCarattereFinale);
						}

						// Invoke runs SetTxtEtichetta on the UI thread and waits for it to finish,
						// so the text box shows the trimmed reading before it is queued.
						txtEtichetta.Invoke(new delTxtEtichetta(SetTxtEtichetta), new object[] { sReadString });

						AccodaEtichetta(sReadString);
					}
				}

				// The flag is cleared whether or not the reading passed the length checks and was
				// queued.
				AG_bElaboraBarcode = false;
			}
			catch (Exception exp)
			{
				Cursor.Current = Cursors.Default;

				stErrore stErrore1;
				stErrore1.nErrore = 1;
				stErrore1.sNomeFile = "";
				stErrore1.sErrore = exp.Message;

				if (File.Exists(AG_sFileErrori) == true)
				{
					swFileErrori = File.AppendText(AG_sFileErrori);
				}
				else
				{
					swFileErrori = File.CreateText(AG_sFileErrori);
				}

				swFileErrori.WriteLine(DateTime.Now.ToString() + Stringhe.SeparatoreCampi + stErrore1.sNomeFile + Stringhe.SeparatoreCampi + stErrore1.nErrore.ToString() + Stringhe.SeparatoreCampi + stErrore1.sErrore + Stringhe.SeparatoreCampi + exp.StackTrace.ToString());
				swFileErrori.Close();

				VisualizzaErrore(exp.Message);

				// The flag is also cleared on failure; if it stayed set, every later event would
				// take the discard path.
				AG_bElaboraBarcode = false;
			}
		}
		#endregion 
        
		#region StringaTastiera
		/// <summary>
		/// Rewrites a reading through the AG_sSimulaTastiera table. Uppercase A to Z map to table
		/// positions 0 to 25, lowercase a to z to positions 26 to 51 and digits 0 to 9 to positions
		/// 52 to 61; any other character is copied unchanged. A letter or digit whose position lies
		/// beyond the end of the table is dropped, not kept. Returns false with an empty result
		/// when the input or the table is empty.
		/// </summary>
		private bool StringaTastiera(string sReadString, out string sReadStringOk)
		{
			sReadStringOk = "";

			if (sReadString.Length == 0)
			{
				return false;
			}

			if (AG_sSimulaTastiera.Length == 0)
			{
				return false;
			}

			try
			{
				for(int i=0;i<sReadString.Length;i++)
				{
					// With a 30-character table, "A-b" becomes table[0], then "-", then table[27],
					// while "z" (position 51) would vanish from the result.
					switch (sReadString[i])
					{
						case 'A':
							if (AG_sSimulaTastiera.Length > 0)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[0].ToString();
							}
							break;
						case 'B':
							if (AG_sSimulaTastiera.Length > 1)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[1].ToString();
							}
							break;
						case 'C':
							if (AG_sSimulaTastiera.Length > 2)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[2].ToString();
							}
							break;
						case 'D':
							if (AG_sSimulaTastiera.Length > 3)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[3].ToString();
							}
							break;
						case 'E':
							if (AG_sSimulaTastiera.Length > 4)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[4].ToString();
							}
							break;
						case 'F':
							if (AG_sSimulaTastiera.Length > 5)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[5].ToString();
							}
							break;
						case 'G':
							if (AG_sSimulaTastiera.Length > 6)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[6].ToString();
							}
							break;
						case 'H':
							if (AG_sSimulaTastiera.Length > 7)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[7].ToString();
							}
							break;
						case 'I':
							if (AG_sSimulaTastiera.Length > 8)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[8].ToString();
							}
							break;					
						case 'J':
							if (AG_sSimulaTastiera.Length > 9)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[9].ToString();
							}
							break;
						case 'K':
							if (AG_sSimulaTastiera.Length > 10)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[10].ToString();
							}
							break;
						case 'L':
							if (AG_sSimulaTastiera.Length > 11)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[11].ToString();
							}
							break;
						case 'M':
							if (AG_sSimulaTastiera.Length > 12)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[12].ToString();
							}
							break;
						case 'N':
							if (AG_sSimulaTastiera.Length > 13)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[13].ToString();
							}
							break;
						case 'O':
							if (AG_sSimulaTastiera.Length > 14)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[14].ToString();
							}
							break;
						case 'P':
							if (AG_sSimulaTastiera.Length > 15)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[15].ToString();
							}
							break;
						case 'Q':
							if (AG_sSimulaTastiera.Length > 16)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[16].ToString();
							}
							break;
						case 'R':
							if (AG_sSimulaTastiera.Length > 17)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[17].ToString();
							}
							break;
						case 'S':
							if (AG_sSimulaTastiera.Length > 18)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[18].ToString();
							}
							break;
						case 'T':
							if (AG_sSimulaTastiera.Length > 19)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[19].ToString();
							}
							break;
						case 'U':
							if (AG_sSimulaTastiera.Length > 20)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[20].ToString();
							}
							break;
						case 'V':
							if (AG_sSimulaTastiera.Length > 21)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[21].ToString();
							}
							break;
						case 'W':
							if (AG_sSimulaTastiera.Length > 22)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[22].ToString();
							}
							break;
						case 'X':
							if (AG_sSimulaTastiera.Length > 23)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[23].ToString();
							}
							break;
						case 'Y':
							if (AG_sSimulaTastiera.Length > 24)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[24].ToString();
							}
							break;
						case 'Z':
							if (AG_sSimulaTastiera.Length > 25)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[25].ToString();
							}
							break;
						// Lowercase letters continue after the 26 uppercase ones, so 'a' reads
						// position 26 and 'z' position 51.
						case 'a':
							if (AG_sSimulaTastiera.Length > 26)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[26].ToString();
							}
							break;
						case 'b':
							if (AG_sSimulaTastiera.Length > 27)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[27].ToString();
							}
							break;
						case 'c':
							if (AG_sSimulaTastiera.Length > 28)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[28].ToString();
							}
							break;
						case 'd':
							if (AG_sSimulaTastiera.Length > 29)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[29].ToString();
							}
							break;
						case 'e':
							if (AG_sSimulaTastiera.Length > 30)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[30].ToString();
							}
							break;
						case 'f':
							if (AG_sSimulaTastiera.Length > 31)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[31].ToString();
							}
							break;
						case 'g':
							if (AG_sSimulaTastiera.Length > 32)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[32].ToString();
							}
							break;
						case 'h':
							if (AG_sSimulaTastiera.Length > 33)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[33].ToString();
							}
							break;
						case 'i':
							if (AG_sSimulaTastiera.Length > 34)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[34].ToString();
							}								
							break;
						case 'j':
							if (AG_sSimulaTastiera.Length > 35)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[35].ToString();
							}								
							break;
						case 'k':
							if (AG_sSimulaTastiera.Length > 36)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[36].ToString();
							}
							break;
						case 'l':
							if (AG_sSimulaTastiera.Length > 37)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[37].ToString();
							}
							break;
						case 'm':
							if (AG_sSimulaTastiera.Length > 38)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[38].ToString();
							}
							break;
						case 'n':
							if (AG_sSimulaTastiera.Length > 39)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[39].ToString();
							}
							break;
						case 'o':
							if (AG_sSimulaTastiera.Length > 40)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[40].ToString();
							}
							break;
						case 'p':
							if (AG_sSimulaTastiera.Length > 41)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[41].ToString();
							}
							break;
						case 'q':
							if (AG_sSimulaTastiera.Length > 42)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[42].ToString();
							}
							break;
						case 'r':
							if (AG_sSimulaTastiera.Length > 43)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[43].ToString();
							}
							break;
						case 's':
							if (AG_sSimulaTastiera.Length > 44)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[44].ToString();
							}
							break;
						case 't':
							if (AG_sSimulaTastiera.Length > 45)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[45].ToString();
							}
							break;
						case 'u':
							if (AG_sSimulaTastiera.Length > 46)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[46].ToString();
							}
							break;
						case 'v':
							if (AG_sSimulaTastiera.Length > 47)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[47].ToString();
							}
							break;
						case 'w':
							if (AG_sSimulaTastiera.Length > 48)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[48].ToString();
							}
							break;
						case 'x':
							if (AG_sSimulaTastiera.Length > 49)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[49].ToString();
							}
							break;
						case 'y':
							if (AG_sSimulaTastiera.Length > 50)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[50].ToString();
							}
							break;
						case 'z':
							if (AG_sSimulaTastiera.Length > 51)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[51].ToString();
							}
							break;
						// Digits follow the 52 letters, so '0' reads position 52 and '9' position
						// 61; only a table of at least 62 characters covers every mapped
						// character.
						case '0':
							if (AG_sSimulaTastiera.Length > 52)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[52].ToString();
							}
							break;
						case '1':
							if (AG_sSimulaTastiera.Length > 53)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[53].ToString();
							}
							break;
						case '2':
							if (AG_sSimulaTastiera.Length > 54)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[54].ToString();
							}
							break;
						case '3':
							if (AG_sSimulaTastiera.Length > 55)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[55].ToString();
							}
							break;
						case '4':
							if (AG_sSimulaTastiera.Length > 56)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[56].ToString();
							}
							break;
						case '5':
							if (AG_sSimulaTastiera.Length > 57)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[57].ToString();
							}
							break;
						case '6':
							if (AG_sSimulaTastiera.Length > 58)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[58].ToString();
							}
							break;						
						case '7':
							if (AG_sSimulaTastiera.Length > 59)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[59].ToString();
							}
							break;
						case '8':
							if (AG_sSimulaTastiera.Length > 60)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[60].ToString();
							}
							break;
						case '9':
							if (AG_sSimulaTastiera.Length > 61)
							{
								sReadStringOk = sReadStringOk + AG_sSimulaTastiera[61].ToString();
							}
							break;
						// Spaces, punctuation and accented or other non-ASCII letters pass through
						// unchanged.
						default:
							sReadStringOk = sReadStringOk + sReadString[i].ToString();
							break;
					}
				}
			}
			catch (Exception exp)
			{
				Cursor.Current = Cursors.Default;

				stErrore stErrore1;
				stErrore1.nErrore = 1;
				stErrore1.sNomeFile = "";
				stErrore1.sErrore = exp.Message;

				if (File.Exists(AG_sFileErrori) == true)
				{
					swFileErrori = File.AppendText(AG_sFileErrori);
				}
				else
				{
					swFileErrori = File.CreateText(AG_sFileErrori);
				}

				swFileErrori.WriteLine(DateTime.Now.ToString() + Stringhe.SeparatoreCampi + stErrore1.sNomeFile + Stringhe.SeparatoreCampi + stErrore1.nErrore.ToString() + Stringhe.SeparatoreCampi + stErrore1.sErrore + Stringhe.SeparatoreCampi + exp.StackTrace.ToString());
				swFileErrori.Close();

				VisualizzaErrore(exp.Message);

				// On failure the output keeps whatever was built before the exception, and false
				// is returned.
				return false;
			}

			return true;
		}
		#endregion
	}
}
