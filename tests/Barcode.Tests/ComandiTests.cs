/*
 * AccodaEtichetta is tested for each machine flag (Albatros, WSC, CNC2000, BKeeper, file of
 * barcodes) and for client numbers 1, 2, 4 and 5, together with the Start/Hold/Stop/Reset buttons,
 * the closing of the window and two FunzioniGlobali helpers. Each test sets its flags on frm
 * before Controllo(), then reads the control's journal Diario as text and matches it against lines
 * such as "Enqueue <line> <label>... -> queued (n)". Warnings are read from frm.AG_sFileAvvisi.
 * The frm, Cartella, Controllo, Porta, Diario and Letto members come from the Postazione base
 * class.
 */
using System;
using System.IO;
using System.IO.Ports;
using System.Windows.Forms;
using Xunit;

namespace Barcode.Tests
{
    /// <summary>
    /// AccodaEtichetta and the machine control (through OLEAlbatros and the control's stand-in, whose
    /// journal shows what was sent), the control buttons, and closing the window. Programs and lists
    /// sit in the product folder named as the code: their extensions are hidden strings
    /// and come back empty here, as do the row separators the WSC and CNC2000 rows put between fields.
    /// </summary>
    public class ComandiTests : Postazione
    {
        /// <summary>
        /// xUnit builds a new instance for every test, so each test starts with an empty program
        /// file AB123 in the product folder, and the label "AB123" has a program.
        /// </summary>
        public ComandiTests()
        {
            File.WriteAllText(Cartella + "AB123", "");
        }

        [Fact]
        public void Accoda_Standard_AccodaImpostaIlDispositivoEInizia()
        {
            frm.AG_bAlbatros = true;
            // The device set on a queued label is the one whose description matches a hidden string:
            // empty here, so the device with an empty description.
            frm.AG_aDispositivi.Add(new frmMain.stDispositivo { sIndice = "7", sMacchina = "M", sGruppo = "G", sSottoGruppo = "S", sDispositivo = "D", sDescrizione = "" });
            Controllo();
            // The label is queued exactly as a reading would queue it.
            Program.Call(frm, "AccodaEtichetta", "AB123");

            Assert.Matches(@"Enqueue 0 AB123\?+ -> queued \(1\)\nValue M/G/S/D = 1 \(Int32\)\nStart 0 -> True", Letto(Diario));
        }

        [Fact]
        public void Accoda_Wsc_ApreLaListaInEsecuzioneEAccodaRigaOFileLista()
        {
            frm.AG_bWsc = true;
            // With Start off, the lists are not started after the label is queued.
            frm.AG_bStart = false;
            Controllo();
            Program.Call(frm, "AccodaEtichetta", "AB123");
            Program.Get<CheckBox>(frm, "chkAccodaLista").Checked = true;
            // The second call runs with chkAccodaLista ticked.
            Program.Call(frm, "AccodaEtichetta", "AB123");

            string d = Letto(Diario);
            Assert.Matches(@"OpenWscLists -> 1\nEnqueue 1 AB123\?+ -> queued \(1\)\n", d);
            Assert.Contains("EnqueueFile 1 AB123 -> queued (2)", d);
        }

        [Fact]
        public void Accoda_Cnc2000Occupato_RiprovaFinoAdAccodare_BKeeperNonConnesso_Avvisa()
        {
            frm.AG_bCNC2000 = true;
            Controllo();
            // The control is started first; then the CNC2000 queue answers busy until it accepts
            // the label.
            Program.Call(frm, "buttonInizia_Click", null, EventArgs.Empty);
            Program.Call(frm, "AccodaEtichetta", "AB123");
            // Any number of busy answers may come before "queued (1)", so the label is retried
            // until it is accepted, and the line is started after that.
            Assert.Matches(@"Enqueue 0 AB123\?.* -> busy\n(.*busy\n)*Enqueue 0 AB123\?.* -> queued \(1\)\nStart 0", Letto(Diario));
            // After the CNC2000 queueing, the warning holds "?3?-1" with the label twice.
            Assert.Contains("?3?-1;AB123;AB123;", Letto(frm.AG_sFileAvvisi));

            frm.AG_bCNC2000 = false;
            frm.AG_bBKeeper = true;
            // Closing the control application leaves BKeeper not connected, and the warning then
            // carries 0 in the same position.
            frm.AG_Albatros.ChiudeApplicazione();
            Program.Call(frm, "AccodaEtichetta", "AB123");
            Assert.Contains("?3?0;AB123;AB123;", Letto(frm.AG_sFileAvvisi));
        }

        [Fact]
        public void Accoda_FileBarcode_AggiungeIlPezzoESalva_ProgrammaAssenteAvvisa()
        {
            frm.AG_bFileBarcode = true;
            frm.AG_sListaAperta = Cartella + "LISTA.BRC";
            Controllo();
            Program.Call(frm, "AccodaEtichetta", "AB123");
            // ZZ9 has no program file in the product folder.
            Program.Call(frm, "AccodaEtichetta", "ZZ9");

            // Both labels get a row in the grid.
            Assert.Equal(2, Program.Get<DataGridView>(frm, "grdLista").RowCount);
            string[] righe = File.ReadAllLines(Cartella + "LISTA.BRC");
            Assert.Single(righe);
            // The saved list holds one line, for AB123, with the label twice and a True field.
            Assert.StartsWith("AB123;AB123;", righe[0]);
            Assert.Contains(";True;", righe[0]);
            Assert.DoesNotContain("ZZ9", Letto(Diario));
            // ZZ9 is never enqueued; the last warning line ends with "?5?ZZ9".
            Assert.EndsWith("?5?ZZ9\n", Letto(frm.AG_sFileAvvisi));
        }

        [Fact]
        public void Accoda_Clienti1e2_ProgrammaESpessoreOAreaDallEtichetta()
        {
            frm.AG_bStart = false;
            Controllo();
            frm.AG_nCliente = 1;
            // For client 1, the third field 18.456 is written as 18.46 after four '?'.
            Program.Call(frm, "AccodaEtichetta", "AB123;;18.456");
            frm.AG_nCliente = 2;
            // For client 2, the label "AB123;F" is written with "S" after five '?'.
            Program.Call(frm, "AccodaEtichetta", "AB123;F");

            string d = Letto(Diario);
            Assert.Matches(@"Enqueue 0 AB123\?{4}18\.46\?+ -> queued \(1\)", d);
            Assert.Matches(@"Enqueue 0 AB123\?{5}S\?+ -> queued \(2\)", d);
        }

        [Fact]
        public void Accoda_Cliente4_CampiDallEtichettaESpessoriDalFileDati()
        {
            frm.AG_nCliente = 4;
            Controllo();
            // Program 1-3, load code 4-6, length 7-10, height 11-13; the tags are the texts the
            // settings hold, the ones RisorsaStringa gives for them.
            string[] campi = { "1;3", "{Prog}", "", "4;6", "{CA}", "", "7;10", "{Lun}", "", "11;13", "{Alz}", "" };
            FunzioniGlobali funzioni = Program.Get<FunzioniGlobali>(frm, "Funzioni");
            // Entries where i % 3 == 1 are tags, stored through RisorsaStringa's out value; the
            // other entries are copied as they are.
            for (int i = 0; i < campi.Length; i++)
                if (i % 3 != 1) frm.AG_aCampiEtichetta[i] = campi[i];
                else funzioni.RisorsaStringa(campi[i], out frm.AG_aCampiEtichetta[i]);
            // DatiSpessori.txt in the program folder has a row for load code CA1 with the values
            // 18, 5 and -5.
            File.WriteAllText(Program.Dir + "DatiSpessori.txt", "ALT;9;0;0\r\nCA1;18;5;-5\r\n");
            // The label's program PRG must exist in the product folder.
            File.WriteAllText(Cartella + "PRG", "");
            // Characters 1-3 are "PRG", 4-6 are "CA1", 7-10 are "1000" and 11-13 are "500".
            Program.Call(frm, "AccodaEtichetta", "PRGCA11000500");

            // The expected values are 1005 and 495, the label's 1000 and 500 moved by the CA1
            // row's 5 and -5, and then the row's 18.
            Assert.Matches(@"Enqueue 0 PRG\?\?1005\?495\?18\?+ -> queued \(1\)", Letto(Diario));
        }

        [Fact]
        public void Accoda_Cliente5Genesis_AreaDalProgrammaNellaLista()
        {
            frm.AG_nCliente = 5;
            frm.AG_bFileBarcode = true;
            frm.AG_sListaAperta = Cartella + "LISTA.BRC";
            Controllo();
            // The program's text has a line with PLC_DATA_AREA_NUMBER_CUSTOM_0 followed by 7.
            File.WriteAllText(Cartella + "GEN1", "N10\nN20 PLC_DATA_AREA_NUMBER_CUSTOM_0 7 .SINGLE_VALUE_REAL_OR_INT\n");
            Program.Call(frm, "AccodaEtichetta", "GEN1");

            Assert.Matches(@"Enqueue 0 GEN1\?+ -> queued \(1\)", Letto(Diario));
            // The list line carries area 7, taken from the program text, in its fifth field.
            Assert.StartsWith(";GEN1;;;7;", File.ReadAllText(Cartella + "LISTA.BRC"));
        }

        [Fact]
        public void Comandi_IniziaInterrompeFermaResetta_RaggiungonoIlControllo()
        {
            frm.AG_bAlbatros = true;
            Controllo();
            // Each button is called once, in this order, with no sender.
            foreach (string s in new[] { "buttonInizia_Click", "buttonHold_Click", "buttonFerma_Click", "buttonResetta_Click" })
                Program.Call(frm, s, null, EventArgs.Empty);

            Assert.EndsWith("Start 0 -> True\nHold 0 -> True\nStop 0 -> True\nReset 0 -> True\n", Letto(Diario));
        }

        [Fact]
        public void Comandi_WscResetta_ChiudeLeListeSoloSeNonInEsecuzione()
        {
            frm.AG_bWsc = true;
            Controllo();
            // AG_bApreLista is set to false through Program.Set, so the test can see whether Reset
            // sets it back.
            Program.Set(frm, "AG_bApreLista", false);
            Program.Call(frm, "buttonInizia_Click", null, EventArgs.Empty);
            // Reset after Start neither closes the lists nor changes the flag.
            Program.Call(frm, "buttonResetta_Click", null, EventArgs.Empty);
            Assert.DoesNotContain("CloseWscLists", Letto(Diario));
            Assert.False(Program.Get<bool>(frm, "AG_bApreLista"));

            Program.Call(frm, "buttonFerma_Click", null, EventArgs.Empty);
            Program.Call(frm, "buttonResetta_Click", null, EventArgs.Empty);
            Assert.EndsWith("IsRunning 1 -> False\nCloseWscLists -> True\n", Letto(Diario));
            Assert.True(Program.Get<bool>(frm, "AG_bApreLista"));
        }

        [Fact]
        public void Chiusura_SalvaMisureELista_PoiChiudePortaEControllo()
        {
            frm.AG_bAlbatros = true;
            Controllo();
            // Porta() returns the open serial port whose closing is checked below.
            SerialPort porta = Porta();
            File.WriteAllText(Cartella + "LISTA.BRC", "E1;P1\n");
            frm.AG_sListaAperta = Cartella + "LISTA.BRC";
            frmMain.stPezzoLista pezzo = new frmMain.stPezzoLista();
            pezzo.Resetta();
            // LeggeLista loads LISTA.BRC into grdLista, so the closing has a list and its columns
            // to save.
            Program.Call(frm, "LeggeLista", pezzo);
            DataGridView grid = Program.Get<DataGridView>(frm, "grdLista");
            grid.Columns[1].Width = 77;

            Program.Call(frm, "frmMain_FormClosing", frm, new FormClosingEventArgs(CloseReason.UserClosing, false));
            // Row headers first, then every column, each followed by ";" (frmMain_Load splits on ';').
            string[] larghezze = frm.AG_sColumnsWidth.Split(';');
            // The string is row headers, then each column, each followed by ';'. With n columns,
            // Split gives n + 2 parts, the last of them empty.
            Assert.Equal(grid.ColumnCount + 2, larghezze.Length);
            Assert.Equal(grid.RowHeadersWidth, int.Parse(larghezze[0]));
            // Part 2 is column 1, because part 0 is the row headers.
            Assert.Equal("77", larghezze[2]);
            Assert.Equal(frm.Width, Program.Get<int>(frm, "AG_nLarghezzaForm"));
            Assert.Equal(Program.Get<SplitContainer>(frm, "splitContainer1").SplitterDistance, Program.Get<int>(frm, "AG_nSplitterDistance"));
            // The list is saved again on closing, and its line now has extra empty fields.
            Assert.StartsWith("E1;P1;;", File.ReadAllText(Cartella + "LISTA.BRC"));

            // Key absent (as here): FormClosed returns at once.
            Program.Call(frm, "frmMain_FormClosed", frm, new FormClosedEventArgs(CloseReason.UserClosing));
            Assert.True(porta.IsOpen);
            frm.AG_bChiave = true;
            // With AG_bChiave true, FormClosed closes the serial port and disconnects the control.
            Program.Call(frm, "frmMain_FormClosed", frm, new FormClosedEventArgs(CloseReason.UserClosing));
            Assert.False(porta.IsOpen);
            Assert.EndsWith("Disconnect\n", Letto(Diario));
        }

        // FunzioniGlobali's formula function FRAC (fractions above one half, values between -1 and 1) and RimuoveSep on "".
        [Fact]
        public void Funzioni_FracDaLaParteDecimale_RimuoveSepLasciaVuoto()
        {
            FunzioniGlobali f = Program.Get<FunzioniGlobali>(frm, "Funzioni");
            double d;
            int n;
            // FRAC of 1.75 gives 0.75.
            Assert.True(f.CercaFunzioneMatematica("FRAC", 4, 1.75, out d, out n));
            Assert.Equal(0.75, d);
            // A negative value between -1 and 1 is returned unchanged: -0.5 gives -0.5.
            f.CercaFunzioneMatematica("FRAC", 4, -0.5, out d, out n);
            Assert.Equal(-0.5, d);
            string s = "";
            f.RimuoveSep(ref s);
            Assert.Equal("", s);
        }
    }
}
