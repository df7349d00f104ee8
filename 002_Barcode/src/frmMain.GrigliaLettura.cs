/*
 * Supplies the list grid's cell contents on demand. For each requested cell, a work-item record is
 * built from the shared list AG_aPezziLista, or from the edit buffer AG_stPezzoListaInEdit for the
 * row being edited, and the field that matches the column name is handed back to the grid. While
 * the first column is being filled, the row also gets its 1-based number in the header and a
 * background colour that marks queued items. Any exception is appended to the error file named by
 * AG_sFileErrori and then reported through VisualizzaErrore.
 */
using System;
using System.IO;
using System.Windows.Forms;
using System.Drawing;

namespace Barcode
{
	public partial class frmMain
	{
        /// <summary>
        /// Handler for the grid's CellValueNeeded event, which a DataGridView in virtual mode
        /// raises whenever it needs a cell's value. Nothing is stored in the grid itself, so every
        /// value is rebuilt from the list each time the grid asks.
        /// </summary>
        private void grdLista_CellValueNeeded(Object sender, DataGridViewCellValueEventArgs e)
        {
            try
            {
                // Requests outside the grid's row range, including a negative index, are ignored
                // and leave e.Value unset.
                if (e.RowIndex >= grdLista.RowCount | e.RowIndex < 0) return;
                // The grid may have more rows than the list holds. A grid of 10 rows over a list
                // of 8 leaves rows 8 and 9 blank instead of indexing past the end of the list.
                if (e.RowIndex >= AG_aPezziLista.Count) return;

                // A fresh struct is used for each request and reset before use, so no field from a
                // previously requested row can leak into this one.
                stPezzoLista stPezzoCorrente = new stPezzoLista();
                stPezzoCorrente.Resetta();
                // The edit buffer is copied in first because it is what row AG_nRigaInEdit shows,
                // so changes made there appear before they are stored in the list.
                CopiaPezzoLista(-1, ref stPezzoCorrente, AG_stPezzoListaInEdit);
                // Any other row is overwritten with its own list entry, cast from the list
                // element. With AG_nRigaInEdit at 3, row 3 keeps the buffer's values while rows 0
                // to 2 and 4 onward show their stored items.
                if (e.RowIndex != AG_nRigaInEdit & e.RowIndex < AG_aPezziLista.Count) CopiaPezzoLista(-1, ref stPezzoCorrente, (stPezzoLista)(AG_aPezziLista[e.RowIndex]));

                // Fields are chosen by the column's Name rather than by its index, so the mapping
                // depends on column names and not on column order.
                string sNomeColonna = grdLista.Columns[e.ColumnIndex].Name;
                // A column whose name matches none of the cases leaves e.Value unset, and that
                // cell shows empty.
                switch (sNomeColonna)
                {
                    case "Etichetta":
                        e.Value = stPezzoCorrente.sEtichetta;
                        break;
                    case "Programma":
                        e.Value = stPezzoCorrente.sProgramma;
                        break;
                    case "Commento":
                        e.Value = stPezzoCorrente.sCommento;
                        break;
                    case "Ripetizioni":
                        e.Value = stPezzoCorrente.sRipetizioni;
                        break;
                    case "Area":
                        e.Value = stPezzoCorrente.sArea;
                        break;
                    case "Mirror":
                        e.Value = stPezzoCorrente.sMirror;
                        break;
                    case "Lunghezza":
                        e.Value = stPezzoCorrente.sLunghezza;
                        break;
                    case "Altezza":
                        e.Value = stPezzoCorrente.sAltezza;
                        break;
                    case "Spessore":
                        e.Value = stPezzoCorrente.sSpessore;
                        break;
                    case "Carico":
                        e.Value = stPezzoCorrente.sCarico;
                        break;
                    case "Scarico":
                        e.Value = stPezzoCorrente.sScarico;
                        break;
                    // The fifty variable columns map one to one onto sVariabile indices 0 to 49,
                    // for example Var1 to index 0 and Var50 to index 49; sVariabile must hold at least
                    // fifty entries or the catch below is reached.
                    case "Var1":
                        e.Value = stPezzoCorrente.sVariabile[0];
                        break;
                    case "Var2":
                        e.Value = stPezzoCorrente.sVariabile[1];
                        break;
                    case "Var3":
                        e.Value = stPezzoCorrente.sVariabile[2];
                        break;
                    case "Var4":
                        e.Value = stPezzoCorrente.sVariabile[3];
                        break;
                    case "Var5":
                        e.Value = stPezzoCorrente.sVariabile[4];
                        break;
                    case "Var6":
                        e.Value = stPezzoCorrente.sVariabile[5];
                        break;
                    case "Var7":
                        e.Value = stPezzoCorrente.sVariabile[6];
                        break;
                    case "Var8":
                        e.Value = stPezzoCorrente.sVariabile[7];
                        break;
                    case "Var9":
                        e.Value = stPezzoCorrente.sVariabile[8];
                        break;
                    case "Var10":
                        e.Value = stPezzoCorrente.sVariabile[9];
                        break;
                    case "Var11":
                        e.Value = stPezzoCorrente.sVariabile[10];
                        break;
                    case "Var12":
                        e.Value = stPezzoCorrente.sVariabile[11];
                        break;
                    case "Var13":
                        e.Value = stPezzoCorrente.sVariabile[12];
                        break;
                    case "Var14":
                        e.Value = stPezzoCorrente.sVariabile[13];
                        break;
                    case "Var15":
                        e.Value = stPezzoCorrente.sVariabile[14];
                        break;
                    case "Var16":
                        e.Value = stPezzoCorrente.sVariabile[15];
                        break;
                    case "Var17":
                        e.Value = stPezzoCorrente.sVariabile[16];
                        break;
                    case "Var18":
                        e.Value = stPezzoCorrente.sVariabile[17];
                        break;
                    case "Var19":
                        e.Value = stPezzoCorrente.sVariabile[18];
                        break;
                    case "Var20":
                        e.Value = stPezzoCorrente.sVariabile[19];
                        break;
                    case "Var21":
                        e.Value = stPezzoCorrente.sVariabile[20];
                        break;
                    case "Var22":
                        e.Value = stPezzoCorrente.sVariabile[21];
                        break;
                    case "Var23":
                        e.Value = stPezzoCorrente.sVariabile[22];
                        break;
                    case "Var24":
                        e.Value = stPezzoCorrente.sVariabile[23];
                        break;
                    case "Var25":
                        e.Value = stPezzoCorrente.sVariabile[24];
                        break;
                    case "Var26":
                        e.Value = stPezzoCorrente.sVariabile[25];
                        break;
                    case "Var27":
                        e.Value = stPezzoCorrente.sVariabile[26];
                        break;
                    case "Var28":
                        e.Value = stPezzoCorrente.sVariabile[27];
                        break;
                    case "Var29":
                        e.Value = stPezzoCorrente.sVariabile[28];
                        break;
                    case "Var30":
                        e.Value = stPezzoCorrente.sVariabile[29];
                        break;
                    case "Var31":
                        e.Value = stPezzoCorrente.sVariabile[30];
                        break;
                    case "Var32":
                        e.Value = stPezzoCorrente.sVariabile[31];
                        break;
                    case "Var33":
                        e.Value = stPezzoCorrente.sVariabile[32];
                        break;
                    case "Var34":
                        e.Value = stPezzoCorrente.sVariabile[33];
                        break;
                    case "Var35":
                        e.Value = stPezzoCorrente.sVariabile[34];
                        break;
                    case "Var36":
                        e.Value = stPezzoCorrente.sVariabile[35];
                        break;
                    case "Var37":
                        e.Value = stPezzoCorrente.sVariabile[36];
                        break;
                    case "Var38":
                        e.Value = stPezzoCorrente.sVariabile[37];
                        break;
                    case "Var39":
                        e.Value = stPezzoCorrente.sVariabile[38];
                        break;
                    case "Var40":
                        e.Value = stPezzoCorrente.sVariabile[39];
                        break;
                    case "Var41":
                        e.Value = stPezzoCorrente.sVariabile[40];
                        break;
                    case "Var42":
                        e.Value = stPezzoCorrente.sVariabile[41];
                        break;
                    case "Var43":
                        e.Value = stPezzoCorrente.sVariabile[42];
                        break;
                    case "Var44":
                        e.Value = stPezzoCorrente.sVariabile[43];
                        break;
                    case "Var45":
                        e.Value = stPezzoCorrente.sVariabile[44];
                        break;
                    case "Var46":
                        e.Value = stPezzoCorrente.sVariabile[45];
                        break;
                    case "Var47":
                        e.Value = stPezzoCorrente.sVariabile[46];
                        break;
                    case "Var48":
                        e.Value = stPezzoCorrente.sVariabile[47];
                        break;
                    case "Var49":
                        e.Value = stPezzoCorrente.sVariabile[48];
                        break;
                    case "Var50":
                        e.Value = stPezzoCorrente.sVariabile[49];
                        break;
                    // The last fixed column takes the struct's sDataAccodamento string as it
                    // stands, with no formatting applied here.
                    case "DataAccodamento":
                        e.Value = stPezzoCorrente.sDataAccodamento;
                        break;
                }

                // Row-level decoration runs only on the request for column 0, so it happens once
                // per row instead of once for every cell in the row.
                if (e.ColumnIndex == 0)
                {
                    // The header shows a 1-based number: row index 0 shows "1" and row index 4
                    // shows "5".
                    grdLista.Rows[e.RowIndex].HeaderCell.Value = Convert.ToString(e.RowIndex + 1);
                    // Queued items are highlighted; any other item gets the grid's own colour back.
                    grdLista.Rows[e.RowIndex].DefaultCellStyle.BackColor = stPezzoCorrente.bAccodato ? Color.LightSkyBlue : Color.Empty;
                }
            }

            catch (Exception ex)
            {
                // Resets the pointer to the default cursor before the error is logged and shown.
                Cursor.Current = Cursors.Default;
                // This handler always records error code 1 with an empty file name; only the
                // exception message varies between entries.
                stErrore stErr = new stErrore();
                stErr.nErrore = 1;
                stErr.sNomeFile = "";
                stErr.sErrore = ex.Message;
                // An existing log file is appended to and a missing one is created, so entries
                // accumulate across failures instead of replacing each other.
                if (File.Exists(AG_sFileErrori))
                    swFileErrori = File.AppendText(AG_sFileErrori);
                else
                    swFileErrori = File.CreateText(AG_sFileErrori);
                // Writes one semicolon-separated line per failure: current time, file name (empty
                // here), code, message and stack trace, in that order.
                swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stErr.sNomeFile + ";" + stErr.nErrore.ToString() + ";" + stErr.sErrore + ";" + ex.StackTrace.ToString());
                // Closing the writer flushes the line and releases the file before
                // VisualizzaErrore is called, so the entry is on disk by the time the error is
                // displayed.
                swFileErrori.Close();
                // Because the grid requests each visible cell separately, a failure that recurs
                // for every cell is logged and reported once for each of those cells.
                VisualizzaErrore(ex.Message);
            }
        }
    }
}
