using System;
using System.IO;
using System.Windows.Forms;
using Xunit;

namespace Barcode.Tests
{
    public class AvvioTests
    {
        /// <summary>Closes the missing-key message box from inside its own modal loop.</summary>
        private static string ChiudeMessaggio()
        {
            string sTesto = null;
            Timer t = new Timer { Interval = 200 };
            t.Tick += (s, e) =>
            {
                foreach (Form f in Application.OpenForms)
                {
                    if (f.GetType().Name == "MessageBoxForm")
                    {
                        foreach (Control c in f.Controls) sTesto += c.Text;
                        f.Close();
                        t.Stop();
                        return;
                    }
                }
            };
            t.Start();
            return sTesto;
        }

        [Fact]
        public void Avvio_LeggeImpostazioni_ChiaveAssente_ScriveErroreEChiude()
        {
            Program.Clean();
            File.Copy(Program.Dir + "Barcode/TPALAYOUT.XML", Program.Dir + "TPALAYOUT.XML");
            File.WriteAllText(Program.Dir + "TPA.INI", "[RAC-TPA]\r\nLINGUA=ITA\r\nEDIRAC=/tmp/prodotti\r\n");

            frmMain frm = Program.Form();
            Assert.Equal("ITA", frm.AG_sLingua);
            Assert.Equal("/tmp/prodotti", frm.AG_sDirProduct);

            ChiudeMessaggio();
            Program.Call(frm, "frmMain_Load", frm, EventArgs.Empty);

            Assert.Contains(";;1;Chiave non presente;", File.ReadAllText(Program.Dir + "TpaBarErr.txt"));
            Assert.Equal("Nuova Lista", Program.Get<ToolStripMenuItem>(frm, "nuovaToolStripMenuItem").Text);
            Assert.True(frm.IsDisposed);
        }

        [Fact]
        public void Avvio_SenzaTpalayout_CopiaIlDefaultEScriveAvviso()
        {
            Program.Clean();
            File.WriteAllText(Program.Dir + "TPA.INI", "[RAC-TPA]\r\nPATHREP=/tmp\r\n");
            File.Delete("/tmp/TpaBarWrn.txt");

            frmMain frm = Program.Form();

            Assert.Equal(File.ReadAllText(Program.Dir + "Barcode/TPALAYOUT.XML"), File.ReadAllText(Program.Dir + "TPALAYOUT.XML"));
            // The warning went to the executable's folder: PATHREP moves the logs only once TPA.INI is read.
            Assert.Contains("\t\t1\t", File.ReadAllText(Program.Dir + "TpaBarWrn.txt"));
            Assert.Equal(@"/tmp\TpaBarErr.txt", frm.AG_sFileErrori);
            frm.Dispose();
        }
    }
}
