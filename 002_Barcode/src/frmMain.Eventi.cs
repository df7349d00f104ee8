/*
 * Event handlers of the main form that take barcode labels from three sources and queue them
 * through AccodaEtichetta: a text file on disk, a USB reader typing into txtEtichetta, and the
 * queue button. timer1_Tick polls on each tick: in client mode 3 it consumes the barcode file, and
 * otherwise it acts on the AG_bAccodaUSB flag that txtEtichetta_TextChanged raises. Labels are cut
 * to a configured character window before queuing. Warnings and errors are appended as
 * semicolon-separated lines (time;file name;index;text) to the warning and error files, with the
 * shared writers opened and closed around every line.
 */
using System;
using System.IO;
using System.IO.Ports;
using System.Threading;
using System.Windows.Forms;

namespace Barcode
{
  public partial class frmMain : Form
  {
    /// <summary>
    /// For the USB path a label is trimmed with AG_nCarattereIniziale (1-based start) and
    /// AG_nCarattereFinale. Example with start 3, end 8 and label "ABCDEFGHIJ": length 10 passes
    /// the 8-3=5 check, Substring(2) gives "CDEFGHIJ", and the window 8-3+1=6 is shorter than 8, so
    /// the queued label is "CDEFGH".
    /// </summary>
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
            // Pauses 250 ms between finding the file and opening it for reading.
            Thread.Sleep(250);
            string sEtichetta = "";
            using (StreamReader streamReader = new StreamReader(this.AG_sFileBarcodeTxt))
            {
              string sRiga;
              // Only the first non-blank line is taken, trimmed; any later lines are lost when the
              // file is deleted below.
              while ((sRiga = streamReader.ReadLine()) != null)
              {
                sEtichetta = sRiga.Trim();
                if (sEtichetta != "")
                  break;
              }
            }
            if (sEtichetta.Trim() != "")
            {
              // The text box is updated through Invoke and SetTxtEtichetta, then the label is
              // queued.
              this.txtEtichetta.Invoke(new frmMain.delTxtEtichetta(this.SetTxtEtichetta), sEtichetta);
              this.AccodaEtichetta(sEtichetta);
            }
            // The file is deleted even when every line was blank, so an empty file is consumed
            // without queuing anything.
            File.Delete(this.AG_sFileBarcodeTxt);
          }
        }
        else if (this.AG_bAccodaUSB)
        {
          // If neither branch below accepts the label because it is still too short, the text and
          // the flag stay as they are, and the next tick checks the longer text again.
          if (this.txtEtichetta.Text != "")
          {
            string sEtichetta = this.txtEtichetta.Text;
            // When either Txt offset is non-zero and the length check passes, the label is logged
            // as a warning and queued untrimmed.
            if ((this.AG_nCarattereInizialeTxt != 0 || this.AG_nCarattereFinaleTxt != 0) && sEtichetta.Length >= this.AG_nCarattereFinaleTxt - this.AG_nCarattereInizialeTxt)
            {
              stAvviso1.nAvviso = 1;
              stAvviso1.sNomeFile = "";
              string sMsg;
              this.Funzioni.RisorsaStringa("B0000 Lunghezza codice errata: ", out sMsg);
              string sAvviso = sMsg + sEtichetta.Length.ToString() + ": " + sEtichetta + ": ";
              stAvviso1.sAvviso = sAvviso;
              // swFileAvvisi is reopened for this one line and closed right after, so the file is
              // not held open between ticks.
              if (File.Exists(this.AG_sFileAvvisi))
                this.swFileAvvisi = File.AppendText(this.AG_sFileAvvisi);
              else
                this.swFileAvvisi = File.CreateText(this.AG_sFileAvvisi);
              this.swFileAvvisi.WriteLine(DateTime.Now.ToString() + ";" + stAvviso1.sNomeFile + ";" + stAvviso1.nAvviso.ToString() + ";" + stAvviso1.sAvviso);
              this.swFileAvvisi.Close();
              this.AccodaEtichetta(sEtichetta);
              // Clearing the text fires TextChanged, but that handler returns on empty text, so
              // the flag reset on the next line stays false.
              this.txtEtichetta.Text = "";
              this.AG_bAccodaUSB = false;
            }
            else if (sEtichetta.Length >= this.AG_nCarattereFinale - this.AG_nCarattereIniziale)
            {
              if (this.AG_nCarattereIniziale > 1)
                sEtichetta = sEtichetta.Substring(this.AG_nCarattereIniziale - 1);
              // The end cut applies only when the window is positive and shorter than the
              // remaining text. A negative AG_nCarattereFinale instead drops that many characters
              // from the end, for example -2 turns "CDEFGH" into "CDEF".
              if (this.AG_nCarattereFinale > 0 && this.AG_nCarattereFinale - this.AG_nCarattereIniziale + 1 > 0 && this.AG_nCarattereFinale - this.AG_nCarattereIniziale + 1 < sEtichetta.Length)
                sEtichetta = sEtichetta.Substring(0, this.AG_nCarattereFinale - this.AG_nCarattereIniziale + 1);
              else if (this.AG_nCarattereFinale < 0)
                sEtichetta = sEtichetta.Substring(0, sEtichetta.Length + this.AG_nCarattereFinale);
              // A "B0000" warning with the trimmed length and text is written to the warning file
              // before every label queued on this path.
              stAvviso.nAvviso = 1;
              stAvviso.sNomeFile = "";
              string sMsg;
              this.Funzioni.RisorsaStringa("B0000 Lunghezza codice errata: ", out sMsg);
              string sAvviso = sMsg + sEtichetta.Length.ToString() + ": " + sEtichetta + ": ";
              stAvviso.sAvviso = sAvviso;
              if (File.Exists(this.AG_sFileAvvisi))
                this.swFileAvvisi = File.AppendText(this.AG_sFileAvvisi);
              else
                this.swFileAvvisi = File.CreateText(this.AG_sFileAvvisi);
              this.swFileAvvisi.WriteLine(DateTime.Now.ToString() + ";" + stAvviso.sNomeFile + ";" + stAvviso.nAvviso.ToString() + ";" + stAvviso.sAvviso);
              this.swFileAvvisi.Close();
              this.AccodaEtichetta(sEtichetta);
              this.txtEtichetta.Text = "";
              this.AG_bAccodaUSB = false;
            }
          }
        }
      }
      catch (Exception ex)
      {
        // Any failure in the tick is written to the error file with its stack trace and shown
        // through VisualizzaErrore. The timer keeps running, so the next tick tries again.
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

    /// <summary>
    /// Applies the same window rules as the USB path in timer1_Tick, but it logs no warning and
    /// leaves the text box as it is. It does nothing while AG_bElaboraBarcode is set or the box is
    /// empty. A label shorter than AG_nCarattereFinale - AG_nCarattereIniziale is dropped without
    /// any message.
    /// </summary>
    private void btnAccoda_Click(object sender, EventArgs e)
    {
      if (this.AG_bElaboraBarcode || this.txtEtichetta.Text == "")
        return;
      string sEtichetta = this.txtEtichetta.Text;
      if ((this.AG_nCarattereInizialeTxt != 0 || this.AG_nCarattereFinaleTxt != 0) && sEtichetta.Length >= this.AG_nCarattereFinaleTxt - this.AG_nCarattereInizialeTxt)
      {
        this.AccodaEtichetta(sEtichetta);
      }
      else
      {
        if (sEtichetta.Length < this.AG_nCarattereFinale - this.AG_nCarattereIniziale)
          return;
        if (this.AG_nCarattereIniziale > 1)
          sEtichetta = sEtichetta.Substring(this.AG_nCarattereIniziale - 1);
        if (this.AG_nCarattereFinale > 0 && this.AG_nCarattereFinale - this.AG_nCarattereIniziale + 1 > 0 && this.AG_nCarattereFinale - this.AG_nCarattereIniziale + 1 < sEtichetta.Length)
          sEtichetta = sEtichetta.Substring(0, this.AG_nCarattereFinale - this.AG_nCarattereIniziale + 1);
        else if (this.AG_nCarattereFinale < 0)
          sEtichetta = sEtichetta.Substring(0, sEtichetta.Length + this.AG_nCarattereFinale);
        this.AccodaEtichetta(sEtichetta);
      }
    }

    /// <summary>
    /// Opens the frmListaTcnTxt dialog, passing it this form, the current text and the state of the
    /// list checkbox. On OK the selection replaces the text and gets AG_sTerminatoreEtichetta
    /// carriage returns appended, so "2" adds "\r\r". A non-numeric value adds none. Each
    /// assignment to Text raises TextChanged.
    /// </summary>
    private void txtEtichetta_DoubleClick(object sender, EventArgs e)
    {
      try
      {
        frmListaTcnTxt frmLista = new frmListaTcnTxt();
        frmLista.frmBarcode = this;
        frmLista.AG_sFileEti = this.txtEtichetta.Text;
        frmLista.bAccodaListe = this.chkAccodaLista.Checked;
        if (frmLista.ShowDialog() != DialogResult.OK)
          return;
        this.txtEtichetta.Text = frmLista.AG_sFileSel;
        int nTerminatori;
        if (!int.TryParse(this.AG_sTerminatoreEtichetta, out nTerminatori))
          return;
        for (int index = 0; index < nTerminatori; ++index)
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

    /// <summary>
    /// Looks up sMsg through Funzioni.RisorsaStringa, appends sParametro when it is non-empty, and
    /// writes one warning line. With bVisualizza the same text is shown on statusStrip1 through
    /// Invoke, so this can be called from a non-UI thread.
    /// </summary>
    private void SalvaAvviso(int nIndice, string sNomeFile, string sMsg, string sParametro, bool bVisualizza)
    {
      frmMain.stAvviso stAvviso;
      stAvviso.nAvviso = nIndice;
      stAvviso.sNomeFile = sNomeFile;
      string sAvviso;
      this.Funzioni.RisorsaStringa(sMsg, out sAvviso);
      if (sParametro != "")
        sAvviso += sParametro;
      stAvviso.sAvviso = sAvviso;
      if (File.Exists(this.AG_sFileAvvisi))
        this.swFileAvvisi = File.AppendText(this.AG_sFileAvvisi);
      else
        this.swFileAvvisi = File.CreateText(this.AG_sFileAvvisi);
      this.swFileAvvisi.WriteLine(DateTime.Now.ToString() + ";" + stAvviso.sNomeFile + ";" + stAvviso.nAvviso.ToString() + ";" + stAvviso.sAvviso);
      this.swFileAvvisi.Close();
      if (!bVisualizza)
        return;
      this.statusStrip1.Invoke(new frmMain.delStatusStrip1(this.SetStatusStrip1), sAvviso);
    }

    /// <summary>
    /// Same as SalvaAvviso, except that sMsg is used as given and not looked up through
    /// RisorsaStringa.
    /// </summary>
    private void SalvaAvvisoTesto(int nIndice, string sNomeFile, string sMsg, string sParametro, bool bVisualizza)
    {
      frmMain.stAvviso stAvviso;
      stAvviso.nAvviso = nIndice;
      stAvviso.sNomeFile = sNomeFile;
      string sAvviso = sMsg;
      if (sParametro != "")
        sAvviso += sParametro;
      stAvviso.sAvviso = sAvviso;
      if (File.Exists(this.AG_sFileAvvisi))
        this.swFileAvvisi = File.AppendText(this.AG_sFileAvvisi);
      else
        this.swFileAvvisi = File.CreateText(this.AG_sFileAvvisi);
      this.swFileAvvisi.WriteLine(DateTime.Now.ToString() + ";" + stAvviso.sNomeFile + ";" + stAvviso.nAvviso.ToString() + ";" + stAvviso.sAvviso);
      this.swFileAvvisi.Close();
      if (!bVisualizza)
        return;
      this.statusStrip1.Invoke(new frmMain.delStatusStrip1(this.SetStatusStrip1), sAvviso);
    }

    /// <summary>
    /// Writes sParametro as an extra fifth field of the error line. With bVisualizza only sMsg,
    /// without the parameter, is shown on statusStrip2 through Invoke.
    /// </summary>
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
      this.statusStrip2.Invoke(new frmMain.delStatusStrip2(this.SetStatusStrip2), sMsg);
    }

    private void btnExcel_Click(object sender, EventArgs e)
    {
    }

    private void pictureBox2_Click(object sender, EventArgs e)
    {
    }

    /// <summary>
    /// Logs the serial error details as a warning and shows them. It then closes the port, waits
    /// 150 ms and calls AperturaBarcode to open the reader again. An exception while closing or
    /// reopening goes to the error file through the catch below.
    /// </summary>
    private void serialPort1_ErrorReceived(object sender, SerialErrorReceivedEventArgs e)
    {
      frmMain.stAvviso stAvviso;
      try
      {
        stAvviso.nAvviso = 1;
        stAvviso.sNomeFile = "";
        string sMsg;
        this.Funzioni.RisorsaStringa("B0000 Lunghezza codice errata: ", out sMsg);
        // The warning text joins the resource string with the event arguments and the SerialError
        // value's type, type code and name.
        string sAvviso = sMsg + e.ToString() + ": " + e.EventType.GetType().ToString() + ": " + e.EventType.GetTypeCode().ToString() + ": " + e.EventType.ToString();
        stAvviso.sAvviso = sAvviso;
        if (File.Exists(this.AG_sFileAvvisi))
          this.swFileAvvisi = File.AppendText(this.AG_sFileAvvisi);
        else
          this.swFileAvvisi = File.CreateText(this.AG_sFileAvvisi);
        this.swFileAvvisi.WriteLine(DateTime.Now.ToString() + ";" + stAvviso.sNomeFile + ";" + stAvviso.nAvviso.ToString() + ";" + stAvviso.sAvviso);
        this.swFileAvvisi.Close();
        this.VisualizzaErrore(sAvviso);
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

    /// <summary>
    /// Only marks a label as pending; the queuing itself happens in timer1_Tick. The flag is raised
    /// only in USB reader mode, not while AG_bElaboraBarcode is set, and only for non-empty text.
    /// </summary>
    private void txtEtichetta_TextChanged(object sender, EventArgs e)
    {
      if (!this.AG_bLettoreUSB || this.AG_bElaboraBarcode || this.txtEtichetta.Text == "")
        return;
      this.AG_bAccodaUSB = true;
    }

    /// <summary>
    /// The components container is disposed only on an explicit Dispose call, not during
    /// finalization, and then the base Form is disposed.
    /// </summary>
    protected override void Dispose(bool disposing)
    {
      if (disposing && this.components != null)
        this.components.Dispose();
      base.Dispose(disposing);
    }
  }
}
