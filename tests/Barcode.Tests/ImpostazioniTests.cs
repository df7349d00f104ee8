/*
 * Covers the settings. The constructor reads TPALAYOUT.XML and TPA.INI, LeggeXml writes one
 * element back, an old or broken settings file is replaced with the shipped default, and the
 * Options dialog copies its values on OK and nothing on Cancel. FormCon builds frmMain on an
 * edited copy of the default and writes the default back afterwards; Campi replaces the FIELD
 * children of one section. Modale drives modal windows: it runs a timer that acts on the window
 * once it is shown and then closes it.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.IO.Ports;
using System.Windows.Forms;
using System.Xml;
using Xunit;

namespace Barcode.Tests
{
    /// <summary>Acts on a modal window from a Timer inside its own modal loop.</summary>
    internal static class Modale
    {
        /// <summary>
        /// Runs apri (which shows a modal T); when T is shown, azione runs on it and T closes with
        /// the DialogResult azione set (Cancel if none). Returns whether T was shown.
        /// </summary>
        public static bool Con<T>(Action apri, Action<T> azione) where T : Form
        {
            // Matches by type and casts, so azione gets the typed form.
            return Con(f => f is T, apri, f => azione((T)f));
        }

        public static bool Con(Func<Form, bool> quale, Action apri, Action<Form> azione)
        {
            bool bAperta = false;
            Exception errore = null;
            // The timer ticks inside the modal loop started by apri, every 200 ms.
            Timer t = new Timer { Interval = 200 };
            t.Tick += (s, e) =>
            {
                foreach (Form f in Application.OpenForms)
                {
                    // Only a visible form counts, so a form that exists but is not yet shown is
                    // left alone.
                    if (quale(f) && f.Visible)
                    {
                        // Stopping first makes azione run once, even if it opens another modal
                        // window.
                        t.Stop();
                        bAperta = true;
                        // An exception is kept rather than thrown from Tick, so it does not escape
                        // into the message loop; it is thrown again after apri returns, and a
                        // failed assert inside azione still fails the test.
                        try { azione(f); } catch (Exception x) { errore = x; }
                        // Setting DialogResult closes a modal form; Cancel is the close used when
                        // azione set nothing.
                        if (f.DialogResult == DialogResult.None) f.DialogResult = DialogResult.Cancel;
                        return;
                    }
                }
            };
            t.Start();
            // The finally stops the timer even if apri throws or returns without showing the
            // window.
            try { apri(); } finally { t.Stop(); }
            if (errore != null) throw errore;
            // False means the window never appeared while apri ran.
            return bAperta;
        }
    }

    public class ImpostazioniTests
    {
        private static readonly string Xml = Program.Dir + "TPALAYOUT.XML";
        private static readonly string Predefinito = Program.Dir + "Barcode/TPALAYOUT.XML";

        /// <summary>Builds frmMain on a settings file made from the shipped default; the
        /// constructor's copy to Barcode\TPALAYOUT.XML is put back afterwards.</summary>
        internal static frmMain FormCon(Func<string, string> modifica)
        {
            string sPredefinito = File.ReadAllText(Predefinito);
            File.WriteAllText(Xml, modifica(sPredefinito));
            // The finally writes the default back even if the constructor throws.
            try { return Program.Form(); }
            finally { File.WriteAllText(Predefinito, sPredefinito); }
        }

        /// <summary>The settings text with the FIELD children of section set to valori.</summary>
        internal static string Campi(string sXml, string sezione, params string[] valori)
        {
            XmlDocument xd = new XmlDocument();
            xd.LoadXml(sXml);
            XmlNode nodo = xd.DocumentElement[sezione];
            while (nodo.FirstChild != null) nodo.RemoveChild(nodo.FirstChild);
            // Campi(s, "AG_WsCncCampi", "1", "Program", "4") gives FIELD0 = 1, FIELD1 = Program
            // and FIELD2 = 4.
            for (int i = 0; i < valori.Length; i++) nodo.AppendChild(xd.CreateElement("FIELD" + i)).InnerText = valori[i];
            return xd.OuterXml;
        }

        [Fact]
        public void Impostazioni_LeggeXmlEIni_AggiornaUnElemento()
        {
            Program.Clean();
            File.WriteAllText(Program.Dir + "TPA.INI", "[RAC-TPA]\r\nPATHREP=/tmp/rep5\r\n");
            frmMain frm = FormCon(s => Campi(s, "AG_WsCncCampi", "1", "Program", "4")
                .Replace("<DirProgrammi Valore=\"\" />", "<DirProgrammi Valore=\"/tmp/prog\" />")
                .Replace("<BaudRate Valore=\"9600\" />", "<BaudRate Valore=\"19200\" />")
                .Replace("<SimulaTastiera Valore=\"\" />", "<SimulaTastiera Valore=\"abc\"><Russo>xyz</Russo></SimulaTastiera>")
                .Replace("</TPALAYOUT>", "<Dispositivo0 Valore=\"3;M1;G2;S4;D7;Clamp\" /></TPALAYOUT>"));

            Assert.Equal("/tmp/prog", frm.AG_sDirProgrammi);
            Assert.Equal("19200", frm.AG_sBaudRateSeriale);
            Assert.Equal("abc", frm.AG_sSimulaTastiera);
            // SimulaTastiera's value comes from its attribute, and the Russo value from its child
            // element.
            Assert.Equal("xyz", frm.AG_sSimulaTastieraRusso);
            Assert.Equal(new[] { "1", "Program", "4" }, new[] { frm.AG_aCampiEtichetta[0], frm.AG_aCampiEtichetta[1], frm.AG_aCampiEtichetta[2] });
            frmMain.stDispositivo st = (frmMain.stDispositivo)Assert.Single(frm.AG_aDispositivi);
            // "3;M1;G2;S4;D7;Clamp" splits on ';' into index, machine, group, subgroup, device and
            // description.
            Assert.Equal("3 M1 G2 S4 D7 Clamp", string.Join(" ", st.sIndice, st.sMacchina, st.sGruppo, st.sSottoGruppo, st.sDispositivo, st.sDescrizione));
            // PATHREP from TPA.INI becomes the report folder.
            Assert.Equal("/tmp/rep5", frm.AG_sDirReport);

            frm.AG_sDirProgrammi = "/tmp/nuova";
            // With false, LeggeXml writes the form's current DirProgrammi into the file.
            Program.Call(frm, "LeggeXml", "DirProgrammi", false);
            string sXml = File.ReadAllText(Xml);
            Assert.Contains("<DirProgrammi Valore=\"/tmp/nuova\" />", sXml);
            // Settings that were not named keep their values in the rewritten file.
            Assert.Contains("<BaudRate Valore=\"19200\" />", sXml);
            // Rewriting does not read the devices in a second time.
            Assert.Single(frm.AG_aDispositivi);
        }

        [Fact]
        public void Impostazioni_SenzaDirTpaini_RipristinaIlPredefinitoSenzaDoppioni()
        {
            Program.Clean();
            string sPredefinito = File.ReadAllText(Predefinito);
            // The default gains a device, so a double reading would show up as two entries.
            string sConDispositivo = sPredefinito.Replace("</TPALAYOUT>", "<Dispositivo0 Valore=\"3;M1;G2;S4;D7;Clamp\" /></TPALAYOUT>");
            // An old settings file differs from that default only by lacking DirTpaini.
            string sVecchio = sConDispositivo.Replace("<DirTpaini Valore=\"\" />", "");
            File.WriteAllText(Predefinito, sConDispositivo);
            try
            {
                // At start the old file is read, the default copied over it and read again.
                frmMain frm = FormCon(s => sVecchio);
                // Copying and rereading still leaves one device.
                Assert.Single(frm.AG_aDispositivi);
                // Saving one setting into an old file: the default copied over it stays.
                File.WriteAllText(Xml, sVecchio);
                Program.Call(frm, "LeggeXml", "DirProgrammi", false);
                // Saving into the old file leaves exactly the default with the device.
                Assert.Equal(sConDispositivo, File.ReadAllText(Xml));
            }
            finally { File.WriteAllText(Predefinito, sPredefinito); }
        }

        [Fact]
        public void Impostazioni_FileGuasto_RipristinaIlPredefinito()
        {
            // A missing file: AvvioTests.Avvio_SenzaTpalayout_CopiaIlDefaultEScriveAvviso.
            Program.Clean();
            // An unreadable LogoTPA value makes the constructor replace the file with the default.
            FormCon(s => s.Replace("<LogoTPA Valore=\"False\" />", "<LogoTPA Valore=\"forse\" />"));
            Assert.Equal(File.ReadAllText(Predefinito), File.ReadAllText(Xml));
            // The error line is tab-separated, with code 1.
            Assert.EndsWith("\t\t1\t\t\n", File.ReadAllText(Program.Dir + "TpaBarErr.txt"));
        }

        [Fact]
        public void Opzioni_MostraLeImpostazioni_OkLeCopiaERiassegnaIlLettore()
        {
            Program.Clean();
            string sIni = Program.Dir + "ini5";
            Directory.CreateDirectory(sIni);
            // Prod.ini in the DirTpaini folder gives DirReport as the program folder without its
            // trailing '/'.
            File.WriteAllText(sIni + "/Prod.ini", "[Percorsi]\r\nDirReport=" + Program.Dir.TrimEnd('/') + "\r\n");
            frmMain frm = FormCon(s => s
                .Replace("<BaudRate Valore=\"9600\" />", "<BaudRate Valore=\"19200\" />")
                .Replace("<Porta Valore=\"COM1\" />", "<Porta Valore=\"/dev/ttyPROVA\" />")
                .Replace("</TPALAYOUT>", "<Dispositivo0 Valore=\"3;M1;G2;S4;D7;Clamp\" /></TPALAYOUT>"));
            string sXml = File.ReadAllText(Xml);

            Assert.True(Modale.Con<frmOpzioni>(() => Program.Call(frm, "opzioniToolStripMenuItem1_Click", frm, EventArgs.Empty), dlg =>
            {
                Assert.NotNull(dlg.Icon);
                // The dialog shows port, baud rate, parity, data bits and stop bits in that order,
                // taken from the settings.
                Assert.Equal("/dev/ttyPROVA 19200 None 8 One", string.Join(" ", Array.ConvertAll(new[] { "cmbPorta", "cmbBaudRate", "cmbParity", "cmbDataBits", "cmbStopBits" }, n => Program.Get<ComboBox>(dlg, n).Text)));
                Assert.Equal("Clamp", Program.Get<DataGridView>(dlg, "grdDispositivi").Rows[0].Cells[5].Value);
                Assert.True(Program.Get<CheckBox>(dlg, "chkStart").Checked);

                Program.Get<TextBox>(dlg, "txtDirTpaini").Text = sIni;
                // Browse: the folder chosen in the dialog (Mono's DialogForm) goes into the box.
                TextBox txtProgrammi = Program.Get<TextBox>(dlg, "txtDirProgrammi");
                txtProgrammi.Text = "/tmp";
                // A DialogForm is found by type name, and closing it with OK keeps "/tmp" in the
                // box.
                Assert.True(Modale.Con(f => f.GetType().Name == "DialogForm", () => Program.Call(dlg, "btnDirProgrammi_Click", dlg, EventArgs.Empty), f => f.DialogResult = DialogResult.OK));
                Assert.Equal("/tmp", txtProgrammi.Text);
                Program.Get<ComboBox>(dlg, "cmbBaudRate").Text = "4800";
                Program.Get<ComboBox>(dlg, "cmbParity").Text = "Even";
                Program.Call(dlg, "btnOk_Click", dlg, EventArgs.Empty);
                // The dialog is closed with OK, the result on which the values are copied to the
                // form.
                dlg.DialogResult = DialogResult.OK;
            }));

            Assert.Equal("/tmp", frm.AG_sDirProgrammi);
            Assert.Equal("3", ((frmMain.stDispositivo)Assert.Single(frm.AG_aDispositivi)).sIndice);
            // The report folder comes from Prod.ini in the new DirTpaini folder.
            Assert.Equal(Program.Dir.TrimEnd('/'), frm.AG_sDirReport);
            SerialPort porta = Program.Get<SerialPort>(frm, "serialPort1");
            // The reader's port is set again with the new baud rate and parity.
            Assert.Equal(4800, porta.BaudRate);
            Assert.Equal(Parity.Even, porta.Parity);
            // ScriveXml takes its element names from the hidden-string stand-in (""): it throws
            // before writing, the error is logged and TPALAYOUT.XML keeps its previous content.
            Assert.Equal(sXml, File.ReadAllText(Xml));
            Assert.True(File.Exists(Program.Dir + "TpaBarErr.txt"));
            // Removes the ini folder this test made.
            Directory.Delete(sIni, true);
        }

        [Fact]
        public void Opzioni_AnnullaONumeroErrato_NonCambiaNulla()
        {
            Program.Clean();
            frmMain frm = FormCon(s => s);
            Assert.True(Modale.Con<frmOpzioni>(() => Program.Call(frm, "opzioniToolStripMenuItem1_Click", frm, EventArgs.Empty), dlg =>
            {
                TextBox txt = Program.Get<TextBox>(dlg, "txtCarattereIniziale");
                txt.Text = "x1";
                CancelEventArgs e = new CancelEventArgs();
                Program.Call(dlg, "txtCarattereIniziale_Validating", txt, e);
                // "x1" is not a number, so Validating cancels.
                Assert.True(e.Cancel);
                Program.Get<TextBox>(dlg, "txtDirProgrammi").Text = "/tmp/annullata";
            }));
            // The dialog ends with Cancel, the close Modale uses by default, so the form keeps its
            // empty DirProgrammi and start position 1.
            Assert.Equal("", frm.AG_sDirProgrammi);
            Assert.Equal(1, frm.AG_nCarattereIniziale);
        }

        [Fact]
        public void Opzioni_CaselleVuoteERigaSenzaIndice_OkSalvaIlRestoEAvviaIlTimer()
        {
            Program.Clean();
            frmMain frm = FormCon(s => s);
            Assert.True(Modale.Con<frmOpzioni>(() => Program.Call(frm, "opzioniToolStripMenuItem1_Click", frm, EventArgs.Empty), dlg =>
            {
                DataGridView grd = Program.Get<DataGridView>(dlg, "grdDispositivi");
                // The rows have a null index, a non-numeric index "x", and a valid index "4".
                grd.Rows.Add(null, "M1");
                grd.Rows.Add("x", "M2");
                grd.Rows.Add("4", "M4");
                Program.Get<TextBox>(dlg, "txtCarattereIniziale").Text = "";
                Program.Get<TextBox>(dlg, "txtTimeoutStart").Text = "";
                Program.Get<TextBox>(dlg, "txtCustom").Text = "3";
                Program.Call(dlg, "btnOk_Click", dlg, EventArgs.Empty);
                dlg.DialogResult = DialogResult.OK;
            }));
            // An empty start position is saved as 0.
            Assert.Equal(0, frm.AG_nCarattereIniziale);
            // Only the row with a numeric index becomes a device.
            Assert.Equal("M4", ((frmMain.stDispositivo)Assert.Single(frm.AG_aDispositivi)).sMacchina);
            // Client 3 without a start timeout polls its drop file at the timer's own interval.
            Timer timer1 = Program.Get<Timer>(frm, "timer1");
            Assert.True(timer1.Enabled);
            Assert.Equal(2500, timer1.Interval);
            // Disposed here because frmMain_Load never ran.
            frm.Dispose();
        }
    }
}
