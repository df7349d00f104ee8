using System.IO;
using System.Xml;
using System.Windows.Forms;

namespace Barcode
{
    public partial class frmMain : Form
    {
        /// <summary>
        /// Legge dal file attivo xml le informazioni del tipo desiderato.
        /// </summary>
        /// <param name="strVariabile">Nome della variabile tipo di informazione che si deve leggere dal file xml.</param>
        private void LeggeXmlCampi(string strVariabile)
        {
            // Se il file xml non esiste esce subito
            if (!File.Exists(AG_strFileXml)) return;

            // Stringa di uso temporaneo
            string sTmp = "";

            // The whole file is loaded into memory, so that it can be written back in one piece
            // when a single setting is updated.
            XmlDocument doc = new XmlDocument();
            doc.Load(AG_strFileXml);

            // Scorre i nodi del root element
            foreach (XmlNode nodeAttuale in doc.DocumentElement)
            {
                // Only the two named sections are handled. Any other child of the root element is
                // ignored in both the read mode and the update mode.
                switch (nodeAttuale.Name)
                {
                    // Legge dal file xml la descrizione dei campi da leggere nel wsccnc2000
                    case "AG_WsCncCampi":
                        // Se è stata indicata questa variabile ne aggiorna il valore
                        if (strVariabile == nodeAttuale.Name)
                        {
                            // In update mode, only the first attribute of the node is overwritten
                            // with the column widths. This requires the node to have at least one
                            // attribute, and the widths must be stored in the first one. The child
                            // FIELD nodes are not read in this mode.
                            nodeAttuale.Attributes[0].Value = AG_sColumnsWidth;
                        }
                        // Legge i campi qualora la variabile in ingresso sia nulla
                        else if (strVariabile == null)
                        {
                            // Con questo contatore partendo da 0 non mi servono elementi dummy per mandare in corrispondenza 1:1 i campi del database con i campi della stampa 4
                            int ncont = 0;
                            foreach (XmlNode nodo in nodeAttuale)
                            {
                                // Only child nodes whose name is longer than five characters and
                                // starts with "FIELD" (in any case) are read. A node named exactly
                                // "FIELD" is skipped, and so is any other child. Their order in
                                // the file sets the array index, so the array must be large enough
                                // for the number of FIELD nodes.
                                if (nodo.Name.Length > 5 && nodo.Name.Substring(0, 5).ToUpper() == "FIELD")
                                {
                                    // Only runs when the interface language has changed since the
                                    // last save and a previous language is recorded. Only the
                                    // slots at 1, 4, 7 and so on (ncont % 3 == 1) are treated as
                                    // titles to translate. The other slots fall through to the
                                    // plain copy below. A title slot that matches none of the
                                    // known strings keeps the stored text.
                                    if (AG_sLinguaPrec != AG_sLingua && AG_sLinguaPrec != "" && ncont % 3 == 1)
                                    {
                                        AG_aCampiEtichetta[ncont] = nodo.InnerText;
                                        // Effettua conversione lingua per stringa #+COD:E0083,#+COD:E0110
                                        Funzioni.AG_sLingua = AG_sLinguaPrec;
                                        // Each known string is looked up twice. The first lookup
                                        // uses the previous language, to recognise the stored
                                        // text. The second uses the current language, to get the
                                        // replacement. Funzioni.AG_sLingua has to be switched
                                        // before each RisorsaStringa call, because the lookup
                                        // reads that shared setting.
                                        Funzioni.RisorsaStringa("#+COD:E0083", out sTmp);
                                        if (nodo.InnerText == sTmp)
                                        {
                                            // The text matched in the previous language, so the
                                            // slot is replaced with the same resource taken in the
                                            // current language.
                                            Funzioni.AG_sLingua = AG_sLingua;
                                            Funzioni.RisorsaStringa("#+COD:E0083", out sTmp);
                                            AG_aCampiEtichetta[ncont] = sTmp;
                                        }
                                        // The language is set back to the previous one before the
                                        // next comparison. Without this, the next check would
                                        // compare against current-language text. Every check sees
                                        // the original nodo.InnerText, so if several strings
                                        // matched, the last match would win.
                                        Funzioni.AG_sLingua = AG_sLinguaPrec;
                                        Funzioni.RisorsaStringa("#+COD:E0110", out sTmp);
                                        if (nodo.InnerText == sTmp)
                                        {
                                            Funzioni.AG_sLingua = AG_sLingua;
                                            Funzioni.RisorsaStringa("#+COD:E0110", out sTmp);
                                            AG_aCampiEtichetta[ncont] = sTmp;
                                        }
                                        Funzioni.AG_sLingua = AG_sLinguaPrec;
                                        Funzioni.RisorsaStringa("#+COD:E0069", out sTmp);
                                        if (nodo.InnerText == sTmp)
                                        {
                                            Funzioni.AG_sLingua = AG_sLingua;
                                            Funzioni.RisorsaStringa("#+COD:E0069", out sTmp);
                                            AG_aCampiEtichetta[ncont] = sTmp;
                                        }
                                        Funzioni.AG_sLingua = AG_sLinguaPrec;
                                        Funzioni.RisorsaStringa("#+COD:E0223", out sTmp);
                                        if (nodo.InnerText == sTmp)
                                        {
                                            Funzioni.AG_sLingua = AG_sLingua;
                                            Funzioni.RisorsaStringa("#+COD:E0223", out sTmp);
                                            AG_aCampiEtichetta[ncont] = sTmp;
                                        }
                                        Funzioni.AG_sLingua = AG_sLinguaPrec;
                                        Funzioni.RisorsaStringa("#+COD:E0113", out sTmp);
                                        if (nodo.InnerText == sTmp)
                                        {
                                            Funzioni.AG_sLingua = AG_sLingua;
                                            Funzioni.RisorsaStringa("#+COD:E0113", out sTmp);
                                            AG_aCampiEtichetta[ncont] = sTmp;
                                        }
                                        Funzioni.AG_sLingua = AG_sLinguaPrec;
                                        Funzioni.RisorsaStringa("#+COD:E0190", out sTmp);
                                        if (nodo.InnerText == sTmp)
                                        {
                                            Funzioni.AG_sLingua = AG_sLingua;
                                            Funzioni.RisorsaStringa("#+COD:E0190", out sTmp);
                                            AG_aCampiEtichetta[ncont] = sTmp;
                                        }
                                        Funzioni.AG_sLingua = AG_sLinguaPrec;
                                        Funzioni.RisorsaStringa("#+COD:E0011", out sTmp);
                                        if (nodo.InnerText == sTmp)
                                        {
                                            Funzioni.AG_sLingua = AG_sLingua;
                                            Funzioni.RisorsaStringa("#+COD:E0011", out sTmp);
                                            AG_aCampiEtichetta[ncont] = sTmp;
                                        }
                                        Funzioni.AG_sLingua = AG_sLinguaPrec;
                                        Funzioni.RisorsaStringa("#+COD:E0047", out sTmp);
                                        if (nodo.InnerText == sTmp)
                                        {
                                            Funzioni.AG_sLingua = AG_sLingua;
                                            Funzioni.RisorsaStringa("#+COD:E0047", out sTmp);
                                            AG_aCampiEtichetta[ncont] = sTmp;
                                        }
                                        Funzioni.AG_sLingua = AG_sLinguaPrec;
                                        Funzioni.RisorsaStringa("#+COD:E0092", out sTmp);
                                        if (nodo.InnerText == sTmp)
                                        {
                                            Funzioni.AG_sLingua = AG_sLingua;
                                            Funzioni.RisorsaStringa("#+COD:E0092", out sTmp);
                                            AG_aCampiEtichetta[ncont] = sTmp;
                                        }
                                        Funzioni.AG_sLingua = AG_sLinguaPrec;
                                        Funzioni.RisorsaStringa("#+COD:E0193", out sTmp);
                                        if (nodo.InnerText == sTmp)
                                        {
                                            Funzioni.AG_sLingua = AG_sLingua;
                                            Funzioni.RisorsaStringa("#+COD:E0193", out sTmp);
                                            AG_aCampiEtichetta[ncont] = sTmp;
                                        }
                                        Funzioni.AG_sLingua = AG_sLinguaPrec;
                                        Funzioni.RisorsaStringa("#+COD:E0038", out sTmp);
                                        // This check compares only the prefix up to and including
                                        // the first dot. Whatever follows the dot is carried over
                                        // untranslated. For example, "Abc.12" gives nIdx 3, so
                                        // sPre is "Abc." and sPost is "12". The result is the
                                        // translated prefix plus "12".
                                        string sPre = nodo.InnerText;
                                        string sPost = "";
                                        int nIdx = nodo.InnerText.IndexOf(".");
                                        // The nIdx > 0 test means a text with no dot, or with a
                                        // dot only at position 0, is compared whole, and sPost
                                        // stays empty.
                                        if (nIdx > 0)
                                        {
                                            sPre = nodo.InnerText.Substring(0, nIdx + 1);
                                            sPost = nodo.InnerText.Substring(nIdx + 1);
                                        }
                                        if (sPre == sTmp)
                                        {
                                            Funzioni.AG_sLingua = AG_sLingua;
                                            Funzioni.RisorsaStringa("#+COD:E0038", out sTmp);
                                            AG_aCampiEtichetta[ncont] = sTmp + sPost;
                                        }
                                        // The shared setting is left on the current language.
                                        Funzioni.AG_sLingua = AG_sLingua;
                                        // ncont advances whether or not a match was found, so slot
                                        // positions stay aligned with the order of the FIELD
                                        // nodes.
                                        ncont++;
                                    }
                                    else
                                    {
                                        // Slots outside the translation pattern, or all slots when
                                        // the language is unchanged, take the stored text as it
                                        // is. The index is then advanced. Only FIELD nodes consume
                                        // an index.
                                        AG_aCampiEtichetta[ncont++] = nodo.InnerText;
                                    }
                                }
                            }
                        }
                        break;

                    // Legge dal file xml la descrizione dei campi da leggere nel wsccnc2000
                    case "AG_ColonneListerWscCnc2000":
						// Aggiunto il caso in cui io inserisca il nome della variabile che voglio in ingresso e deve 
						// modificarsi anziche cancellarsi velocemente, in questo modo se questo metodo viene impostato 
						// per svolgere solo le funzioni di aggiornamento in caso di modifica, allora posso migliorare l'ampiezza
						// delle colonne quando richiamo solo l'aggiornamento dopo aver aggiunto una gestione dell'aggiornamento
						// di questa variabile con viottatura adeguata nella funzione frmExecute.AG_GestioneRegistroVar
						if (strVariabile == nodeAttuale.Name)
						{
							// Same update rule as for AG_WsCncCampi: the first attribute receives
							// AG_sColumnsWidth, and the fields array is left untouched.
							nodeAttuale.Attributes[0].Value = AG_sColumnsWidth;
						}
						// Legge i campi qualora la variabile in ingresso sia nulla
						else if (strVariabile == null)
						{
							{
								// Con questo contatore partendo da 0 non mi servono elementi dummy per mandare in corrispondenza 1:1 i campi del database con i campi della stampa 4
								int ncont = 0;
								foreach (XmlNode nodo in nodeAttuale)
								{
									// Same filter as the label fields: only children named FIELD
									// plus at least one more character are read.
									if (nodo.Name.Length > 5 && nodo.Name.Substring(0, 5).ToUpper() == "FIELD")
									{
										// Same translation rule as the label fields above, but the
										// results go into AG_aColonneListerWscCnc2000 instead of
										// AG_aCampiEtichetta.
										if (AG_sLinguaPrec != AG_sLingua && AG_sLinguaPrec != "" && ncont % 3 == 1)
										{
											AG_aColonneListerWscCnc2000[ncont] = nodo.InnerText;
											// Effettua conversione lingua per stringa #+COD:E0083,#+COD:E0110
											Funzioni.AG_sLingua = AG_sLinguaPrec;
											Funzioni.RisorsaStringa("#+COD:E0083", out sTmp);
											if (nodo.InnerText == sTmp)
											{
												Funzioni.AG_sLingua = AG_sLingua;
												Funzioni.RisorsaStringa("#+COD:E0083", out sTmp);
												AG_aColonneListerWscCnc2000[ncont] = sTmp;
											}
											Funzioni.AG_sLingua = AG_sLinguaPrec;
											Funzioni.RisorsaStringa("#+COD:E0110", out sTmp);
											if (nodo.InnerText == sTmp)
											{
												Funzioni.AG_sLingua = AG_sLingua;
												Funzioni.RisorsaStringa("#+COD:E0110", out sTmp);
												AG_aColonneListerWscCnc2000[ncont] = sTmp;
											}
											Funzioni.AG_sLingua = AG_sLinguaPrec;
											Funzioni.RisorsaStringa("#+COD:E0069", out sTmp);
											if (nodo.InnerText == sTmp)
											{
												Funzioni.AG_sLingua = AG_sLingua;
												Funzioni.RisorsaStringa("#+COD:E0069", out sTmp);
												AG_aColonneListerWscCnc2000[ncont] = sTmp;
											}
											Funzioni.AG_sLingua = AG_sLinguaPrec;
											Funzioni.RisorsaStringa("#+COD:E0223", out sTmp);
											if (nodo.InnerText == sTmp)
											{
												Funzioni.AG_sLingua = AG_sLingua;
												Funzioni.RisorsaStringa("#+COD:E0223", out sTmp);
												AG_aColonneListerWscCnc2000[ncont] = sTmp;
											}
											Funzioni.AG_sLingua = AG_sLinguaPrec;
											Funzioni.RisorsaStringa("#+COD:E0113", out sTmp);
											if (nodo.InnerText == sTmp)
											{
												Funzioni.AG_sLingua = AG_sLingua;
												Funzioni.RisorsaStringa("#+COD:E0113", out sTmp);
												AG_aColonneListerWscCnc2000[ncont] = sTmp;
											}
											Funzioni.AG_sLingua = AG_sLinguaPrec;
											Funzioni.RisorsaStringa("#+COD:E0190", out sTmp);
											if (nodo.InnerText == sTmp)
											{
												Funzioni.AG_sLingua = AG_sLingua;
												Funzioni.RisorsaStringa("#+COD:E0190", out sTmp);
												AG_aColonneListerWscCnc2000[ncont] = sTmp;
											}
											Funzioni.AG_sLingua = AG_sLinguaPrec;
											Funzioni.RisorsaStringa("#+COD:E0011", out sTmp);
											if (nodo.InnerText == sTmp)
											{
												Funzioni.AG_sLingua = AG_sLingua;
												Funzioni.RisorsaStringa("#+COD:E0011", out sTmp);
												AG_aColonneListerWscCnc2000[ncont] = sTmp;
											}
											Funzioni.AG_sLingua = AG_sLinguaPrec;
											Funzioni.RisorsaStringa("#+COD:E0047", out sTmp);
											if (nodo.InnerText == sTmp)
											{
												Funzioni.AG_sLingua = AG_sLingua;
												Funzioni.RisorsaStringa("#+COD:E0047", out sTmp);
												AG_aColonneListerWscCnc2000[ncont] = sTmp;
											}
											Funzioni.AG_sLingua = AG_sLinguaPrec;
											Funzioni.RisorsaStringa("#+COD:E0092", out sTmp);
											if (nodo.InnerText == sTmp)
											{
												Funzioni.AG_sLingua = AG_sLingua;
												Funzioni.RisorsaStringa("#+COD:E0092", out sTmp);
												AG_aColonneListerWscCnc2000[ncont] = sTmp;
											}
											Funzioni.AG_sLingua = AG_sLinguaPrec;
											Funzioni.RisorsaStringa("#+COD:E0193", out sTmp);
											if (nodo.InnerText == sTmp)
											{
												Funzioni.AG_sLingua = AG_sLingua;
												Funzioni.RisorsaStringa("#+COD:E0193", out sTmp);
												AG_aColonneListerWscCnc2000[ncont] = sTmp;
											}
											Funzioni.AG_sLingua = AG_sLinguaPrec;
											Funzioni.RisorsaStringa("#+COD:E0038", out sTmp);
											string sPre = nodo.InnerText;
											string sPost = "";
											// As above, the first dot splits a translatable prefix
											// from a suffix that is kept unchanged.
											int nIdx = nodo.InnerText.IndexOf(".");
											if (nIdx > 0)
											{
												sPre = nodo.InnerText.Substring(0, nIdx + 1);
												sPost = nodo.InnerText.Substring(nIdx + 1);
											}
											if (sPre == sTmp)
											{
												Funzioni.AG_sLingua = AG_sLingua;
												Funzioni.RisorsaStringa("#+COD:E0038", out sTmp);
												AG_aColonneListerWscCnc2000[ncont] = sTmp + sPost;
											}
											Funzioni.AG_sLingua = AG_sLingua;
											ncont++;
										}
										else
										{
											// Untranslated column titles are copied as stored, in
											// the order of the FIELD nodes.
											AG_aColonneListerWscCnc2000[ncont++] = nodo.InnerText;
										}
									}
								}
							}
						}
						break;
				}
            }

			// Salva le modifiche se ho fatto una variabile specifica
			if (strVariabile != null)
			{
				// The file is saved whenever a variable name was given, even if no section with
				// that name was found. In that case the file is rewritten with unchanged content.
				// In read mode (null), nothing is ever written.
				doc.Save(AG_strFileXml);
			}
		}
	}
}
