/*
 * Searches for a record through a connection held by the main form, shows each match as a row of
 * 73 cells in grdAS400, and writes a selected, possibly edited row back. The search and update
 * handlers each build a fresh frmMain.stAS400Renvalin, reset it and pass it by reference to a
 * FunzioniGlobali method, along with the connection, the table name and the four text box values.
 * The search copies fields s1 to s73 into cells 0 to 72. The update reads the same cells back into
 * the same fields in the same order. The caller must assign frmBarcode before either button does
 * any work, and rows pile up across searches until the reset button clears the grid.
 */
using System;
using System.Windows.Forms;

namespace Barcode
{
    public partial class frmRenvalin : Form
    {
        /// <summary>
        /// Nothing in this class assigns it, so it is set from outside after construction. Both
        /// handlers read AG_connAS400 and AG_sTabella from it and copy it into Funzioni.frmMain1. A
        /// form shown without it throws as soon as a search gets past its text box check or an
        /// update finds a selected row.
        /// </summary>
        public frmMain frmBarcode;
        /// <summary>
        /// One helper per window, created in the constructor and reused by every search and update;
        /// each handler sets its frmMain1 just before calling it.
        /// </summary>
        FunzioniGlobali Funzioni;

        // ***********************************************************
        // ***    FRMRENVALIN: CONSTRUCTOR
        // ***********************************************************
        public frmRenvalin()
        {


            // Builds the controls and the 73 grid columns C1 to C73. It has to run before any code
            // touches grdAS400 or the text boxes.
            InitializeComponent();

            // Created after the controls. It has no main form to work with until a handler copies
            // frmBarcode into frmMain1.
            Funzioni = new FunzioniGlobali();

        }

        // ***********************************************************
        // ***    GESTIONE: BTNCERCA_CLICK
        // ***********************************************************
        private void btnCerca_Click(object sender, EventArgs e)
        {
            // Only txtCommessa5 and txtData must be non-empty; txtPila and txtOrdine are passed on
            // even when blank. If either required box is empty, the click does nothing and shows
            // no message.
            if ((txtCommessa5.Text != "")&& (txtData.Text != ""))
            {
                // A new record for every search, so values from an earlier search never carry over
                // into this one.
                frmMain.stAS400Renvalin dati = new frmMain.stAS400Renvalin();
                // Puts every field in its starting state before the helper fills it. Any field the
                // search leaves unset keeps that value and is written to the grid as such.
                dati.Resetta();

                // With no connection on the main form, the search is skipped without a message.
                // The connection is passed by ref below, so the helper can assign a new connection
                // object straight into the main form's field.
                if (frmBarcode.AG_connAS400 != null)
                {
                    // Shows the connection state, table name, date and txtCommessa5 text in one
                    // box, each separated by five spaces. This runs before every search, and since
                    // MessageBox.Show is modal, the search waits until the box is closed.
                    MessageBox.Show(frmBarcode.AG_connAS400.State.ToString() + "     " + frmBarcode.AG_sTabella + "     " + txtData.Text + "     " + txtCommessa5.Text);
                    // Gives the helper the main form this window was handed. It is reassigned on
                    // every search and update, so it follows any later change to frmBarcode.
                    Funzioni.frmMain1 = frmBarcode;
                    // Only a true result adds a row; on false, nothing is shown and the grid is
                    // unchanged. dati goes in by ref, and the fields the helper sets are read back
                    // from it below.
                    if (Funzioni.CercaAS400Renvalin(ref frmBarcode.AG_connAS400, frmBarcode.AG_sTabella, txtData.Text, txtCommessa5.Text, txtPila.Text, txtOrdine.Text, ref dati))
                    {
                        // Adds one empty row per successful search, so repeated searches append
                        // new rows instead of replacing the last result.
                        grdAS400.Rows.Add();
                        // The grid keeps the default AllowUserToAddRows, so its last row is the
                        // blank placeholder and Rows.Add inserts before it. On an empty grid,
                        // Count goes from 1 to 2, i is 1 and the data goes to row i - 1 = 0. After
                        // a second search, Count is 3 and the data lands in row 1.
                        int i = grdAS400.Rows.Count - 1;
                        // Running cell index for the block below, starting at cell 0 under column
                        // C1.
                        int nColonna = 0;
                        // Because of the placeholder row, i is at least 1 after Add, so this guard
                        // keeps the row index i - 1 from going negative.
                        if (i > 0)
                        {
                            // nColonna advances once per assignment, so s1..s73 land in cells 0..72 in
                            // order. This order must match columns C1..C73 and the read order in
                            // btnAggiorna_Click, or values end up in the wrong fields.
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s1;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s2;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s3;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s4;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s5;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s6;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s7;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s8;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s9;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s10;

                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s11;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s12;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s13;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s14;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s15;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s16;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s17;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s18;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s19;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s20;

                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s21; 
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s22;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s23;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s24;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s25;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s26;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s27;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s28;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s29;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s30;

                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s31;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s32;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s33;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s34;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s35;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s36;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s37;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s38;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s39;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s40;

                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s41;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s42;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s43;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s44;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s45;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s46;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s47;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s48;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s49;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s50;

                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s51;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s52;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s53;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s54;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s55;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s56;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s57;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s58;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s59;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s60;

                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s61;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s62;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s63;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s64;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s65;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s66;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s67;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s68;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s69;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s70;

                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s71;
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s72;
                            // After this write nColonna is 73. The grid has exactly 73 columns, so
                            // one more write here would fall outside Cells.
                            grdAS400.Rows[i - 1].Cells[nColonna++].Value = dati.s73;
                        }
                    }
                }
            }

        }

        // ***********************************************************
        // ***    GESTIONE: BTNRESETTA_CLICK
        // ***********************************************************
        private void btnResetta_Click(object sender, EventArgs e)
        {

            // Removes the rows added by earlier searches without touching the database or the text
            // boxes. The placeholder row stays, so the next search again writes to row 0.
            grdAS400.Rows.Clear();

        }

        // ***********************************************************
        // ***    GESTIONE: BTNAGGIORNA_CLICK
        // ***********************************************************
        private void btnAggiorna_Click(object sender, EventArgs e)
        {
            // Under the grid's default selection mode, SelectedRows is filled only when a row is
            // picked by its header. A highlighted cell alone leaves it empty, and the click then
            // does nothing.
            if (grdAS400.SelectedRows.Count > 0)
            {
                // Only the first entry of SelectedRows is written back. If several rows are
                // selected, the others are ignored on this click.
                int nRiga = grdAS400.SelectedRows[0].Index;

                // Rows.Count includes the placeholder new row, so any row index the grid reports
                // passes this test, the placeholder's included.
                if (nRiga < grdAS400.Rows.Count)
                {
                    // A record separate from any filled by a search. Apart from its reset values,
                    // the grid row is its only source.
                    frmMain.stAS400Renvalin dati = new frmMain.stAS400Renvalin();
                    // Runs before any cell is read, so a field whose cell is empty is sent with
                    // its reset value rather than something left over.
                    dati.Resetta();

                    // Walks cells 0 to 72 in the same order btnCerca_Click wrote them.
                    int nColonna = 0;

                    // The post-increment tests cell nColonna and then advances it, so the body
                    // reads that same cell as nColonna - 1. For s1, the test checks cell 0,
                    // nColonna becomes 1, and s1 takes cell 0.
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        // ToString turns whatever the cell holds, a value written by the search or
                        // text typed by the user, into the string stored in the field.
                        dati.s1 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    // A null cell skips only the assignment. nColonna still advances, so every
                    // later field stays on its own cell.
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s2 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s3 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s4 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s5 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s6 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s7 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s8 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s9 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s10 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }

                    // s11 reads cell 10; throughout, the cell index is the field number minus one,
                    // matching the writes in btnCerca_Click.
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s11 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s12 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s13 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s14 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s15 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s16 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s17 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s18 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s19 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s20 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }


                    // s21 reads cell 20. The blocks follow the same pattern, ten fields each.
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s21 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s22 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s23 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s24 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s25 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s26 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s27 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s28 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s29 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s30 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }

                    // s31 reads cell 30. A column inserted or removed in the designer would shift
                    // every read from here to the end by one.
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s31 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s32 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s33 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s34 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s35 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s36 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s37 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s38 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s39 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s40 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }

                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s41 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s42 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s43 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s44 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s45 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s46 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s47 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s48 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s49 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s50 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }

                    // s51 reads cell 50; the same offset of one holds through to s73.
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s51 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s52 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s53 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s54 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s55 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s56 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s57 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s58 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s59 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s60 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }


                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s61 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s62 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s63 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s64 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s65 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s66 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s67 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s68 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s69 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s70 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }

                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s71 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s72 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }
                    // The last test reads cell 72 and leaves nColonna at 73, one past the final
                    // column.
                    if (grdAS400.Rows[nRiga].Cells[nColonna++].Value != null)
                    {
                        dati.s73 = grdAS400.Rows[nRiga].Cells[nColonna - 1].Value.ToString();
                    }

                    // Reassigned here too, so an update clicked before any search still hands the
                    // helper the current main form.
                    Funzioni.frmMain1 = frmBarcode;
                    // The key values come from the four text boxes as they read now, not from the
                    // selected row or from the search that filled it. Unlike the search, none of
                    // them has to be filled. The connection is passed by ref, as in the search.
                    if (Funzioni.AggiornaAS400Renvalin(ref frmBarcode.AG_connAS400, frmBarcode.AG_sTabella, txtData.Text, txtCommessa5.Text, txtPila.Text, txtOrdine.Text, ref dati))
                    {
                        // Shown only on a true result. On false there is no message, and the grid
                        // row keeps whatever the user edited.
                        MessageBox.Show("Dati aggiornati");
                    }
                }
            }
        }
    }
}
