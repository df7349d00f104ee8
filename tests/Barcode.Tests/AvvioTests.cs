/*
 * Start-up of frmMain. The constructor reads TPA.INI and TPALAYOUT.XML, and frmMain_Load, run here
 * with no hardware key, logs the missing key and closes the window. A second case has no
 * TPALAYOUT.XML and checks that the default is copied in and a warning is written.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Xunit;

namespace Barcode.Tests
{
    public class AvvioTests
    {
        [Fact]
        public void Avvio_LeggeImpostazioni_ChiaveAssente_ScriveErroreEChiude()
        {
            Program.Clean();
            // The default settings are copied in so the constructor finds a readable
            // TPALAYOUT.XML.
            File.Copy(Program.Dir + "Barcode/TPALAYOUT.XML", Program.Dir + "TPALAYOUT.XML");
            // The [RAC-TPA] section's LINGUA and EDIRAC become AG_sLingua and AG_sDirProduct, as
            // asserted below.
            File.WriteAllText(Program.Dir + "TPA.INI", "[RAC-TPA]\r\nLINGUA=ITA\r\nEDIRAC=/tmp/prodotti\r\n");

            frmMain frm = Program.Form();
            Assert.Equal("ITA", frm.AG_sLingua);
            Assert.Equal("/tmp/prodotti", frm.AG_sDirProduct);

            // The missing-key message box is closed from inside its modal loop.
            Assert.True(Modale.Con<Form>(() => Program.Call(frm, "frmMain_Load", frm, EventArgs.Empty), f => { }));

            // The error line has ';'-separated fields with code 1 and the text "Chiave non
            // presente".
            Assert.Contains(";;1;Chiave non presente;", File.ReadAllText(Program.Dir + "TpaBarErr.txt"));
            Assert.Equal("Nuova Lista", Program.Get<ToolStripMenuItem>(frm, "nuovaToolStripMenuItem").Text);
            // With no key, the load disposes of the form.
            Assert.True(frm.IsDisposed);
        }

        [Fact]
        public void Avvio_SenzaTpalayout_CopiaIlDefaultEScriveAvviso()
        {
            Program.Clean();
            File.WriteAllText(Program.Dir + "TPA.INI", "[RAC-TPA]\r\nPATHREP=/tmp\r\n");
            // Clears any warning file left in /tmp, so a warning found after the run can only have
            // been written there by this run.
            File.Delete("/tmp/TpaBarWrn.txt");

            frmMain frm = Program.Form();

            Assert.Equal(File.ReadAllText(Program.Dir + "Barcode/TPALAYOUT.XML"), File.ReadAllText(Program.Dir + "TPALAYOUT.XML"));
            // The warning went to the executable's folder: PATHREP moves the logs only once TPA.INI is read.
            Assert.Contains("\t\t1\t", File.ReadAllText(Program.Dir + "TpaBarWrn.txt"));
            // The report folder and the file name are joined with a backslash, so on this system
            // the path reads "/tmp\TpaBarErr.txt".
            Assert.Equal(@"/tmp\TpaBarErr.txt", frm.AG_sFileErrori);
            // frmMain_Load never runs in this test, so the form is disposed here.
            frm.Dispose();
        }
    }
}
