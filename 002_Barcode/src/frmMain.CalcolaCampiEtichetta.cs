/*
 * Fills a parts-list record from one scanned label string, using a table of field definitions held
 * as consecutive triples in AG_aCampiEtichetta. A loop steps through 19 triples and compares each
 * triple's middle entry with tag strings fetched through Funzioni.RisorsaStringa. On a match,
 * CalcolaCampoEtichetta (or CalcolaCampoEtichettaAscii for two slots when AG_nCliente is 4)
 * receives the label and the triple's first and third entries and writes into the matching member
 * of the record passed by ref. An extracted area value is then replaced through a fixed lookup
 * that also sets the mirror member. Any exception stops the loop, is appended as a tab-separated
 * line to the AG_sFileErrori log and is passed to VisualizzaErrore.
 */
using System;
using System.IO;
using System.Windows.Forms;

namespace Barcode
{
	public partial class frmMain : Form
	{
		/// <summary>
		/// Members of stPezzoLista are passed by ref one at a time to the extraction helpers, so
		/// the caller's record is updated in place; members whose tag never matches keep whatever
		/// value they had on entry.
		/// </summary>
		private void CalcolaCampiEtichetta(string sEtichetta, ref frmMain.stPezzoLista stPezzoLista)
		{
			// The whole loop shares one try block, so after an exception the members already
			// written stay filled and every later triple is skipped.
			try
			{
				// These start empty but are always overwritten before use, because the first pass
				// has nIndice 0 and loads the first triple.
				string sCampo1 = "";
				string sCampo2 = "";
				string sCampo3 = "";
				string sTag = "";
				// nIndice runs from 0 to 56, so the table must hold at least 57 entries; a shorter
				// array throws IndexOutOfRangeException inside the switch, which the catch block
				// handles.
				int nIndice = 0;
				while (nIndice < 57)
				{
					// Only multiples of 3 do any work, which gives the 19 triple starts 0, 3, …,
					// 54; the other 38 passes just advance the index.
					if (nIndice % 3 == 0)
					{
						// Each case loads entries nIndice, nIndice+1 and nIndice+2. For example,
						// nIndice 6 loads entries 6, 7 and 8. Every multiple of 3 up to 54 has a
						// case, so all three strings are refreshed on each working pass.
						switch (nIndice)
						{
						case 0:
							sCampo1 = this.AG_aCampiEtichetta[0];
							sCampo2 = this.AG_aCampiEtichetta[1];
							sCampo3 = this.AG_aCampiEtichetta[2];
							break;
						case 3:
							sCampo1 = this.AG_aCampiEtichetta[3];
							sCampo2 = this.AG_aCampiEtichetta[4];
							sCampo3 = this.AG_aCampiEtichetta[5];
							break;
						case 6:
							sCampo1 = this.AG_aCampiEtichetta[6];
							sCampo2 = this.AG_aCampiEtichetta[7];
							sCampo3 = this.AG_aCampiEtichetta[8];
							break;
						case 9:
							sCampo1 = this.AG_aCampiEtichetta[9];
							sCampo2 = this.AG_aCampiEtichetta[10];
							sCampo3 = this.AG_aCampiEtichetta[11];
							break;
						case 12:
							sCampo1 = this.AG_aCampiEtichetta[12];
							sCampo2 = this.AG_aCampiEtichetta[13];
							sCampo3 = this.AG_aCampiEtichetta[14];
							break;
						case 15:
							sCampo1 = this.AG_aCampiEtichetta[15];
							sCampo2 = this.AG_aCampiEtichetta[16];
							sCampo3 = this.AG_aCampiEtichetta[17];
							break;
						case 18:
							sCampo1 = this.AG_aCampiEtichetta[18];
							sCampo2 = this.AG_aCampiEtichetta[19];
							sCampo3 = this.AG_aCampiEtichetta[20];
							break;
						case 21:
							sCampo1 = this.AG_aCampiEtichetta[21];
							sCampo2 = this.AG_aCampiEtichetta[22];
							sCampo3 = this.AG_aCampiEtichetta[23];
							break;
						case 24:
							sCampo1 = this.AG_aCampiEtichetta[24];
							sCampo2 = this.AG_aCampiEtichetta[25];
							sCampo3 = this.AG_aCampiEtichetta[26];
							break;
						case 27:
							sCampo1 = this.AG_aCampiEtichetta[27];
							sCampo2 = this.AG_aCampiEtichetta[28];
							sCampo3 = this.AG_aCampiEtichetta[29];
							break;
						case 30:
							sCampo1 = this.AG_aCampiEtichetta[30];
							sCampo2 = this.AG_aCampiEtichetta[31];
							sCampo3 = this.AG_aCampiEtichetta[32];
							break;
						case 33:
							sCampo1 = this.AG_aCampiEtichetta[33];
							sCampo2 = this.AG_aCampiEtichetta[34];
							sCampo3 = this.AG_aCampiEtichetta[35];
							break;
						case 36:
							sCampo1 = this.AG_aCampiEtichetta[36];
							sCampo2 = this.AG_aCampiEtichetta[37];
							sCampo3 = this.AG_aCampiEtichetta[38];
							break;
						case 39:
							sCampo1 = this.AG_aCampiEtichetta[39];
							sCampo2 = this.AG_aCampiEtichetta[40];
							sCampo3 = this.AG_aCampiEtichetta[41];
							break;
						case 42:
							sCampo1 = this.AG_aCampiEtichetta[42];
							sCampo2 = this.AG_aCampiEtichetta[43];
							sCampo3 = this.AG_aCampiEtichetta[44];
							break;
						case 45:
							sCampo1 = this.AG_aCampiEtichetta[45];
							sCampo2 = this.AG_aCampiEtichetta[46];
							sCampo3 = this.AG_aCampiEtichetta[47];
							break;
						case 48:
							sCampo1 = this.AG_aCampiEtichetta[48];
							sCampo2 = this.AG_aCampiEtichetta[49];
							sCampo3 = this.AG_aCampiEtichetta[50];
							break;
						case 51:
							sCampo1 = this.AG_aCampiEtichetta[51];
							sCampo2 = this.AG_aCampiEtichetta[52];
							sCampo3 = this.AG_aCampiEtichetta[53];
							break;
						case 54:
							sCampo1 = this.AG_aCampiEtichetta[54];
							sCampo2 = this.AG_aCampiEtichetta[55];
							sCampo3 = this.AG_aCampiEtichetta[56];
							break;
						}
						// The tag text comes from the resource lookup and is fetched again on
						// every pass. The tests below have no else, so each triple is compared
						// with every tag, and the comparison is an exact, case-sensitive string
						// equality.
						Funzioni.RisorsaStringa("{Prog}", out sTag);
						if (sCampo2 == sTag)
						{
							// The first and third entries of the triple are passed through
							// unchanged; how they select part of sEtichetta is decided inside
							// CalcolaCampoEtichetta.
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sProgramma);
						}
						Funzioni.RisorsaStringa("{Com}", out sTag);
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sCommento);
						}
						Funzioni.RisorsaStringa("{Ripetizioni}", out sTag);
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sRipetizioni);
						}
						// The area tag is the only one whose extracted value is rewritten after
						// extraction.
						Funzioni.RisorsaStringa("{Area}", out sTag);
						if (sCampo2 == sTag)
						{
							// The switch below reads the value just extracted. It is copied to a
							// local first because the cases overwrite stPezzoLista.sArea.
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sArea);
							string sArea = stPezzoLista.sArea;
							// Matching is exact and case-sensitive. A value not listed here, or a
							// null, falls through with no change, so sArea keeps the raw extracted
							// text and sMirror keeps its earlier value. For example, "A3" becomes
							// "000120" with sMirror "LWIN", while "a3" stays "a3".
							switch (sArea)
							{
							case "A1":
								stPezzoLista.sArea = "000020";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A23":
								stPezzoLista.sArea = "005840";
								stPezzoLista.sMirror = "NO";
								break;
							case "A3":
								stPezzoLista.sArea = "000120";
								stPezzoLista.sMirror = "LWIN";
								break;
							// Codes that end in a letter keep that letter at the end of the
							// replacement, as "A5C" becomes "000240C"; the letterless "A5" has no
							// case and is left unchanged.
							case "A5C":
								stPezzoLista.sArea = "000240C";
								stPezzoLista.sMirror = "NO";
								break;
							case "A10":
								stPezzoLista.sArea = "002220";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A18":
								stPezzoLista.sArea = "006420";
								stPezzoLista.sMirror = "NO";
								break;
							case "A6":
								stPezzoLista.sArea = "001000";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A7":
								stPezzoLista.sArea = "002000";
								stPezzoLista.sMirror = "NO";
								break;
							case "A12":
								stPezzoLista.sArea = "005320";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A4A":
								stPezzoLista.sArea = "000140A";
								stPezzoLista.sMirror = "NO";
								break;
							case "A8B":
								stPezzoLista.sArea = "002020B";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A11":
								stPezzoLista.sArea = "005000";
								stPezzoLista.sMirror = "NO";
								break;
							// "A18B" and "A18" are separate cases; the B variant keeps the B
							// suffix on the same numeric part.
							case "A18B":
								stPezzoLista.sArea = "006420B";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A13":
								stPezzoLista.sArea = "006000";
								stPezzoLista.sMirror = "NO";
								break;
							case "A21":
								stPezzoLista.sArea = "005640";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A16":
								stPezzoLista.sArea = "006220";
								stPezzoLista.sMirror = "NO";
								break;
							case "A15":
								stPezzoLista.sArea = "006120";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A9":
								stPezzoLista.sArea = "002120";
								stPezzoLista.sMirror = "NO";
								break;
							case "A8":
								stPezzoLista.sArea = "002020";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A5D":
								stPezzoLista.sArea = "000240D";
								stPezzoLista.sMirror = "NO";
								break;
							case "A17":
								stPezzoLista.sArea = "006320";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A6B":
								stPezzoLista.sArea = "001000B";
								stPezzoLista.sMirror = "NO";
								break;
							case "A14":
								stPezzoLista.sArea = "006020";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A22B":
								stPezzoLista.sArea = "005740B";
								stPezzoLista.sMirror = "NO";
								break;
							case "A20B":
								stPezzoLista.sArea = "005540B";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A7C":
								stPezzoLista.sArea = "002000C";
								stPezzoLista.sMirror = "NO";
								break;
							case "A22":
								stPezzoLista.sArea = "005740";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A10B":
								stPezzoLista.sArea = "002220B";
								stPezzoLista.sMirror = "NO";
								break;
							case "A23B":
								stPezzoLista.sArea = "005840B";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A11C":
								stPezzoLista.sArea = "005000C";
								stPezzoLista.sMirror = "NO";
								break;
							case "A9C":
								stPezzoLista.sArea = "002120C";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A13B":
								stPezzoLista.sArea = "006000B";
								stPezzoLista.sMirror = "NO";
								break;
							case "A20":
								stPezzoLista.sArea = "005540";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A14C":
								stPezzoLista.sArea = "006020C";
								stPezzoLista.sMirror = "NO";
								break;
							case "A3D":
								stPezzoLista.sArea = "000120D";
								stPezzoLista.sMirror = "LWIN";
								break;
							case "A16C":
								stPezzoLista.sArea = "006220C";
								stPezzoLista.sMirror = "NO";
								break;
							}
						}
						// sMirror can be written both by the area lookup and by this tag, and the
						// last write wins. A mirror triple at a later index overrides the value
						// the lookup set. One at an earlier index is overwritten when a later area
						// triple matches a listed code.
						Funzioni.RisorsaStringa("{Mir}", out sTag);
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sMirror);
						}
						Funzioni.RisorsaStringa("{Lun}", out sTag);
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sLunghezza);
						}
						Funzioni.RisorsaStringa("{Alz}", out sTag);
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sAltezza);
						}
						Funzioni.RisorsaStringa("{Spe}", out sTag);
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sSpessore);
						}
						Funzioni.RisorsaStringa("{CA}", out sTag);
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sCarico);
						}
						Funzioni.RisorsaStringa("{SC}", out sTag);
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sScarico);
						}
						// Variable-slot tags are built by appending a suffix to the same "{Var0}"
						// resource string. Suffix B fills slot 0, J slot 1, K slot 2, and C
						// through H fill slots 3 to 8.
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "B";
						if (sCampo2 == sTag)
						{
							// The element expression is evaluated only when the tag matches, so
							// sVariabile must be long enough only for the slots whose tags
							// actually occur, and at most slot 49 here.
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[0]);
						}
						// The J and K slots (1 and 2) are the only ones whose extraction helper
						// depends on AG_nCliente. Every other slot uses CalcolaCampoEtichetta for
						// all values of AG_nCliente.
						if (this.AG_nCliente != 4)
						{
							Funzioni.RisorsaStringa("{Var0}", out sTag);
							sTag += "J";
							if (sCampo2 == sTag)
							{
								this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[1]);
							}
							Funzioni.RisorsaStringa("{Var0}", out sTag);
							sTag += "K";
							if (sCampo2 == sTag)
							{
								this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[2]);
							}
						}
						else
						{
							// When AG_nCliente is 4, the same J and K tags are matched but the
							// values go through CalcolaCampoEtichettaAscii instead.
							Funzioni.RisorsaStringa("{Var0}", out sTag);
							sTag += "J";
							if (sCampo2 == sTag)
							{
								this.CalcolaCampoEtichettaAscii(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[1]);
							}
							Funzioni.RisorsaStringa("{Var0}", out sTag);
							sTag += "K";
							if (sCampo2 == sTag)
							{
								this.CalcolaCampoEtichettaAscii(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[2]);
							}
						}
						// Suffix C maps to slot 3, after J and K, so slot numbers do not follow
						// alphabetical suffix order. Adding a suffix means choosing its slot
						// explicitly.
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "C";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[3]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "D";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[4]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "E";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[5]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "F";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[6]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "G";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[7]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "H";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[8]);
						}
						// Two-letter suffixes starting with H continue the numbering: HA is slot 9
						// and HZ is slot 34, in letter order.
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HA";
						// "H" and "HA" are different strings under exact comparison, so the
						// one-letter H tag never captures the HA field.
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[9]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HB";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[10]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HC";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[11]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HD";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[12]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HE";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[13]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HF";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[14]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HG";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[15]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HH";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[16]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HI";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[17]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HJ";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[18]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HK";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[19]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HL";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[20]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HM";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[21]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HN";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[22]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HO";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[23]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HP";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[24]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HQ";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[25]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HR";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[26]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HS";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[27]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HT";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[28]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HU";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[29]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HV";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[30]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HW";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[31]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HX";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[32]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HY";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[33]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "HZ";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[34]);
						}
						// The lowercase series starts here: Ha is slot 35 and Ho is slot 49.
						// Because the comparison is case-sensitive, "Ha" and "HA" fill different
						// slots (35 and 9).
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Ha";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[35]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Hb";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[36]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Hc";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[37]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Hd";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[38]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "He";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[39]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Hf";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[40]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Hg";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[41]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Hh";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[42]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Hi";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[43]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Hj";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[44]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Hk";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[45]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Hl";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[46]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Hm";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[47]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Hn";
						if (sCampo2 == sTag)
						{
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[48]);
						}
						Funzioni.RisorsaStringa("{Var0}", out sTag);
						sTag += "Ho";
						if (sCampo2 == sTag)
						{
							// Slot 49 is the highest index written, so sVariabile needs at least
							// 50 elements when the Ho tag is present.
							this.CalcolaCampoEtichetta(sEtichetta, sCampo1, sCampo3, ref stPezzoLista.sVariabile[49]);
						}
					}
					// The index advances on every pass, including the 38 that are not multiples of
					// 3.
					nIndice++;
				}
			}
			catch (Exception ex)
			{
				// The error record always carries code 1 and an empty file name, so those two log
				// columns carry no per-failure information from this method.
				frmMain.stErrore stErrore;
				stErrore.nErrore = 1;
				stErrore.sNomeFile = "";
				stErrore.sErrore = ex.Message;
				// The same writer field is reused for every logged error. It is opened in append
				// mode when the log exists, so earlier records are kept.
				if (File.Exists(this.AG_sFileErrori))
				{
					this.swFileErrori = File.AppendText(this.AG_sFileErrori);
				}
				else
				{
					this.swFileErrori = File.CreateText(this.AG_sFileErrori);
				}
				// One tab-separated line is written: the local timestamp from
				// DateTime.Now.ToString(), the empty file name, the code 1, the exception message
				// and the stack trace. Messages or stack traces that contain tabs or line breaks
				// will spread across extra columns or lines.
				this.swFileErrori.WriteLine(DateTime.Now.ToString() + "\t" + stErrore.sNomeFile + "\t" + stErrore.nErrore.ToString() + "\t" + stErrore.sErrore + "\t" + ex.StackTrace.ToString());
				// The writer is closed before the message is shown, so the record is written out
				// to the file first.
				this.swFileErrori.Close();
				// Only the message text is passed on for display; the stack trace appears in the
				// log file only.
				this.VisualizzaErrore(ex.Message);
			}
		}
	}
}
