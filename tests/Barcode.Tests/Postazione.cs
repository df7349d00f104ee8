using System;
using System.Diagnostics;
using System.IO;
using System.IO.Ports;
using System.Threading;
using Xunit;

namespace Barcode.Tests
{
    /// <summary>
    /// Base of the tests of the main window's jobs (lists, labels, control): a main window built as
    /// Program builds it, a folder for programs and lists (the product and list folder), and the
    /// journal of the control's stand-in. Each test gets its own instance; Dispose cleans up.
    /// </summary>
    public abstract class Postazione : IDisposable
    {
        protected static readonly string Cartella = Path.Combine(Path.GetTempPath(), "barcode-postazione-" + Process.GetCurrentProcess().Id) + "/";
        protected static readonly string Diario = Cartella + "cncboard.txt";
        protected readonly frmMain frm;
        private Process lettore;

        protected Postazione()
        {
            Program.Clean();
            if (Directory.Exists(Cartella)) Directory.Delete(Cartella, true);
            Directory.CreateDirectory(Cartella);
            Environment.SetEnvironmentVariable("CNCBOARD_JOURNAL", Diario);
            frm = Program.Form();
            // frmMain_Load's first step, before the key check: the lookups follow this window's language.
            Program.Get<FunzioniGlobali>(frm, "Funzioni").frmMain1 = frm;
            frm.AG_sDirProduct = Cartella;
            frm.AG_sDirFileLista = Cartella;
            // As a settings file whose label-field and lister-column lists are saved empty leaves them.
            for (int i = 0; i < frm.AG_aCampiEtichetta.Length; i++)
                frm.AG_aCampiEtichetta[i] = frm.AG_aColonneListerWscCnc2000[i] = "";
        }

        /// <summary>Connects the control and binds the devices as frmMain_Load does after the key check.</summary>
        protected void Controllo()
        {
            frm.AG_Albatros = new OLEAlbatros.AlbatrosApp();
            frm.AG_Albatros.SettaAlbatros_CNC2000_WSC(frm.AG_bWsc ? 2 : frm.AG_bCNC2000 ? 1 : frm.AG_bBKeeper ? 3 : 0);
            frm.AG_Albatros.Applicazione();
            foreach (frmMain.stDispositivo d in frm.AG_aDispositivi)
                frm.AG_Albatros.ImpostaDispositivo(Convert.ToInt32(d.sIndice), d.sMacchina, d.sGruppo, d.sSottoGruppo, d.sDispositivo);
        }

        /// <summary>
        /// The reader on a serial line: a socat pty pair; the program's port is one end,
        /// returned; Scrive writes into the other. Opening needs stubs/serial preloaded
        /// (LD_PRELOAD=libSerialPty.so, built beside the tests).
        /// </summary>
        private string Lettore()
        {
            lettore = Process.Start(new ProcessStartInfo("socat", "pty,raw,echo=0,link=" + Cartella + "porta pty,raw,echo=0,link=" + Cartella + "lettore") { UseShellExecute = false });
            for (int i = 0; i < 50 && !(File.Exists(Cartella + "porta") && File.Exists(Cartella + "lettore")); i++) Thread.Sleep(100);
            return Cartella + "porta";
        }

        /// <summary>Opens the program's port on the reader's line, as AperturaBarcode opens the port of the settings.</summary>
        protected SerialPort Porta()
        {
            frm.AG_sPortaSeriale = Lettore();
            frm.AssegnaBarcode();
            Assert.True((bool)Program.Call(frm, "AperturaBarcode"), "the port did not open: is libSerialPty.so preloaded?");
            return Program.Get<SerialPort>(frm, "serialPort1");
        }

        protected static void Scrive(string sEtichetta)
        {
            byte[] dati = System.Text.Encoding.ASCII.GetBytes(sEtichetta);
            using (FileStream f = new FileStream(Cartella + "lettore", FileMode.Open, FileAccess.Write)) f.Write(dati, 0, dati.Length);
            Thread.Sleep(100);
        }

        protected static string Letto(string sFile)
        {
            return File.Exists(sFile) ? File.ReadAllText(sFile) : "";
        }

        public void Dispose()
        {
            frm.Dispose();
            if (lettore != null) { lettore.Kill(); lettore.WaitForExit(); lettore.Dispose(); }
            Environment.SetEnvironmentVariable("CNCBOARD_JOURNAL", null);
            File.Delete(Program.Dir + "DatiSpessori.txt");
            Directory.Delete(Cartella, true);
        }
    }
}
