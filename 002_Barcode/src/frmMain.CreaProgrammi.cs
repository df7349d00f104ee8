/*
 * Writes a text program file of bracketed sections and KEY=value lines from a piece's dimensions
 * and machining codes, finds a piece by its label in AG_aPezziLista, and shows or clears messages
 * on two status strips. CreaProgrammaTpaEdi32 and CercaEtichetta catch any exception, append a
 * comma-separated line to the AG_sFileErrori log, and pass the message to VisualizzaErrore.
 * VisualizzaAvviso and VisualizzaErrore send their text to statusStrip1 and statusStrip2 through
 * Invoke, so worker threads can call them. PulisceErrore empties both strips.
 */
using System.IO;
using System.Windows.Forms;

namespace Barcode
{
	public partial class frmMain : Form
	{
		/// <summary>
		/// Every argument is joined into the output as given, with no parsing. Their exact
		/// formatting therefore reaches the file unchanged.
		/// </summary>
		private void CreaProgrammaTpaEdi32(string sLunghezza, string sAltezza, string sSpessore, string sDescrizione, string sForatura, string sCerniere, string sLuci1, string sLuci2)
		{
			try
			{
				// The directory is copied to a local first, so AggiungeSep's ref argument changes
				// only sDir and never AG_sDirProduct.
				string sDir = AG_sDirProduct;
				Funzioni.AggiungeSep(ref sDir);
				// The name is the standard program name, an underscore, the progressive number and
				// ".rsl", e.g. "STD_12.rsl" for "STD" and 12. This constructor overwrites an
				// existing file and writes UTF-8. The using block closes the file even when a
				// write throws.
				using (StreamWriter streamWriter = new StreamWriter(sDir + AG_sNomeProgrammaStandard + "_" + AG_nProgressivo + ".rsl"))
				{
					string sRiga = "[GENERALI]";
					streamWriter.WriteLine(sRiga);
					sRiga = "DESCRIZIONE=" + sDescrizione;
					streamWriter.WriteLine(sRiga);
					sRiga = "PEZZO SP=  " + sLunghezza + "   SEL=10" + sAltezza + " COL=L SPE=" + sSpessore;
					streamWriter.WriteLine(sRiga);
					sRiga = "[BASE 0]";
					streamWriter.WriteLine(sRiga);
					// The PCT lines in [BASE 0] are fixed literals written in this order. Only the
					// ORZ0 lines further down carry caller data.
					sRiga = "PCT=LPR0  13  3Y2";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=LPR8  13  3Y7";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=LPL0  13  3Y12";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=LPL8  13  3Y17";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=SUR0  13  3U22";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=SUR8  13  3U27";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=SUV0  13  3U32";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=SUV8  13  3U37";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=SUL0  13  3U42";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=SUL8  10  3U47";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=LPR0  13  3Y2";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=LPR8  13  3Y7";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=LPL0  13  3Y12";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=LPL8  13  3Y17";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=SUR0  13  3U22";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=SUR8  13  3U27";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=SUV0  13  3U32";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=SUV8  13  3U37";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=SUL8  13  3U254";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=ORZ0  13  3AL0";
					streamWriter.WriteLine(sRiga);
					// The four machining codes are joined between a fixed prefix and suffix. An
					// empty code joins them directly, e.g. empty sForatura gives "PCT=ORZ0  13
					// 3M2301".
					sRiga = "PCT=ORZ0  13  3M2" + sForatura + "301";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=ORZ0  13  3_2" + sCerniere + "101";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=ORZ0  13  3E2" + sLuci1 + "O1";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=ORZ0  13  3L2" + sLuci2 + "O1";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=ORZ0  13  3M7 2O0";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=ORZ0  13  3_7 1O0";
					streamWriter.WriteLine(sRiga);
					sRiga = "PCT=ORZ0  13  3E7 1O1";
					streamWriter.WriteLine(sRiga);
					sRiga = "[PR6]";
					streamWriter.WriteLine(sRiga);
					sRiga = "FX=0";
					streamWriter.WriteLine(sRiga);
					sRiga = "FY=0";
					streamWriter.WriteLine(sRiga);
					sRiga = "FZ=0";
					streamWriter.WriteLine(sRiga);
					sRiga = "STP=4";
					streamWriter.WriteLine(sRiga);
					sRiga = "EXPA=YL";
					streamWriter.WriteLine(sRiga);
					string sDescrizione1 = "";
					string sDescrizione2 = "";
					string sDescrizione3 = "";
					string sDescrizione4 = "";
					string sDescrizione5 = "";
					string sDescrizione6 = "";
					// Writes six face blocks, LA1 to LA6, each holding a description line, an
					// X/Y/Z line and a closing PP03 line. The cases permute the three dimensions.
					// For length 800, height 400 and thickness 18, faces 1 and 2 get "X=800 Y=400
					// Z=18", faces 3 and 5 get "X=800 Y=18 Z=400", and faces 4 and 6 get "X=400
					// Y=18 Z=800".
					for (int i = 1; i <= 6; i++)
					{
						// The header ends with the character U+0080 after "=0". Under the UTF-8
						// encoding it becomes two bytes in the file.
						sRiga = "LA" + System.Convert.ToString(i) + "=0\u0080";
						streamWriter.WriteLine(sRiga);
						switch (i)
						{
						case 1:
						case 2:
							// sDescrizione1 to sDescrizione6 are only ever empty here, so each face description is
							// written as a bare "DESCRIZIONE=".
							sRiga = "DESCRIZIONE=";
							if (i == 1)
							{
								sRiga += sDescrizione1;
							}
							if (i == 2)
							{
								sRiga += sDescrizione2;
							}
							streamWriter.WriteLine(sRiga);
							sRiga = "X=" + sLunghezza + " Y=" + sAltezza + " Z=" + sSpessore;
							streamWriter.WriteLine(sRiga);
							break;
						case 3:
						case 5:
							sRiga = "DESCRIZIONE=";
							if (i == 3)
							{
								sRiga += sDescrizione3;
							}
							if (i == 5)
							{
								sRiga += sDescrizione5;
							}
							streamWriter.WriteLine(sRiga);
							sRiga = "X=" + sLunghezza + " Y=" + sSpessore + " Z=" + sAltezza;
							streamWriter.WriteLine(sRiga);
							break;
						case 4:
						case 6:
							sRiga = "DESCRIZIONE=";
							if (i == 4)
							{
								sRiga += sDescrizione4;
							}
							if (i == 6)
							{
								sRiga += sDescrizione6;
							}
							streamWriter.WriteLine(sRiga);
							sRiga = "X=" + sAltezza + " Y=" + sSpessore + " Z=" + sLunghezza;
							streamWriter.WriteLine(sRiga);
							break;
						}
						// Only face 1 gets the AR1/PFM pair, and only when a drilling code is
						// given. The same code feeds the M2 line above, e.g. "5" yields
						// "PFM=3L521".
						if (i == 1 && sForatura != "")
						{
							sRiga = "AR1=L3";
							streamWriter.WriteLine(sRiga);
							sRiga = "PFM=3L" + sForatura + "21";
							streamWriter.WriteLine(sRiga);
						}
						// The PP03 line closes every face block, including face 1 after its
						// drilling pair.
						sRiga = "PP03=99697 111  1";
						streamWriter.WriteLine(sRiga);
					}
				}
			}
			catch (System.Exception ex)
			{
				frmMain.stErrore stErrore;
				stErrore.nErrore = 1;
				stErrore.sErrore = ex.Message;
				stErrore.sNomeFile = "";
				// The log is appended to if it exists and created otherwise. Each failure adds one
				// line of time, empty file name, code 1, message and stack trace. The file is
				// closed at once, so it is not held open between errors.
				if (System.IO.File.Exists(this.AG_sFileErrori))
				{
					this.swFileErrori = System.IO.File.AppendText(this.AG_sFileErrori);
				}
				else
				{
					this.swFileErrori = System.IO.File.CreateText(this.AG_sFileErrori);
				}
				this.swFileErrori.WriteLine(System.DateTime.Now.ToString() + "," + stErrore.sNomeFile + "," + stErrore.nErrore.ToString() + "," + stErrore.sErrore + "," + ex.StackTrace.ToString());
				this.swFileErrori.Close();
				this.VisualizzaErrore(ex.Message);
			}
		}
		/// <summary>
		/// Scans the list in order and takes the first entry whose label equals sEtichetta exactly,
		/// using case-sensitive ordinal string comparison. It returns true only on a match.
		/// stPezzoLista1 is written only when a match is found. bErrore decides whether a miss is
		/// logged and shown. bAccodato marks the found entry as queued.
		/// </summary>
		private bool CercaEtichetta(string sEtichetta, ref frmMain.stPezzoLista stPezzoLista1, bool bErrore, bool bAccodato)
		{
			try
			{
				bool bTrovato = false;
				frmMain.stPezzoLista stPezzoCorrente = default(frmMain.stPezzoLista);
				stPezzoCorrente.Resetta();
				int nIndice = 0;
				while (nIndice < this.AG_aPezziLista.Count)
				{
					// Each entry is copied into stPezzoCorrente before its label is compared.
					this.CopiaPezzoLista(-1, ref stPezzoCorrente, (frmMain.stPezzoLista)this.AG_aPezziLista[nIndice]);
					if (stPezzoCorrente.sEtichetta == sEtichetta)
					{
						if (bAccodato)
						{
							// The flag is set on a copy, so it reaches the list only through the
							// write-back call below.
							stPezzoCorrente.bAccodato = true;
							frmMain.stPezzoLista stPezzoLista2 = default(frmMain.stPezzoLista);
							// Copying with index nIndice writes the queued flag back into the list,
							// apart from stPezzoLista1.
							this.CopiaPezzoLista(nIndice, ref stPezzoLista2, stPezzoCorrente);
						}
						this.CopiaPezzoLista(-1, ref stPezzoLista1, stPezzoCorrente);
						// Selects the grid's current cell on the UI thread, passing the list index
						// nIndice as the row.
						this.grdLista.Invoke(new frmMain.delGrdListaCurCell(this.SetGrdListaCurCell), new object[]
						{
							nIndice
						});
						bTrovato = true;
						// Stops at the first match, so later entries with the same label are never
						// selected or marked.
						break;
					}
					nIndice++;
				}
				if (!bTrovato)
				{
					if (bErrore)
					{
						frmMain.stAvviso stAvviso = default(frmMain.stAvviso);
						stAvviso.nAvviso = 1;
						stAvviso.sNomeFile = "";
						string sAvviso;
						// The warning text comes from the resource string with this key, followed
						// by the label. It is logged as a line of time, empty file name, code 1
						// and text.
						this.Funzioni.RisorsaStringa("30726", out sAvviso);
						sAvviso += sEtichetta;
						stAvviso.sAvviso = sAvviso;
						if (System.IO.File.Exists(this.AG_sFileAvvisi))
						{
							this.swFileAvvisi = System.IO.File.AppendText(this.AG_sFileAvvisi);
						}
						else
						{
							this.swFileAvvisi = System.IO.File.CreateText(this.AG_sFileAvvisi);
						}
						this.swFileAvvisi.WriteLine(System.DateTime.Now.ToString() + "," + stAvviso.sNomeFile + "," + stAvviso.nAvviso.ToString() + "," + stAvviso.sAvviso);
						this.swFileAvvisi.Close();
						this.VisualizzaAvviso("Etichetta non trovata.   " + this.txtEtichetta.Text);
					}
				}
				else
				{
					return true;
				}
			}
			catch (System.Exception ex)
			{
				frmMain.stErrore stErrore;
				stErrore.nErrore = 1;
				stErrore.sNomeFile = "";
				stErrore.sErrore = ex.Message;
				if (System.IO.File.Exists(this.AG_sFileErrori))
				{
					this.swFileErrori = System.IO.File.AppendText(this.AG_sFileErrori);
				}
				else
				{
					this.swFileErrori = System.IO.File.CreateText(this.AG_sFileErrori);
				}
				this.swFileErrori.WriteLine(System.DateTime.Now.ToString() + "," + stErrore.sNomeFile + "," + stErrore.nErrore.ToString() + "," + stErrore.sErrore + "," + ex.StackTrace.ToString());
				this.swFileErrori.Close();
				this.VisualizzaErrore(ex.Message);
			}
			// Reached on a miss, whether or not it was reported, and after a caught exception.
			return false;
		}
		public void VisualizzaAvviso(string strAvviso)
		{
			this.statusStrip1.Invoke(new frmMain.delStatusStrip1(this.SetStatusStrip1), new object[]
			{
				strAvviso
			});
		}
		public void VisualizzaErrore(string strErrore)
		{
			this.statusStrip2.Invoke(new frmMain.delStatusStrip2(this.SetStatusStrip2), new object[]
			{
				strErrore
			});
		}
		/// <summary>
		/// Removes items from the last index down, so each RemoveAt leaves the indices still to be
		/// visited valid. Unlike the two display methods, it touches the strips directly, without
		/// Invoke.
		/// </summary>
		public void PulisceErrore()
		{
			if (this.statusStrip1.Items.Count > 0)
			{
				int i;
				for (i = this.statusStrip1.Items.Count - 1; i >= 0; i--)
				{
					this.statusStrip1.Items.RemoveAt(i);
				}
			}
			if (this.statusStrip2.Items.Count > 0)
			{
				int i;
				for (i = this.statusStrip2.Items.Count - 1; i >= 0; i--)
				{
					this.statusStrip2.Items.RemoveAt(i);
				}
			}
		}
	}
}
