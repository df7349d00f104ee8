/*
 * Collects the helper routines the main form uses. It covers ODBC access to a table: opening a
 * connection, testing for a row by COD_ART, reading or rewriting a row keyed by DATAORA and
 * COMMESSA, and closing. It also has string key parsing, a left-to-right arithmetic evaluator
 * where * and / come before + and -, detection of a math function name that ends at a given index,
 * lookup of localized resource strings, and trailing path separator handling. The ODBC helpers
 * take the connection by ref, so the caller opens it with ApreConnessioneAS400, passes the same
 * object to the lookup or rewrite, and closes it with ChiudeConnessioneAS400. Errors in these
 * helpers are caught and passed to frmMain1.SalvaErrore, so frmMain1 must be assigned before any
 * of them can fail. The constructor gives the creating thread a '.' decimal separator, and the
 * evaluator's number parsing relies on it.
 */
using System;

namespace Barcode
{
    public class FunzioniGlobali
    {
        /// <summary>
        /// Form that receives the errors caught in the ODBC helpers. When it is not null,
        /// RisorsaStringa reads the language code from it instead of from AG_sLingua.
        /// </summary>
        public frmMain frmMain1;
        /// <summary>
        /// Language code that RisorsaStringa uses only while frmMain1 is null. It is compared
        /// against the frmMain.MAR_s constants.
        /// </summary>
        public string AG_sLingua;
        public readonly string C_SEP_EDP = ";";
        public readonly string CHR_TAB = "\t";

        #region metodi inizializzazione
        /// <summary>
        /// Builds the helper and, as a side effect, changes the number format of the calling
        /// thread. Other threads keep their own culture.
        /// </summary>
        public FunzioniGlobali()
        {
            RetDaAltriSoft.ToglieLog_BMP_JPG_Immagini();
            // imposta le informazioni relative all'area a seconda della
            // cultura corrente
            System.Globalization.CultureInfo ci = (System.Globalization.CultureInfo)System.Threading.Thread.CurrentThread.CurrentCulture.Clone();
            ci.NumberFormat.NumberDecimalSeparator = ".";
            ci.NumberFormat.NumberGroupSeparator = "";

            // imposta la cultura per il thread corrente
            System.Threading.Thread.CurrentThread.CurrentCulture = ci;
        }

        #endregion

        #region Lettura File
        /// <summary>
        /// Opens connAS400 and returns true, or logs the error and returns false. With
        /// bSoloApertura false, a new connection is built from sConnAS400 and stored in the
        /// caller's variable through ref. With true, only the existing object is opened, so it must
        /// exist and be closed; a null or already open connection throws, and the catch returns
        /// false.
        /// </summary>
        public bool ApreConnessioneAS400(string sConnAS400, string sTabella, ref System.Data.Odbc.OdbcConnection connAS400, bool bSoloApertura)
        {
            try
            {
                // The new object replaces whatever the caller's variable held, and a connection
                // previously held there is not closed here.
                if (!bSoloApertura) { connAS400 = new System.Data.Odbc.OdbcConnection(sConnAS400); }
                connAS400.Open();
                return true;
            }
            catch (Exception eErrore)
            {
                // Every catch in this class passes 1 and true to SalvaErrore in the same way,
                // together with the exception's message and stack trace.
                frmMain1.SalvaErrore(1, " Problemi apertura connessione AS400 ", eErrore.Message, eErrore.StackTrace.ToString(), true);

            }
            return false;
        }

        /// <summary>
        /// Returns true when at least one row of sTabella has COD_ART equal to sEtichetta. The
        /// connection must already be open.
        /// </summary>
        public bool CercaEtichettaAS400(ref System.Data.Odbc.OdbcConnection connAS400, string sTabella, string sEtichetta, string sStepLav, ref frmMain.stPezzoOrdineAS400 stDBSqlPezzoOrdineAS400)
        {
            try
            {
                // An empty table name returns false before any query is built.
                if (sTabella == "") { return false; }
                System.Data.Odbc.OdbcDataAdapter daAS400;
                // The table name is concatenated into the SQL text, while the key value is bound
                // as a parameter. ODBC parameters are positional, so each '?' is matched by the
                // order of Add, and the '@' names only label them.
                daAS400 = new System.Data.Odbc.OdbcDataAdapter("Select * from " + sTabella + " Where COD_ART=?;", connAS400);
                // A null label is bound as an empty string, which matches only rows whose COD_ART
                // is empty.
                daAS400.SelectCommand.Parameters.AddWithValue("@COD_ART", sEtichetta ?? "");
                System.Data.DataSet dsAS400 = new System.Data.DataSet();
                // Fill names the result table after sTabella, which is why the row count is read
                // back through Tables[sTabella].
                daAS400.Fill(dsAS400, sTabella);
                if (dsAS400.Tables[sTabella].Rows.Count > 0)
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }
            catch (Exception eErrore)
            {
                frmMain1.SalvaErrore(1, " Problemi Ricerca Etichetta AS400 ", eErrore.Message, eErrore.StackTrace.ToString(), true);
            }

            return false;
        }

        // Ricerca per AS400 Renvalin
        public bool CercaAS400Renvalin(ref System.Data.Odbc.OdbcConnection connAS400, string sTabella, string sData, string sCommessa, string sPila, string sOrdine, ref frmMain.stAS400Renvalin stDBSqlAS400Renvalin)
        {
            // Looks up the row with the given DATAORA and COMMESSA and copies its first 73
            // columns, by position, into s1..s73 of the ref struct, then returns true. No match
            // returns false and leaves the struct untouched.
            try
            {
                if (sTabella == "") { return false; }
                System.Data.Odbc.OdbcDataAdapter daAS400;
                // Both key values are bound as parameters, in the order DATAORA then COMMESSA that
                // the '?' marks expect.
                daAS400 = new System.Data.Odbc.OdbcDataAdapter("Select * from " + sTabella + " Where DATAORA=? AND COMMESSA=?;", connAS400);
                daAS400.SelectCommand.Parameters.AddWithValue("@DATAORA", sData ?? "");
                // COMMESSA is parsed as a decimal and bound as a double (the SQLite ODBC driver takes
                // no decimal parameter). A non-numeric or null sCommessa throws here, and the catch
                // reports it as a lookup failure and returns false.
                daAS400.SelectCommand.Parameters.AddWithValue("@COMMESSA", (double)decimal.Parse(sCommessa, System.Globalization.CultureInfo.InvariantCulture));
                System.Data.DataSet dsAS400 = new System.Data.DataSet();
                daAS400.Fill(dsAS400, sTabella);
                // When several rows share the key, only the first row the driver returns is
                // copied.
                if (dsAS400.Tables[sTabella].Rows.Count > 0)
                {
                    System.Data.DataRow drAS400 = dsAS400.Tables[sTabella].Rows[0];
                    // nColonna walks columns 0..72 in step with s1..s73, so the table's column
                    // order decides what lands in each field. Null columns become "" through
                    // ToString, and every value is trimmed. A table with fewer than 73 columns
                    // throws part-way, leaving the earlier fields filled while the catch returns
                    // false.
                    int nColonna = 0;
                    stDBSqlAS400Renvalin.s1 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s2 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s3 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s4 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s5 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s6 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s7 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s8 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s9 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s10 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s11 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s12 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s13 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s14 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s15 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s16 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s17 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s18 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s19 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s20 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s21 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s22 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s23 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s24 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s25 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s26 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s27 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s28 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s29 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s30 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s31 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s32 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s33 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s34 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s35 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s36 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s37 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s38 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s39 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s40 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s41 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s42 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s43 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s44 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s45 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s46 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s47 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s48 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s49 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s50 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s51 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s52 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s53 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s54 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s55 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s56 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s57 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s58 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s59 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s60 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s61 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s62 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s63 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s64 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s65 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s66 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s67 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s68 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s69 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s70 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s71 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s72 = drAS400[nColonna++].ToString().Trim();
                    stDBSqlAS400Renvalin.s73 = drAS400[nColonna++].ToString().Trim();
                    return true;
                }
                else
                {
                    return false;
                }
            }
            catch (Exception eErrore)
            {
                frmMain1.SalvaErrore(1, " Problemi Ricerca Etichetta AS400 ", eErrore.Message, eErrore.StackTrace.ToString(), true);
            }

            return false;
        }

        // Aggiorna per AS400 Renvalin
        public bool AggiornaAS400Renvalin(ref System.Data.Odbc.OdbcConnection connAS400, string sTabella, string sData, string sCommessa, string sPila, string sOrdine, ref frmMain.stAS400Renvalin stDBSqlAS400Renvalin)
        {
            // Rewrites the row keyed by DATAORA and COMMESSA with s1..s73 by deleting it and
            // inserting a new row. It returns true when both statements run. No matching row
            // returns false without writing anything.
            try
            {
                if (sTabella == "") { return false; }
                System.Data.Odbc.OdbcDataAdapter daAS400;
                // The row is read first, so the delete and insert below happen only for a key that
                // exists.
                daAS400 = new System.Data.Odbc.OdbcDataAdapter("Select * from " + sTabella + " Where DATAORA=? AND COMMESSA=?;", connAS400);
                daAS400.SelectCommand.Parameters.AddWithValue("@DATAORA", sData ?? "");
                // The key is bound as in CercaAS400Renvalin. A non-numeric sCommessa throws and
                // returns false before any change is made.
                daAS400.SelectCommand.Parameters.AddWithValue("@COMMESSA", (double)decimal.Parse(sCommessa, System.Globalization.CultureInfo.InvariantCulture));
                System.Data.DataSet dsAS400 = new System.Data.DataSet();
                daAS400.Fill(dsAS400, sTabella);
                if (dsAS400.Tables[sTabella].Rows.Count > 0)
                {
                    // Editing this DataRow in place only prepares the values. The row is marked
                    // deleted further down, so the edited values reach the database through the
                    // insert and not through an update.
                    System.Data.DataRow drAS400 = dsAS400.Tables[sTabella].Rows[0];
                    int nColonna = 0;
                    // Column N-1 receives sN, which mirrors CercaAS400Renvalin's read order. A
                    // struct filled by that method and then edited therefore comes back into the
                    // same columns. A string that the column type can't take throws here, and the
                    // catch returns false before the database is touched.
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s1;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s2;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s3;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s4;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s5;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s6;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s7;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s8;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s9;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s10;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s11;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s12;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s13;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s14;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s15;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s16;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s17;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s18;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s19;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s20;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s21;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s22;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s23;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s24;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s25;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s26;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s27;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s28;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s29;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s30;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s31;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s32;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s33;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s34;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s35;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s36;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s37;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s38;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s39;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s40;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s41;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s42;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s43;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s44;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s45;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s46;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s47;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s48;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s49;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s50;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s51;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s52;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s53;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s54;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s55;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s56;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s57;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s58;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s59;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s60;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s61;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s62;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s63;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s64;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s65;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s66;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s67;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s68;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s69;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s70;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s71;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s72;
                    drAS400[nColonna++] = stDBSqlAS400Renvalin.s73;
                    // Cancella e Riscrive il Record
                    daAS400.DeleteCommand = new System.Data.Odbc.OdbcCommand("DELETE FROM " + sTabella + " Where DATAORA=? AND COMMESSA=?;", connAS400);
                    daAS400.DeleteCommand.Parameters.AddWithValue("@DATAORA", sData ?? "");
                    daAS400.DeleteCommand.Parameters.AddWithValue("@COMMESSA", (double)decimal.Parse(sCommessa, System.Globalization.CultureInfo.InvariantCulture));
                    // The edited values must be copied before Delete. Once the row is marked
                    // deleted its current values can no longer be read, and they are needed for
                    // the new row.
                    object[] aValori = drAS400.ItemArray;
                    dsAS400.Tables[sTabella].Rows[0].Delete();
                    // This first Update sends only the deleted row, and it goes through
                    // DeleteCommand.
                    daAS400.Update(dsAS400, sTabella);
                    // The values kept before Delete go back as a new row, written by this second
                    // Update through the InsertCommand the command builder derives from the select.
                    daAS400.InsertCommand = new System.Data.Odbc.OdbcCommandBuilder(daAS400).GetInsertCommand();
                    dsAS400.Tables[sTabella].Rows.Add(aValori);
                    daAS400.Update(dsAS400, sTabella);
                    return true;
                }
                else
                {
                    return false;
                }
            }
            catch (Exception eErrore)
            {
                frmMain1.SalvaErrore(1, " Problemi Ricerca Etichetta AS400 ", eErrore.Message, eErrore.StackTrace.ToString(), true);
            }

            return false;
        }

        /// <summary>
        /// Closes connAS400, and an error is logged through frmMain1. The result is false on both
        /// paths, so a caller learns of a failure only through SalvaErrore.
        /// </summary>
        public bool ChiudeConnessioneAS400(ref System.Data.Odbc.OdbcConnection connAS400)
        {
            try
            {
                connAS400.Close();
            }
            catch (Exception eErrore)
            {
                frmMain1.SalvaErrore(1, " Problemi chiusura connessione AS400 ", eErrore.Message, eErrore.StackTrace.ToString(), true);
            }
            return false;
        }
        #endregion
        #region Metodi Istruzioni
        /// <summary>
        /// Compares two doubles within a tolerance. Uguale(1.0005, 1.0, 0.001) is true because
        /// 0.0005 &lt; 0.001. The test is strict, so a tolerance of 0 returns false even for equal
        /// values, and a NaN operand also returns false.
        /// </summary>
        public bool Uguale(double dValore, double dUguale, double dRis)
        {
            if (System.Math.Abs(dValore - dUguale) < dRis) return true;
            return false;
        }
        #endregion
        #region Funzioni/Stringhe

        /// <summary>
        /// Tests whether sChiave occurs anywhere in sRigaFile and returns in sChiaveOk the text
        /// from position sChiave.Length on. That cut equals the text after the key when the line
        /// starts with it: "ABC=5" with key "ABC=" gives "5". An empty key is found at 0 and
        /// returns the whole line.
        /// </summary>
        public bool CercaChiave(string sRigaFile, string sChiave, out string sChiaveOk)
        {
            sChiaveOk = "";
            if (sRigaFile.IndexOf(sChiave) == -1)
            {
                return false;
            }
            else
            {
                sChiaveOk = sRigaFile.Substring(sChiave.Length);
                return true;
            }
        }
        /// <summary>
        /// Splits the line around the first occurrence of sChiave. sChiaveOk gets everything after
        /// the key's first character, and sChiaveOk2 gets everything before the key. For example,
        /// "NAME;VALUE" with ";" gives nInd 4, "VALUE" and "NAME". Skipping exactly one character
        /// fits a one-character separator key.
        /// </summary>
        public bool CercaChiave(string sRigaFile, string sChiave, out string sChiaveOk, out string sChiaveOk2)
        {
            sChiaveOk = "";
            sChiaveOk2 = "";
            int nInd = sRigaFile.IndexOf(sChiave);
            if (nInd == -1)
            {
                return false;
            }
            else
            {
                sChiaveOk = sRigaFile.Substring(nInd + 1);
                // When the key is at position 0 there is nothing before it, so sChiaveOk2 stays
                // empty.
                if (nInd >= 1)
                {
                    sChiaveOk2 = sRigaFile.Substring(0, nInd);
                }
                return true;
            }
        }
        /// <summary>
        /// Unlike CercaChiave, only a key at position 0 counts. "P1=10" with key "P1=" gives "10",
        /// while "XP1=10" returns false with sChiaveOk empty.
        /// </summary>
        public bool CercaChiaveInizio(string sRigaFile, string sChiave, out string sChiaveOk)
        {
            sChiaveOk = "";
            if (sRigaFile.IndexOf(sChiave) != 0)
            {
                return false;
            }
            else
            {
                sChiaveOk = sRigaFile.Substring(sChiave.Length);
                return true;
            }
        }

        /// <summary>
        /// Checks whether a function name in sValore ends right before nIndice. If so, it applies
        /// the function to dRisultato, the argument already computed, and returns true with the
        /// value in dRisultatoMath and the matched name's length in nLunFunzMath. Names are tried
        /// in groups that share one length, and each group compares a substring as long as its
        /// first name. The first group that matches stops the search.
        /// </summary>
        public bool CercaFunzioneMatematica(string sValore, int nIndice, double dRisultato, out double dRisultatoMath, out int nLunFunzMath)
        {
            dRisultatoMath = 0;
            nLunFunzMath = 0;
            bool bRisTrov = false;
            // LOGN uses Log10: an argument of 100 gives 2, and 0 gives negative infinity.
            // nLunFunzMath is set whenever the index leaves room, even without a match, and any
            // later group that is checked overwrites it.
            if (nIndice >= frmMain.MA_sLOGN.Length) { if (sValore.Substring(nIndice - frmMain.MA_sLOGN.Length, frmMain.MA_sLOGN.Length) == frmMain.MA_sLOGN) { dRisultatoMath = System.Math.Log10(dRisultato); bRisTrov = true; } nLunFunzMath = frmMain.MA_sLOGN.Length; }

            if (nIndice >= frmMain.MA_sSIN.Length && bRisTrov == false)
            {
                string sOperat = sValore.Substring(nIndice - frmMain.MA_sSIN.Length, frmMain.MA_sSIN.Length);
                // The trigonometric functions work in radians. With dRisultato 0.5 and SIN
                // matched, the result is Math.Sin(0.5), about 0.479.
                if (sOperat == frmMain.MA_sSIN) { dRisultatoMath = System.Math.Sin(dRisultato); bRisTrov = true; };
                if (sOperat == frmMain.MA_sCOS) { dRisultatoMath = System.Math.Cos(dRisultato); bRisTrov = true; };
                if (sOperat == frmMain.MA_sTAN) { dRisultatoMath = System.Math.Tan(dRisultato); bRisTrov = true; };
                if (sOperat == frmMain.MA_sPOW2) { dRisultatoMath = System.Math.Pow(dRisultato, 2); bRisTrov = true; };
                // INT truncates toward zero, so -2.7 gives -2 rather than -3.
                if (sOperat == frmMain.MA_sINT) { dRisultatoMath = System.Math.Truncate(dRisultato); bRisTrov = true; };
                if (sOperat == frmMain.MA_sABS) { dRisultatoMath = System.Math.Abs(dRisultato); bRisTrov = true; };
                // SIN's length serves the whole group, so COS, TAN, POW2, INT and ABS are compared
                // against a substring of that size.
                nLunFunzMath = frmMain.MA_sSIN.Length;
            }
            if (nIndice >= frmMain.MA_sSQRT.Length && bRisTrov == false)
            {
                string sOperat = sValore.Substring(nIndice - frmMain.MA_sSQRT.Length, frmMain.MA_sSQRT.Length);
                if (sOperat == frmMain.MA_sSQRT) { dRisultatoMath = System.Math.Sqrt(dRisultato); bRisTrov = true; };
                // The fractional part keeps the sign of the value: -1.25 gives -0.25.
                if (sOperat == frmMain.MA_sFRAC) { dRisultatoMath = dRisultato - System.Math.Truncate(dRisultato); bRisTrov = true; };
                // SQRT and FRAC are compared against a substring of SQRT's length.
                nLunFunzMath = frmMain.MA_sSQRT.Length;
            }

            if (nIndice >= frmMain.MA_sASIN.Length && bRisTrov == false)
            {
                string sOperat = sValore.Substring(nIndice - frmMain.MA_sASIN.Length, frmMain.MA_sASIN.Length);
                // Asin and Acos return NaN for arguments outside -1..1, and that NaN comes back
                // together with true.
                if (sOperat == frmMain.MA_sASIN) { dRisultatoMath = System.Math.Asin(dRisultato); bRisTrov = true; };
                if (sOperat == frmMain.MA_sACOS) { dRisultatoMath = System.Math.Acos(dRisultato); bRisTrov = true; };
                if (sOperat == frmMain.MA_sATAN) { dRisultatoMath = System.Math.Atan(dRisultato); bRisTrov = true; };
                nLunFunzMath = frmMain.MA_sASIN.Length;
            }

            // With no match the method returns false. dRisultatoMath stays 0, and nLunFunzMath
            // holds the length of the last group whose substring was taken.
            if (!bRisTrov)
            {
                return false;
            }
            return true;
        }
        /// <summary>
        /// Uses the same name matching as CercaFunzioneMatematica, but instead of computing a value
        /// it returns in sFunzione the function's name in another syntax. For example, an MA_sSQRT
        /// match gives "radq" and MA_sPOW2 gives "quadrato". nLunFunzMath is set as in
        /// CercaFunzioneMatematica.
        /// </summary>
        public bool CercaFunzioneMatematicaEdicad(string sValore, int nIndice, out string sFunzione, out int nLunFunzMath)
        {
            sFunzione = "";
            nLunFunzMath = 0;
            bool bRisTrov = false;
            if (nIndice >= frmMain.MA_sLOGN.Length) { if (sValore.Substring(nIndice - frmMain.MA_sLOGN.Length, frmMain.MA_sLOGN.Length) == frmMain.MA_sLOGN) { } nLunFunzMath = frmMain.MA_sLOGN.Length; }

            if (nIndice >= frmMain.MA_sSIN.Length && bRisTrov == false)
            {
                string sOperat = sValore.Substring(nIndice - frmMain.MA_sSIN.Length, frmMain.MA_sSIN.Length);
                if (sOperat == frmMain.MA_sSIN) { sFunzione = "sen"; bRisTrov = true; };
                if (sOperat == frmMain.MA_sCOS) { sFunzione = "cos"; bRisTrov = true; };
                if (sOperat == frmMain.MA_sTAN) { sFunzione = "tan"; bRisTrov = true; };
                if (sOperat == frmMain.MA_sPOW2) { sFunzione = "quadrato"; bRisTrov = true; };
                if (sOperat == frmMain.MA_sINT) { sFunzione = "int"; bRisTrov = true; };
                if (sOperat == frmMain.MA_sABS) { sFunzione = "valabs"; bRisTrov = true; };
                nLunFunzMath = frmMain.MA_sSIN.Length;
            }
            if (nIndice >= frmMain.MA_sSQRT.Length && bRisTrov == false)
            {
                string sOperat = sValore.Substring(nIndice - frmMain.MA_sSQRT.Length, frmMain.MA_sSQRT.Length);
                if (sOperat == frmMain.MA_sSQRT) { sFunzione = "radq"; bRisTrov = true; };
                if (sOperat == frmMain.MA_sFRAC) { sFunzione = "frac"; bRisTrov = true; };
                nLunFunzMath = frmMain.MA_sSQRT.Length;
            }

            if (nIndice >= frmMain.MA_sASIN.Length && bRisTrov == false)
            {
                string sOperat = sValore.Substring(nIndice - frmMain.MA_sASIN.Length, frmMain.MA_sASIN.Length);
                if (sOperat == frmMain.MA_sASIN) { sFunzione = "arcsen"; bRisTrov = true; };
                if (sOperat == frmMain.MA_sACOS) { sFunzione = "arccos"; bRisTrov = true; };
                if (sOperat == frmMain.MA_sATAN) { sFunzione = "arctan"; bRisTrov = true; };
                nLunFunzMath = frmMain.MA_sASIN.Length;
            }

            if (!bRisTrov)
            {
                return false;
            }
            return true;
        }

        public bool CalcolaFunzione(string pstrIso, out double Prisultato)
        {
            string c;
            // Pvolume is the running sum, and poper is the + or - that will join it with the next
            // term. Pvolume1 holds a product or quotient being built while pRitardo is true, and
            // poperprec is the * or / pending inside it. Starting from '+', poper only ever holds
            // + or -, and poperprec holds * or / whenever pRitardo is set.
            double Pvolume = 0;
            double Pvolume1 = 0;
            string poper = "+";
            string poperprec = "+";
            string pnum;
            // pnumero holds the last number read. Each operator acts on it when the operator is
            // reached, so a number is consumed by the operator that follows it.
            double pnumero;
            string pstrisotemp;
            bool pRitardo = false;
            pnumero = 0;
            Prisultato = 0;
            // Leading and trailing blanks are removed once here. Blanks inside the expression are
            // skipped only after a number, by the trim in the number loop.
            pstrisotemp = pstrIso.Trim();
            while (pstrisotemp != "")
            {
                c = pstrisotemp.Substring(0, 1);
                switch (c)
                {
                    case "+":
                    case "-":
                        // A + or - closes a pending product. With "2*3+4", at '+' Pvolume1 becomes
                        // 2*3 = 6, that value is added to Pvolume through poper, and poper takes
                        // the new '+'.
                        if (pRitardo)
                        {
                            if (poperprec == "+" || poperprec == "-")
                            {
                                switch (poperprec)
                                {
                                    case "+":
                                        GestAdd(Pvolume1, pnumero, out Pvolume1);
                                        break;
                                    case "-":
                                        GestSub(Pvolume1, pnumero, out Pvolume1);
                                        break;
                                }
                                poperprec = c;
                            }
                            else
                            {
                                switch (poperprec)
                                {
                                    case "*":
                                        GestMul(Pvolume1, pnumero, out Pvolume1);
                                        break;
                                    case "/":
                                        if (!GestDiv(Pvolume1, pnumero, out Pvolume1))
                                        {
                                            return false;
                                        }
                                        break;
                                }
                                switch (poper)
                                {
                                    case "+":
                                        GestAdd(Pvolume, Pvolume1, out Pvolume);
                                        break;
                                    case "-":
                                        GestSub(Pvolume, Pvolume1, out Pvolume);
                                        break;
                                }
                                pRitardo = false;
                                poper = c;
                            }
                        }
                        else if (poper == "+" || poper == "-")
                        {
                            switch (poper)
                            {
                                case "+":
                                    GestAdd(Pvolume, pnumero, out Pvolume);
                                    break;
                                case "-":
                                    GestSub(Pvolume, pnumero, out Pvolume);
                                    break;
                            }
                            poper = c;
                        }
                        else
                        {
                            Pvolume1 = pnumero;
                            poperprec = c;
                            pRitardo = true;
                        }
                        // Operators are one character long, so the string advances by one.
                        pstrisotemp = pstrisotemp.Substring(1, pstrisotemp.Length - 1);
                        break;
                    case "*":
                    case "/":
                        // A * or / either extends a pending product or starts one. In "8/2/2", the
                        // first '/' parks 8 in Pvolume1 with poperprec '/', the second makes it
                        // 8/2 = 4, and the end gives 4/2 = 2, which is then added to Pvolume.
                        if (pRitardo)
                        {
                            if (poperprec == "*" || poperprec == "/")
                            {
                                switch (poperprec)
                                {
                                    case "*":
                                        GestMul(Pvolume1, pnumero, out Pvolume1);
                                        break;
                                    case "/":
                                        // A zero divisor ends the evaluation with false. "6/0*2"
                                        // stops here, before the rest of the string is read.
                                        if (!GestDiv(Pvolume1, pnumero, out Pvolume1))
                                        {
                                            return false;
                                        }
                                        break;
                                }
                                poperprec = c;
                            }
                            else
                            {
                                switch (poperprec)
                                {
                                    case "+":
                                        GestAdd(Pvolume1, pnumero, out Pvolume1);
                                        break;
                                    case "-":
                                        GestSub(Pvolume1, pnumero, out Pvolume1);
                                        break;
                                }
                                switch (poper)
                                {
                                    case "*":
                                        GestMul(Pvolume, Pvolume1, out Pvolume);
                                        break;
                                    case "/":
                                        if (!GestDiv(Pvolume, pnumero, out Pvolume))
                                        {
                                            return false;
                                        }
                                        break;
                                }
                                pRitardo = false;
                                poper = c;
                            }
                        }
                        else if (poper == "*" || poper == "/")
                        {
                            switch (poper)
                            {
                                case "*":
                                    GestMul(Pvolume, pnumero, out Pvolume);
                                    break;
                                case "/":
                                    if (!GestDiv(Pvolume, pnumero, out Pvolume))
                                    {
                                        return false;
                                    }
                                    break;
                            }
                            poper = c;
                        }
                        else
                        {
                            // The number before the * or / becomes the start of the product. It
                            // stays apart from Pvolume until a + or - or the end of the string
                            // closes it.
                            Pvolume1 = pnumero;
                            poperprec = c;
                            pRitardo = true;
                        }
                        pstrisotemp = pstrisotemp.Substring(1, pstrisotemp.Length - 1);
                        break;
                    case "0":
                    case "1":
                    case "2":
                    case "3":
                    case "4":
                    case "5":
                    case "6":
                    case "7":
                    case "8":
                    case "9":
                    case ".":
                        // Reads a run of digits and dots as one number. The first character is
                        // already in c, and each pass drops the current character and looks at the
                        // next one.
                        pnum = c;
                        while (true)
                        {
                            // When the number is the last thing in the string, the loop empties
                            // the string and stops.
                            if (pstrisotemp.Length > 1)
                            {
                                pstrisotemp = pstrisotemp.Substring(1, pstrisotemp.Length - 1);
                            }
                            else
                            {
                                pstrisotemp = "";
                                break;
                            }
                            c = pstrisotemp.Substring(0, 1);
                            // The first other character ends the number. The remainder is trimmed,
                            // so blanks between a number and the next operator are skipped.
                            if (c != "0" && c != "1" && c != "2" && c != "3" && c != "4" && c != "5" && c != "6" && c != "7" && c != "8" && c != "9" && c != ".") { pstrisotemp = pstrisotemp.Trim(); break; }
                            pnum = pnum + c;
                        }
                        // Conversion uses the thread culture, whose '.' decimal separator is set
                        // by the constructor, so "2.5" gives 2.5. A run like "1.2.3" or a lone "."
                        // throws FormatException, which this method does not catch.
                        pnumero = System.Convert.ToDouble(pnum);
                        break;
                    default:
                        return false;
                }
            }
            // At the end a pending product is closed and then joined to the sum. For "2+3*4", '+'
            // put 2 into Pvolume and '*' parked 3 in Pvolume1 with poperprec '*'. Here Pvolume1
            // becomes 3*4 = 12, and Pvolume becomes 2+12 = 14.
            if (pRitardo)
            {
                switch (poperprec)
                {
                    case "+":
                        GestAdd(Pvolume1, pnumero, out Pvolume1);
                        break;
                    case "-":
                        GestSub(Pvolume1, pnumero, out Pvolume1);
                        break;
                    case "*":
                        GestMul(Pvolume1, pnumero, out Pvolume1);
                        break;
                    case "/":
                        if (!GestDiv(Pvolume1, pnumero, out Pvolume1))
                        {
                            return false;
                        }
                        break;
                }
                switch (poper)
                {
                    case "+":
                        GestAdd(Pvolume, Pvolume1, out Pvolume);
                        break;
                    case "-":
                        GestSub(Pvolume, Pvolume1, out Pvolume);
                        break;
                    case "*":
                        GestMul(Pvolume, Pvolume1, out Pvolume);
                        break;
                    case "/":
                        if (!GestDiv(Pvolume, Pvolume1, out Pvolume))
                        {
                            return false;
                        }
                        break;
                }
            }
            else
            {
                // Without a pending product, the last number is applied with poper. "7" alone
                // gives 0+7 = 7, and an empty expression gives 0+0 = 0.
                switch (poper)
                {
                    case "+":
                        GestAdd(Pvolume, pnumero, out Pvolume);
                        break;
                    case "-":
                        GestSub(Pvolume, pnumero, out Pvolume);
                        break;
                    case "*":
                        GestMul(Pvolume, pnumero, out Pvolume);
                        break;
                    case "/":
                        if (!GestDiv(Pvolume, pnumero, out Pvolume))
                        {
                            return false;
                        }
                        break;
                }
            }
            // Prisultato is set only here, so every false return leaves it at 0.
            Prisultato = Pvolume;
            return true;
        }

        /// <summary>
        /// GestAdd, GestSub and GestMul return true in every case. An overflowing result becomes
        /// infinity rather than failing.
        /// </summary>
        public bool GestAdd(double pOperando1, double pOperando2, out double Prisultato)
        {
            Prisultato = (pOperando1 + pOperando2);
            return true;
        }
        public bool GestSub(double pOperando1, double pOperando2, out double Prisultato)
        {
            Prisultato = (pOperando1 - pOperando2);
            return true;
        }

        public bool GestMul(double pOperando1, double pOperando2, out double Prisultato)
        {
            Prisultato = (pOperando1 * pOperando2);
            return true;
        }

        /// <summary>
        /// A divisor of exactly 0 returns false with the result 0. A tiny nonzero divisor divides
        /// normally.
        /// </summary>
        public bool GestDiv(double pOperando1, double pOperando2, out double Prisultato)
        {
            Prisultato = 0;
            if (pOperando2 == 0)
            {
                return false;
            }
            Prisultato = (pOperando1 / pOperando2);
            return true;
        }

        #endregion
        #region Lingue/MultiLinguismo
        /// <summary>
        /// Replaces every occurrence of sCerca in sMessaggio with sNuovo and returns true. For
        /// example, "File %1" with "%1" and "a.txt" gives "File a.txt". If the message, key or
        /// replacement is empty, or the key doesn't occur, it returns false with sNuovoMessaggio
        /// equal to the original message.
        /// </summary>
        public bool StringaRisorse(string sMessaggio, string sCerca, string sNuovo, string sCerca2, string sNuovo2, string sCerca3, string sNuovo3, out string sNuovoMessaggio)
        {
            sNuovoMessaggio = sMessaggio;
            if (sMessaggio == "" || sCerca == "" || sNuovo == "") { return false; }
            if (sMessaggio.IndexOf(sCerca) >= 0)
            {
                sNuovoMessaggio = sNuovoMessaggio.Replace(sCerca, sNuovo);
                return true;
            }
            return false;
        }

        /// <summary>
        /// Looks up sRisorsa in the resource class of the current language and returns true with
        /// the text. The language is frmMain1.AG_sLingua when the form is set, otherwise this
        /// object's AG_sLingua. The English and British codes share one resource set. An unknown
        /// language or a key missing from that set returns false with "", with no fallback to
        /// another language.
        /// </summary>
        public bool RisorsaStringa(string sRisorsa, out string sRisorsaLingua)
        {
            sRisorsaLingua = "";
            string sLingua = AG_sLingua;
            if (frmMain1 != null)
            {
                sLingua = frmMain1.AG_sLingua;
            }
            if (sLingua == frmMain.MAR_sITA)
            {
                // GetString returns null for a missing key, so each branch looks the key up twice:
                // once to test it and once to fetch it.
                if (Resource_ITA.ResourceManager.GetString(sRisorsa) != null)
                {
                    sRisorsaLingua = Resource_ITA.ResourceManager.GetString(sRisorsa);
                    return true;
                }
            }
            else if (sLingua == frmMain.MAR_sENG || sLingua == frmMain.MAR_sGBR)
            {
                if (Resource_ENG.ResourceManager.GetString(sRisorsa) != null)
                {
                    sRisorsaLingua = Resource_ENG.ResourceManager.GetString(sRisorsa);
                    return true;
                }
            }
            else if (sLingua == frmMain.MAR_sFRA)
            {
                if (Resource_FRA.ResourceManager.GetString(sRisorsa) != null)
                {
                    sRisorsaLingua = Resource_FRA.ResourceManager.GetString(sRisorsa);
                    return true;
                }
            }
            else if (sLingua == frmMain.MAR_sDEU)
            {
                if (Resource_DEU.ResourceManager.GetString(sRisorsa) != null)
                {
                    sRisorsaLingua = Resource_DEU.ResourceManager.GetString(sRisorsa);
                    return true;
                }

            }
            else if (sLingua == frmMain.MAR_sESP)
            {
                if (Resource_ESP.ResourceManager.GetString(sRisorsa) != null)
                {
                    sRisorsaLingua = Resource_ESP.ResourceManager.GetString(sRisorsa);
                    return true;
                }

            }
            else if (sLingua == frmMain.MAR_sCHS)
            {
                if (Resource_CHS.ResourceManager.GetString(sRisorsa) != null)
                {
                    sRisorsaLingua = Resource_CHS.ResourceManager.GetString(sRisorsa);
                    return true;
                }
            }
            else if (sLingua == frmMain.MAR_sRUS)
            {
                if (Resource_RUS.ResourceManager.GetString(sRisorsa) != null)
                {
                    sRisorsaLingua = Resource_RUS.ResourceManager.GetString(sRisorsa);
                    return true;
                }
            }
            return false;
        }
        /// <summary>
        /// Turns the numeric id into a resource key through Protection.StringDecoder.Decode, then
        /// does the same lookup as the string overload.
        /// </summary>
        public bool RisorsaStringa(int nRisorsa, out string sRisorsaLingua)
        {
            return RisorsaStringa(Protection.StringDecoder.Decode(nRisorsa), out sRisorsaLingua);
        }

        /// <summary>
        /// Drops the success flag, so a missing resource comes back as "".
        /// </summary>
        public string RisorsaStringa(int nRisorsa)
        {
            string sRisorsaLingua;
            RisorsaStringa(nRisorsa, out sRisorsaLingua);
            return sRisorsaLingua;
        }
        #endregion
        #region Strings PathNames
        /// <summary>
        /// Appends a backslash unless the path already ends with '\' or '/'. "C:\dir" becomes
        /// "C:\dir\", while "data/" is unchanged. A null path is ignored.
        /// </summary>
        public void AggiungeSep(ref string strPathName)
        {
            if (strPathName == null)
                return;
            int nLen = strPathName.Length;
            int nLastSep = strPathName.LastIndexOf('\\');
            int nLastSep2 = strPathName.LastIndexOf('/');
            // For an empty string both LastIndexOf calls return -1, which equals nLen - 1, so ""
            // is left as it is rather than becoming "\".
            if (nLastSep != nLen - 1 && nLastSep2 != nLen - 1)
            {
                strPathName = strPathName + "\\";
            }
        }

        /// <summary>
        /// Removes only one trailing separator: "C:\dir\\" becomes "C:\dir\". An empty string is
        /// left unchanged.
        /// </summary>
        public void RimuoveSep(ref string strPathName)
        {
            if (strPathName == null)
                return;
            int nLen = strPathName.Length;
            int nLastSep = strPathName.LastIndexOf('\\');
            int nLastSep2 = strPathName.LastIndexOf('/');
            // The nLen > 0 test matters because for "" both indexes are -1, which equals nLen - 1,
            // and Substring(0, -1) would throw.
            if (nLen > 0 && (nLastSep == nLen - 1 || nLastSep2 == nLen - 1))
            {
                strPathName = strPathName.Substring(0, nLen - 1);
            }
        }
        #endregion
    }
}
