/*
 * Declares the plain record types and delegate signatures that frmMain shares, each nested inside
 * the form class. The record structs hold their data almost entirely as strings, and most provide
 * Resetta, which blanks every field to an empty string so a reused instance carries no stale text.
 * Because these are structs, assigning one copies its fields. Calling Resetta on such a copy
 * clears only that copy, not the original.
 */
using System.Windows.Forms;

namespace Barcode
{
	public partial class frmMain : Form
	{
		#region Strutture

		/// <summary>
		/// Six string fields. Resetta sets each to an empty string, replacing the null that a
		/// default instance holds.
		/// </summary>
		public struct stDispositivo
		{
			public string sIndice;
			public string sMacchina;
			public string sGruppo;
			public string sSottoGruppo;
			public string sDispositivo;
			public string sDescrizione;

			public void Resetta()
			{
				sIndice = "";
				sMacchina = "";
				sGruppo = "";
				sSottoGruppo = "";
				sDispositivo = "";
				sDescrizione = "";
			}
		}

		public struct stPezzoLista
		{
			public string sEtichetta;
			public string sProgramma;
			public string sCommento;
			public string sRipetizioni;
			public string sArea;
			public string sMirror;
			public string sLunghezza;
			public string sAltezza;
			public string sSpessore;
			public string sCarico;
			public string sScarico;
			/// <summary>
			/// Held by reference, so copies of this struct share one array. Resetta on either copy
			/// blanks the entries that both see.
			/// </summary>
			public string[] sVariabile;
			public bool bAccodato;
			public string sDataAccodamento;

			public void Resetta()
			{
				sEtichetta = "";
				sProgramma = "";
				sCommento = "";
				sRipetizioni = "";
				sArea = "";
				sMirror = "";
				sLunghezza = "";
				sAltezza = "";
				sSpessore = "";
				sCarico = "";
				sScarico = "";
				// The array is created with AG_cMaxVariabili slots only when missing. A freshly
				// created array holds null entries, and only a later Resetta call fills them with
				// empty strings. An existing array keeps its length, whatever it is, and each slot
				// is cleared up to GetUpperBound(0).
				if (sVariabile == null)
				{
					sVariabile = new string[AG_cMaxVariabili];
				}
				else
				{
					for (int i = 0; i <= sVariabile.GetUpperBound(0); i++)
					{
						sVariabile[i] = "";
					}
				}

				// Clearing the flag together with its text companion keeps both fields in the same
				// blank state.
				bAccodato = false;
				sDataAccodamento = "";
			}
		}

		public struct stPezzoOrdineAS400
		{
			public string sAnno;
			public string sSettimana;
			public string sProgramma;
			/// <summary>
			/// Integer counter, so Resetta zeroes it rather than emptying it like the string
			/// fields.
			/// </summary>
			public int nAccodato;
			public void Resetta()
			{
				sAnno = "";
				sSettimana = "";
				sProgramma = "";
				nAccodato = 0;
			}
		}

		public struct stAS400Renvalin
		{
			/// <summary>
			/// Seventy-three positional string fields, s1 to s73. Resetta empties every one, so any
			/// field added here must also be added to Resetta or it would keep its old value.
			/// </summary>
			public string s1;
			public string s2;
			public string s3;
			public string s4;
			public string s5;
			public string s6;
			public string s7;
			public string s8;
			public string s9;
			public string s10;
			public string s11;
			public string s12;
			public string s13;
			public string s14;
			public string s15;
			public string s16;
			public string s17;
			public string s18;
			public string s19;
			public string s20;
			public string s21;
			public string s22;
			public string s23;
			public string s24;
			public string s25;
			public string s26;
			public string s27;
			public string s28;
			public string s29;
			public string s30;
			public string s31;
			public string s32;
			public string s33;
			public string s34;
			public string s35;
			public string s36;
			public string s37;
			public string s38;
			public string s39;
			public string s40;
			public string s41;
			public string s42;
			public string s43;
			public string s44;
			public string s45;
			public string s46;
			public string s47;
			public string s48;
			public string s49;
			public string s50;
			public string s51;
			public string s52;
			public string s53;
			public string s54;
			public string s55;
			public string s56;
			public string s57;
			public string s58;
			public string s59;
			public string s60;
			public string s61;
			public string s62;
			public string s63;
			public string s64;
			public string s65;
			public string s66;
			public string s67;
			public string s68;
			public string s69;
			public string s70;
			public string s71;
			public string s72;
			public string s73;

			public void Resetta()
			{
				s1 = "";
				s2 = "";
				s3 = "";
				s4 = "";
				s5 = "";
				s6 = "";
				s7 = "";
				s8 = "";
				s9 = "";
				s10 = "";
				s11 = "";
				s12 = "";
				s13 = "";
				s14 = "";
				s15 = "";
				s16 = "";
				s17 = "";
				s18 = "";
				s19 = "";
				s20 = "";
				s21 = "";
				s22 = "";
				s23 = "";
				s24 = "";
				s25 = "";
				s26 = "";
				s27 = "";
				s28 = "";
				s29 = "";
				s30 = "";
				s31 = "";
				s32 = "";
				s33 = "";
				s34 = "";
				s35 = "";
				s36 = "";
				s37 = "";
				s38 = "";
				s39 = "";
				s40 = "";
				s41 = "";
				s42 = "";
				s43 = "";
				s44 = "";
				s45 = "";
				s46 = "";
				s47 = "";
				s48 = "";
				s49 = "";
				s50 = "";
				s51 = "";
				s52 = "";
				s53 = "";
				s54 = "";
				s55 = "";
				s56 = "";
				s57 = "";
				s58 = "";
				s59 = "";
				s60 = "";
				s61 = "";
				s62 = "";
				s63 = "";
				s64 = "";
				s65 = "";
				s66 = "";
				s67 = "";
				s68 = "";
				s69 = "";
				s70 = "";
				s71 = "";
				s72 = "";
				s73 = "";
			}
		}

		#endregion

		#region delegati()

		/// <summary>
		/// Callback signatures: three take a string, three take an int, and delGrdListaClear takes
		/// nothing. All return void.
		/// </summary>
		public delegate void delStatusStrip1(string value);
		public delegate void delStatusStrip2(string value);
		public delegate void delGrdListaClear();
		public delegate void delGrdListaSelected(int nRiga);
		public delegate void delGrdListaCurCell(int nRiga);
		public delegate void delGrdLista(int nRighe);
		public delegate void delTxtEtichetta(string value);

		#endregion

		#region Avvisi ed errori

		/// <summary>
		/// Unlike the record types above, this struct and stErrore have no Resetta. A default
		/// instance has null strings and zero integers.
		/// </summary>
		public struct stAvviso
		{
			public int nAvviso;
			public string sNomeFile;
			public string sAvviso;
			public int nProgressivo;
		}

		public struct stErrore
		{
			public int nErrore;
			public string sNomeFile;
			public string sErrore;
		}

		#endregion
	}
}
