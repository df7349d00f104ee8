/*
 * These tests check the list of pieces in file-barcode mode by calling the grid's virtual-mode
 * handlers as the grid itself would. CellValuePushed stores what the user types, CellValueNeeded
 * reads it back for display, and NewRowNeeded and RowValidated open and commit a row. The tests
 * then check the lines that saving writes to the .brc file, with one piece per line and fields
 * separated by semicolons. They also check what opening or reading a list puts back into the grid.
 * Postazione gives every test a new window and an empty folder, so lists do not carry over between
 * tests.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;
using Xunit;

namespace Barcode.Tests
{
    /// <summary>Lists of pieces (.brc) in file-barcode mode, and the grid that shows and edits them.</summary>
    public class ListeTests : Postazione
    {
        private readonly DataGridView grid;

        /// <summary>
        /// The base constructor has already built frm, so the mode and the grid are set on that
        /// window.
        /// </summary>
        public ListeTests()
        {
            frm.AG_bFileBarcode = true;
            grid = Program.Get<DataGridView>(frm, "grdLista");
        }

        /// <summary>
        /// Resetta gives a blank piece, which LeggeLista takes as its argument.
        /// </summary>
        private static frmMain.stPezzoLista Pezzo()
        {
            frmMain.stPezzoLista pezzo = new frmMain.stPezzoLista();
            pezzo.Resetta();
            return pezzo;
        }

        /// <summary>
        /// The column name is turned into the grid's index, and the value goes through the same
        /// handler a user edit would reach.
        /// </summary>
        private void Digita(string sColonna, int nRiga, string sValore)
        {
            Program.Call(frm, "grdLista_CellValuePushed", grid, new DataGridViewCellValueEventArgs(grid.Columns[sColonna].Index, nRiga) { Value = sValore });
        }

        private string Cella(string sColonna, int nRiga)
        {
            DataGridViewCellValueEventArgs e = new DataGridViewCellValueEventArgs(grid.Columns[sColonna].Index, nRiga);
            Program.Call(frm, "grdLista_CellValueNeeded", grid, e);
            // The handler fills e.Value, and that value is what the grid would display.
            return (string)e.Value;
        }

        [Fact]
        public void Lista_NuovaRigaSalvaConNomeEApre_LaGrigliaMostraIPezzi()
        {
            Program.Call(frm, "nuovaToolStripMenuItem_Click", frm, EventArgs.Empty);
            Assert.Equal(Cartella + "LISTA.BRC", frm.AG_sListaAperta);
            // The user types a piece into the new row: the grid asks for a new row, adds the next one,
            // pushes each cell and validates the row.
            Program.Call(frm, "grdLista_NewRowNeeded", grid, new DataGridViewRowEventArgs(grid.Rows[0]));
            // Two rows are the piece being typed plus the grid's empty row for new entries.
            grid.RowCount = 2;
            Digita("Etichetta", 0, "E1");
            Digita("Programma", 0, "P1");
            // The spaces are trimmed, so the saved line holds 1000.5.
            Digita("Lunghezza", 0, " 1000.5 ");
            Digita("Var1", 0, "v1");
            Digita("Var50", 0, "v50");
            Digita("DataAccodamento", 0, "01/02/2024 10:00:00");
            Program.Call(frm, "grdLista_RowValidated", grid, new DataGridViewCellEventArgs(0, 0));

            SaveFileDialog salva = Program.Get<SaveFileDialog>(frm, "saveFileDialog1");
            salva.FileName = Cartella + "altra.brc";
            Program.Call(frm, "saveFileDialog1_FileOk", salva, new CancelEventArgs());
            // Fields are placed by position: label 0, program 1, length 6 and Var1 11.
            Assert.StartsWith("E1;P1;;;;;1000.5;;;;;v1;", File.ReadAllText(Cartella + "altra.brc"));

            Program.Call(frm, "nuovaToolStripMenuItem_Click", frm, EventArgs.Empty);
            // A new list empties the pieces held in memory, so the open below has to load them
            // from the file.
            Assert.Equal(0, frm.AG_aPezziLista.Count);
            OpenFileDialog apre = Program.Get<OpenFileDialog>(frm, "openFileDialog1");
            apre.FileName = Cartella + "altra.brc";
            Program.Call(frm, "openFileDialog1_FileOk", apre, new CancelEventArgs());

            Assert.Equal(Cartella + "altra.brc", frm.AG_sListaAperta);
            // Two rows are the one piece read plus the empty new-entry row.
            Assert.Equal(2, grid.RowCount);
            Assert.Equal(new[] { "E1", "P1", "1000.5", "v1", "v50", "01/02/2024 10:00:00" },
                new[] { Cella("Etichetta", 0), Cella("Programma", 0), Cella("Lunghezza", 0), Cella("Var1", 0), Cella("Var50", 0), Cella("DataAccodamento", 0) });
        }

        [Fact]
        public void Lista_ListaDiAvvioModificataERigaCancellata_SalvaRiscriveIlFile()
        {
            // At start the list is LISTA.BRC in the list folder (frmMain_Load, after the key check).
            File.WriteAllLines(Cartella + "LISTA.BRC", new[] { "E1;P1", "E2;P2" });
            frm.AG_sListaAperta = Cartella + "LISTA.BRC";
            // LeggeLista returns true once the list has been read into the grid.
            Assert.True((bool)Program.Call(frm, "LeggeLista", Pezzo()));

            Digita("Commento", 1, " c2 ");
            Digita("Var2", 1, "w2");
            Program.Call(frm, "grdLista_RowValidated", grid, new DataGridViewCellEventArgs(0, 1));
            // Deleting row 0 shifts the edited E2 piece up to row 0, which the last assertion
            // reads.
            Program.Call(frm, "grdLista_UserDeletingRow", grid, new DataGridViewRowCancelEventArgs(grid.Rows[0]));
            Program.Call(frm, "salvaToolStripMenuItem_Click", frm, EventArgs.Empty);

            string[] righe = File.ReadAllLines(Cartella + "LISTA.BRC");
            Assert.Single(righe);
            // The comment is field 2 and Var2 is field 12, and " c2 " is saved trimmed.
            Assert.StartsWith("E2;P2;c2;;;;;;;;;;w2;", righe[0]);
            Assert.Equal("c2", Cella("Commento", 0));
        }

        [Fact]
        public void Lista_Cliente4_IgnoraLeModificheESalvaSoloIPezziDatati()
        {
            frm.AG_nCliente = 4;
            // Only the first line carries "True" and a timestamp after its 60 separators, while
            // E2;P2 has neither.
            File.WriteAllLines(Cartella + "LISTA.BRC", new[] { "E1;P1" + new string(';', 60) + "True;" + DateTime.Now, "E2;P2" });
            frm.AG_sListaAperta = Cartella + "LISTA.BRC";
            Program.Call(frm, "LeggeLista", Pezzo());

            // For client 4 the edit is ignored, so the saved line still begins E1;P1.
            Digita("Programma", 0, "X");
            Program.Call(frm, "grdLista_RowValidated", grid, new DataGridViewCellEventArgs(0, 0));
            Program.Call(frm, "salvaToolStripMenuItem_Click", frm, EventArgs.Empty);

            string[] righe = File.ReadAllLines(Cartella + "LISTA.BRC");
            Assert.Single(righe);
            Assert.StartsWith("E1;P1;", righe[0]);
            Assert.Contains(";True;", righe[0]);
        }

        [Fact]
        public void Lista_EtichettaCercataInUnFileLista_LaListaApertaResta()
        {
            File.WriteAllLines(Cartella + "LISTA.BRC", new[] { "E1;P1", "E2;P2" });
            frm.AG_sListaAperta = Cartella + "LISTA.BRC";
            Program.Call(frm, "LeggeLista", Pezzo());
            // Characters 1-3 of the label name the list file, from 4 on the piece searched in it.
            frm.AG_nCarattereInizialeTxt = 1;
            frm.AG_nCarattereFinaleTxt = 3;
            frm.AG_nCarattereIniziale = 4;
            frm.AG_nCarattereFinale = 0;
            // With label fields set, the label is searched in that list file.
            frm.AG_aCampiEtichetta[1] = "x";
            // The list file named by the label holds the piece that is searched for.
            File.WriteAllText(Cartella + "LST", "AB1;PRG1\n");
            // The control has to be connected before a label is queued.
            Controllo();
            Program.Call(frm, "AccodaEtichetta", "LSTAB1");

            string[] righe = File.ReadAllLines(Cartella + "LISTA.BRC");
            // The found piece is appended to the open LISTA.BRC after its two pieces, and the list
            // is not replaced.
            Assert.Equal(3, righe.Length);
            Assert.StartsWith("E1;P1;", righe[0]);
            Assert.StartsWith("AB1;PRG1;", righe[2]);
        }
    }
}
