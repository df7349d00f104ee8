/**** Progetto: LIB_BARCODE.                                  ****/
/**** Data    : 17.10.2002.                                   ****/
/**** Modulo  : ---------.                                    ****/
/**** Funzione: Lettore codici a barre per postazione taglio. ****/

using System;
using System.IO;
using System.Text;


namespace Barcode
{
	public partial class frmMain : System.Windows.Forms.Form 
	{
		#region Procedure.

		// Scomponi l'etichetta
		private void CalcolaCampoEtichetta(string sEtichetta, string sCampo1, string sCampo3, ref string sCampoPezzo)
		{
			// Splits a label into one piece and writes it to sCampoPezzo. sCampo1 selects the
			// mode. "start;end" gives a fixed range of 1-based positions. "start;0" takes the text
			// from start up to the terminator in sCampo3. A single number picks the nth token of
			// the label split on the first character of sCampo3. If no mode applies or the bounds
			// fail, sCampoPezzo keeps the value the caller passed in.
			try
			{
				string[] arrCampo;
				string sCampo = "";
				int nPosizione = 0;
				int nLunghezza = 0;

				// An empty selector means there is nothing to extract, so the ref argument is left
				// untouched.
				if(sCampo1 != "")
				{
					arrCampo = sCampo1.Split(new char[] {';'});
					// Two or more parts select the positional modes; any parts after the second
					// are ignored.
					if(arrCampo.Length >= 2)
					{
						// A non-numeric part makes Convert.ToInt32 throw, so control jumps to the
						// catch block and sCampoPezzo is left unchanged.
						nPosizione = Convert.ToInt32(arrCampo[0]);
						nLunghezza = Convert.ToInt32(arrCampo[1]);
						if(nPosizione > 0 && nPosizione <= sEtichetta.Length)
						{
							// The second number is an inclusive end position, not a length. For
							// "3;7" on "ABCDEFGHIJ" the code takes Substring(2, 5), which gives
							// "CDEFG".
							if(nLunghezza > 0 && nLunghezza >= nPosizione)
							{
								// This checks that the label still has enough characters after the
								// start position. If it does not, the field is skipped rather than
								// cut short.
								if(sEtichetta.Substring(nPosizione-1).Length >= (nLunghezza-nPosizione+1))
								{
									sCampo = sEtichetta.Substring(nPosizione-1, nLunghezza-nPosizione+1);
									sCampoPezzo = sCampo;
								}
							}
							else if(nLunghezza == 0)
							{
								// With an end of 0 the field runs to the end of the label, unless
								// the terminator is found first.
								sCampo = sEtichetta.Substring(nPosizione-1);
								if(sCampo3 != "")
								{
									int nPos = sCampo.IndexOf(sCampo3);
									// Only a match after the first character truncates the field.
									// For "AB12#X" with "3;0" and "#", the rest is "12#X" and nPos
									// is 2, so the field becomes "12".
									if(nPos > 0)
									{
										sCampo = sCampo.Substring(0, nPos);
									}
								}
								sCampoPezzo = sCampo;
							}
						}
					}
					else
					{
						// Ennesimo valore nella stringa
						if(sCampo3 != "")
						{
							// Only a leading number is given here. For label "A|B|C" with sCampo1
							// "2" and sCampo3 "|", the split gives three tokens and the result is
							// "B".
							if(arrCampo.Length >= 1)
							{
								nPosizione = Convert.ToInt32(arrCampo[0]);
							}
							// Only the first character of sCampo3 is used as the separator, even
							// if sCampo3 is longer.
							arrCampo = sEtichetta.Split(new char[] {sCampo3[0]});
							// The 1-based index must fall inside the token count; outside that
							// range the output is not written.
							if(arrCampo.Length >= 1 && nPosizione > 0 && nPosizione <= arrCampo.Length)
							{
								sCampo = arrCampo[nPosizione-1];
								sCampoPezzo = sCampo;
							}
						}
					}
				}
			}
			catch(Exception e)
			{
				// Every exception is logged the same way in this file. The record uses error code
				// 1 and an empty file name, then the error is shown to the user.
				stErrore stErrore;
				stErrore.nErrore = 1;
				stErrore.sNomeFile = "";
                stErrore.sErrore = e.Message;

				// The error log is appended to, or created if it does not exist yet. swFileErrori
				// is a shared form field that is reassigned and closed on each error.
				if (System.IO.File.Exists(AG_sFileErrori)) 
				{
					swFileErrori = System.IO.File.AppendText(AG_sFileErrori);        
				} 
				else 
				{
					swFileErrori = System.IO.File.CreateText(AG_sFileErrori);        			
				}

				// Writes one semicolon-separated line: timestamp, file name, code, message and
				// stack trace.
				swFileErrori.WriteLine(DateTime.Now.ToString() + ";" +
                    stErrore.sNomeFile + ";" +
                    stErrore.nErrore.ToString() + ";" +
                    stErrore.sErrore + ";" +
                    e.StackTrace.ToString());

				swFileErrori.Close();

				// The message is also shown through VisualizzaErrore after it has been written to
				// the log.
				VisualizzaErrore(e.Message);
			}
		}
		// Scomponi l'etichetta in campi per codici caratteri ascii (reverse)
		private void CalcolaCampoEtichettaAscii(string sEtichetta, string sCampo1, string sCampo3, ref string sCampoPezzo)
		{
			// Works like CalcolaCampoEtichetta, but the result is the decimal ASCII code of the
			// extracted field's first character, not the text itself. For example, a field "A"
			// yields "65".
			try
			{
				string[] arrCampo;
				string sCampo = "";
				int nPosizione = 0;
				int nLunghezza = 0;

				// The selector must contain ';' after its first character, so only the "start;end"
				// and "start;0" forms reach the parsing below.
				if(sCampo1 != "" && sCampo1.IndexOf(";") > 0)
				{
					arrCampo = sCampo1.Split(new char[] {';'});
					if(arrCampo.Length >= 2)
					{
						nPosizione = Convert.ToInt32(arrCampo[0]);
						nLunghezza = Convert.ToInt32(arrCampo[1]);
						if(nPosizione > 0 && nPosizione <= sEtichetta.Length)
						{
							if(nLunghezza > 0 && nLunghezza >= nPosizione)
							{
								// Unlike the plain version, this does not check the remaining
								// length first. A range past the end of the label throws, and the
								// catch block logs it.
								sCampo = sEtichetta.Substring(nPosizione-1, nLunghezza-nPosizione+1);

								byte[] arrCaratteri;
								ASCIIEncoding enc = new ASCIIEncoding();

								// ASCIIEncoding turns characters outside 7-bit ASCII into '?', so
								// any such first character yields "63".
								arrCaratteri = enc.GetBytes(sCampo);
								// Only byte 0 is kept. An empty field has no byte 0, so indexing
								// it throws and the catch block logs it.
								sCampoPezzo = arrCaratteri[0].ToString();
							}
							else if(nLunghezza == 0)
							{
								sCampo = sEtichetta.Substring(nPosizione-1);
								if(sCampo3 != "")
								{
									int nPos = sCampo.IndexOf(sCampo3);
									if(nPos > 0)
									{
										sCampo = sCampo.Substring(0, nPos);
									}
								}

								byte[] arrCaratteri;
								ASCIIEncoding enc = new ASCIIEncoding();

								arrCaratteri = enc.GetBytes(sCampo);
								// Same conversion as above, applied to the field cut at the
								// terminator.
								sCampoPezzo = arrCaratteri[0].ToString();
							}
						}
					}
					else
					{
						// Ennesimo valore nella stringa
						if(sCampo3 != "")
						{
							arrCampo = sEtichetta.Split(new char[] {sCampo3[0]});
							if(arrCampo.Length >= 1 && nPosizione > 0 && nPosizione <= arrCampo.Length)
							{
								sCampo = arrCampo[nPosizione-1];

								byte[] arrCaratteri;
								ASCIIEncoding enc = new ASCIIEncoding();

								arrCaratteri = enc.GetBytes(sCampo);
								sCampoPezzo = arrCaratteri[0].ToString();
							}
						}
					}
				}
			}
			catch(Exception e)
			{
				stErrore stErrore;
				stErrore.nErrore = 1;
				stErrore.sNomeFile = "";
                stErrore.sErrore = e.Message;

				if (System.IO.File.Exists(AG_sFileErrori)) 
				{
					swFileErrori = System.IO.File.AppendText(AG_sFileErrori);        
				} 
				else 
				{
					swFileErrori = System.IO.File.CreateText(AG_sFileErrori);        			
				}

				swFileErrori.WriteLine(DateTime.Now.ToString() + ";" +
                    stErrore.sNomeFile + ";" +
                    stErrore.nErrore.ToString() + ";" +
                    stErrore.sErrore + ";" +
                    e.StackTrace.ToString());

				swFileErrori.Close();

				VisualizzaErrore(e.Message);
			}
		}

		/// <summary>
		/// Builds one semicolon-separated row for a listed piece, driven by a table of 57 strings
		/// read in triples: column prefix, command and content. For each triple whose command
		/// matches a known keyword, the code appends prefix + piece value + content + ";".
		/// </summary>
		private void CalcolaColonne(out string sRiga, string sEstensione, ref stPezzoLista stPezzoLista1)
		{
			// sRiga is set before the try block, so if an exception occurs the caller gets the row
			// built up to that point.
			sRiga = "";

			try
			{
				string sSepRighe = ";";
				string sColonna = "";
				string sComandi = "";
				string sContenuto = "";

				// Only multiples of 3 are handled, which gives 19 triples.
				// AG_aColonneListerWscCnc2000 must therefore hold at least 57 entries, or the last
				// read throws.
				for(int nY = 0; nY < 57; nY++)
				{
					if(nY % 3 == 0)
					{
						// Every case reads the same offsets nY, nY+1 and nY+2, so the switch acts
						// as a plain triple lookup for the nineteen valid indices.
						switch(nY)
						{
							case 0:
								sColonna = this.AG_aColonneListerWscCnc2000[nY];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 3:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 6:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 9:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 12:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 15:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 18:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 21:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 24:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 27:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 30:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 33:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 36:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 39:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 42:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 45:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
							case 48:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;

							case 51:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;

							case 54:
								sColonna = this.AG_aColonneListerWscCnc2000[nY+0];
								sComandi = this.AG_aColonneListerWscCnc2000[nY+1];
								sContenuto = this.AG_aColonneListerWscCnc2000[nY+2];
								break;
						}

						string strValore;
						// Each keyword is read with Funzioni.RisorsaStringa from a numbered
						// resource. Each test is independent, so every keyword that equals
						// sComandi appends its own segment.
						Funzioni.RisorsaStringa("3078", out strValore);
						if(sComandi == strValore)
						{
							// When a programs directory is configured, it goes through
							// Funzioni.AggiungeSep before being put in front of the program name
							// and sEstensione.
							if(AG_sDirProgrammi != "")
							{
								string sDir = AG_sDirProgrammi;
								Funzioni.AggiungeSep(ref sDir);
								sRiga += sColonna + sDir + stPezzoLista1.sProgramma + sEstensione + sContenuto + sSepRighe;
							}
							else
							{
								sRiga += sColonna + stPezzoLista1.sProgramma + sEstensione + sContenuto + sSepRighe;
							}
						}
						Funzioni.RisorsaStringa("3104", out strValore);
						if(sComandi == strValore)
							sRiga += sColonna + stPezzoLista1.sCommento + sContenuto + sSepRighe;
						Funzioni.RisorsaStringa("3130", out strValore);
						if(sComandi == strValore)
							sRiga += sColonna + stPezzoLista1.sRipetizioni + sContenuto + sSepRighe;
						Funzioni.RisorsaStringa("3156", out strValore);
						if(sComandi == strValore)
							sRiga += sColonna + stPezzoLista1.sArea + sContenuto + sSepRighe;
						Funzioni.RisorsaStringa("3182", out strValore);
						if(sComandi == strValore)
							sRiga += sColonna + stPezzoLista1.sMirror + sContenuto + sSepRighe;
						Funzioni.RisorsaStringa("3208", out strValore);
						if(sComandi == strValore)
							sRiga += sColonna + stPezzoLista1.sLunghezza + sContenuto + sSepRighe;
						Funzioni.RisorsaStringa("3234", out strValore);
						if(sComandi == strValore)
							sRiga += sColonna + stPezzoLista1.sAltezza + sContenuto + sSepRighe;
						Funzioni.RisorsaStringa("3260", out strValore);
						if(sComandi == strValore)
							sRiga += sColonna + stPezzoLista1.sSpessore + sContenuto + sSepRighe;
						Funzioni.RisorsaStringa("3286", out strValore);
						if(sComandi == strValore)
							sRiga += sColonna + stPezzoLista1.sCarico + sContenuto + sSepRighe;
						Funzioni.RisorsaStringa("3312", out strValore);
						if(sComandi == strValore)
							sRiga += sColonna + stPezzoLista1.sScarico + sContenuto + sSepRighe;

						// Variable commands are the base keyword followed by a 1-based index:
						// index 1 matches sVariabile[0], index 2 matches sVariabile[1], and so on.
						// The loop covers the whole array, whatever its length.
						Funzioni.RisorsaStringa("3338", out strValore);
						for(int nVariabile = 0; nVariabile <= stPezzoLista1.sVariabile.GetUpperBound(0); nVariabile++)
						{
							if(sComandi == strValore + (nVariabile+1).ToString())
								sRiga += sColonna + stPezzoLista1.sVariabile[nVariabile] + sContenuto + sSepRighe;
						}
						// A triple with an empty command still adds a segment: prefix and content
						// with no value between them.
						if(sComandi == "")
							sRiga += sColonna + sContenuto + sSepRighe;
					}
				}
			}
			catch(Exception e)
			{
				stErrore stErrore;
				stErrore.nErrore = 1;
				stErrore.sNomeFile = "";
                stErrore.sErrore = e.Message;

				if (System.IO.File.Exists(AG_sFileErrori)) 
				{
					swFileErrori = System.IO.File.AppendText(AG_sFileErrori);        
				} 
				else 
				{
					swFileErrori = System.IO.File.CreateText(AG_sFileErrori);        			
				}

				swFileErrori.WriteLine(DateTime.Now.ToString() + ";" +
					stErrore.sNomeFile + ";" +
                    stErrore.nErrore.ToString() + ";" +
                    stErrore.sErrore + ";" +
                    e.StackTrace.ToString());

				swFileErrori.Close();

				VisualizzaErrore(e.Message);
			}
		}

		/// <summary>
		/// Writes a text program to the file TEMP.D&lt;AG_nProgressivo&gt; in AG_sDirProduct,
		/// replacing any file with that name. It writes a header with the piece description and
		/// dimensions, then six face blocks. Machining lines for base/hinges and for handles are
		/// added only inside face 2.
		/// </summary>
		private void CreaProgrammaEdicad(string sLunghezza, string sAltezza, string sSpessore, string sDescrizione, string sBase, string sCerniere, string sManiglie)
		{
			try
			{
				string sDir = AG_sDirProduct;
				Funzioni.AggiungeSep(ref sDir);
				// The using block closes the writer even when an exception jumps to the catch
				// block, so the file handle is released.
				using (StreamWriter sw = new StreamWriter(sDir + "TEMP.D" + AG_nProgressivo.ToString()))
				{
					string sRiga = "";

					//^G 
					sRiga = "^G";
					sw.WriteLine(sRiga);
					//^P [Eleme.n°/Descrizione] Descrizione dell'elemento
					sRiga = "^P [Element.n°/Description] " + sDescrizione;
					sw.WriteLine(sRiga);
					//^NM [Length>/Length] Lunghezza; [Width/Width] Altezza; [Thckness/Thckness] Spessore
					sRiga = "^NM [Length>/Length] " + sLunghezza + "; [Width/Width] " + sAltezza + "; [Thckness/Thckness] " + sSpessore;
					sw.WriteLine(sRiga);
					//^CA=+000000 +000000 +000000 +000000 +000000
					sRiga = "^CA=+000000 +000000 +000000 +000000 +000000";
					sw.WriteLine(sRiga);
					//^CB [Work d./Work side]=Fronte/Front
					sRiga = "^CB [Work d./Work side]=Fronte/Front";
					sw.WriteLine(sRiga);
					// sBase is inserted into the middle of this fixed descriptor string. sCerniere
					// and sManiglie follow on their own lines, each with the suffix shown.
					sRiga = "^CD=[Desc./Desc.:]\"*S11*D9*V1*F18*SGRA*A1*B1*L1*N1*C1*I1*J1*112*AP1*NP1*X0*30*W0*G1*R0*" + sBase + "*T55*M0*H0*Y1*";
					sw.WriteLine(sRiga);
					sRiga = sCerniere + "*";
					sw.WriteLine(sRiga);
					sRiga = sManiglie + "*AF1*^@Ò@K*w";
					sw.WriteLine(sRiga);
					// Three empty lines separate the header from the face blocks.
					sRiga = "";
					sw.WriteLine(sRiga);
					sRiga = "";
					sw.WriteLine(sRiga);
					sRiga = "";
					sw.WriteLine(sRiga);

					//----------------------------------------
					//FACCIA POSTERIORE = faccia 2.
					string strDa1, strDa2, strDa3, strDa4, strDa5, strDa6;
					strDa1 = "da 1";
					strDa2 = "da 2";
					strDa3 = "da 3";
					strDa4 = "da 4";
					strDa5 = "da 5";
					strDa6 = "da 6";
					// Each face block opens with "^8" + number + "^" and closes with "^@Ò@K".
					for(int i = 1; i <= 6; i++)
					{
						//^8
						sRiga = "^8" + System.Convert.ToString(i) + "^";
						sw.WriteLine(sRiga);

						switch(i)
						{
							// Faces 1 and 2 use the dimensions as given: length, height,
							// thickness.
							case 1: case 2:
								sRiga = "^P [Element.n°/Description] ";
								if(i == 1)
								{
									sRiga += strDa1;
								}
								if(i == 2)
								{
									sRiga += strDa2;
								}
								sw.WriteLine(sRiga);
								sRiga = "^MN [Length>/Length] " + sLunghezza + "; [Width/Width] " + sAltezza + "; [Thckness/Thckness] " + sSpessore;
								sw.WriteLine(sRiga);
								break;
							// Faces 3 and 5 swap height and thickness. For 800, 600, 18 this gives
							// 800; 18; 600.
							case 3: case 5:
								sRiga = "^P [Element.n°/Description] ";
								if(i == 3)
								{
									sRiga += strDa3;
								}
								if(i == 5)
								{
									sRiga += strDa5;
								}
								sw.WriteLine(sRiga);
								sRiga = "^MN [Length>/Length] " + sLunghezza + "; [Width/Width] " + sSpessore + "; [Thckness/Thckness] " + sAltezza;
								sw.WriteLine(sRiga);
								break;
							// Faces 4 and 6 use height, thickness, length. For 800, 600, 18 this
							// gives 600; 18; 800.
							case 4: case 6:
								sRiga = "^P [Element.n°/Description] ";
								if(i == 4)
								{
									sRiga += strDa4;
								}
								if(i == 6)
								{
									sRiga += strDa6;
								}
								sw.WriteLine(sRiga);
								sRiga = "^MN [Length>/Length] " + sAltezza + "; [Width/Width] " + sSpessore + "; [Thckness/Thckness] " + sLunghezza;
								sw.WriteLine(sRiga);
								break;
						}

						// Only face 2 receives machining lines, and each group is written only
						// when its input string is non-empty.
						if(i == 2)	//!!! LA LAVORAZIONE AVVIENE SOLO SULLA FACCIA 2 e non sulla 1 che sarebbe fronte !!!
						{
							if(sBase != "")
							{
								sRiga = "^=";
								sw.WriteLine(sRiga);
								// sBase opens this line and sCerniere is embedded near its end, so
								// both strings take part in the same machining instruction.
								sRiga = sBase + "AA^XC0H.021Z1A.600I0Q0F0B5.3;XC.F009.2008.8H.021J1.55F12B5.7R0;XC" + sCerniere + ";";
								sw.WriteLine(sRiga);
							}
							if(sManiglie != "")
							{
								sRiga = "^=";
								sw.WriteLine(sRiga);
								// The handle line begins with sManiglie followed by a fixed
								// parameter string.
								sRiga = sManiglie + "AA^P1A.600Z1B4.0D993J1.55";
								sw.WriteLine(sRiga);
							}
						}
						//^@Ò@
						sRiga = "^@Ò@K";
						sw.WriteLine(sRiga);
					}
				}
			}
			catch(Exception e)
			{
				// A failure partway through leaves whatever lines were already written in
				// TEMP.D<AG_nProgressivo>, then logs the error the same way as the other methods.
				stErrore stErrore;
				stErrore.nErrore = 1;
				stErrore.sNomeFile = "";
                stErrore.sErrore = e.Message;

				if (System.IO.File.Exists(AG_sFileErrori)) 
				{
					swFileErrori = System.IO.File.AppendText(AG_sFileErrori);        
				} 
				else 
				{
					swFileErrori = System.IO.File.CreateText(AG_sFileErrori);        			
				}

				swFileErrori.WriteLine(DateTime.Now.ToString() + ";" +
                    stErrore.sNomeFile + ";" +
                    stErrore.nErrore.ToString() + ";" +
                    stErrore.sErrore + ";" +
                    e.StackTrace.ToString());

				swFileErrori.Close();

				VisualizzaErrore(e.Message);
			}
		}
		#endregion
	}
}
