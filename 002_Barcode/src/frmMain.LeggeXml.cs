/*
 * Keeps the form's AG_ settings fields in step with the XML settings file AG_strFileXml, in one of
 * two modes chosen by strVariabile. With null, each recognised child element of the root is read
 * into its field from its first attribute, and Dispositivo elements are rebuilt into
 * AG_aDispositivi. With an element name, only that element's first attribute is set from its field
 * and the document is saved back. A file that is missing, fails to load or convert, or has no
 * DirTpaini element is replaced by the default FILE_XML copy from AG_sDirEseguibile, a line goes
 * to the warnings or errors log, and bRilegge comes back true.
 */
using System;
using System.IO;
using System.Xml;
using TpaUBQ;

namespace Barcode
{
	public partial class frmMain : System.Windows.Forms.Form
	{
		/// <summary>
		/// A strVariabile that matches no case changes no element. bRilegge stays false on a normal
		/// read or write and is true whenever a fallback path ran, whether or not a default copy
		/// existed to copy over. AG_strFileXml, AG_sDirEseguibile, AG_sFileAvvisi and
		/// AG_sFileErrori must already hold usable paths when this is called.
		/// </summary>
		private void LeggeXml(string strVariabile, out bool bRilegge)////LEGGE E/O SCRIVE I PARAMETRI SU file.xml
		{
			stAvviso stAv;
			stErrore stEr;
			// Set first so the out parameter is assigned on every path, the early return included;
			// only the fallback branches turn it true.
			bRilegge = false;
			string strErrIO;
			XmlDocument xd;
			// True until a DirTpaini element is met; a file without one is treated as incomplete
			// and replaced after the loop.
			bool bDeveRileggereXmlAssoluto;
			
			try
			{
				strErrIO = "";
				// Missing settings file: the default is copied in, but nothing is loaded, so every
				// field keeps its value and a pending write is lost.
				if (File.Exists(AG_strFileXml) == false)
				{
					// Default path: the executable directory, passed through Funzioni.AggiungeSep,
					// with FILE_XML appended; the same three steps are repeated in both later
					// fallbacks.
					string strFileXmlAssoluto = AG_sDirEseguibile;
					Funzioni.AggiungeSep(ref strFileXmlAssoluto);
					strFileXmlAssoluto = strFileXmlAssoluto + FILE_XML;
					// If the default copy is absent too, nothing is copied, yet bRilegge and the
					// warning below still follow.
					if (File.Exists(strFileXmlAssoluto) == true)
					{
						if (File.Exists(AG_strFileXml) == true) 
						{
							File.Delete(AG_strFileXml);
						}
						File.Copy(strFileXmlAssoluto,AG_strFileXml);
					}
					// Tells the caller the file was replaced, since no setting was read from it in
					// this call.
					bRilegge = true;
					stAv.nAvviso = 1;
					stAv.sNomeFile = "";
					// The text found under the key ErrIO is used both for the log line and for the
					// message shown to the user.
					Funzioni.RisorsaStringa("ErrIO", out strErrIO);
					stAv.sAvviso = strErrIO;
					// The warnings log is appended to when it exists and created otherwise, so
					// earlier entries are kept.
					if (File.Exists(AG_sFileAvvisi) == true) 
					{
						swFileAvvisi = File.AppendText(AG_sFileAvvisi);
					}
					else 
					{
						swFileAvvisi = File.CreateText(AG_sFileAvvisi);
					}
					// Tab-separated line: current-culture timestamp, an empty file name, code 1,
					// then the message.
					swFileAvvisi.WriteLine(DateTime.Now.ToString() + Funzioni.CHR_TAB + stAv.sNomeFile + Funzioni.CHR_TAB + stAv.nAvviso.ToString() + Funzioni.CHR_TAB + stAv.sAvviso);
					// Closing flushes the line and releases the log; swFileAvvisi is opened afresh
					// for every warning.
					swFileAvvisi.Close();
					VisualizzaAvviso(strErrIO);
					return;
				}
				xd = new XmlDocument();
				// A file that is not well-formed XML throws here, and the catch replaces it with
				// the default.
				xd.Load(AG_strFileXml);
				XmlElement xRoot = xd.DocumentElement;
				// Assumed incomplete until the loop finds DirTpaini; the DirTpaini case is the
				// only place that clears this.
				bDeveRileggereXmlAssoluto = true;
				// Each read starts the device list anew, so a second read does not add to it.
				if (strVariabile == null) AG_aDispositivi.Clear();
				// Walks the root's direct children in document order. With duplicate names, read
				// mode keeps the last value while write mode updates every copy. Names no case
				// knows are skipped.
				foreach (XmlNode xi in xRoot)
				{
					// Every case uses the first attribute whatever its name; an element with no
					// attributes makes Attributes[0] throw, which ends in the catch and the
					// default copy.
					switch (xi.Name)
					{
						case "ConnAS400":
							if (strVariabile == xi.Name)
							{
								// Only the in-memory document changes here; nothing reaches disk
								// until the save after the loop, and only if DirTpaini was
								// present.
								xi.Attributes[0].Value = AG_sConnAS400;
							}
							else if (strVariabile == null)
							{
								AG_sConnAS400 = xi.Attributes[0].Value;
							}
							break;
						case "Tabella":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sTabella;
							}
							else if (strVariabile == null)
							{
								AG_sTabella = xi.Attributes[0].Value;
							}
							break;
						case "DirFileLista":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sDirFileLista;
							}
							else if (strVariabile == null)
							{
								AG_sDirFileLista = xi.Attributes[0].Value;
							}
							break;
						case "DirTpaini":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sDirTpaini;
							}
							else if (strVariabile == null)
							{
								AG_sDirTpaini = xi.Attributes[0].Value;
							}
							// Cleared in both modes, even when another element is the one being
							// written, so DirTpaini's presence alone decides whether the file
							// counts as complete.
							bDeveRileggereXmlAssoluto = false;
							break;
	                    case "DirProgrammi":
	                        if (strVariabile == xi.Name)
	                        {
	                            xi.Attributes[0].Value = AG_sDirProgrammi;
	                        }
	                        else if (strVariabile == null)
	                        {
	                            AG_sDirProgrammi = xi.Attributes[0].Value;
	                        }
	                        break;
						case "SeparatoreReport":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sSeparatoreReport;
							}
							else if (strVariabile == null)
							{
								AG_sSeparatoreReport = xi.Attributes[0].Value;
							}
							break;
						// The element name differs from its field: SeparatoreCampi is held in
						// AG_sSeparatoreCampiEtichetta.
						case "SeparatoreCampi":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sSeparatoreCampiEtichetta;
							}
							else if (strVariabile == null)
							{
								AG_sSeparatoreCampiEtichetta = xi.Attributes[0].Value;
							}
							break;
						case "TerminatoreEtichetta":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sTerminatoreEtichetta;
							}
							else if (strVariabile == null)
							{
								AG_sTerminatoreEtichetta = xi.Attributes[0].Value;
							}
							break;
						case "SeparatoreCampiTxt":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sSeparatoreCampiTxt;
							}
							else if (strVariabile == null)
							{
								AG_sSeparatoreCampiTxt = xi.Attributes[0].Value;
							}
							break;
						case "LogoTPA":
							if (strVariabile == xi.Name)
							{
								// bool.ToString writes "True" or "False", which Convert.ToBoolean
								// reads back regardless of case; other text such as "1" or "yes"
								// throws FormatException and sends the whole call to the catch.
								xi.Attributes[0].Value = AG_bLogoTPA.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bLogoTPA = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "LogoTop":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bLogoTOP.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bLogoTOP = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "Maximized":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bMaximized.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bMaximized = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "LarghezzaForm":
							if (strVariabile == xi.Name)
							{
								// Numbers round-trip through the current culture; empty or
								// non-numeric text throws FormatException and a value beyond Int32
								// throws OverflowException, both ending in the catch.
								xi.Attributes[0].Value = AG_nLarghezzaForm.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nLarghezzaForm = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "AltezzaForm":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nAltezzaForm.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nAltezzaForm = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						// Stored as Splitter in the file but held in AG_nSplitterDistance.
						case "Splitter":
							if (strVariabile == xi.Name)
							{
                                xi.Attributes[0].Value = AG_nSplitterDistance.ToString();
							}
							else if (strVariabile == null)
							{
                                AG_nSplitterDistance = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						// CaratterePrimo and CaratterePenultimo feed AG_nCarattereIniziale and
						// AG_nCarattereFinale; the Txt variants below follow the same pairing.
						case "CaratterePrimo":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nCarattereIniziale.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nCarattereIniziale = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "CaratterePenultimo":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nCarattereFinale.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nCarattereFinale = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "CaratterePrimoTxt":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nCarattereInizialeTxt.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nCarattereInizialeTxt = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "CaratterePenultimoTxt":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nCarattereFinaleTxt.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nCarattereFinaleTxt = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "Cliente":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nCliente.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nCliente = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "Progressivo":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nProgressivo.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nProgressivo = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "TimeoutStart":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nTimeoutStart.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nTimeoutStart = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "TimeoutSeriale":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nTimeoutSeriale.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nTimeoutSeriale = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "ReadBufferSize":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nReadBufferSize.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nReadBufferSize = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "DiscardNullSeriale":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bDiscardNullSeriale.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bDiscardNullSeriale = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "LettoreUSB":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bLettoreUSB.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bLettoreUSB = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "CulturaEnUS":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bCulturaEnUS.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bCulturaEnUS = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "LinguaPrec":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sLinguaPrec;
							}
							else if (strVariabile == null)
							{
								AG_sLinguaPrec = xi.Attributes[0].Value;
							}
							break;
						case "RS232":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bRS232.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bRS232 = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "AbilSimulaTastiera":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bAbilSimulaTastiera.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bAbilSimulaTastiera = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "SimulaTastiera":
							// In write mode this element is left as it is, even when strVariabile
							// is SimulaTastiera, so this setting is only ever read by this method.
							if (strVariabile != null) 
							{
								break;
							}
							// Stored in the first attribute, as ScriveXml writes it; the Russo
							// child holds the second string.
							AG_sSimulaTastiera = xi.Attributes[0].Value;
							// Only children named Russo count; the value comes from the child's
							// inner text, not an attribute, and with several Russo children the
							// last one wins.
							foreach (XmlNode xx in xi)
							{
								if (xx.Name == "Russo")
								{
									if (strVariabile == xx.Name)
									{
										xx.Attributes[0].Value = AG_sSimulaTastieraRusso;
									}
									else if (strVariabile == null)
									{
										AG_sSimulaTastieraRusso = xx.InnerText;
									}
								}
							}
							break;
						// FileLog is read into AG_sFileBarcodeTxt, not a field named after the
						// element.
						case "FileLog":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sFileBarcodeTxt;
							}
							else if (strVariabile == null)
							{
								AG_sFileBarcodeTxt = xi.Attributes[0].Value;
							}
							break;
						case "FileExcel":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sFileExcel;
							}
							else if (strVariabile == null)
							{
								AG_sFileExcel = xi.Attributes[0].Value;
							}
							break;
						case "FileExcelMacro":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sFileExcelMacro;
							}
							else if (strVariabile == null)
							{
								AG_sFileExcelMacro = xi.Attributes[0].Value;
							}
							break;
						case "FileExcelUpdateLinks":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nFileExcelUpdateLinks.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nFileExcelUpdateLinks = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "FileExcelReadOnly":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bFileExcelReadOnly.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bFileExcelReadOnly = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						// FileExcelConverter holds AG_nFileExcelFormat, while
						// FileExcelConverterType below holds AG_nFileExcelConverter; keep the
						// pairs as they are or existing files load into the wrong fields.
						case "FileExcelConverter":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nFileExcelFormat.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nFileExcelFormat = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "FileExcelPassword":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sFileExcelPassword;
							}
							else if (strVariabile == null)
							{
								AG_sFileExcelPassword = xi.Attributes[0].Value;
							}
							break;
						case "FileExcelWriteResPassword":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sFileExcelWriteResPassword;
							}
							else if (strVariabile == null)
							{
								AG_sFileExcelWriteResPassword = xi.Attributes[0].Value;
							}
							break;
						case "FileExcelIgnoreReadOnlyRecommended":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bFileExcelIgnoreReadOnlyRecommended.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bFileExcelIgnoreReadOnlyRecommended = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "FileExcelOrigin":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sFileExcelOrigin;
							}
							else if (strVariabile == null)
							{
								AG_sFileExcelOrigin = xi.Attributes[0].Value;
							}
							break;
						case "FileExcelDelimiter":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sFileExcelDelimiter;
							}
							else if (strVariabile == null)
							{
								AG_sFileExcelDelimiter = xi.Attributes[0].Value;
							}
							break;						    
						case "FileExcelEditable":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bFileExcelEditable.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bFileExcelEditable = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "FileExcelNotify":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bFileExcelNotify.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bFileExcelNotify = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "FileExcelConverterType":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nFileExcelConverter.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nFileExcelConverter = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "FileExcelAddToMru":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bFileExcelAddToMru.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bFileExcelAddToMru = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "FileExcelLocal":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bFileExcelLocal.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bFileExcelLocal = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "FileExcelCorruptLoad":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sFileExcelCorruptLoad;
							}
							else if (strVariabile == null)
							{
								AG_sFileExcelCorruptLoad = xi.Attributes[0].Value;
							}
							break;
						case "NomeProgrammaStandard":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sNomeProgrammaStandard;
							}
							else if (strVariabile == null)
							{
								AG_sNomeProgrammaStandard = xi.Attributes[0].Value;
							}
							break;
						case "GiorniPulizia":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_nGiorniPulizia.ToString();
							}
							else if (strVariabile == null)
							{
								AG_nGiorniPulizia = Convert.ToInt32(xi.Attributes[0].Value);
							}
							break;
						case "Start":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bStart.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bStart = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "Albatros":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bAlbatros.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bAlbatros = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "Albatros32":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bAlbatros32.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bAlbatros32 = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "TpaEdi32":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bTpaEdi32.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bTpaEdi32 = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "EstensioneDxf":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bEstensioneDxf.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bEstensioneDxf = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "Windows7":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bWindows7.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bWindows7 = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "Wsc":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bWsc.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bWsc = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "CNC2000":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bCNC2000.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bCNC2000 = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "Bkeeper":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bBKeeper.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bBKeeper = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "Genesis":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bGenesis.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bGenesis = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "FinestraChiude":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bFinestraChiude.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bFinestraChiude = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "FileBarcode":
							if (strVariabile == xi.Name)
							{
                                xi.Attributes[0].Value = AG_bFileBarcode.ToString();
							}
							else if (strVariabile == null)
							{
                                AG_bFileBarcode = Convert.ToBoolean(xi.Attributes[0].Value);
							}
					    	break;
						case "FileBarcodeEsisteEtich":
							if (strVariabile == xi.Name)
							{
                                xi.Attributes[0].Value = AG_bFileBarcodeEsisteEtich.ToString();
							}
							else if (strVariabile == null)
							{
                                AG_bFileBarcodeEsisteEtich = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "AccodaListe":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bAccodaListe.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bAccodaListe = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
						case "AlbatrosCmd":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_bAlbatrosCmd.ToString();
							}
							else if (strVariabile == null)
							{
								AG_bAlbatrosCmd = Convert.ToBoolean(xi.Attributes[0].Value);
							}
							break;
				    	// The serial settings from Porta to StopBits are kept as plain strings; no
				    	// parsing or range check happens here, so any text is accepted.
				    	case "Porta":
			                if (strVariabile == xi.Name)
			                {
                                xi.Attributes[0].Value = AG_sPortaSeriale;
							}
							else if (strVariabile == null)
			                {
                                AG_sPortaSeriale = xi.Attributes[0].Value;
			                }
							break;
				    	case "BaudRate":
			                if (strVariabile == xi.Name)
			                {
								xi.Attributes[0].Value = AG_sBaudRateSeriale;
							}
							else if (strVariabile == null)
			                {
								AG_sBaudRateSeriale = xi.Attributes[0].Value;
			                }
							break;
				    	case "Parity":
			                if (strVariabile == xi.Name)
			                {
								xi.Attributes[0].Value = AG_sParitySeriale;
							}
							else if (strVariabile == null)
			                {
								AG_sParitySeriale = xi.Attributes[0].Value;
			                }
							break;
				    	case "DataBits":
			                if (strVariabile == xi.Name)
			                {
								xi.Attributes[0].Value = AG_sDataBitsSeriale;
							}
							else if (strVariabile == null)
			                {
								AG_sDataBitsSeriale = xi.Attributes[0].Value;
			                }
							break;
				    	case "StopBits":
			                if (strVariabile == xi.Name)
			                {
								xi.Attributes[0].Value = AG_sStopBitsSeriale;
							}
							else if (strVariabile == null)
			                {
								AG_sStopBitsSeriale = xi.Attributes[0].Value;
			                }
							break;
				    	case "ApreChiudeSeriale":
			                if (strVariabile == xi.Name)
			                {
								xi.Attributes[0].Value = AG_bApreChiudeSeriale.ToString();
							}
							else if (strVariabile == null)
			                {
								AG_bApreChiudeSeriale = Convert.ToBoolean(xi.Attributes[0].Value);
			                }
							break;
						// Column widths are kept as one string, copied whole with no splitting
						// here.
						case "ColumnsWidth":
							if (strVariabile == xi.Name)
							{
								xi.Attributes[0].Value = AG_sColumnsWidth;
							}
							else if (strVariabile == null)
							{
								AG_sColumnsWidth = xi.Attributes[0].Value;
							}
							break;
					}////switch (xi.Name)
					// Device elements are named Dispositivo0 up to Dispositivo99; higher numbers
					// are never matched. Only the read mode adds them to AG_aDispositivi.
					for (int i = 0 ; i < 100 ; i++)
					{
						// Only read mode adds devices; the name must match exactly, so
						// Dispositivo7 matches at i = 7 while Dispositivo07 or Dispositivo100
						// never do and are skipped.
						if (strVariabile == null && xi.Name == "Dispositivo" + i.ToString())
						{
						   stDispositivo st;
						   st = new stDispositivo();
						   st.Resetta();
						   // The value must split on ";" into at least six tokens:
						   // "3;M1;G2;S4;D9;Motor" gives six and is added with sIndice "3". Five
						   // tokens are skipped with no warning, extra tokens are ignored, and
						   // empty tokens still count.
						   string[] sTokens = xi.Attributes[0].Value.Split(new char []{Convert.ToChar(";")});
						   if (sTokens.Length > 5)
						   {
							   st.sIndice = sTokens[0];
							   st.sMacchina = sTokens[1];
							   st.sGruppo = sTokens[2];
							   st.sSottoGruppo = sTokens[3];
							   st.sDispositivo = sTokens[4];
							   st.sDescrizione = sTokens[5];
							   // List order follows document order, not the number in the element
							   // name, and sIndice comes from the first token rather than that
							   // number.
							   AG_aDispositivi.Add(st);
						   }////if (sTokens.Length > 5)
						   // Ends the index search once the name matched, whether or not the
						   // device was added.
						   break;
					   }
					}////for (int i = 0 ; i < 100 ; i++)
				}////foreach (XmlNode xi in xRoot)
				// Runs after the loop, so in read mode the fields and device list already hold
				// what the incomplete file contained when the default is copied over it.
				if (bDeveRileggereXmlAssoluto == true)
				{
					string strFileXmlAssoluto = AG_sDirEseguibile;
					Funzioni.AggiungeSep(ref strFileXmlAssoluto);
					strFileXmlAssoluto = strFileXmlAssoluto + FILE_XML;
					if (File.Exists(strFileXmlAssoluto) == true)
					{
						if (File.Exists(AG_strFileXml) == true) 
						{
							File.Delete(AG_strFileXml);
						}
						File.Copy(strFileXmlAssoluto,AG_strFileXml);
					}
					// Same warning as the missing-file branch, but with no return; the save below
					// is then skipped because the flag is still true.
					bRilegge = true;
					stAv.nAvviso = 1;
					stAv.sNomeFile = "";
					Funzioni.RisorsaStringa("ErrIO", out strErrIO);
					stAv.sAvviso = strErrIO;
					if (File.Exists(AG_sFileAvvisi) == true) 
					{
						swFileAvvisi = File.AppendText(AG_sFileAvvisi);
					}
					else 
					{
						swFileAvvisi = File.CreateText(AG_sFileAvvisi);
					}
					swFileAvvisi.WriteLine(DateTime.Now.ToString() + Funzioni.CHR_TAB + stAv.sNomeFile + Funzioni.CHR_TAB + stAv.nAvviso.ToString() + Funzioni.CHR_TAB + stAv.sAvviso);
					swFileAvvisi.Close();
					// Shown here and in the missing-file branch; the catch below only logs.
					VisualizzaAvviso(strErrIO);
				}
				// Only the write mode saves, and only after the whole loop, so one call changes at
				// most one element. If no element has that name, the file is saved unchanged. A
				// file just replaced by the default is not saved over.
				if (strVariabile != null && bDeveRileggereXmlAssoluto == false)
				{
					// Writes the whole document back, so every other element is saved with the
					// values it was loaded with.
					xd.Save(AG_strFileXml);
				}
			}////try
			catch(Exception)
			{
				// Reached for any exception in the try: load or parse failure, a missing
				// attribute, a failed conversion or a log-file I/O error. Fields assigned before
				// the failure keep their new values, and the device list may be only partly
				// rebuilt.
				stEr.nErrore = 1;
				stEr.sNomeFile = "";
				strErrIO = "";
				Funzioni.RisorsaStringa("ErrIO", out strErrIO);
				stEr.sErrore = strErrIO;
				// The file calls in this handler are not guarded, so a failure here leaves the
				// method with the exception.
				if (File.Exists(AG_sFileErrori) == true) 
				{
					swFileErrori = File.AppendText(AG_sFileErrori);
				}
				else 
				{
					swFileErrori = File.CreateText(AG_sFileErrori);
				}
				// Same layout as the warning line but with a trailing tab, written to the errors
				// log instead.
				swFileErrori.WriteLine(DateTime.Now.ToString() + Funzioni.CHR_TAB + stEr.sNomeFile + Funzioni.CHR_TAB + stEr.nErrore.ToString() + Funzioni.CHR_TAB + stEr.sErrore + Funzioni.CHR_TAB);
				swFileErrori.Close();
				// The default copy replaces the file here as well, so a settings file that fails
				// to parse is overwritten rather than kept.
				string strFileXmlAssoluto = AG_sDirEseguibile;
				Funzioni.AggiungeSep(ref strFileXmlAssoluto);
				strFileXmlAssoluto = strFileXmlAssoluto + FILE_XML;
				if (File.Exists(strFileXmlAssoluto) == true)
				{
					if (File.Exists(AG_strFileXml) == true) 
					{
						File.Delete(AG_strFileXml);
					}
					File.Copy(strFileXmlAssoluto,AG_strFileXml);
				}
				// Set even when no default copy exists, so the caller always learns that this call
				// failed.
				bRilegge = true;
			}
		}////LEGGE E/O SCRIVE I PARAMETRI SU file.xml
	}
}
