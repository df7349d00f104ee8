/*
 * Labels come in three ways: from a serial reader, from a USB reader typing into txtEtichetta and
 * picked up by the timer, and from the Accoda button and menu. Each is trimmed to the start and
 * end positions and queued to the control. Cerca and Resetta on an open list are also tested, and
 * so is the dialog that lists a code's program files. The constructor sets the range 3 to 7, so
 * "XXAB123YY" trims to "AB123", whose empty program file it creates.
 */
using System;
using System.IO;
using System.IO.Ports;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Barcode.Tests
{
    /// <summary>
    /// A label from the serial reader, from a USB reader typing into the label box, Cerca/Resetta,
    /// and the list picker. The labels' programs sit in the product folder, named as the label:
    /// their extension is a hidden string and comes back empty here.
    /// The serial tests need stubs/serial preloaded: LD_PRELOAD=$PWD/libSerialPty.so for the mono run.
    /// </summary>
    public class EtichetteTests : Postazione
    {
        private readonly TextBox txt;

        public EtichetteTests()
        {
            // The label box, which the serial and USB paths both fill.
            txt = Program.Get<TextBox>(frm, "txtEtichetta");
            File.WriteAllText(Cartella + "AB123", "");
            frm.AG_nCarattereIniziale = 3;
            frm.AG_nCarattereFinale = 7;
            // Controllo() runs after the trim positions are set, so every test starts from them.
            Controllo();
        }

        [Fact]
        public void Seriale_EtichettaLetta_TagliataMostrataEAccodata()
        {
            SerialPort porta = Porta();
            // Writes a raw reading, with its carriage return, to the far end of the port, and the
            // handler is then called directly.
            Scrive("XXAB123YY\r");
            Program.Call(frm, "serialPort1_DataReceived", porta, null);

            Assert.Equal("AB123", txt.Text);
            Assert.Matches(@"Enqueue 0 AB123\?+ -> queued \(1\)", Letto(Diario));
            // The warning file records the reading before it was trimmed.
            Assert.Contains("XXAB123YY", Letto(frm.AG_sFileAvvisi));
            // The handler reads everything that was waiting, leaving nothing in the port's buffer.
            Assert.Equal(0, porta.BytesToRead);
        }

        [Fact]
        public void Seriale_LetturaInCorsoEPortaAssente_ScartaEScriveLErrore()
        {
            SerialPort porta = Porta();
            // A reading already in progress: the new data is read and thrown away.
            Program.Set(frm, "AG_bElaboraBarcode", true);
            Scrive("XXAB123YY\r");
            Program.Call(frm, "serialPort1_DataReceived", porta, null);
            Assert.Equal(0, porta.BytesToRead);
            Assert.DoesNotContain("Enqueue", Letto(Diario));
            Assert.Equal("", txt.Text);

            porta.Close();
            frm.AG_sPortaSeriale = Cartella + "assente";
            frm.AssegnaBarcode();
            // Reopening on a path that does not exist fails, returns false and adds an error line
            // with code 1.
            Assert.False((bool)Program.Call(frm, "AperturaBarcode"));
            Assert.Contains(";;1;", Letto(frm.AG_sFileErrori));
        }

        // An end of 0 cuts nothing: a label that ends before the start position is left out, with no error.
        [Fact]
        public void EtichettaPiuCortaDelPrimoCarattere_NonAccodataSenzaErrore()
        {
            // Set before the reading, so the single "X", shorter than start 3, is left out.
            frm.AG_nCarattereFinale = 0;
            SerialPort porta = Porta();
            string sErrori = Letto(frm.AG_sFileErrori);
            Scrive("X");
            Program.Call(frm, "serialPort1_DataReceived", porta, null);
            txt.Text = "X";
            // The menu path with "X" in the box is left out in the same way.
            Program.Call(frm, "accodaToolStripMenuItem_Click", null, EventArgs.Empty);
            // The box has its own start position; 3 again leaves "X" out.
            frm.AG_nCarattereInizialeTxt = 3;
            Program.Call(frm, "accodaToolStripMenuItem_Click", null, EventArgs.Empty);

            Assert.DoesNotContain("Enqueue", Letto(Diario));
            // The error file is unchanged, so leaving these labels out logs nothing.
            Assert.Equal(sErrori, Letto(frm.AG_sFileErrori));
        }

        [Fact]
        public void Usb_TestoDigitato_IlTimerLoAccodaEPulisceLaCasella()
        {
            frm.AG_bLettoreUSB = true;
            // In USB mode, typing into the box sets AG_bAccodaUSB, and the next tick queues the
            // text.
            txt.Text = "XXAB123YY";
            Assert.True(frm.AG_bAccodaUSB);
            Program.Call(frm, "timer1_Tick", null, EventArgs.Empty);

            Assert.Matches(@"Enqueue 0 AB123\?+ -> queued \(1\)", Letto(Diario));
            Assert.Equal("", txt.Text);
            // The tick clears both the box and the flag, so the same text is not queued again.
            Assert.False(frm.AG_bAccodaUSB);
        }

        [Fact]
        public void Usb_BottoneEMenuAccoda_AccodanoIlTesto()
        {
            frm.AG_bStart = false;
            txt.Text = "XXAB123YY";
            // The button and the menu each queue the box's text, reaching a count of 2.
            Program.Call(frm, "btnAccoda_Click", null, EventArgs.Empty);
            Program.Call(frm, "accodaToolStripMenuItem_Click", null, EventArgs.Empty);

            Assert.Contains("queued (2)", Letto(Diario));
        }

        [Fact]
        public void Cerca_TrovaLaRigaOAvvisa_ResettaPulisce()
        {
            File.WriteAllLines(Cartella + "LISTA.BRC", new[] { "E1;P1", "E2;P2" });
            frm.AG_bFileBarcode = true;
            frm.AG_sListaAperta = Cartella + "LISTA.BRC";
            frmMain.stPezzoLista pezzo = new frmMain.stPezzoLista();
            pezzo.Resetta();
            // LeggeLista fills grdLista from the two lines of LISTA.BRC.
            Program.Call(frm, "LeggeLista", pezzo);
            DataGridView grid = Program.Get<DataGridView>(frm, "grdLista");

            txt.Text = "E2";
            Program.Call(frm, "cercaToolStripMenuItem_Click", null, EventArgs.Empty);
            // "E2" is on the second line, so the current cell moves to row 1.
            Assert.Equal(1, grid.CurrentCell.RowIndex);
            txt.Text = "E9";
            Program.Call(frm, "cercaToolStripMenuItem_Click", null, EventArgs.Empty);
            StatusStrip avvisi = Program.Get<StatusStrip>(frm, "statusStrip1");
            // A label that is not found shows its message and the label in the status strip, and
            // goes into the warnings.
            Assert.Equal("Etichetta non trovata.   E9", avvisi.Items[0].Text);
            Assert.Contains("E9", Letto(frm.AG_sFileAvvisi));

            Program.Call(frm, "btnResetta_Click", null, EventArgs.Empty);
            // Resetta empties the status strip and the label box.
            Assert.Equal(0, avvisi.Items.Count);
            Assert.Equal("", txt.Text);
        }

        [Fact]
        public void Elenco_DoppioClic_MostraIFileDelCodiceEMetteLaScelta()
        {
            File.WriteAllText(Cartella + "AB124", "");
            // A terminator of "1" is set for the label the dialog puts back.
            frm.AG_sTerminatoreEtichetta = "1";
            txt.Text = "AB";
            string[] elenco = null;
            // The dialog is modal, so a timer acts on it from inside its loop.
            Timer t = new Timer { Interval = 200 };
            t.Tick += (s, e) =>
            {
                Form f = Application.OpenForms.Cast<Form>().FirstOrDefault(x => x is frmListaTcnTxt);
                // Ticks before the dialog opens do nothing.
                if (f == null) return;
                // Stopped at once, so the dialog is handled only one time.
                t.Stop();
                ListBox lst = Program.Get<ListBox>(f, "lstFile");
                // Sorted, because the order in which the files are listed is not fixed.
                elenco = lst.Items.Cast<string>().OrderBy(x => x).ToArray();
                lst.SelectedItem = "AB124";
                Program.Call(f, "btnOk_Click", f, EventArgs.Empty);
            };
            t.Start();
            Program.Call(frm, "txtEtichetta_DoubleClick", txt, EventArgs.Empty);

            // Both program files that start with "AB" are offered.
            Assert.Equal(new[] { "AB123", "AB124" }, elenco);
            // The chosen file comes back followed by a carriage return.
            Assert.Equal("AB124\r", txt.Text);
        }
    }
}
