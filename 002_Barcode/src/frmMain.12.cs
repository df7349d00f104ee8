using System;
using System.IO;
using System.Windows.Forms;
using System.Drawing;
using OLEAlbatros;
using System.Diagnostics;
using System.Security;
using System.Runtime.CompilerServices;
using System.Security.Cryptography;

namespace Barcode
{
	public partial class frmMain
	{
        /// <summary>
        /// Virtual-mode handler: the grid holds no data itself and asks for each visible cell's
        /// value, so this runs once per cell on every repaint or scroll and must stay cheap and
        /// never throw out to the grid.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)] private void grdLista_CellValueNeeded(Object sender, DataGridViewCellValueEventArgs e)
        {
            try
            {
                // Guards against indices outside the grid, such as the new-row placeholder or a
                // call arriving after rows were removed; the non-short-circuit | still evaluates
                // both sides, which is harmless here because both are plain comparisons.
                if (e.RowIndex >= grdLista.RowCount | e.RowIndex < 0) return;
                // The grid's RowCount can run ahead of the list while rows are being added or
                // removed, so a row with no backing item is left blank instead of indexing past
                // the end.
                if (e.RowIndex >= AG_aPezziLista.Count) return;

                // A fresh value is built per call and reset, so fields from a previously shown row
                // never leak into this one.
                stPezzoLista stPezzoCorrente = new stPezzoLista();
                stPezzoCorrente.Resetta();
                // Starts from the copy being edited, so the row under edit shows the user's
                // unsaved changes rather than the stored item.
                CopiaPezzoLista(-1, ref stPezzoCorrente, AG_stPezzoListaInEdit);
                // Every other row is then overwritten with its stored item; only the row equal to
                // AG_nRigaInEdit keeps the edit buffer. The repeated Count test is already ensured
                // by the early return above.
                if (e.RowIndex != AG_nRigaInEdit & e.RowIndex < AG_aPezziLista.Count) CopiaPezzoLista(-1, ref stPezzoCorrente, (stPezzoLista)(AG_aPezziLista[e.RowIndex]));

                // Columns are matched by name, not position, so reordering or hiding columns does
                // not change which field a column shows; a column whose name is not listed gets no
                // value and stays empty.
                string sNomeColonna = grdLista.Columns[e.ColumnIndex].Name;
                switch (sNomeColonna)
                {
                    case "BMP_TESTO_ETICHETTA":
                        e.Value = stPezzoCorrente.sEtichetta;
                        break;
                    case "BMP_TESTO_PROGRAMMA":
                        e.Value = stPezzoCorrente.sProgramma;
                        break;
                    case "BMP_TESTO_COMMENTO":
                        e.Value = stPezzoCorrente.sCommento;
                        break;
                    case "BMP_TESTO_RIPETIZIONI":
                        e.Value = stPezzoCorrente.sRipetizioni;
                        break;
                    case "BMP_TESTO_AREA":
                        e.Value = stPezzoCorrente.sArea;
                        break;
                    case "BMP_TESTO_MIRROR":
                        e.Value = stPezzoCorrente.sMirror;
                        break;
                    case "BMP_TESTO_LUNGHEZZA":
                        e.Value = stPezzoCorrente.sLunghezza;
                        break;
                    case "BMP_TESTO_ALTEZZA":
                        e.Value = stPezzoCorrente.sAltezza;
                        break;
                    case "BMP_TESTO_SPESSORE":
                        e.Value = stPezzoCorrente.sSpessore;
                        break;
                    case "BMP_TESTO_CARICO":
                        e.Value = stPezzoCorrente.sCarico;
                        break;
                    case "BMP_TESTO_SCARICO":
                        e.Value = stPezzoCorrente.sScarico;
                        break;
                    // The fifty variable columns map one to one onto sVariabile indices 0 to 49,
                    // for example BMP_TESTO_VARIABILE_1 to index 0 and BMP_TESTO_VARIABILE_50 to
                    // index 49; sVariabile must hold at least fifty entries or the catch below is
                    // reached.
                    case "BMP_TESTO_VARIABILE_1":
                        e.Value = stPezzoCorrente.sVariabile[0];
                        break;
                    case "BMP_TESTO_VARIABILE_2":
                        e.Value = stPezzoCorrente.sVariabile[1];
                        break;
                    case "BMP_TESTO_VARIABILE_3":
                        e.Value = stPezzoCorrente.sVariabile[2];
                        break;
                    case "BMP_TESTO_VARIABILE_4":
                        e.Value = stPezzoCorrente.sVariabile[3];
                        break;
                    case "BMP_TESTO_VARIABILE_5":
                        e.Value = stPezzoCorrente.sVariabile[4];
                        break;
                    case "BMP_TESTO_VARIABILE_6":
                        e.Value = stPezzoCorrente.sVariabile[5];
                        break;
                    case "BMP_TESTO_VARIABILE_7":
                        e.Value = stPezzoCorrente.sVariabile[6];
                        break;
                    case "BMP_TESTO_VARIABILE_8":
                        e.Value = stPezzoCorrente.sVariabile[7];
                        break;
                    case "BMP_TESTO_VARIABILE_9":
                        e.Value = stPezzoCorrente.sVariabile[8];
                        break;
                    case "BMP_TESTO_VARIABILE_10":
                        e.Value = stPezzoCorrente.sVariabile[9];
                        break;
                    case "BMP_TESTO_VARIABILE_11":
                        e.Value = stPezzoCorrente.sVariabile[10];
                        break;
                    case "BMP_TESTO_VARIABILE_12":
                        e.Value = stPezzoCorrente.sVariabile[11];
                        break;
                    case "BMP_TESTO_VARIABILE_13":
                        e.Value = stPezzoCorrente.sVariabile[12];
                        break;
                    case "BMP_TESTO_VARIABILE_14":
                        e.Value = stPezzoCorrente.sVariabile[13];
                        break;
                    case "BMP_TESTO_VARIABILE_15":
                        e.Value = stPezzoCorrente.sVariabile[14];
                        break;
                    case "BMP_TESTO_VARIABILE_16":
                        e.Value = stPezzoCorrente.sVariabile[15];
                        break;
                    case "BMP_TESTO_VARIABILE_17":
                        e.Value = stPezzoCorrente.sVariabile[16];
                        break;
                    case "BMP_TESTO_VARIABILE_18":
                        e.Value = stPezzoCorrente.sVariabile[17];
                        break;
                    case "BMP_TESTO_VARIABILE_19":
                        e.Value = stPezzoCorrente.sVariabile[18];
                        break;
                    case "BMP_TESTO_VARIABILE_20":
                        e.Value = stPezzoCorrente.sVariabile[19];
                        break;
                    case "BMP_TESTO_VARIABILE_21":
                        e.Value = stPezzoCorrente.sVariabile[20];
                        break;
                    case "BMP_TESTO_VARIABILE_22":
                        e.Value = stPezzoCorrente.sVariabile[21];
                        break;
                    case "BMP_TESTO_VARIABILE_23":
                        e.Value = stPezzoCorrente.sVariabile[22];
                        break;
                    case "BMP_TESTO_VARIABILE_24":
                        e.Value = stPezzoCorrente.sVariabile[23];
                        break;
                    case "BMP_TESTO_VARIABILE_25":
                        e.Value = stPezzoCorrente.sVariabile[24];
                        break;
                    case "BMP_TESTO_VARIABILE_26":
                        e.Value = stPezzoCorrente.sVariabile[25];
                        break;
                    case "BMP_TESTO_VARIABILE_27":
                        e.Value = stPezzoCorrente.sVariabile[26];
                        break;
                    case "BMP_TESTO_VARIABILE_28":
                        e.Value = stPezzoCorrente.sVariabile[27];
                        break;
                    case "BMP_TESTO_VARIABILE_29":
                        e.Value = stPezzoCorrente.sVariabile[28];
                        break;
                    case "BMP_TESTO_VARIABILE_30":
                        e.Value = stPezzoCorrente.sVariabile[29];
                        break;
                    case "BMP_TESTO_VARIABILE_31":
                        e.Value = stPezzoCorrente.sVariabile[30];
                        break;
                    case "BMP_TESTO_VARIABILE_32":
                        e.Value = stPezzoCorrente.sVariabile[31];
                        break;
                    case "BMP_TESTO_VARIABILE_33":
                        e.Value = stPezzoCorrente.sVariabile[32];
                        break;
                    case "BMP_TESTO_VARIABILE_34":
                        e.Value = stPezzoCorrente.sVariabile[33];
                        break;
                    case "BMP_TESTO_VARIABILE_35":
                        e.Value = stPezzoCorrente.sVariabile[34];
                        break;
                    case "BMP_TESTO_VARIABILE_36":
                        e.Value = stPezzoCorrente.sVariabile[35];
                        break;
                    case "BMP_TESTO_VARIABILE_37":
                        e.Value = stPezzoCorrente.sVariabile[36];
                        break;
                    case "BMP_TESTO_VARIABILE_38":
                        e.Value = stPezzoCorrente.sVariabile[37];
                        break;
                    case "BMP_TESTO_VARIABILE_39":
                        e.Value = stPezzoCorrente.sVariabile[38];
                        break;
                    case "BMP_TESTO_VARIABILE_40":
                        e.Value = stPezzoCorrente.sVariabile[39];
                        break;
                    case "BMP_TESTO_VARIABILE_41":
                        e.Value = stPezzoCorrente.sVariabile[40];
                        break;
                    case "BMP_TESTO_VARIABILE_42":
                        e.Value = stPezzoCorrente.sVariabile[41];
                        break;
                    case "BMP_TESTO_VARIABILE_43":
                        e.Value = stPezzoCorrente.sVariabile[42];
                        break;
                    case "BMP_TESTO_VARIABILE_44":
                        e.Value = stPezzoCorrente.sVariabile[43];
                        break;
                    case "BMP_TESTO_VARIABILE_45":
                        e.Value = stPezzoCorrente.sVariabile[44];
                        break;
                    case "BMP_TESTO_VARIABILE_46":
                        e.Value = stPezzoCorrente.sVariabile[45];
                        break;
                    case "BMP_TESTO_VARIABILE_47":
                        e.Value = stPezzoCorrente.sVariabile[46];
                        break;
                    case "BMP_TESTO_VARIABILE_48":
                        e.Value = stPezzoCorrente.sVariabile[47];
                        break;
                    case "BMP_TESTO_VARIABILE_49":
                        e.Value = stPezzoCorrente.sVariabile[48];
                        break;
                    case "BMP_TESTO_VARIABILE_50":
                        e.Value = stPezzoCorrente.sVariabile[49];
                        break;
                    case "BMP_TESTO_DATA_ACCODAMENTO":
                        e.Value = stPezzoCorrente.sDataAccodamento;
                        break;
                }

                // Row-level formatting is done once per row, when the first column is requested,
                // rather than once for every cell.
                if (e.ColumnIndex == 0)
                {
                    // Row headers show 1-based numbers, so row index 0 is labelled "1".
                    grdLista.Rows[e.RowIndex].HeaderCell.Value = Convert.ToString(e.RowIndex + 1);
                    // The colour is only ever set, never cleared, so a row keeps its highlight
                    // after its item stops being queued or when another item comes to occupy that
                    // index.
                    if (stPezzoCorrente.bAccodato) grdLista.Rows[e.RowIndex].DefaultCellStyle.BackColor = Color.LightSkyBlue;
                }
            }

            catch (Exception ex)
            {
                // Restores the normal cursor in case the error interrupted an operation that had
                // set a wait cursor.
                Cursor.Current = Cursors.Default;
                stErrore stErr = new stErrore();
                // Error code 1 and an empty file name mark the failure as coming from cell display
                // rather than from processing a file.
                stErr.nErrore = 1;
                stErr.sNomeFile = "";
                stErr.sErrore = ex.Message;
                // The log is opened for appending when it exists and created otherwise, so earlier
                // entries are kept.
                if (File.Exists(AG_sFileErrori))
                    swFileErrori = File.AppendText(AG_sFileErrori);
                else
                    swFileErrori = File.CreateText(AG_sFileErrori);
                // One semicolon-separated line per failure: time, file name, error code, message
                // and stack trace. A message containing semicolons adds extra fields to the line.
                swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stErr.sNomeFile + ";" + stErr.nErrore.ToString() + ";" + stErr.sErrore + ";" + ex.StackTrace.ToString());
                swFileErrori.Close();
                // The user is told on every failure; because this handler runs per cell, a single
                // persistent fault can bring up the message once per cell being drawn.
                VisualizzaErrore(ex.Message);
            }
        }
    }
}
