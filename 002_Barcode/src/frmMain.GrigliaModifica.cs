/*
 * Keeps the virtual-mode list grid in step with AG_aPezziLista, the list of stPezzoLista items
 * shown in it. Typed cell values are not written to the list directly. grdLista_CellValuePushed
 * collects them in the buffer AG_stPezzoListaInEdit, and AG_nRigaInEdit records which row that
 * buffer belongs to, with -1 meaning none. When a row is validated, grdLista_RowValidated appends
 * the buffer as a new item or writes it back over the existing item through CopiaPezzoLista, then
 * clears the buffer. grdLista_NewRowNeeded clears the buffer for a fresh row, grdLista_RowEnter
 * reports the entered row through SetGrdListaSelected, and handler errors are appended to the
 * AG_sFileErrori log and shown to the user.
 */
using System;
using System.Windows.Forms;

namespace Barcode
{
    public partial class frmMain : Form
    {
		/// <summary>
		/// Stores one edited cell value in the buffer for its row; the list item itself changes
		/// only when grdLista_RowValidated commits the buffer.
		/// </summary>
		private void grdLista_CellValuePushed(object sender, DataGridViewCellValueEventArgs e)
		{
			try
			{
				// When AG_nCliente is 4, pushed values are dropped, so grid edits never reach the
				// buffer or the list.
				if(AG_nCliente == 4) { return; }

                // Only rows already backed by a list item load the buffer; for the grid's new row
                // the buffer keeps the reset values set by grdLista_NewRowNeeded.
                if(e.RowIndex < AG_aPezziLista.Count)
                {
                    // The stored item is copied into the buffer only on the first push after the
                    // buffer was cleared, so later cells of the same row add to earlier edits
                    // instead of reloading them. Example: typing into Commento and then Area of
                    // row 2 loads row 2 once, and both fields then change in the buffer.
                    if(AG_nRigaInEdit == -1)
                    { CopiaPezzoLista(-1, ref AG_stPezzoListaInEdit, (stPezzoLista)AG_aPezziLista[e.RowIndex]); }

                    AG_nRigaInEdit = e.RowIndex;
                }

                // A null cell value becomes an empty string, so a cleared cell blanks its field
                // instead of throwing.
                string sValue = "";
                if(e.Value != null) { sValue = e.Value.ToString(); }                
                // Columns are matched by Name, not by position; a column whose name has no case
                // below is ignored.
                string sNomeColonna = grdLista.Columns[ e.ColumnIndex ].Name;
                
                switch (sNomeColonna)
				{
					// Etichetta, Programma, the variables and DataAccodamento are stored as typed. The
					// other text fields are trimmed.
					case "Etichetta":
						AG_stPezzoListaInEdit.sEtichetta = sValue;
						break;
					case "Programma":
						AG_stPezzoListaInEdit.sProgramma = sValue;
						break;
					case "Commento":
						AG_stPezzoListaInEdit.sCommento = sValue.Trim();
						break;
					case "Ripetizioni":
						AG_stPezzoListaInEdit.sRipetizioni = sValue.Trim();
						break;
					case "Area":
						AG_stPezzoListaInEdit.sArea = sValue.Trim();
						break;
					case "Mirror":
						AG_stPezzoListaInEdit.sMirror = sValue.Trim();
						break;
					case "Lunghezza":
						AG_stPezzoListaInEdit.sLunghezza = sValue.Trim();
						break;
					case "Altezza":
						AG_stPezzoListaInEdit.sAltezza = sValue.Trim();
						break;
					case "Spessore":
						AG_stPezzoListaInEdit.sSpessore = sValue.Trim();
						break;
					case "Carico":
						AG_stPezzoListaInEdit.sCarico = sValue.Trim();
						break;
					case "Scarico":
						AG_stPezzoListaInEdit.sScarico = sValue.Trim();
						break;
					// Var1 to Var50 map to indices 0 to 49. If sVariabile is shorter,
					// the exception is caught and logged below.
					case "Var1":
						AG_stPezzoListaInEdit.sVariabile[0] = sValue;
						break;
					case "Var2":
						AG_stPezzoListaInEdit.sVariabile[1] = sValue;
						break;
					case "Var3":
						AG_stPezzoListaInEdit.sVariabile[2] = sValue;
						break;
					case "Var4":
						AG_stPezzoListaInEdit.sVariabile[3] = sValue;
						break;
					case "Var5":
						AG_stPezzoListaInEdit.sVariabile[4] = sValue;
						break;
					case "Var6":
						AG_stPezzoListaInEdit.sVariabile[5] = sValue;
						break;
					case "Var7":
						AG_stPezzoListaInEdit.sVariabile[6] = sValue;
						break;
					case "Var8":
						AG_stPezzoListaInEdit.sVariabile[7] = sValue;
						break;
					case "Var9":
						AG_stPezzoListaInEdit.sVariabile[8] = sValue;
						break;
					case "Var10":
						AG_stPezzoListaInEdit.sVariabile[9] = sValue;
						break;
					case "Var11":
						AG_stPezzoListaInEdit.sVariabile[10] = sValue;
						break;
					case "Var12":
						AG_stPezzoListaInEdit.sVariabile[11] = sValue;
						break;
					case "Var13":
						AG_stPezzoListaInEdit.sVariabile[12] = sValue;
						break;
					case "Var14":
						AG_stPezzoListaInEdit.sVariabile[13] = sValue;
						break;
					case "Var15":
						AG_stPezzoListaInEdit.sVariabile[14] = sValue;
						break;
					case "Var16":
						AG_stPezzoListaInEdit.sVariabile[15] = sValue;
						break;
					case "Var17":
						AG_stPezzoListaInEdit.sVariabile[16] = sValue;
						break;
					case "Var18":
						AG_stPezzoListaInEdit.sVariabile[17] = sValue;
						break;
					case "Var19":
						AG_stPezzoListaInEdit.sVariabile[18] = sValue;
						break;
					case "Var20":
						AG_stPezzoListaInEdit.sVariabile[19] = sValue;
						break;
					case "Var21":
						AG_stPezzoListaInEdit.sVariabile[20] = sValue;
						break;
					case "Var22":
						AG_stPezzoListaInEdit.sVariabile[21] = sValue;
						break;
					case "Var23":
						AG_stPezzoListaInEdit.sVariabile[22] = sValue;
						break;
					case "Var24":
						AG_stPezzoListaInEdit.sVariabile[23] = sValue;
						break;
					case "Var25":
						AG_stPezzoListaInEdit.sVariabile[24] = sValue;
						break;
					case "Var26":
						AG_stPezzoListaInEdit.sVariabile[25] = sValue;
						break;
					case "Var27":
						AG_stPezzoListaInEdit.sVariabile[26] = sValue;
						break;
					case "Var28":
						AG_stPezzoListaInEdit.sVariabile[27] = sValue;
						break;
					case "Var29":
						AG_stPezzoListaInEdit.sVariabile[28] = sValue;
						break;
					case "Var30":
						AG_stPezzoListaInEdit.sVariabile[29] = sValue;
						break;
					case "Var31":
						AG_stPezzoListaInEdit.sVariabile[30] = sValue;
						break;
					case "Var32":
						AG_stPezzoListaInEdit.sVariabile[31] = sValue;
						break;
					case "Var33":
						AG_stPezzoListaInEdit.sVariabile[32] = sValue;
						break;
					case "Var34":
						AG_stPezzoListaInEdit.sVariabile[33] = sValue;
						break;
					case "Var35":
						AG_stPezzoListaInEdit.sVariabile[34] = sValue;
						break;
					case "Var36":
						AG_stPezzoListaInEdit.sVariabile[35] = sValue;
						break;
					case "Var37":
						AG_stPezzoListaInEdit.sVariabile[36] = sValue;
						break;
					case "Var38":
						AG_stPezzoListaInEdit.sVariabile[37] = sValue;
						break;
					case "Var39":
						AG_stPezzoListaInEdit.sVariabile[38] = sValue;
						break;
					case "Var40":
						AG_stPezzoListaInEdit.sVariabile[39] = sValue;
						break;
					case "Var41":
						AG_stPezzoListaInEdit.sVariabile[40] = sValue;
						break;
					case "Var42":
						AG_stPezzoListaInEdit.sVariabile[41] = sValue;
						break;
					case "Var43":
						AG_stPezzoListaInEdit.sVariabile[42] = sValue;
						break;
					case "Var44":
						AG_stPezzoListaInEdit.sVariabile[43] = sValue;
						break;
					case "Var45":
						AG_stPezzoListaInEdit.sVariabile[44] = sValue;
						break;
					case "Var46":
						AG_stPezzoListaInEdit.sVariabile[45] = sValue;
						break;
					case "Var47":
						AG_stPezzoListaInEdit.sVariabile[46] = sValue;
						break;
					case "Var48":
						AG_stPezzoListaInEdit.sVariabile[47] = sValue;
						break;
					case "Var49":
						AG_stPezzoListaInEdit.sVariabile[48] = sValue;
						break;
					case "Var50":
						AG_stPezzoListaInEdit.sVariabile[49] = sValue;
						break;
					case "DataAccodamento":
						AG_stPezzoListaInEdit.sDataAccodamento = sValue;
						break;
				}
			}

			catch(Exception exc)
			{
				// Appends one line of time, file, code, message and stack trace, separated by
				// semicolons, to AG_sFileErrori, creating the file if it is missing; it then
				// closes the writer and shows the message. The same block recurs in the other
				// handlers.
				stErrore stErr;
				stErr.nErrore = 1; stErr.sNomeFile = ""; stErr.sErrore = exc.Message;  
				if(System.IO.File.Exists(AG_sFileErrori)) swFileErrori = System.IO.File.AppendText(AG_sFileErrori);
				else swFileErrori = System.IO.File.CreateText(AG_sFileErrori);
				swFileErrori.WriteLine(System.DateTime.Now.ToString()+"; "+stErr.sNomeFile+"; "+stErr.nErrore.ToString()+"; "+stErr.sErrore+"; "+exc.StackTrace.ToString());
				swFileErrori.Close();
				VisualizzaErrore(exc.Message);
			}
		}

		/// <summary>
		/// Commits or discards the buffer when the grid leaves a row.
		/// </summary>
		private void grdLista_RowValidated(object sender, DataGridViewCellEventArgs e)
		{
			try
			{
				// With AG_nCliente at 4 nothing is committed, matching grdLista_CellValuePushed.
				if(AG_nCliente == 4) { return; }

				// A row past the end of the list that is not the grid's last row, the empty row
				// for new entries, is a newly filled row, so the buffer becomes a new item at the
				// end. Example: with 5 items and 7 grid rows, row 5 is appended, while row 6, the
				// empty new row, is skipped.
				if(e.RowIndex >= AG_aPezziLista.Count && e.RowIndex != grdLista.Rows.Count - 1)
				{
					stPezzoLista stPezzoListaNew = new stPezzoLista();
					// The item is reset before the copy because the copy writes into its
					// sVariabile elements.
					stPezzoListaNew.Resetta();

					CopiaPezzoLista(-1, ref stPezzoListaNew, AG_stPezzoListaInEdit);
					AG_aPezziLista.Add(stPezzoListaNew);
					// Clearing the buffer and AG_nRigaInEdit makes the next push load its row from
					// the list again.
					AG_stPezzoListaInEdit.Resetta();
					AG_nRigaInEdit = -1;
				}
			
				else if(AG_nRigaInEdit == e.RowIndex && e.RowIndex < AG_aPezziLista.Count)
				{
					stPezzoLista stPezzoListaCurr = (stPezzoLista)AG_aPezziLista[e.RowIndex];
					CopiaPezzoLista(e.RowIndex, ref stPezzoListaCurr, AG_stPezzoListaInEdit);
					AG_stPezzoListaInEdit.Resetta();
					AG_nRigaInEdit = -1;
				}
			
				else if(grdLista.ContainsFocus)
				{
					AG_stPezzoListaInEdit.Resetta();
					AG_nRigaInEdit = -1;
				}
			}
			
			catch(Exception exc)
			{ 
				stErrore stErr;
				stErr.nErrore = 1; stErr.sNomeFile = ""; stErr.sErrore = exc.Message;  
				if(System.IO.File.Exists(AG_sFileErrori)) swFileErrori = System.IO.File.AppendText(AG_sFileErrori);
				else swFileErrori = System.IO.File.CreateText(AG_sFileErrori);
				swFileErrori.WriteLine(System.DateTime.Now.ToString()+"; "+stErr.sNomeFile+"; "+stErr.nErrore.ToString()+"; "+stErr.sErrore+"; "+exc.StackTrace.ToString());
				swFileErrori.Close();
				VisualizzaErrore(exc.Message);
			}
		}
				
		/// <summary>
		/// Copies every field of stPezzoLista2. With nIndice of 0 or more, the copy becomes a new
		/// item stored at AG_aPezziLista[nIndice]; with a negative nIndice, the fields are written
		/// into stPezzoLista1 instead. Variables are copied element by element up to the upper
		/// bound of the source's array, so the target's array must be at least as long.
		/// </summary>
		private void CopiaPezzoLista(int nIndice, ref stPezzoLista stPezzoLista1, stPezzoLista stPezzoLista2)
		{
			if(nIndice >= 0)
			{
				stPezzoLista stPezzoListaNew = new stPezzoLista();
				stPezzoListaNew.Resetta();
						
				stPezzoListaNew.sEtichetta = stPezzoLista2.sEtichetta;
				stPezzoListaNew.sProgramma = stPezzoLista2.sProgramma;
				stPezzoListaNew.sCommento = stPezzoLista2.sCommento;
				stPezzoListaNew.sRipetizioni = stPezzoLista2.sRipetizioni;
				stPezzoListaNew.sArea = stPezzoLista2.sArea;
				stPezzoListaNew.sMirror = stPezzoLista2.sMirror;
				stPezzoListaNew.sLunghezza = stPezzoLista2.sLunghezza;
				stPezzoListaNew.sAltezza = stPezzoLista2.sAltezza;
				stPezzoListaNew.sSpessore = stPezzoLista2.sSpessore;
				stPezzoListaNew.sCarico = stPezzoLista2.sCarico;
				stPezzoListaNew.sScarico = stPezzoLista2.sScarico;
				stPezzoListaNew.bAccodato = stPezzoLista2.bAccodato;
				stPezzoListaNew.sDataAccodamento = stPezzoLista2.sDataAccodamento;

				AG_aPezziLista[nIndice] = stPezzoListaNew;

				// Variables are copied through the item read back from the list, so the elements
				// land in the array held by the stored item.
				stPezzoListaNew = (stPezzoLista)AG_aPezziLista[nIndice];
				for(int i = 0 ; i <= stPezzoLista2.sVariabile.GetUpperBound(0) ; i++)
				{ stPezzoListaNew.sVariabile[i] = stPezzoLista2.sVariabile[i]; }

						
			}
			else
			{
				stPezzoLista1.sEtichetta = stPezzoLista2.sEtichetta;
				stPezzoLista1.sProgramma = stPezzoLista2.sProgramma;
				stPezzoLista1.sCommento = stPezzoLista2.sCommento;
				stPezzoLista1.sRipetizioni = stPezzoLista2.sRipetizioni;
				stPezzoLista1.sArea = stPezzoLista2.sArea;
				stPezzoLista1.sMirror = stPezzoLista2.sMirror;
				stPezzoLista1.sLunghezza = stPezzoLista2.sLunghezza;
				stPezzoLista1.sAltezza = stPezzoLista2.sAltezza;
				stPezzoLista1.sSpessore = stPezzoLista2.sSpessore;
				stPezzoLista1.sCarico = stPezzoLista2.sCarico;
				stPezzoLista1.sScarico = stPezzoLista2.sScarico;
				stPezzoLista1.bAccodato = stPezzoLista2.bAccodato;
				stPezzoLista1.sDataAccodamento = stPezzoLista2.sDataAccodamento;

				// Copying elements one by one, rather than assigning the array, keeps the target's
				// own sVariabile array.
				for(int i = 0 ; i <= stPezzoLista2.sVariabile.GetUpperBound(0) ; i++)
				{ stPezzoLista1.sVariabile[i] = stPezzoLista2.sVariabile[i]; }
			}
		}


		/// <summary>
		/// When the grid enters a row backed by a list item, passes the row index to
		/// SetGrdListaSelected.
		/// </summary>
		private void grdLista_RowEnter(object sender, DataGridViewCellEventArgs e)
		{
			try
			{
				// Both bounds are checked, so the empty new row and rows past the end of the list
				// are skipped.
				if(e.RowIndex < grdLista.RowCount && e.RowIndex < AG_aPezziLista.Count)
				{ grdLista.Invoke(new delGrdListaSelected(SetGrdListaSelected), new object[]{e.RowIndex}); }
			}
			catch(Exception exc)
			{
				stErrore stErr;
				stErr.nErrore = 1; stErr.sNomeFile = ""; stErr.sErrore = exc.Message;  
				if(System.IO.File.Exists(AG_sFileErrori)) swFileErrori = System.IO.File.AppendText(AG_sFileErrori);
				else swFileErrori = System.IO.File.CreateText(AG_sFileErrori);
				swFileErrori.WriteLine(System.DateTime.Now.ToString()+"; "+stErr.sNomeFile+"; "+stErr.nErrore.ToString()+"; "+stErr.sErrore+"; "+exc.StackTrace.ToString());
				swFileErrori.Close();
				VisualizzaErrore(exc.Message);
			}
		}

		/// <summary>
		/// Runs when the user starts the grid's new row; clearing the buffer makes that row start
		/// from reset values.
		/// </summary>
		private void grdLista_NewRowNeeded(object sender, DataGridViewRowEventArgs e)
		{
			AG_stPezzoListaInEdit.Resetta();

			// AG_nRigaInEdit takes the index of the grid's last row. Example: with 4 rows it
			// becomes 3, and with 1 row or none it becomes -1.
			AG_nRigaInEdit = grdLista.Rows.Count -1;
			if(grdLista.Rows.Count <= 1) { AG_nRigaInEdit = -1; }
		}
    }
}
