/*
 * These tests check how the main window settles its language: from the LINGUA key of TPA.INI, from
 * the thread's culture when that key names no known language, or from a Prod.ini picked in the
 * options dialog. They also check that the lookups through RisorsaStringa answer every resource
 * key in each supported language. Each test calls Program.Clean first, so files an earlier test
 * left in the shared program folder are not read. ImpostazioniTests.FormCon builds the form from a
 * function over the saved settings text, and the identity lambda keeps that text as it is.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Resources;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace Barcode.Tests
{
    public class LingueTests
    {
        [Fact]
        public void Lingua_DaTpaIni_CampiSalvatiInAltraLinguaTradotti()
        {
            // The menu and the missing-key message in the TPA.INI language: AvvioTests.
            Program.Clean();
            File.WriteAllText(Program.Dir + "TPA.INI", "[RAC-TPA]\r\nLINGUA=GER\r\n");
            // Fields saved under the previous language (ITA) are translated on reading; a title
            // that matches no known text (custom, or empty as saved unused) is kept as stored.
            frmMain frm = ImpostazioniTests.FormCon(s => ImpostazioniTests.Campi(ImpostazioniTests.Campi(s
                .Replace("<LinguaPrec Valore=\"\" />", "<LinguaPrec Valore=\"ITA\" />"),
                "AG_WsCncCampi", "1", "Programma", "2", "3", "Cliente"), "AG_ColonneListerWscCnc2000", "A", "Var.3", "B", "C", ""));
            Assert.Equal("GER", frm.AG_sLingua);
            // Index 1 was stored as the Italian text "Programma" and is read back as the German
            // "Programm".
            Assert.Equal("Programm", frm.AG_aCampiEtichetta[1]);
            Assert.Equal("Cliente", frm.AG_aCampiEtichetta[4]);
            Assert.Equal("Var.3", frm.AG_aColonneListerWscCnc2000[1]);
            Assert.Equal("", frm.AG_aColonneListerWscCnc2000[4]);
        }

        [Fact]
        public void Lingua_DallaCultura_LinguaIniSconosciutaIgnorata()
        {
            Program.Clean();
            // XYZ is no known language, so the window has to fall back to the thread's culture.
            File.WriteAllText(Program.Dir + "TPA.INI", "[RAC-TPA]\r\nLINGUA=XYZ\r\n");
            // The culture is kept so the finally block can restore it, since a French culture
            // would leak into the tests that follow.
            CultureInfo ci = Thread.CurrentThread.CurrentCulture;
            Thread.CurrentThread.CurrentCulture = new CultureInfo("fr-FR");
            try
            {
                Assert.Equal("FRA", ImpostazioniTests.FormCon(s => s).AG_sLingua);
            }
            finally
            {
                Thread.CurrentThread.CurrentCulture = ci;
            }
        }

        [Fact]
        public void Lingua_ProdIniZh_DopoOkOpzioniTestiCinesi()
        {
            Program.Clean();
            // The Prod.ini goes into a subfolder of its own, and that folder is the one typed into
            // the options dialog.
            string sIni = Program.Dir + "inizh";
            Directory.CreateDirectory(sIni);
            File.WriteAllText(sIni + "/Prod.ini", "[Percorsi]\r\nLingua=zh\r\n");
            frmMain frm = ImpostazioniTests.FormCon(s => s);
            // frmMain_Load's first step, before the key check: the lookups follow this window's language.
            Program.Get<FunzioniGlobali>(frm, "Funzioni").frmMain1 = frm;
            Assert.True(Modale.Con<frmOpzioni>(() => Program.Call(frm, "opzioniToolStripMenuItem1_Click", frm, EventArgs.Empty), dlg =>
            {
                Program.Get<TextBox>(dlg, "txtDirTpaini").Text = sIni;
                Program.Call(dlg, "btnOk_Click", dlg, EventArgs.Empty);
                // Setting DialogResult closes the modal dialog, so Modale.Con can return.
                dlg.DialogResult = DialogResult.OK;
            }));
            // The folder is deleted before the assertion, which shows the language was already
            // read when OK was pressed.
            Directory.Delete(sIni, true);
            Assert.Equal("zh", frm.AG_sLingua);

            // A label typed by a USB reader: the warning the timer writes carries Resource_CHS's text.
            frm.AG_bLettoreUSB = true;
            Program.Get<TextBox>(frm, "txtEtichetta").Text = "AB123";
            // The label "AB123" is five characters long, and the warning carries that length and
            // the label after the localized text.
            Program.Call(frm, "timer1_Tick", null, EventArgs.Empty);
            Assert.Contains(";;1;B0000 代码长度错误: 5: AB123: ", File.ReadAllText(frm.AG_sFileAvvisi));
        }

        [Fact]
        public void Lingue_OgniLinguaHaOgniChiave()
        {
            Program.Clean();
            frmMain frm = ImpostazioniTests.FormCon(s => s);
            FunzioniGlobali fz = Program.Get<FunzioniGlobali>(frm, "Funzioni");
            fz.frmMain1 = frm;
            List<string> chiavi = new List<string>();
            using (ResourceReader rr = new ResourceReader(typeof(frmMain).Assembly.GetManifestResourceStream("Barcode.Resource_ITA.resources")))
            {
                foreach (DictionaryEntry d in rr) chiavi.Add((string)d.Key);
            }
            // Without this check an empty key list would let every loop below pass with nothing
            // tested.
            Assert.Contains("ErrIO", chiavi);
            foreach (string sLingua in new[] { "ITA", "ENG", "FRA", "GER", "SPA", "RUS", "zh" })
            {
                // Each language is set straight on the form, because RisorsaStringa follows
                // frmMain1's language.
                frm.AG_sLingua = sLingua;
                string s;
                foreach (string k in chiavi)
                {
                    // A key must be found and must also give a non-empty text in every language.
                    Assert.True(fz.RisorsaStringa(k, out s) && s != "", sLingua + ": " + k);
                }
                // A label tag, a lister command and the code that translates both: one text.
                string sTag, sComando, sCodice;
                fz.RisorsaStringa("{Prog}", out sTag);
                fz.RisorsaStringa("3078", out sComando);
                fz.RisorsaStringa("#+COD:E0083", out sCodice);
                Assert.Equal(sTag, sComando);
                Assert.Equal(sTag, sCodice);
            }
        }
    }
}
