using System;
using System.IO;
using System.IO.Ports;
using System.Threading;
using System.Windows.Forms;

namespace Barcode
{
  public partial class frmMain : Form
  {
    private void timer1_Tick(object sender, EventArgs e)
    {
      frmMain.stAvviso stAvviso = new frmMain.stAvviso();
      frmMain.stAvviso stAvviso1 = new frmMain.stAvviso();
      try
      {
        if (this.AG_nCliente == 3)
        {
          if (File.Exists(this.AG_sFileBarcodeTxt))
          {
            // The pause gives the program writing the drop file time to finish before it is
            // opened; reading too early can find it empty or locked.
            Thread.Sleep(250);
            string str1 = "";
            using (StreamReader streamReader = new StreamReader(this.AG_sFileBarcodeTxt))
            {
              string str2;
              // Only the first non-blank line is used; every other line is lost when the file is
              // deleted below.
              while ((str2 = streamReader.ReadLine()) != null)
              {
                str1 = str2.Trim();
                if (str1 != "")
                  break;
              }
            }
            if (str1.Trim() != "")
            {
              // Invoke marshals the text onto the UI thread before the code is queued.
              this.txtEtichetta.Invoke((Delegate) new frmMain.delTxtEtichetta(this.SetTxtEtichetta), (object) str1);
              this.AccodaEtichetta(str1);
            }
            // The file is deleted even when it held no code, so an empty drop file is consumed
            // without queuing anything.
            File.Delete(this.AG_sFileBarcodeTxt);
          }
        }
        else if (this.AG_bAccodaUSB)
        {
          // In USB mode the scanner types into the text box; TextChanged only raises
          // AG_bAccodaUSB, and the timer does the queuing so a code is taken after the keystrokes
          // have arrived rather than per character.
          if (!(this.txtEtichetta.Text == ""))
          {
            string text = this.txtEtichetta.Text;
            // When either Txt bound is set and the code is long enough, the code is queued
            // untrimmed and the fixed warning text is still written to the warnings file.
            if ((this.AG_nCarattereInizialeTxt != 0 || this.AG_nCarattereFinaleTxt != 0) && text.Length >= this.AG_nCarattereFinaleTxt - this.AG_nCarattereInizialeTxt)
            {
              stAvviso1.nAvviso = 1;
              stAvviso1.sNomeFile = "";
              string str;
              this.Funzioni.RisorsaStringa("B0000 Lunghezza codice errata: ", out str);
              string sAvviso = str + text.Length.ToString() + ": " + text + ": ";
              stAvviso1.sAvviso = sAvviso;
              if (File.Exists(this.AG_sFileAvvisi))
                this.swFileAvvisi = File.AppendText(this.AG_sFileAvvisi);
              else
                this.swFileAvvisi = File.CreateText(this.AG_sFileAvvisi);
              this.swFileAvvisi.WriteLine(DateTime.Now.ToString() + ";" + stAvviso1.sNomeFile + ";" + stAvviso1.nAvviso.ToString() + ";" + stAvviso1.sAvviso);
              this.swFileAvvisi.Close();
              this.AccodaEtichetta(text);
              // Clearing the box fires TextChanged, but the empty text leaves the flag alone, and
              // the next line lowers it.
              this.txtEtichetta.Text = "";
              this.AG_bAccodaUSB = false;
            }
            else if (text.Length >= this.AG_nCarattereFinale - this.AG_nCarattereIniziale)
            {
              if (this.AG_nCarattereIniziale > 1)
                text = text.Substring(this.AG_nCarattereIniziale - 1);
              // The positions are 1-based and inclusive. Example: Iniziale 3, Finale 10 on a
              // 15-character code drops the first 2 characters, leaving 13, then keeps 10 - 3 + 1
              // = 8 of them. A negative Finale instead removes that many characters from the end.
              if (this.AG_nCarattereFinale > 0 && this.AG_nCarattereFinale - this.AG_nCarattereIniziale + 1 > 0 && this.AG_nCarattereFinale - this.AG_nCarattereIniziale + 1 < text.Length)
                text = text.Substring(0, this.AG_nCarattereFinale - this.AG_nCarattereIniziale + 1);
              else if (this.AG_nCarattereFinale < 0)
                text = text.Substring(0, text.Length + this.AG_nCarattereFinale);
              stAvviso.nAvviso = 1;
              stAvviso.sNomeFile = "";
              string str;
              this.Funzioni.RisorsaStringa("B0000 Lunghezza codice errata: ", out str);
              string sAvviso = str + text.Length.ToString() + ": " + text + ": ";
              stAvviso.sAvviso = sAvviso;
              if (File.Exists(this.AG_sFileAvvisi))
                this.swFileAvvisi = File.AppendText(this.AG_sFileAvvisi);
              else
                this.swFileAvvisi = File.CreateText(this.AG_sFileAvvisi);
              this.swFileAvvisi.WriteLine(DateTime.Now.ToString() + ";" + stAvviso.sNomeFile + ";" + stAvviso.nAvviso.ToString() + ";" + stAvviso.sAvviso);
              this.swFileAvvisi.Close();
              this.AccodaEtichetta(text);
              this.txtEtichetta.Text = "";
              this.AG_bAccodaUSB = false;
            }
          }
        }
      }
      catch (Exception ex)
      {
        frmMain.stErrore stErrore;
        stErrore.nErrore = 1;
        stErrore.sNomeFile = "";
        stErrore.sErrore = ex.Message;
        if (File.Exists(this.AG_sFileErrori))
          this.swFileErrori = File.AppendText(this.AG_sFileErrori);
        else
          this.swFileErrori = File.CreateText(this.AG_sFileErrori);
        this.swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stErrore.sNomeFile + ";" + stErrore.nErrore.ToString() + ";" + stErrore.sErrore + ";" + ex.StackTrace.ToString());
        this.swFileErrori.Close();
        this.VisualizzaErrore(ex.Message);
      }
    }

    private void btnAccoda_Click(object sender, EventArgs e)
    {
      // Nothing is queued while a barcode is being processed or when the box is empty.
      if (this.AG_bElaboraBarcode || !(this.txtEtichetta.Text != ""))
        return;
      string str = this.txtEtichetta.Text;
      if ((this.AG_nCarattereInizialeTxt != 0 || this.AG_nCarattereFinaleTxt != 0) && str.Length >= this.AG_nCarattereFinaleTxt - this.AG_nCarattereInizialeTxt)
      {
        this.AccodaEtichetta(str);
      }
      else
      {
        // A code shorter than the configured range is ignored silently, without a warning.
        if (str.Length < this.AG_nCarattereFinale - this.AG_nCarattereIniziale)
          return;
        if (this.AG_nCarattereIniziale > 1)
          str = str.Substring(this.AG_nCarattereIniziale - 1);
        if (this.AG_nCarattereFinale > 0 && this.AG_nCarattereFinale - this.AG_nCarattereIniziale + 1 > 0 && this.AG_nCarattereFinale - this.AG_nCarattereIniziale + 1 < str.Length)
          str = str.Substring(0, this.AG_nCarattereFinale - this.AG_nCarattereIniziale + 1);
        else if (this.AG_nCarattereFinale < 0)
          str = str.Substring(0, str.Length + this.AG_nCarattereFinale);
        this.AccodaEtichetta(str);
      }
    }

    private void txtEtichetta_DoubleClick(object sender, EventArgs e)
    {
      try
      {
        frmListaTcnTxt frmListaTcnTxt = new frmListaTcnTxt();
        frmListaTcnTxt.frmBarcode = this;
        frmListaTcnTxt.AG_sFileEti = this.txtEtichetta.Text;
        frmListaTcnTxt.bAccodaListe = this.chkAccodaLista.Checked;
        if (frmListaTcnTxt.ShowDialog() != DialogResult.OK)
          return;
        this.txtEtichetta.Text = frmListaTcnTxt.AG_sFileSel;
        int result;
        if (!int.TryParse(this.AG_sTerminatoreEtichetta, out result))
          return;
        // The terminator setting is a count of carriage returns appended to the chosen entry; if
        // it does not parse as an integer, none are added.
        for (int index = 0; index < result; ++index)
          this.txtEtichetta.Text += "\r";
      }
      catch (Exception ex)
      {
        frmMain.stErrore stErrore;
        stErrore.nErrore = 1;
        stErrore.sNomeFile = "";
        stErrore.sErrore = ex.Message;
        if (File.Exists(this.AG_sFileErrori))
          this.swFileErrori = File.AppendText(this.AG_sFileErrori);
        else
          this.swFileErrori = File.CreateText(this.AG_sFileErrori);
        this.swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stErrore.sNomeFile + ";" + stErrore.nErrore.ToString() + ";" + stErrore.sErrore + ";" + ex.StackTrace.ToString());
        this.swFileErrori.Close();
        this.VisualizzaErrore(ex.Message);
      }
    }

    private void SalvaAvviso(int nIndice, string sNomeFile, string sMsg, string sParametro, bool bVisualizza)
    {
      frmMain.stAvviso stAvviso;
      stAvviso.nAvviso = nIndice;
      stAvviso.sNomeFile = sNomeFile;
      string str;
      this.Funzioni.RisorsaStringa(sMsg, out str);
      if (sParametro != "")
        str += sParametro;
      stAvviso.sAvviso = str;
      if (File.Exists(this.AG_sFileAvvisi))
        this.swFileAvvisi = File.AppendText(this.AG_sFileAvvisi);
      else
        this.swFileAvvisi = File.CreateText(this.AG_sFileAvvisi);
      this.swFileAvvisi.WriteLine(DateTime.Now.ToString() + ";" + stAvviso.sNomeFile + ";" + stAvviso.nAvviso.ToString() + ";" + stAvviso.sAvviso);
      this.swFileAvvisi.Close();
      if (!bVisualizza)
        return;
      // Invoke lets this be called from a thread other than the UI thread, such as a serial port
      // handler.
      this.statusStrip1.Invoke((Delegate) new frmMain.delStatusStrip1(this.SetStatusStrip1), (object) str);
    }

    private void SalvaAvviso5(int nIndice, string sNomeFile, string sMsg, string sParametro, bool bVisualizza)
    {
      frmMain.stAvviso stAvviso;
      stAvviso.nAvviso = nIndice;
      stAvviso.sNomeFile = sNomeFile;
      string str = sMsg;
      if (sParametro != "")
        str += sParametro;
      stAvviso.sAvviso = str;
      if (File.Exists(this.AG_sFileAvvisi))
        this.swFileAvvisi = File.AppendText(this.AG_sFileAvvisi);
      else
        this.swFileAvvisi = File.CreateText(this.AG_sFileAvvisi);
      this.swFileAvvisi.WriteLine(DateTime.Now.ToString() + ";" + stAvviso.sNomeFile + ";" + stAvviso.nAvviso.ToString() + ";" + stAvviso.sAvviso);
      this.swFileAvvisi.Close();
      if (!bVisualizza)
        return;
      this.statusStrip1.Invoke((Delegate) new frmMain.delStatusStrip1(this.SetStatusStrip1), (object) str);
    }

    public void SalvaErrore(int nIndice, string sNomeFile, string sMsg, string sParametro, bool bVisualizza)
    {
      frmMain.stErrore stErrore;
      stErrore.nErrore = nIndice;
      stErrore.sNomeFile = sNomeFile;
      stErrore.sErrore = sMsg;
      if (File.Exists(this.AG_sFileErrori))
        this.swFileErrori = File.AppendText(this.AG_sFileErrori);
      else
        this.swFileErrori = File.CreateText(this.AG_sFileErrori);
      this.swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stErrore.sNomeFile + ";" + stErrore.nErrore.ToString() + ";" + stErrore.sErrore + ";" + sParametro);
      this.swFileErrori.Close();
      if (!bVisualizza)
        return;
      this.statusStrip2.Invoke((Delegate) new frmMain.delStatusStrip2(this.SetStatusStrip2), (object) sMsg);
    }

    private void btnExcel_Click(object sender, EventArgs e)
    {
    }

    private void pictureBox2_Click(object sender, EventArgs e)
    {
    }

    private void serialPort1_ErrorReceived(object sender, SerialErrorReceivedEventArgs e)
    {
      frmMain.stAvviso stAvviso;
      try
      {
        stAvviso.nAvviso = 1;
        stAvviso.sNomeFile = "";
        string str;
        this.Funzioni.RisorsaStringa("B0000 Lunghezza codice errata: ", out str);
        string sAvviso = str + e.ToString() + ": " + ((object) e.EventType).GetType()?.ToString() + ": " + e.EventType.GetTypeCode().ToString() + ": " + e.EventType.ToString();
        stAvviso.sAvviso = sAvviso;
        if (File.Exists(this.AG_sFileAvvisi))
          this.swFileAvvisi = File.AppendText(this.AG_sFileAvvisi);
        else
          this.swFileAvvisi = File.CreateText(this.AG_sFileAvvisi);
        this.swFileAvvisi.WriteLine(DateTime.Now.ToString() + ";" + stAvviso.sNomeFile + ";" + stAvviso.nAvviso.ToString() + ";" + stAvviso.sAvviso);
        this.swFileAvvisi.Close();
        this.VisualizzaErrore(sAvviso);
        // After a serial error the port is closed and reopened; the short pause leaves the driver
        // time to release it before AperturaBarcode opens it again.
        this.serialPort1.Close();
        Thread.Sleep(150);
        this.AperturaBarcode();
      }
      catch (Exception ex)
      {
        frmMain.stErrore stErrore;
        stErrore.nErrore = 1;
        stErrore.sNomeFile = "";
        stErrore.sErrore = ex.Message;
        if (File.Exists(this.AG_sFileErrori))
          this.swFileErrori = File.AppendText(this.AG_sFileErrori);
        else
          this.swFileErrori = File.CreateText(this.AG_sFileErrori);
        this.swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stErrore.sNomeFile + ";" + stErrore.nErrore.ToString() + ";" + stErrore.sErrore + ";" + ex.StackTrace.ToString());
        this.swFileErrori.Close();
        this.VisualizzaErrore(ex.Message);
      }
    }

    private void txtEtichetta_TextChanged(object sender, EventArgs e)
    {
      // Only a USB reader arms the queuing flag, and only for non-empty text while no barcode is
      // being processed.
      if (!this.AG_bLettoreUSB || this.AG_bElaboraBarcode || !(this.txtEtichetta.Text != ""))
        return;
      this.AG_bAccodaUSB = true;
    }

    protected override void Dispose(bool disposing)
    {
      if (disposing && this.components != null)
        this.components.Dispose();
      base.Dispose(disposing);
    }
  }
}
