/*
 * These tests check the report window and the clean-up of the error and warning logs in the
 * program folder. The report shows each log line with its fields spaced out and leaves out lines
 * that have no fields. Resetta empties both views, deletes both files and clears both status
 * strips. When the logs are empty the report does not open. Log files that are old enough are
 * deleted when the form starts and when Resetta runs on the main form, while newer ones are kept.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Xunit;

namespace Barcode.Tests
{
    public class ReportTests
    {
        private static readonly string Errori = Program.Dir + "TpaBarErr.txt";
        private static readonly string Avvisi = Program.Dir + "TpaBarWrn.txt";

        /// <summary>
        /// The tests treat the result as whether the report window opened.
        /// </summary>
        private static bool ApreReport(frmMain frm, Action<frmReport> azione)
        {
            return Modale.Con<frmReport>(() => Program.Call(frm, "reportToolStripMenuItem_Click", frm, EventArgs.Empty), azione);
        }

        [Fact]
        public void Report_MostraLeRighe_ResettaCancellaTutto()
        {
            Program.Clean();
            frmMain frm = ImpostazioniTests.FormCon(s => s);
            File.WriteAllText(Errori, "01/02/2026;Lista.brc;1;Errore di prova;traccia\n");
            File.WriteAllText(Avvisi, "01/02/2026;;2;Avviso di prova\nriga senza campi\n");
            // These calls put items on the status strips, so the last assertion can check that
            // reset clears them.
            frm.VisualizzaErrore("Errore di prova");
            frm.VisualizzaAvviso("Avviso di prova");

            Assert.True(ApreReport(frm, dlg =>
            {
                // Each semicolon shows as three spaces.
                Assert.Equal("01/02/2026   Lista.brc   1   Errore di prova   traccia", Program.Get<RichTextBox>(dlg, "rtbErrori").Text.Trim());
                // The empty second field leaves six spaces between the first and third fields, and
                // the line without fields does not appear.
                Assert.Equal("01/02/2026      2   Avviso di prova", Program.Get<RichTextBox>(dlg, "rtbAvvisi").Text.Trim());
                Program.Call(dlg, "btnResetta_Click", dlg, EventArgs.Empty);
                Assert.Equal("", Program.Get<RichTextBox>(dlg, "rtbErrori").Text + Program.Get<RichTextBox>(dlg, "rtbAvvisi").Text);
            }));
            Assert.False(File.Exists(Errori) || File.Exists(Avvisi));
            Assert.Equal(0, Program.Get<StatusStrip>(frm, "statusStrip1").Items.Count + Program.Get<StatusStrip>(frm, "statusStrip2").Items.Count);
        }

        [Fact]
        public void Report_Vuoto_NonSiApre()
        {
            Program.Clean();
            frmMain frm = ImpostazioniTests.FormCon(s => s);
            // An empty error file with no warning file is not enough for the report to open.
            File.WriteAllText(Errori, "");
            Assert.False(ApreReport(frm, dlg => { }));
        }

        [Fact]
        public void Pulizia_AllAvvioEAResetta_CancellaIVecchiTieneINuovi()
        {
            Program.Clean();
            File.WriteAllText(Errori, "vecchio\n");
            File.WriteAllText(Avvisi, "nuovo\n");
            // Mono takes the creation time from the file's times: 20 days back makes it old.
            File.SetLastWriteTime(Errori, DateTime.Now.AddDays(-20));
            frmMain frm = ImpostazioniTests.FormCon(s => s);
            // The form's construction has already deleted the error log that is 20 days old, while
            // the fresh warning log stays.
            Assert.False(File.Exists(Errori));
            Assert.True(File.Exists(Avvisi));

            File.WriteAllText(Errori, "nuovo\n");
            File.SetLastWriteTime(Avvisi, DateTime.Now.AddDays(-20));
            // The main window's Resetta runs the same age check again, this time on the warning
            // log.
            Program.Call(frm, "btnResetta_Click", frm, EventArgs.Empty);
            Assert.True(File.Exists(Errori));
            Assert.False(File.Exists(Avvisi));
        }
    }
}
