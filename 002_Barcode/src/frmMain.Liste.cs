/*
 * Reads delimited piece records into stPezzoLista values, checks dates for report cleanup, and
 * switches the keyboard language for a USB reader. The records come either from a whole list file
 * or from a single scanned label string in one of several layouts. A list file is either loaded
 * into AG_aPezziLista and the grid, or searched for one entry. Each parser fills a fresh or reset
 * stPezzoLista by field position and returns it through a ref parameter, mostly via
 * CopiaPezzoLista. In the parsers and date checks, an exception is appended as one line to the
 * AG_sFileErrori log, shown with VisualizzaErrore and turned into a false return.
 */
using System;
using System.Windows.Forms;
using System.IO;
using TpaUBQ;

namespace Barcode
{
    public partial class frmMain : System.Windows.Forms.Form
    {
        /// <summary>
        /// Reads the file named by AG_sListaAperta twice. The first pass only counts lines; the
        /// second parses each line into a new stPezzoLista and appends it to AG_aPezziLista. Each
        /// parsed piece is also copied into stPezzoLista2, so on return stPezzoLista2 holds the
        /// last line of the file. Returns true only when the file has at least one line. A missing
        /// file returns false before the cursor or any list state is touched.
        /// </summary>
        private bool LeggeLista(ref stPezzoLista stPezzoLista2)
        {
            string     sRigaFile;
            string[]   sSplits;
            int        nNumeroRighe=0;
            int        nRigaLetta=0;
            double     dValore;
            try
            {
                if ((File.Exists(AG_sListaAperta)) == false) return false;

                // The wait cursor is set only after the existence check, and every later exit,
                // including the catch block, sets it back to Default.
                Cursor.Current = Cursors.WaitCursor;
                //----------------------------
                // conta le righe del file
                //----------------------------
                using (StreamReader FileLettura = new StreamReader(AG_sListaAperta))
                {                                        
                    // Every ReadLine result is counted, blank lines included; this count later
                    // sizes the grid.
                    while ((sRigaFile = FileLettura.ReadLine()) != null)
                    {
                        sRigaFile = sRigaFile.Trim();
                        nNumeroRighe++;
                    }
                }
                //------------------                
                AG_aPezziLista.Clear();
                // The list and the edit state (row -1) are cleared before parsing starts. If a
                // later line throws, AG_aPezziLista keeps only the rows read so far and the grid
                // is not refreshed.
                AG_stPezzoListaInEdit.Resetta();
                AG_nRigaInEdit = -1;
                nRigaLetta=0;
                dValore=0;
                //----------------------------
                // Carica la lista 
                //----------------------------
                using (StreamReader sr1 = new StreamReader(AG_sListaAperta))
                {                                        
                    while ((sRigaFile = sr1.ReadLine()) != null)
                    {
                        sRigaFile = sRigaFile.Trim();

                        nRigaLetta ++;

                        // Only the first character of AG_sSeparatoreCampiTxt is used as the
                        // separator. A blank line still splits into one empty field, so it becomes
                        // an empty piece in the list.
                        sSplits = sRigaFile.Split(AG_sSeparatoreCampiTxt[0]);

                        stPezzoLista cPezzo; //nuovo pezzo
						cPezzo = new stPezzoLista();
                        cPezzo.Resetta();

                        // A field is copied only when the line has enough fields, so a short line
                        // keeps the Resetta values for the rest. The first two fields are stored
                        // as split, without Trim; the others are trimmed.
                        if (sSplits.Length >= 1) cPezzo.sEtichetta = sSplits[0];
                        if (sSplits.Length >= 2) cPezzo.sProgramma = sSplits[1];
                        if (sSplits.Length >= 3) cPezzo.sCommento = sSplits[2].Trim();

                        if (sSplits.Length >= 4) cPezzo.sRipetizioni = sSplits[3].Trim();

                        if (sSplits.Length >= 5) cPezzo.sArea = sSplits[4].Trim();

                        if (sSplits.Length >= 6) cPezzo.sMirror = sSplits[5].Trim();

                        if (sSplits.Length >= 7)
                            if (sSplits[6].Trim() != "")
                            {
                                dValore = Convert.ToDouble(sSplits[6].Trim());
                                cPezzo.sLunghezza = Convert.ToString(Math.Round(dValore, 2));
                            }

                        if (sSplits.Length >= 8)
                            if (sSplits[7].Trim() != "")
                            {
                                dValore = Convert.ToDouble(sSplits[7].Trim());
                                cPezzo.sAltezza = Convert.ToString(Math.Round(dValore, 2));
                            }

                        if (sSplits.Length >= 9)
                            if (sSplits[8].Trim() != "")
                            {
                                dValore = Convert.ToDouble(sSplits[8].Trim());
                                cPezzo.sSpessore = Convert.ToString(Math.Round(dValore, 2));
                            }

                        if (sSplits.Length >= 10) cPezzo.sCarico  = sSplits[9].Trim();
                        if (sSplits.Length >= 11) cPezzo.sScarico = sSplits[10].Trim();

                        int n;
                        //---------------------
                        // campi variabili
                        //---------------------
                        for (n = 0; n <= cPezzo.sVariabile.GetUpperBound(0); n++)
                        {
                            if (sSplits.Length >= 12+n) cPezzo.sVariabile[n] = sSplits[11+n].Trim();
                        }
                        //--------------------------------
                        // campi pezzi accodati                        
                        //--------------------------------
                        if (sSplits.Length >= 12+n) 
                            if (sSplits[12 + n - 1].Trim() != "") cPezzo.bAccodato = Convert.ToBoolean(sSplits[12 + n - 1]);
                        // The Convert.ToBoolean call above accepts only "true" or "false" in any
                        // casing; any other non-blank text throws and aborts the load.
                        // sDataAccodamento is stored untrimmed.
                        if (sSplits.Length >= 13 + n)
                            if (sSplits[13 + n - 1].Trim() != "") cPezzo.sDataAccodamento = sSplits[13 + n - 1];
                        //---------------------

                        AG_aPezziLista.Add(cPezzo); //aggiunge il nuovo pezzo alla lista pezzi

                        CopiaPezzoLista(-1, ref stPezzoLista2, cPezzo); // -1 perchè non utilizzato
                    }
                    //-------------------------------------                    
                    grdLista.Invoke(new delGrdListaClear(SetGrdListaClear));
                    grdLista.Invoke(new delGrdLista(SetGrdLista), new object[] { nNumeroRighe + 1 });
                    Cursor.Current = Cursors.Default;
                    // An empty file still clears the grid but returns false.
                    if (nNumeroRighe > 0) return true;
                        
                    else return false;
                }                
            }
            catch (Exception error)
            {
                Cursor.Current = Cursors.Default;
                // Writes a log line shaped "time;;1;message;stack": the file name is always empty
                // and the error number is always 1. The log file is appended to, or created if it
                // does not exist.
                stErrore stTabErrore;
                stTabErrore.nErrore = 1;
                stTabErrore.sNomeFile = "";
                stTabErrore.sErrore = error.Message;
                //-----------------------
                if (File.Exists(AG_sFileErrori)) swFileErrori = File.AppendText(AG_sFileErrori);
                else swFileErrori = File.CreateText(AG_sFileErrori);
                //-----------------------
                swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stTabErrore.sNomeFile + ";" + stTabErrore.nErrore.ToString() + ";" + stTabErrore.sErrore + ";" + error.StackTrace.ToString());//Gestione Stack Trace
                swFileErrori.Close();

                VisualizzaErrore(error.Message);
            }
            // Reached only after an exception has been logged.
            return false;
        }

        /// <summary>
        /// Searches the list file sListaAperta for lines whose trimmed first field equals
        /// sProgramma. It parses a match into stPezzoLista1 with the same field layout as
        /// LeggeLista. The loop does not stop at a match, so with duplicate lines the last matching
        /// one wins. If nothing matches, stPezzoLista1 is left as the caller passed it and false is
        /// returned. AG_aPezziLista and the grid are not touched.
        /// </summary>
        private bool CercaProgrammaLista(string sListaAperta, string sProgramma, ref stPezzoLista stPezzoLista1)
        {
            bool        bTrovato = false;
            string      sRigaFile;
            string[]    sSplits;
            int         nNumeroRighe = 0;
            int         nRigaLetta = 0;
            double      dValore;
            try
            {
                if ((File.Exists(sListaAperta)) == false) return false;

                Cursor.Current = Cursors.WaitCursor;
                //----------------------------
                // conta le righe del file
                //----------------------------
                using (StreamReader FileLettura = new StreamReader(sListaAperta))
                {
                    while ((sRigaFile = FileLettura.ReadLine()) != null)
                    {
                        sRigaFile = sRigaFile.Trim();
                        nNumeroRighe++;
                    }
                }
                //------------------                
                nRigaLetta = 0;
                dValore = 0;
                //----------------------------
                // Cerca il programma nella lista 
                //----------------------------
                using (StreamReader sr1 = new StreamReader(sListaAperta))
                {
                    while ((sRigaFile = sr1.ReadLine()) != null)
                    {
                        sRigaFile = sRigaFile.Trim();

                        nRigaLetta++;

                        sSplits = sRigaFile.Split(AG_sSeparatoreCampiTxt[0]);

                        // sSplits[0] always exists because Split returns at least one element,
                        // even for an empty line. The comparison is ordinal and case-sensitive.
                        if (sProgramma == sSplits[0].Trim())
                        {
                            // Resetta clears values from an earlier match, so fields missing from
                            // a shorter later match do not carry over.
                            stPezzoLista1.Resetta();

                            if (sSplits.Length >= 1) stPezzoLista1.sEtichetta = sSplits[0];
                            if (sSplits.Length >= 2) stPezzoLista1.sProgramma = sSplits[1];
                            if (sSplits.Length >= 3) stPezzoLista1.sCommento = sSplits[2].Trim();

                            if (sSplits.Length >= 4) stPezzoLista1.sRipetizioni = sSplits[3].Trim();

                            if (sSplits.Length >= 5) stPezzoLista1.sArea = sSplits[4].Trim();

                            if (sSplits.Length >= 6) stPezzoLista1.sMirror = sSplits[5].Trim();

                            if (sSplits.Length >= 7)
                                if (sSplits[6].Trim() != "")
                                {
                                    dValore = Convert.ToDouble(sSplits[6].Trim());
                                    stPezzoLista1.sLunghezza = Convert.ToString(Math.Round(dValore, 2));
                                }

                            if (sSplits.Length >= 8)
                                if (sSplits[7].Trim() != "")
                                {
                                    dValore = Convert.ToDouble(sSplits[7].Trim());
                                    stPezzoLista1.sAltezza = Convert.ToString(Math.Round(dValore, 2));
                                }

                            if (sSplits.Length >= 9)
                                if (sSplits[8].Trim() != "")
                                {
                                    dValore = Convert.ToDouble(sSplits[8].Trim());
                                    stPezzoLista1.sSpessore = Convert.ToString(Math.Round(dValore, 2));
                                }

                            if (sSplits.Length >= 10) stPezzoLista1.sCarico = sSplits[9].Trim();
                            if (sSplits.Length >= 11) stPezzoLista1.sScarico = sSplits[10].Trim();

                            int n;
                            //---------------------
                            // campi variabili
                            //---------------------
                            for (n = 0; n <= stPezzoLista1.sVariabile.GetUpperBound(0); n++)
                            {
                                if (sSplits.Length >= 12 + n) stPezzoLista1.sVariabile[n] = sSplits[11 + n].Trim();
                            }
                            //--------------------------------
                            // campi pezzi accodati                        
                            //--------------------------------
                            if (sSplits.Length >= 12 + n)
                                if (sSplits[12 + n - 1].Trim() != "") stPezzoLista1.bAccodato = Convert.ToBoolean(sSplits[12 + n - 1]);
                            // bAccodato and sDataAccodamento are read only when the line reaches
                            // past the last variable field; otherwise they keep their Resetta
                            // values.
                            if (sSplits.Length >= 13 + n)
                                if (sSplits[13 + n - 1].Trim() != "") stPezzoLista1.sDataAccodamento = sSplits[13 + n - 1];
                            //---------------------

                            bTrovato = true;
                        }
                    }
                    Cursor.Current = Cursors.Default;
                    if (bTrovato == true) return true;
                    else return false;
                }
            }
            catch (Exception error)
            {
                // Same logging as the other handlers, but this one returns false directly.
                Cursor.Current = Cursors.Default;
                stErrore stTabErrore;
                stTabErrore.nErrore = 1;
                stTabErrore.sNomeFile = "";
                stTabErrore.sErrore = error.Message;
                //-----------------------
                if (File.Exists(AG_sFileErrori)) swFileErrori = File.AppendText(AG_sFileErrori);
                else swFileErrori = File.CreateText(AG_sFileErrori);
                //-----------------------
                swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stTabErrore.sNomeFile + ";" + stTabErrore.nErrore.ToString() + ";" + stTabErrore.sErrore + ";" + error.StackTrace.ToString());//Gestione Stack Trace
                swFileErrori.Close();

                VisualizzaErrore(error.Message);
                return false;
            }
        }

        /// <summary>
        /// Decides whether an entry dated dtCollo is older than AG_nGiorniPulizia days, working on
        /// day-of-year numbers. Entries older than the previous calendar year are always due.
        /// </summary>
        private bool PuliziaReport(DateTime dtCollo)
        {
            try
            {
                // Same year: the entry is due when its day-of-year is strictly before today's
                // day-of-year minus the window. With a 30-day window on day 100, day 69 is due and
                // day 70 is not.
                if (dtCollo.Year == DateTime.Now.Year)
                {
                    if (dtCollo.DayOfYear < (DateTime.Now.DayOfYear - AG_nGiorniPulizia))
                        return true;
                }
                else if (dtCollo.Year == (DateTime.Now.Year - 1))
                {
                    // When today's day-of-year exceeds the window, the whole window lies inside
                    // the current year, so every previous-year entry is due.
                    if ((DateTime.Now.DayOfYear - AG_nGiorniPulizia) > 0) return true;

                    // Otherwise this is how many days the window reaches back into the previous
                    // year, counted on a fixed 365-day year. A 30-day window on day 10 gives 20,
                    // so previous-year entries before day 345 are due. When the window equals
                    // today's day the value is 0, and every entry before day 365 is due.
                    int nGiorniDaScrostare = AG_nGiorniPulizia - DateTime.Now.DayOfYear;

                    if (dtCollo.DayOfYear < (365 - nGiorniDaScrostare)) return true;
                }
                else if (dtCollo.Year < (DateTime.Now.Year - 1)) return true;
            }
            catch (Exception error)
            {
                Cursor.Current = Cursors.Default;
                stErrore stTabErrore;
                stTabErrore.nErrore = 1;
                stTabErrore.sNomeFile = "";
                stTabErrore.sErrore = error.Message;
                //-----------------------
                if (File.Exists(AG_sFileErrori)) swFileErrori = File.AppendText(AG_sFileErrori);
                else swFileErrori = File.CreateText(AG_sFileErrori);
                //-----------------------
                swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stTabErrore.sNomeFile + ";" + stTabErrore.nErrore.ToString() + ";" + stTabErrore.sErrore + ";" + error.StackTrace.ToString());//Gestione Stack Trace
                swFileErrori.Close();

                VisualizzaErrore(error.Message);
            }
            // Dates inside the window, dates in a later year, and exceptions all end here with
            // false.
            return false;
        }

        /// <summary>
        /// Applies the same day-of-year rule as PuliziaReport, but the window comes from the
        /// nGiorniPulizia argument instead of AG_nGiorniPulizia.
        /// </summary>
        private bool PuliziaReportErroriAvvisi(DateTime dtCollo, int nGiorniPulizia)
        {
            try
            {
                if (dtCollo.Year == DateTime.Now.Year)
                {
                    if (dtCollo.DayOfYear < (DateTime.Now.DayOfYear - nGiorniPulizia))
                        return true;
                }
                else if (dtCollo.Year == (DateTime.Now.Year - 1))
                {
                    if ((DateTime.Now.DayOfYear - nGiorniPulizia) > 0) return true;

                    int nGiorniDaScrostare = nGiorniPulizia - DateTime.Now.DayOfYear;

                    // As in PuliziaReport, the previous year is counted as 365 days. For example,
                    // a 10-day window on day 4 reaches back 6 days, so previous-year entries
                    // before day 359 are due.
                    if (dtCollo.DayOfYear < (365 - nGiorniDaScrostare)) return true;
                }
                else if (dtCollo.Year < (DateTime.Now.Year - 1)) return true;
            }
            catch (Exception error)
            {
                Cursor.Current = Cursors.Default;
                stErrore stTabErrore;
                stTabErrore.nErrore = 1;
                stTabErrore.sNomeFile = "";
                stTabErrore.sErrore = error.Message;
                //-----------------------
                if (File.Exists(AG_sFileErrori)) swFileErrori = File.AppendText(AG_sFileErrori);
                else swFileErrori = File.CreateText(AG_sFileErrori);
                //-----------------------
                swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stTabErrore.sNomeFile + ";" + stTabErrore.nErrore.ToString() + ";" + stTabErrore.sErrore + ";" + error.StackTrace.ToString());//Gestione Stack Trace
                swFileErrori.Close();
                VisualizzaErrore(error.Message);
            }
            return false;
        }

        /// <summary>
        /// Parses one label string with ';' as a fixed separator, not AG_sSeparatoreCampiTxt, using
        /// the same positional layout as a list line. sDataAccodamento is not read. stPezzoLista2
        /// is written only at the end, so after an exception it is unchanged and false is returned.
        /// </summary>
        private bool CampiEtichetta(string sRigaFile, ref stPezzoLista stPezzoLista2)
        {
            string[] sSplits;
            double   dValore;
			stPezzoLista cPezzo; //nuovo pezzo
            int n;

            try
            {
                n = 0;
                dValore = 0;

                sRigaFile = sRigaFile.Trim();

                sSplits = sRigaFile.Split(';');

                cPezzo = new stPezzoLista();
                cPezzo.Resetta();

                if (sSplits.Length >= 1) cPezzo.sEtichetta = sSplits[0];
                if (sSplits.Length >= 2) cPezzo.sProgramma = sSplits[1];
                if (sSplits.Length >= 3) cPezzo.sCommento = sSplits[2].Trim();

                if (sSplits.Length >= 4) cPezzo.sRipetizioni = sSplits[3].Trim();

                if (sSplits.Length >= 5) cPezzo.sArea = sSplits[4].Trim();

                if (sSplits.Length >= 6) cPezzo.sMirror = sSplits[5].Trim();

                if (sSplits.Length >= 7)
                    if (sSplits[6].Trim() != "")
                    {
                        dValore = Convert.ToDouble(sSplits[6].Trim());
                        cPezzo.sLunghezza = Convert.ToString(Math.Round(dValore, 2));
                    }

                if (sSplits.Length >= 8)
                    if (sSplits[7].Trim() != "")
                    {
                        dValore = Convert.ToDouble(sSplits[7].Trim());
                        cPezzo.sAltezza = Convert.ToString(Math.Round(dValore, 2));
                    }

                if (sSplits.Length >= 9)
                    if (sSplits[8].Trim() != "")
                    {
                        dValore = Convert.ToDouble(sSplits[8].Trim());
                        cPezzo.sSpessore = Convert.ToString(Math.Round(dValore, 2));
                    }

                if (sSplits.Length >= 10) cPezzo.sCarico = sSplits[9].Trim();
                if (sSplits.Length >= 11) cPezzo.sScarico = sSplits[10].Trim();
                
                //---------------------
                // campi variabili
                //---------------------
                for (n = 0; n <= cPezzo.sVariabile.GetUpperBound(0); n++)
                {
                    if (sSplits.Length >= 12 + n) cPezzo.sVariabile[n] = sSplits[11 + n].Trim();
                }
                //--------------------------------
                // campi pezzi accodati                        
                //--------------------------------
                if (sSplits.Length >= 12 + n)
                    if (sSplits[12 + n - 1].Trim() != "") cPezzo.bAccodato = Convert.ToBoolean(sSplits[12 + n - 1]);
                //---------------------

                CopiaPezzoLista(-1, ref stPezzoLista2, cPezzo); // -1 perchè non utilizzato

                return true;
            }
            catch (Exception error)
            {
                Cursor.Current = Cursors.Default;
                stErrore stTabErrore;
                stTabErrore.nErrore = 1;
                stTabErrore.sNomeFile = "";
                stTabErrore.sErrore = error.Message;
                //-----------------------
                if (File.Exists(AG_sFileErrori)) swFileErrori = File.AppendText(AG_sFileErrori);
                else swFileErrori = File.CreateText(AG_sFileErrori);
                //-----------------------
                swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stTabErrore.sNomeFile + ";" + stTabErrore.nErrore.ToString() + ";" + stTabErrore.sErrore + ";" + error.StackTrace.ToString());//Gestione Stack Trace
                swFileErrori.Close();

                VisualizzaErrore(error.Message);
            }
            return false;
        }

        /// <summary>
        /// Field 0 is taken as the program. The first non-blank later field is parsed as a double,
        /// rounded to two decimals and stored in sSpessore; any later fields are ignored. Every
        /// other field keeps its Resetta value. With ';' as separator and '.' as decimal separator,
        /// "P1;;3.456" gives program "P1" and sSpessore "3.46". A non-numeric first value throws,
        /// so false is returned and stPezzoLista2 is unchanged.
        /// </summary>
        private bool CampiEtichettaWELRABEX(string sRigaFile, ref stPezzoLista stPezzoLista2)
        {
            string[] sSplits;
            double   dValore;
			stPezzoLista stPezzoLista1; //nuovo pezzo
            int n;

            try
            {
                n = 0;
                dValore = 0;

                sRigaFile = sRigaFile.Trim();
                        
                sSplits = sRigaFile.Split(AG_sSeparatoreCampiEtichetta[0]);

                stPezzoLista1 = new stPezzoLista();
                stPezzoLista1.Resetta();

                // The program is stored without Trim of the field itself; only the whole line was
                // trimmed.
                if (sSplits.Length >= 1) stPezzoLista1.sProgramma = sSplits[0];
                
                if (sSplits.Length >= 2)
                {
                    //perchè un vpezzo appositamente codificato serve per decidere lo spessore -- vedere WELRABEX_GetPezzi
                    for (n = 1; n < sSplits.Length; n++)
                        if (sSplits[n].Trim() != "")
                        {
                            dValore = Convert.ToDouble(sSplits[n].Trim());
                            stPezzoLista1.sSpessore = Convert.ToString(Math.Round(dValore, 2));
                            break; //exit for
                        }
                }

                CopiaPezzoLista(-1, ref stPezzoLista2, stPezzoLista1); // -1 perchè non utilizzato

                return true;
            }
            catch (Exception error)
            {
                Cursor.Current = Cursors.Default;
                stErrore stTabErrore;
                stTabErrore.nErrore = 1;
                stTabErrore.sNomeFile = "";
                stTabErrore.sErrore = error.Message;
                //-----------------------
                if (File.Exists(AG_sFileErrori)) swFileErrori = File.AppendText(AG_sFileErrori);
                else swFileErrori = File.CreateText(AG_sFileErrori);
                //-----------------------
                swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stTabErrore.sNomeFile + ";" + stTabErrore.nErrore.ToString() + ";" + stTabErrore.sErrore + ";" + error.StackTrace.ToString());//Gestione Stack Trace
                swFileErrori.Close();

                VisualizzaErrore(error.Message);
            }
            return false;
        }

        /// <summary>
        /// Field 0 is taken as the program. The first non-blank later field carries a one-letter
        /// code that sets sArea and sMirror, and only that field is examined. An unknown code
        /// leaves both at their Resetta values and still returns true.
        /// </summary>
        private bool CampiEtichettaElnerio(string sRigaFile, ref stPezzoLista stPezzoLista2)
        {
            string[] sSplits;
			stPezzoLista stPezzoLista1; //nuovo pezzo
            int n;

            try
            {
                n = 0;

                sRigaFile = sRigaFile.Trim();
                        
                sSplits = sRigaFile.Split(AG_sSeparatoreCampiEtichetta[0]);

                stPezzoLista1 = new stPezzoLista();
                stPezzoLista1.Resetta();

                if (sSplits.Length >= 1) stPezzoLista1.sProgramma = sSplits[0];
                
                if (sSplits.Length >= 2)
                {
                    for (n = 1; n < sSplits.Length; n++)
                        if (sSplits[n].Trim() != "")
                        {
                            //-------------------------------------------
                            // solo il primo carattere è il flag d'area
                            //-------------------------------------------
                            string sFlagArea = sSplits[n].Substring(0, 1);
                            // The field has at least one character because it is non-blank after
                            // Trim. The field itself is not trimmed, though, so a leading space
                            // becomes the code and matches no case. Matching is case-sensitive.
                            switch (sFlagArea)
                            {
                                case "F":   // frontale ingresso braccio   vedi C1 15/07/2019
                                            stPezzoLista1.sArea = "4";
                                            stPezzoLista1.sMirror = "S";
                                            break;
                                case "S":   // frontale uscita braccio     vedi C1 15/07/2019
                                            stPezzoLista1.sArea = "1"; 
                                            stPezzoLista1.sMirror = "N";
                                            break;
                                case "R":   // retro ingresso braccio
                                            stPezzoLista1.sArea = "6"; 
                                            stPezzoLista1.sMirror = "S";
                                            break;
                                case "P":   // retro uscita braccio
                                            stPezzoLista1.sArea = "3"; 
                                            stPezzoLista1.sMirror = "N";
                                            break;
                                // M and W give the same areas as F and R, but always with sMirror
                                // "N".
                                case "M":   // frontale interruzione chiodi
                                            stPezzoLista1.sArea = "4"; 
                                            stPezzoLista1.sMirror = "N";
                                            break;
                                case "W":   // retro interruzione chiodi
                                            stPezzoLista1.sArea = "6"; 
                                            stPezzoLista1.sMirror = "N";
                                            break;
                            }
                            // The loop stops after the first non-blank field even when its code
                            // matched no case.
                            break; //exit for
                        }
                }

                CopiaPezzoLista(-1, ref stPezzoLista2, stPezzoLista1); // -1 perchè non utilizzato

                return true;
            }
            catch (Exception error)
            {
                Cursor.Current = Cursors.Default;
                stErrore stTabErrore;
                stTabErrore.nErrore = 1;
                stTabErrore.sNomeFile = "";
                stTabErrore.sErrore = error.Message;
                //-----------------------
                if (File.Exists(AG_sFileErrori)) swFileErrori = File.AppendText(AG_sFileErrori);
                else swFileErrori = File.CreateText(AG_sFileErrori);
                //-----------------------
                swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stTabErrore.sNomeFile + ";" + stTabErrore.nErrore.ToString() + ";" + stTabErrore.sErrore + ";" + error.StackTrace.ToString());//Gestione Stack Trace
                swFileErrori.Close();

                VisualizzaErrore(error.Message);
            }
            return false;
        }

        /// <summary>
        /// Treats the whole trimmed label as a program name and checks that the program file
        /// exists. When AG_sDirProgrammi is non-empty the sDirProgrammi argument is the directory;
        /// otherwise sDirFileLista is. Paths are joined by plain concatenation, so the directory
        /// strings need a trailing separator and sEstensione its dot. If the file is missing, false
        /// is returned and stPezzoLista2 is untouched. The ref string arguments are only read.
        /// </summary>
        private bool CampiEtichettaGenesis(string sRigaFile, ref string sDirProgrammi, ref string sDirFileLista, ref string sEstensione, ref stPezzoLista stPezzoLista2)
        {
            try
            {
                sRigaFile = sRigaFile.Trim();
                                        
                stPezzoLista cPezzo; //nuovo pezzo
						cPezzo = new stPezzoLista();
                cPezzo.Resetta();
                //-------------------------------------------
                // controllo la presenza del file programma
                //-------------------------------------------
                bool bTrovato = false;
                string sFilePgm="";
                if (AG_sDirProgrammi != "")
                {
                    if (File.Exists(sDirProgrammi + sRigaFile + sEstensione) == true)
                    {
                        sFilePgm = sDirProgrammi + sRigaFile + sEstensione;
                        cPezzo.sProgramma = sRigaFile;
                        bTrovato = true;
                    }
                }
                else
                {
                    if (File.Exists(sDirFileLista + sRigaFile + sEstensione) == true)
                    {
                        sFilePgm = sDirFileLista + sRigaFile + sEstensione;
                        cPezzo.sProgramma = sRigaFile;
                        bTrovato = true;
                    }
                }
                if (bTrovato == false) return false;
                // Only when AG_nCliente is 5 is the program file read to find sArea; otherwise
                // only sProgramma is set.
                if (AG_nCliente == 5)
                {
                    //-------------------------------------------
                    // ricerca dell'area
                    //-------------------------------------------
                    using (StreamReader sr = new StreamReader(sFilePgm))
                    {
                        // sRigaFile is reused for the program file's lines, since the label text
                        // is not needed once sFilePgm is built.
                        while ((sRigaFile = sr.ReadLine()) != null)
                        {
                            sRigaFile = sRigaFile.Trim();
                            //------------------------------
                            int nPosDa = sRigaFile.IndexOf("PLC_DATA_AREA_NUMBER_CUSTOM_0");
                            // The first line containing the start marker ends the search, whether
                            // or not an area was found in it. The area is the trimmed text between
                            // the start marker and ".SINGLE_VALUE_REAL_OR_INT". For
                            // "PLC_DATA_AREA_NUMBER_CUSTOM_0 7.SINGLE_VALUE_REAL_OR_INT", sArea
                            // becomes "7". nPosA is the first occurrence in the whole line, so if
                            // the end marker appears before the start marker the area stays unset.
                            if (nPosDa >= 0)
                            {
                                int nPosA = sRigaFile.IndexOf(".SINGLE_VALUE_REAL_OR_INT");
                                if (nPosA > nPosDa)
                                {
                                    string sArea = sRigaFile.Substring(nPosDa + "PLC_DATA_AREA_NUMBER_CUSTOM_0".Length, (nPosA - (nPosDa + "PLC_DATA_AREA_NUMBER_CUSTOM_0".Length)));
                                    cPezzo.sArea = sArea.Trim();
                                }
                                break;
                            }
                        }
                    }
                }
                CopiaPezzoLista(-1, ref stPezzoLista2, cPezzo); // -1 perchè non utilizzato
                return true;
            }
            catch (Exception error)
            {
                Cursor.Current = Cursors.Default;
                stErrore stTabErrore;
                stTabErrore.nErrore = 1;
                stTabErrore.sNomeFile = "";
                stTabErrore.sErrore = error.Message;
                //-----------------------
                if (File.Exists(AG_sFileErrori)) swFileErrori = File.AppendText(AG_sFileErrori);
                else swFileErrori = File.CreateText(AG_sFileErrori);
                //-----------------------
                swFileErrori.WriteLine(DateTime.Now.ToString() + ";" + stTabErrore.sNomeFile + ";" + stTabErrore.nErrore.ToString() + ";" + stTabErrore.sErrore + ";" + error.StackTrace.ToString());//Gestione Stack Trace
                swFileErrori.Close();

                VisualizzaErrore(error.Message);
            }
            return false;
        }

        /// <summary>
        /// Acts only when AG_bLettoreUSB is set. It switches the keyboard to the en-US input
        /// language when AG_bLangChanged is false, AG_bCulturaEnUS is true and that language is
        /// installed. Otherwise it restores AG_langCurrent. sender and e are never read, which lets
        /// txtEtichetta_Enter call it with nulls.
        /// </summary>
        private void txtEtichetta_Click(object sender, EventArgs e)
        {
            if (AG_bLettoreUSB == true)
            {
                InputLanguage il = InputLanguage.FromCulture(System.Globalization.CultureInfo.GetCultureInfo("en-US"));

                if ((AG_bLangChanged == false) && (AG_bCulturaEnUS == true) && (InputLanguage.InstalledInputLanguages.IndexOf(il) >= 0))
                {
                    InputLanguage.CurrentInputLanguage = il;
                }
                else
                {
                    InputLanguage.CurrentInputLanguage = AG_langCurrent;
                }
            }
        }

        private void txtEtichetta_Enter(object sender, EventArgs e)
        {
            // Focusing the label box applies the same input-language choice as clicking it.
            if (AG_bLettoreUSB == true) txtEtichetta_Click(null, null);
        }
    }
}
