/*
 * Tests of the program's AS/400 code (FunzioniGlobali's connection, label search and Renvalin
 * lookup, and the frmRenvalin window), run against a SQLite file through ODBC. Prepara builds a
 * one-record table RENVALIN, points a TPALAYOUT.XML at it, constructs frmMain and, unless asked
 * not to, opens the connection into frm.AG_connAS400, which the later calls share by ref.
 * ChiudeMessaggi keeps a timer closing and recording modal windows so that handlers which show a
 * box still return, and the tests count those boxes as part of the outcome. Finestra and Griglia
 * give the Renvalin window with its keys typed in, and its result grid.
 */
using System;
using System.Collections.Generic;
using System.Data.Odbc;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using Xunit;

namespace Barcode.Tests
{
    /// <summary>
    /// The AS/400 jobs run the program's own ODBC code against a SQLite file through unixODBC and
    /// the SQLite3 ODBC driver (registered in /etc/odbcinst.ini by libsqliteodbc).
    /// </summary>
    public class AS400Tests
    {
        /// <summary>
        /// The path carries the process id, so runs in separate processes never share one database;
        /// Prepara deletes it before every build.
        /// </summary>
        private static readonly string Db = "/tmp/barcode-as400-" + System.Diagnostics.Process.GetCurrentProcess().Id + ".db";
        /// <summary>
        /// The same string goes into TPALAYOUT.XML's ConnAS400, so the program's own connection
        /// reaches this file.
        /// </summary>
        private static readonly string Conn = "Driver=SQLite3;Database=" + Db;

        /// <summary>
        /// A table RENVALIN of 73 columns (DATAORA, COMMESSA, COD_ART, C4..C73) with one record,
        /// TPALAYOUT.XML naming it, and the main window built on those settings with the
        /// connection opened as frmMain_Load opens it after the key check.
        /// </summary>
        private static frmMain Prepara(bool bApre = true)
        {
            Program.Clean();
            // Deleting first lets CREATE TABLE succeed and leaves exactly one record after the
            // INSERT; the final count of 1 in the last test relies on that.
            File.Delete(Db);
            using (OdbcConnection c = new OdbcConnection(Conn))
            {
                c.Open();
                string sCol = "", sVal = "";
                // For i = 4 to 73 this adds 70 columns and 70 values, so i = 4 gives ", C4
                // VARCHAR(20)" and ", 'v4'". With DATAORA, COMMESSA and COD_ART that makes 73
                // columns.
                for (int i = 4; i <= 73; i++) { sCol += ", C" + i + " VARCHAR(20)"; sVal += ", 'v" + i + "'"; }
                new OdbcCommand("CREATE TABLE RENVALIN (DATAORA VARCHAR(20), COMMESSA DECIMAL(9,0), COD_ART VARCHAR(20)" + sCol + ")", c).ExecuteNonQuery();
                // With no column list, the values fill the columns in table order: '2024-05-06',
                // 123 and 'ART1', then v4 to v73.
                new OdbcCommand("INSERT INTO RENVALIN VALUES ('2024-05-06', 123, 'ART1'" + sVal + ")", c).ExecuteNonQuery();
            }
            // The constructor copies TPALAYOUT.XML over the default Barcode/TPALAYOUT.XML: put it back.
            string sDefault = File.ReadAllText(Program.Dir + "Barcode/TPALAYOUT.XML");
            // The default text is kept in sDefault so it can be written back once the constructor
            // has overwritten the Barcode copy.
            XmlDocument xd = new XmlDocument();
            xd.LoadXml(sDefault);
            // The first attribute of ConnAS400 and of Tabella takes the new value, and every other
            // setting stays as in the default.
            xd.DocumentElement["ConnAS400"].Attributes[0].Value = Conn;
            xd.DocumentElement["Tabella"].Attributes[0].Value = "RENVALIN";
            xd.Save(Program.Dir + "TPALAYOUT.XML");

            // The form must be built after TPALAYOUT.XML is saved, because construction reads it.
            frmMain frm = Program.Form();
            File.WriteAllText(Program.Dir + "Barcode/TPALAYOUT.XML", sDefault);
            // Links the FunzioniGlobali instance to this form before any of its functions are
            // called.
            Program.Get<FunzioniGlobali>(frm, "Funzioni").frmMain1 = frm;
            // With false as the last argument, the connection is stored by ref in
            // frm.AG_connAS400. The assert stops the test here if the open fails.
            if (bApre) Assert.True(Program.Get<FunzioniGlobali>(frm, "Funzioni").ApreConnessioneAS400(frm.AG_sConnAS400, frm.AG_sTabella, ref frm.AG_connAS400, false));
            return frm;
        }

        /// <summary>Closes every message box from inside its modal loop and counts them.</summary>
        private static Timer ChiudeMessaggi(List<Form> chiusi, string sTipo = "MessageBoxForm")
        {
            // A WinForms timer ticks on the UI thread, and a modal box keeps pumping messages, so
            // Tick still runs while a box blocks the call under test.
            Timer t = new Timer { Interval = 100 };
            t.Tick += (s, e) =>
            {
                // ToList takes a copy, because closing a form changes Application.OpenForms while
                // the loop runs.
                foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
                {
                    // The match is by type name, so a form type the test cannot reference still
                    // matches. The menu test passes "frmRenvalin" this way.
                    if (f.GetType().Name == sTipo) { chiusi.Add(f); f.Close(); }
                }
            };
            t.Start();
            // Callers wrap the timer in using, so it is disposed, and so stopped, when the block
            // ends.
            return t;
        }

        /// <summary>The Renvalin window on the main form, with the keys typed in.</summary>
        private static frmRenvalin Finestra(frmMain frm, string sData, string sCommessa)
        {
            // frmBarcode links the window to the main form, which holds the connection and the
            // table name.
            frmRenvalin r = new frmRenvalin { frmBarcode = frm };
            // Reading Handle creates the window without showing it, so its controls can be filled
            // and its handlers called.
            IntPtr h = r.Handle;
            Program.Get<TextBox>(r, "txtData").Text = sData;
            Program.Get<TextBox>(r, "txtCommessa5").Text = sCommessa;
            return r;
        }

        private static DataGridView Griglia(frmRenvalin r)
        {
            return Program.Get<DataGridView>(r, "grdAS400");
        }

        [Fact]
        public void Connessione_ApreEChiude_NonRiesce_ScriveErrore()
        {
            // Prepara(false) leaves the connection closed so this test can open it itself.
            frmMain frm = Prepara(false);
            FunzioniGlobali f = Program.Get<FunzioniGlobali>(frm, "Funzioni");

            Assert.True(f.ApreConnessioneAS400(frm.AG_sConnAS400, frm.AG_sTabella, ref frm.AG_connAS400, false));
            Assert.Equal(System.Data.ConnectionState.Open, frm.AG_connAS400.State);
            f.ChiudeConnessioneAS400(ref frm.AG_connAS400);
            Assert.Equal(System.Data.ConnectionState.Closed, frm.AG_connAS400.State);

            // An unknown driver makes the open return false and adds an error line to
            // TpaBarErr.txt in the program folder.
            Assert.False(f.ApreConnessioneAS400("Driver=NessunDriver", "", ref frm.AG_connAS400, false));
            Assert.Contains(" Problemi apertura connessione AS400 ", File.ReadAllText(Program.Dir + "TpaBarErr.txt"));
        }

        [Fact]
        public void CercaEtichetta_TrovaCodArt()
        {
            frmMain frm = Prepara();
            FunzioniGlobali f = Program.Get<FunzioniGlobali>(frm, "Funzioni");
            frmMain.stPezzoOrdineAS400 st = new frmMain.stPezzoOrdineAS400();

            // "ART1" matches the COD_ART of the one record, and "ART2" matches nothing.
            Assert.True(f.CercaEtichettaAS400(ref frm.AG_connAS400, frm.AG_sTabella, "ART1", "", ref st));
            Assert.False(f.CercaEtichettaAS400(ref frm.AG_connAS400, frm.AG_sTabella, "ART2", "", ref st));
        }

        [Fact]
        public void MenuOpzioni_ConConnessione_ApreRenvalin()
        {
            // The connection stays closed: the Renvalin item depends only on the connection string
            // being set.
            frmMain frm = Prepara(false);
            ToolStripMenuItem opzioni = Program.Get<ToolStripMenuItem>(frm, "opzioniToolStripMenuItem");
            ToolStripMenuItem renvalin = Program.Get<ToolStripMenuItem>(frm, "renvalinToolStripMenuItem");

            // The item's availability is checked each time the drop-down opens, which is why it is
            // opened again after the string is cleared.
            opzioni.ShowDropDown();
            Assert.True(renvalin.Available);
            List<Form> aperte = new List<Form>();
            // The window is closed by the timer from inside its modal loop, so the click returns
            // with exactly one frmRenvalin recorded.
            using (ChiudeMessaggi(aperte, "frmRenvalin")) renvalin.PerformClick();
            Assert.Same(frm, ((frmRenvalin)Assert.Single(aperte)).frmBarcode);

            opzioni.HideDropDown();
            // An empty connection string hides the Renvalin entry the next time the menu opens.
            frm.AG_sConnAS400 = "";
            opzioni.ShowDropDown();
            Assert.False(renvalin.Available);
        }

        [Fact]
        public void Cerca_ConDataECommessa_RiempieRiga()
        {
            frmRenvalin r = Finestra(Prepara(), "2024-05-06", "");
            List<Form> box = new List<Form>();
            using (ChiudeMessaggi(box))
            {
                // The first search has a date but an empty commessa: it raises no box and, at this
                // point, no result.
                Program.Call(r, "btnCerca_Click", r, EventArgs.Empty);
                Assert.Empty(box);
                Program.Get<TextBox>(r, "txtCommessa5").Text = "123";
                Program.Call(r, "btnCerca_Click", r, EventArgs.Empty);
            }

            DataGridViewRow riga = Griglia(r).Rows[0];
            // The first four cells follow the table order, and the DECIMAL commessa 123 comes back
            // as the text "123".
            Assert.Equal(new[] { "2024-05-06", "123", "ART1", "v4" }, riga.Cells.Cast<DataGridViewCell>().Take(4).Select(c => c.Value));
            // Cell 72 is the 73rd column, C73, so the grid holds every column of the record.
            Assert.Equal("v73", riga.Cells[72].Value);
        }

        [Fact]
        public void Aggiorna_RigaSelezionata_RiscriveRecord()
        {
            frmMain frm = Prepara();
            frmRenvalin r = Finestra(frm, "2024-05-06", "123");
            List<Form> box = new List<Form>();
            using (ChiudeMessaggi(box))
            {
                Program.Call(r, "btnCerca_Click", r, EventArgs.Empty);
                DataGridViewRow riga = Griglia(r).Rows[0];
                // Cell 3 is C4 and cell 5 is C6: one is changed, and the other is cleared to null.
                riga.Cells[3].Value = "nuovo";
                riga.Cells[5].Value = null;
                riga.Selected = true;
                Program.Call(r, "btnAggiorna_Click", r, EventArgs.Empty);
            }
            // One box comes from the search and one from the update.
            Assert.Equal(2, box.Count);

            frmMain.stAS400Renvalin dati = new frmMain.stAS400Renvalin();
            Assert.True(Program.Get<FunzioniGlobali>(frm, "Funzioni").CercaAS400Renvalin(ref frm.AG_connAS400, frm.AG_sTabella, "2024-05-06", "123", "", "", ref dati));
            // C4 now holds "nuovo", the null C6 was written as "", and C5, C7 and C73 were left as
            // they were.
            Assert.Equal(new[] { "ART1", "nuovo", "v5", "", "v7", "v73" }, new[] { dati.s3, dati.s4, dati.s5, dati.s6, dati.s7, dati.s73 });
        }

        [Fact]
        public void Renvalin_SenzaTabella_CommessaNonNumerica_RecordMancante_NonCambiaNulla()
        {
            frmMain frm = Prepara();
            frmRenvalin r = Finestra(frm, "2024-05-06", "123");
            List<Form> box = new List<Form>();
            using (ChiudeMessaggi(box))
            {
                // A valid search first, so that a row is selected for the updates tried in the
                // loop.
                Program.Call(r, "btnCerca_Click", r, EventArgs.Empty);
                Griglia(r).Rows[0].Selected = true;
                // The three keys are: no table name, a non-numeric commessa "12a", and commessa
                // 999, which has no record. Each key is searched and then updated.
                foreach (string[] chiave in new[] { new[] { "", "123" }, new[] { "RENVALIN", "12a" }, new[] { "RENVALIN", "999" } })
                {
                    frm.AG_sTabella = chiave[0];
                    Program.Get<TextBox>(r, "txtCommessa5").Text = chiave[1];
                    Program.Call(r, "btnCerca_Click", r, EventArgs.Empty);
                    Program.Call(r, "btnAggiorna_Click", r, EventArgs.Empty);
                }
            }

            // One box per search (it comes before every lookup), none for an update that fails.
            Assert.Equal(4, box.Count);
            // The grid row count, the logged errors and the untouched record show that no failed
            // step changed the data.
            Assert.Equal(2, Griglia(r).Rows.Count);
            // Two of the three failed keys leave a search error line in the log.
            Assert.Equal(2, File.ReadAllLines(Program.Dir + "TpaBarErr.txt").Count(l => l.Contains(" Problemi Ricerca Etichetta AS400 ")));
            // The record keeps COMMESSA 123 with C4 = 'v4', so no update reached it.
            using (OdbcCommand c = new OdbcCommand("SELECT COUNT(*) FROM RENVALIN WHERE COMMESSA=123 AND C4='v4'", frm.AG_connAS400))
                Assert.Equal(1L, Convert.ToInt64(c.ExecuteScalar()));
        }
    }
}
