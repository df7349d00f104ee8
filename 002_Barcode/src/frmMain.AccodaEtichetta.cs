/*
 * Processes one scanned label from start to finish. If a missing-key condition has lasted at least
 * ten minutes, the label is refused: the event is logged and a message box is shown. Otherwise the
 * label is normalized: the terminator is removed, keyboard mapping is applied if enabled, and
 * AG_nCliente selects the customer-specific field parsing. The program to run is then looked up as
 * a file in directories built from the AG_ settings. A found program is turned into a queue string
 * whose layout depends on AG_bWsc, AG_bCNC2000/AG_bBKeeper or neither, and is handed to
 * AG_Albatros. Each outcome is appended to the notice or error file and shown, and accepted pieces
 * may also be added to AG_aPezziLista and the grid.
 */
using System;
using System.Threading;
using System.IO;

#pragma warning disable CS0168

namespace Barcode
{
    public partial class frmMain : System.Windows.Forms.Form
    {
		/// <summary>
		/// The label arrives as one string and nothing is returned. Outcomes are reported only
		/// through the notice and error files, dialogs, the shared piece list and the grid.
		/// </summary>
		private void AccodaEtichetta(string sEtichetta)
		{
			try
			{
				// AG_bChiaveMancante and AG_dtChiaveMancante are set elsewhere, and labels keep
				// being processed during the first ten minutes. For example, if the key went
				// missing at 9:00, a label at 9:09 proceeds and a label at 9:10 is refused.
				if (AG_bChiaveMancante)
				{
					DateTime dtControllo = DateTime.Now;
					System.TimeSpan iControllo = dtControllo.Subtract(AG_dtChiaveMancante);
					if (iControllo.TotalMinutes>=10)
					{
						string sMsg = "";
						stErrore Errore;
						Errore.nErrore = 1;
						Errore.sNomeFile = "";
						Funzioni.RisorsaStringa(4050,out sMsg);
						Errore.sErrore = sMsg;
						if (File.Exists(AG_sFileErrori))
						{
							swFileErrori = File.AppendText(AG_sFileErrori);
						}
						else
						{
							swFileErrori = File.CreateText(AG_sFileErrori);
						}
						// Each log line holds the current time, the file name field, the numeric
						// code and the message, each followed by '?'. The notice writes further
						// down use the same layout without the final '?', and the catch block
						// appends the stack trace.
						swFileErrori.WriteLine(DateTime.Now.ToString()+"?"+
							Errore.sNomeFile+"?"+
							Errore.nErrore.ToString() + "?" +
							Errore.sErrore + "?");
						swFileErrori.Close();
						System.Windows.Forms.MessageBox.Show(sMsg);
						// Returning here means nothing is parsed or queued for this label while
						// the key stays missing.
						return;
					}
				}

				string sDataCodice = sEtichetta;
				bool bEtikNotFound = false;
				// An empty label is ignored silently, with no notice or error.
				if (""==sDataCodice)
					return; 

				// The terminator setting has two meanings. If it parses as an integer, it is a
				// count of trailing characters to cut: "1" turns "ABC123X" into "ABC123".
				// Otherwise its characters form a set that is trimmed from both ends: ";#" turns
				// "#AB;" into "AB".
				if (""!=AG_sTerminatoreEtichetta)
				{
					// The character array is only used by the Trim branch; the numeric branch
					// ignores it.
					char[] carClTerm = new char [AG_sTerminatoreEtichetta.Length];
					int iLoop;
					for (iLoop=0;iLoop<AG_sTerminatoreEtichetta.Length;iLoop++)
					{
						carClTerm[iLoop]=AG_sTerminatoreEtichetta[iLoop];
					}
					int iCarTerm;
					if (int.TryParse(AG_sTerminatoreEtichetta,out iCarTerm))
					{
						// A count of zero or less leaves the label unchanged. A count larger than
						// the label length makes Substring throw, and the catch block logs it.
						if (iCarTerm>0)
						{
							sDataCodice = sDataCodice.Substring(0,sDataCodice.Length-iCarTerm);
						}
					}
					else
					{
						sDataCodice = sDataCodice.Trim(carClTerm);
					}
				}
			   
				string sLastSalvato = "";
				// Positions are 1-based and inclusive. With start 3 and end 6, "AB1234XY" gives
				// "1234". A negative end drops that many characters from the tail instead: with
				// start 1 and end -2, "1234XY" gives "1234". When start is 0, or the label ends
				// before the start, nothing is extracted and sLastSalvato stays empty, which
				// selects the branches below that test for "".
				if (AG_nCarattereInizialeTxt>0 && sDataCodice.Length>=AG_nCarattereFinaleTxt-AG_nCarattereInizialeTxt && sDataCodice.Length>=AG_nCarattereInizialeTxt-1)
				{
					sLastSalvato = sDataCodice;
					if (AG_nCarattereInizialeTxt>=1)
					{
						sLastSalvato = sLastSalvato.Substring(AG_nCarattereInizialeTxt-1);
					}
					if (AG_nCarattereFinaleTxt>0)
					{
						// The window is cut only when it is shorter than what remains after the
						// start. For example, with start 3 and end 7, "AB12345" leaves "12345" of
						// length 5, which is not shorter than the window of 5, so it is kept
						// whole.
						if (AG_nCarattereFinaleTxt - AG_nCarattereInizialeTxt + 1 > 0 && AG_nCarattereFinaleTxt - AG_nCarattereInizialeTxt + 1 < sLastSalvato.Length)
						{
							sLastSalvato = sLastSalvato.Substring(0, AG_nCarattereFinaleTxt - AG_nCarattereInizialeTxt + 1);
						}
					}
					else if (AG_nCarattereFinaleTxt<0)
					{
						// If the negative end exceeds the remaining length, Substring throws and
						// the error is logged by the catch block.
						sLastSalvato = sLastSalvato.Substring(0,sLastSalvato.Length + AG_nCarattereFinaleTxt);
					}
				}

				string sProgrammaDirectory = AG_sDirProduct;
				Funzioni.AggiungeSep(ref sProgrammaDirectory);
				string sFileListaDirectory = AG_sDirProduct;
				// Only in barcode-file mode with no extracted key do bare label names resolve
				// against AG_sDirFileLista; otherwise AG_sDirProduct is used.
				if (AG_bFileBarcode && sLastSalvato == "")
				{
					sFileListaDirectory = AG_sDirFileLista;
				}
				Funzioni.AggiungeSep(ref sFileListaDirectory);
				string sSubDir = "";
				// sSubDir stays empty when no programs directory is configured. The later checks
				// test AG_sDirProgrammi rather than sSubDir to pick between the two directories.
				if (AG_sDirProgrammi!="")
				{
					sSubDir = AG_sDirProgrammi;
					Funzioni.AggiungeSep(ref sSubDir);
				}

				// sEstensioneFile is appended to program names for the existence checks and the
				// queued path, and it stays empty unless one of the two flags is set. When both
				// flags are set, the DXF value wins because it is assigned second.
				string sEstensioneFile = "";
				string sEstensioneFileWscCnc2000 = "";
				string sMsgType = "";
				if (AG_bTpaEdi32)
				{
					//eliminare l' estensione : [000A]
					sEstensioneFile = Funzioni.RisorsaStringa(4416);
				}
				if (AG_bEstensioneDxf)
				{
					//eliminare l' estensione : [000B]
					sEstensioneFile = Funzioni.RisorsaStringa(4428);
				}
				// The list-mode suffix always gets a value: the first of AG_bWsc, AG_bCNC2000 or
				// AG_bBKeeper that is set picks it, with a default otherwise. It is used only when
				// chkAccodaLista is checked.
				if (AG_bWsc)
				{
					//inserimento del programma : [000C]
					sEstensioneFileWscCnc2000 = Funzioni.RisorsaStringa(4440);
				}
				else if (AG_bCNC2000)
				{
					//inserimento del programma
					sEstensioneFileWscCnc2000 = Funzioni.RisorsaStringa(4456);
				}
				else if (AG_bBKeeper)
				{
					//inserimento del programma
					sEstensioneFileWscCnc2000 = Funzioni.RisorsaStringa(4468);
				}
				else
				{
					//inserimento del programma
					sEstensioneFileWscCnc2000 = Funzioni.RisorsaStringa(4480);
				}
			   
				bool bProgrammaOk = false;
				if (AG_bAbilSimulaTastiera)
				{
					string sEtichettaTastiera;
					// The label is replaced only when StringaTastiera reports success; otherwise
					// the original text is kept.
					if (StringaTastiera(sDataCodice,out sEtichettaTastiera))
					{
						sDataCodice = sEtichettaTastiera;
					}
				}

				//Ripulisco qui per i casi in cui ho Etichette pautrurali

				stPezzoLista Campo = new stPezzoLista(); 
				// Campo is reset before parsing, so any field a parser does not set keeps its
				// reset value into the queue string.
				Campo.Resetta();
                
                // For customers 1 and 2 the parser fills Campo and its sProgramma replaces
                // sDataCodice. All later file lookups and notices therefore use the parsed program
                // name, not the raw label.
                if (AG_nCliente == 1)
                {
                    CampiEtichettaWELRABEX(sDataCodice, ref Campo);
                    sDataCodice = Campo.sProgramma;
                }                    
				else if (AG_nCliente == 2)
                {
                    CampiEtichettaElnerio(sDataCodice, ref Campo);
                    sDataCodice = Campo.sProgramma;
                }
                else if (AG_nCliente == 3)
				{
					// Customer 3 only moves the program directory into a fixed subfolder; the
					// label itself is left unchanged.
					sProgrammaDirectory = AG_sDirProduct;
					Funzioni.AggiungeSep(ref sProgrammaDirectory);
					sProgrammaDirectory+=Funzioni.RisorsaStringa(4492);
					Funzioni.AggiungeSep(ref sProgrammaDirectory);
				}
				else if (AG_nCliente == 4)
				{
					Campo.sEtichetta = sDataCodice;
					// Index 1 of AG_aCampiEtichetta acts as the sign that label fields are
					// configured. An empty entry skips field parsing here and in the default
					// branch.
					if ("" != AG_aCampiEtichetta[1])
					{
						CalcolaCampiEtichetta(sDataCodice, ref Campo);
					}
					LeggeSpessori(ref Campo);
					// The mirror code from parsing is mapped into sVariabile[3] and a normalized
					// sMirror. In each pair of codes, the second sets variable 3 to the 4238 value
					// instead of 4244. The first pair clears the mirror, the second pair sets it
					// to the 4208 value, and any other code gets 4244 with an empty mirror. This
					// step needs sVariabile to have at least four slots.
					if (Campo.sMirror == Funzioni.RisorsaStringa(4502) || Campo.sMirror == Funzioni.RisorsaStringa(4508) )// scarto fronte
					{
						Campo.sVariabile[3] = Funzioni.RisorsaStringa(4244);
						if (Campo.sMirror == Funzioni.RisorsaStringa(4508) )// scarto
						{
							Campo.sVariabile[3] = Funzioni.RisorsaStringa(4238);
						}
						Campo.sMirror = "";
					}
					else if (Campo.sMirror == Funzioni.RisorsaStringa(4214) || Campo.sMirror == Funzioni.RisorsaStringa(4514) )
					{
						Campo.sVariabile[3] = Funzioni.RisorsaStringa(4244);
						if (Campo.sMirror == Funzioni.RisorsaStringa(4514) )// scarto
						{
							Campo.sVariabile[3] = Funzioni.RisorsaStringa(4238);
						}
						Campo.sMirror = Funzioni.RisorsaStringa(4208);
					}
					else
					{
						Campo.sVariabile[3] = Funzioni.RisorsaStringa(4244);
						Campo.sMirror = "";
					}
				}
				else if (AG_nCliente == 5)
				{
					// The Genesis parser receives the directory, subdirectory and extension by
					// ref, so it can change where the program file is searched for.
					CampiEtichettaGenesis(sDataCodice, ref sSubDir, ref sProgrammaDirectory, ref sEstensioneFile, ref Campo);
				}
				else
				{
					Campo.sEtichetta = sDataCodice;
					if ("" != AG_aCampiEtichetta[1])
					{
						if (AG_bGenesis)
						{
							CampiEtichettaGenesis(sDataCodice, ref sSubDir, ref sProgrammaDirectory, ref sEstensioneFile, ref Campo);
						}
						else
						{
							CalcolaCampiEtichetta(sDataCodice, ref Campo);
						}
					}
				}

				// The branches are tested in order: barcode-file mode without an extracted key,
				// customer 3, no label fields configured, an extracted key, list mode, programs
				// subdirectory, and finally the product directory. Only the first one that matches
				// decides bProgrammaOk.
				if (AG_bFileBarcode && sLastSalvato == "")
				{
					// Customer 4, or a barcode-file setup that does not require the label to
					// exist, is accepted at once. Otherwise CercaEtichetta is tried first, then a
					// per-label list file in the program directory read by LeggeLista.
					if (!AG_bFileBarcodeEsisteEtich || AG_nCliente == 4)
					{
						bProgrammaOk = true;
					}
					else if (CercaEtichetta(sDataCodice, ref Campo, false, false))
					{
						bProgrammaOk = true;
					}
					else if (File.Exists(sProgrammaDirectory + sDataCodice + Funzioni.RisorsaStringa(4520)))
					{
						AG_sListaAperta = sProgrammaDirectory + sDataCodice + Funzioni.RisorsaStringa(4520);
						if (LeggeLista(ref Campo))
						{
							bProgrammaOk = true;
						}
					}

					// An accepted piece is still rejected if its program file is missing. In that
					// case bEtikNotFound records that the label matched but the program did not,
					// which makes the notice below name Campo.sProgramma instead of the label.
					if (bProgrammaOk)
					{
						if (Campo.sProgramma == "")
						{
							Campo.sProgramma = sDataCodice;
						}
						if (AG_sDirProgrammi != "")
						{
							if (!File.Exists(sSubDir + Campo.sProgramma + sEstensioneFile)) 
							{
								bEtikNotFound = true;
								bProgrammaOk = false;
							}
						}
						else if (!File.Exists(sProgrammaDirectory + Campo.sProgramma + sEstensioneFile))
						{
							bEtikNotFound = true;
							bProgrammaOk = false;
						}

					}
                }
				else if (AG_nCliente == 3)
				{
					sProgrammaDirectory = AG_sDirProduct;
					Funzioni.AggiungeSep(ref sProgrammaDirectory);
					sProgrammaDirectory+=Funzioni.RisorsaStringa(4492);
					Funzioni.AggiungeSep(ref sProgrammaDirectory);
					if (File.Exists(sProgrammaDirectory + sDataCodice +Funzioni.RisorsaStringa(4456)))
					{
						// Only the last non-blank line survives, because each one overwrites
						// sProgramma: the lines "A", "", "B" give "B". The file is then deleted,
						// so a second scan of the same label finds nothing and is reported as not
						// found.
						foreach (string strLeggiFile in File.ReadLines(sProgrammaDirectory + sDataCodice + Funzioni.RisorsaStringa(4456)))
						{
							if (strLeggiFile.Trim() != "")
							{
								Campo.sProgramma = strLeggiFile.Replace(Funzioni.RisorsaStringa(266), "?");
							}
						}
						File.Delete(sProgrammaDirectory + sDataCodice + Funzioni.RisorsaStringa(4456));
						bProgrammaOk = true;
					}
				}
				else if (AG_aCampiEtichetta[1] == "")
				{
					// With no label fields configured, the raw label is the program name. In list
					// mode the looked-up file name is the 4532 prefix, then the label, then the
					// list suffix.
					if (chkAccodaLista.Checked)
					{
						if (File.Exists(sFileListaDirectory + Funzioni.RisorsaStringa(4532) + sDataCodice + sEstensioneFileWscCnc2000))
						{
							Campo.sProgramma = sDataCodice;
							bProgrammaOk = true;
						}
					}
					else if (AG_sDirProgrammi!="")
					{
						if (File.Exists(sSubDir + sDataCodice + sEstensioneFile))
						{
							Campo.sProgramma = sDataCodice;
							bProgrammaOk = true;
						}
					}
					else if (File.Exists(sFileListaDirectory + sDataCodice + sEstensioneFile))
					{
						Campo.sProgramma = sDataCodice;
						bProgrammaOk = true;
					}
				}
				else if (sLastSalvato != "") 
				{
					// The extracted key names a list file in AG_sDirFileLista. As in the customer
					// 3 branch, the last non-blank line becomes sProgramma, with
					// AG_sSeparatoreCampiTxt replaced by '?'.
					sFileListaDirectory = AG_sDirFileLista;
					Funzioni.AggiungeSep(ref sFileListaDirectory);
					sLastSalvato = sFileListaDirectory + sLastSalvato + Funzioni.RisorsaStringa(4520);
					if (File.Exists(sLastSalvato ))
					{
						foreach (string strLeggiFile in File.ReadLines(sLastSalvato))
						{
							if (strLeggiFile.Trim() != "")
							{
								Campo.sProgramma = strLeggiFile.Replace(AG_sSeparatoreCampiTxt, "?");
							}
						}
						string sEtikNoFormat = sDataCodice;
						// The same windowing rules as for the key apply, using the
						// AG_nCarattereIniziale/Finale pair, except that start 0 is allowed here.
						// Both 0 and 1 keep the label from its first character.
						if (sDataCodice.Length>=AG_nCarattereFinale-AG_nCarattereIniziale && sDataCodice.Length>=AG_nCarattereIniziale-1)
						{
							if (AG_nCarattereIniziale>1)
							{
								sEtikNoFormat = sEtikNoFormat.Substring(AG_nCarattereIniziale-1);
							}
							if (AG_nCarattereFinale>0)
							{
								if (AG_nCarattereFinale-AG_nCarattereIniziale+1>0 && AG_nCarattereFinale-AG_nCarattereIniziale+1 < sEtikNoFormat.Length)
								{
									sEtikNoFormat = sEtikNoFormat.Substring(0,AG_nCarattereFinale-AG_nCarattereIniziale+1);
								}
							}
							else if (AG_nCarattereFinale<0)
							{
								sEtikNoFormat = sEtikNoFormat.Substring(0,sEtikNoFormat.Length + AG_nCarattereFinale);
							}
						}

						// The piece is accepted only if CercaProgrammaLista finds the trimmed
						// label in that list file.
						if (CercaProgrammaLista(sLastSalvato,sEtikNoFormat, ref Campo))
						{
							bProgrammaOk = true;
						}
					}
				}
				else if (chkAccodaLista.Checked)
				{
					// These last three branches rely on Campo.sProgramma set by a parser. If it
					// was left empty, the checked path is just the directory plus the suffix.
					if (File.Exists(sFileListaDirectory + Funzioni.RisorsaStringa(4532) + Campo.sProgramma + sEstensioneFileWscCnc2000))
					{
						bProgrammaOk = true;
					}
				}
				else if (AG_sDirProgrammi != "" ) 
				{
					if (File.Exists(sSubDir + Campo.sProgramma + sEstensioneFile)) 
					{
						bProgrammaOk = true;
					}
				}
				else if (File.Exists(sFileListaDirectory + Campo.sProgramma + sEstensioneFile)) 
				{
					bProgrammaOk = true;
				}

				if (bProgrammaOk)
				{
					if (AG_bWsc)
					{
						string sAccoda = "";
						// In list mode only the program name with the list suffix is queued. When
						// AG_aColonneListerWscCnc2000[1] is empty, a fixed layout is built
						// instead; otherwise CalcolaColonne builds the string from the column
						// configuration.
						if (chkAccodaLista.Checked)
						{
							sAccoda = Campo.sProgramma + sEstensioneFileWscCnc2000;
						}
						else if (AG_aColonneListerWscCnc2000[1] == "")
						{
							string sVariabili = "";
							int iCiclo;
							// The loop runs up to and including the upper bound, so every variable
							// slot is emitted, empty ones included. Each slot is prefixed by the
							// 4544 text and followed by '?'.
							for (iCiclo=0;iCiclo<=Campo.sVariabile.GetUpperBound(0);iCiclo++)
							{
								sVariabili = sVariabili + Funzioni.RisorsaStringa(4544) + Campo.sVariabile[iCiclo]+"?";
							}

							if (AG_sDirProgrammi != "")
							{
								sAccoda = Funzioni.RisorsaStringa(4558) + sSubDir + Campo.sProgramma + sEstensioneFile + Funzioni.RisorsaStringa(4572) + Campo.sCommento + Funzioni.RisorsaStringa(4588) + Campo.sRipetizioni + Funzioni.RisorsaStringa(4604) + Campo.sMirror + Funzioni.RisorsaStringa(4620) + Campo.sLunghezza +Funzioni.RisorsaStringa(4636) +Campo.sAltezza + Funzioni.RisorsaStringa(4652) + Campo.sSpessore + "?"+sVariabili;
							}
							else
							{
								sAccoda = Funzioni.RisorsaStringa(4558) + Campo.sProgramma + sEstensioneFile + Funzioni.RisorsaStringa(4572) + Campo.sCommento + Funzioni.RisorsaStringa(4588) + Campo.sRipetizioni + Funzioni.RisorsaStringa(4604) + Campo.sMirror + Funzioni.RisorsaStringa(4620) + Campo.sLunghezza +Funzioni.RisorsaStringa(4636) +Campo.sAltezza + Funzioni.RisorsaStringa(4652) + Campo.sSpessore + "?"+sVariabili;
							}
						}
						else
						{
							CalcolaColonne(out sAccoda,sEstensioneFile,ref Campo);
						}

						// The board list is fetched from GetWSCExeList only once and cached in
						// AG_nCncBoardList; the flag is then cleared so later labels reuse it. The
						// CNC2000 and standard paths pass 0 instead.
						if (AG_bApreLista) 
						{
							AG_nCncBoardList = AG_Albatros.GetWSCExeList();
							AG_bApreLista = false;
						}
						if (chkAccodaLista.Checked)
						{
							// In the WSC path a return of 0 means rejection, logged as notice code
							// 2. Any other value is treated as queued.
							if (AG_Albatros.AccodaLista(sAccoda,AG_nCncBoardList)==0)
							{
							    stAvviso Avviso;
							    Avviso.nAvviso = 2;
							    Avviso.sNomeFile = "";
							    Funzioni.RisorsaStringa(4668,out sMsgType);
							    // The notice text is the 4668 prefix, the label, the report
							    // separator, the queued string with each '?' replaced by that
							    // separator, and the 0 resource.
							    sMsgType = sMsgType + Campo.sEtichetta + AG_sSeparatoreReport;
							    sMsgType = sMsgType + sAccoda.Replace("?",AG_sSeparatoreReport) + Funzioni.RisorsaStringa(0)+"";
							    Avviso.sAvviso = sMsgType;
							    if (File.Exists(AG_sFileAvvisi)) 
							    {
								    swFileAvvisi = File.AppendText(AG_sFileAvvisi);
							    }
							    else
							    {					
								    swFileAvvisi = File.CreateText(AG_sFileAvvisi);
							    }
							    swFileAvvisi.WriteLine(DateTime.Now.ToString()+"?"+
								    Avviso.sNomeFile+"?"+
								    Avviso.nAvviso.ToString() + "?" +
								    Avviso.sAvviso);
							    swFileAvvisi.Close();
							    VisualizzaAvviso(sMsgType);
							}
							else
							{
								bool bOkAging = true;
								// The fourth argument of CercaEtichetta is true here, unlike the
								// lookup above. A failed check skips only the device setting; the
								// start call below still runs.
								if (AG_bFileBarcode && AG_bFileBarcodeEsisteEtich && !CercaEtichetta(sDataCodice,ref Campo,false,true) )
								{
									bOkAging = false;
								}
								if (bOkAging)
								{
									if (AG_bAlbatros)
									{
										int iAng;
										// Only the first device whose upper-cased description
										// equals the 4694 text is set, to 1. AG_bOkAlbatrosDisp
										// keeps the last call result and is overwritten by Inizia
										// when AG_bStart is set.
										for (iAng=0;iAng<AG_aDispositivi.Count;iAng++)
										{
											stDispositivo Disp;
											Disp = (stDispositivo)AG_aDispositivi[iAng];
											int nDispositivo = Convert.ToInt32(Disp.sIndice);
											if (Disp.sDescrizione.ToUpper()==Funzioni.RisorsaStringa(4694))
											{
												AG_bOkAlbatrosDisp = AG_Albatros.SettaDispositivo(nDispositivo,1);
												break;
											}
										}
									}
								}
						
								if (AG_bStart)
								{
									AG_bOkAlbatrosDisp = AG_Albatros.Inizia();
								}

								// The piece is recorded locally only in barcode-file mode without
								// the existence requirement. The grid is resized through Invoke to
								// count+1 rows and its current cell moved to the new last index:
								// with 3 pieces after the Add, the grid gets 4 rows and row 2
								// becomes current. SalvaLista then saves the list.
								if (AG_bFileBarcode && !AG_bFileBarcodeEsisteEtich)
								{
									Campo.sDataAccodamento = DateTime.Now.ToString();
									Campo.bAccodato = true;
									AG_aPezziLista.Add(Campo);
									int nItems = AG_aPezziLista.Count;
									grdLista.Invoke(new delGrdLista(SetGrdLista), nItems + 1 );
									if (nItems > 0)
									{
										grdLista.Invoke(new delGrdListaCurCell(SetGrdListaCurCell), nItems-1);
									}
									AG_nProgressivo++;
									SalvaLista();
								}
							}
						}
						else if (AG_Albatros.Accoda(sAccoda,AG_nCncBoardList)==0)
						{
							stAvviso Avviso;
							Avviso.nAvviso = 2;
							Avviso.sNomeFile = "";
							Funzioni.RisorsaStringa(4668,out sMsgType);
							sMsgType = sMsgType + Campo.sEtichetta + AG_sSeparatoreReport;
							sMsgType = sMsgType + sAccoda.Replace("?",AG_sSeparatoreReport) + Funzioni.RisorsaStringa(0)+"";
							Avviso.sAvviso = sMsgType;
							if (File.Exists(AG_sFileAvvisi)) 
							{
								swFileAvvisi = File.AppendText(AG_sFileAvvisi);
							}
							else
							{					
								swFileAvvisi = File.CreateText(AG_sFileAvvisi);
							}
							swFileAvvisi.WriteLine(DateTime.Now.ToString()+"?"+
								Avviso.sNomeFile+"?"+
								Avviso.nAvviso.ToString() + "?" +
								Avviso.sAvviso);
							swFileAvvisi.Close();
							VisualizzaAvviso(sMsgType);
						}
						else
						{
							bool bOkAging = true;
							if (AG_bFileBarcode && AG_bFileBarcodeEsisteEtich && !CercaEtichetta(sDataCodice,ref Campo,false,true) )
							{
								bOkAging = false;
							}
							if (bOkAging)
							{
								if (AG_bAlbatros)
								{
									int iAng;
									for (iAng=0;iAng<AG_aDispositivi.Count;iAng++)
									{
										stDispositivo Disp;
										Disp = (stDispositivo)AG_aDispositivi[iAng];
										int nDispositivo = Convert.ToInt32(Disp.sIndice);
										if (Disp.sDescrizione.ToUpper()==Funzioni.RisorsaStringa(4694))
										{
											AG_bOkAlbatrosDisp = AG_Albatros.SettaDispositivo(nDispositivo,1);
											break;
										}
									}
								}
							}
						
							if (AG_bStart)
							{
								AG_bOkAlbatrosDisp = AG_Albatros.Inizia();
							}

							if (AG_bFileBarcode && !AG_bFileBarcodeEsisteEtich)
							{
								Campo.sDataAccodamento = DateTime.Now.ToString();
								Campo.bAccodato = true;
								AG_aPezziLista.Add(Campo);
								int nItems = AG_aPezziLista.Count;
								grdLista.Invoke(new delGrdLista(SetGrdLista), nItems + 1 );
								if (nItems > 0)
								{
									grdLista.Invoke(new delGrdListaCurCell(SetGrdListaCurCell), nItems-1);
								}
								AG_nProgressivo++;
								SalvaLista();
							}
						}
					}
					else if (AG_bCNC2000 || AG_bBKeeper)//CNC2000
					{

						//Il file esiste segna a lettura l'operatore di una variante
						//posizione sul file exec.lst

						string sAccoda = "";
                        // Customer 3 queues the program text read from the per-label file as it
                        // is, with its '?' replacements.
                        if (AG_nCliente == 3)
						{
							sAccoda = Campo.sProgramma;
						}
						// INIZIO LAVORAZIONE CNC2000 CON FORMATO STANDARD
						else if (chkAccodaLista.Checked)
						{
							sAccoda = Campo.sProgramma + sEstensioneFileWscCnc2000;
						}
						else if (AG_aColonneListerWscCnc2000[1] == "")
						{
							string sVariabili = "";
							int iCiclo;
							int j = 3;
							// Variables are numbered from 3 in the form " 0,n,value?": the values
							// "10" and "20" give " 0,3,10? 0,4,20?".
							for (iCiclo = 0;iCiclo<=Campo.sVariabile.GetUpperBound(0);iCiclo++)
							{
								sVariabili = sVariabili + " 0," + j.ToString() + "," +Campo.sVariabile[iCiclo]+"?";
								j++;
							}
							if (AG_sDirProgrammi!="")
							{
								sAccoda = sSubDir + Campo.sProgramma+sEstensioneFile +"?"+ Campo.sCommento+ "?"+ Campo.sMirror +Funzioni.RisorsaStringa(4724) + Campo.sLunghezza + "?"+ Campo.sAltezza +"?"+ Campo.sSpessore +Funzioni.RisorsaStringa(4762)+sVariabili;
							}
							else
							{
								sAccoda = Campo.sProgramma+sEstensioneFile +"?"+ Campo.sCommento+ "?"+ Campo.sMirror +Funzioni.RisorsaStringa(4724) + Campo.sLunghezza + "?"+ Campo.sAltezza +"?"+ Campo.sSpessore +Funzioni.RisorsaStringa(4762)+sVariabili;
							}
						}
						else
						{
							CalcolaColonne(out sAccoda,sEstensioneFile,ref Campo);
						}

						int ritorno = 0;
						// While the call returns -1, the code waits 250 ms, logs and shows notice
						// code 3 with that value, and calls again. There is no retry limit, and
						// this thread stays blocked until another value comes back.
						do
						{
							if (chkAccodaLista.Checked)
							{
								ritorno = AG_Albatros.AccodaLista(sAccoda,0);
							}
							else
							{
								ritorno = AG_Albatros.Accoda(sAccoda,0);
							}
							if (ritorno == -1)
							{
								Thread.Sleep(250);

								stAvviso Avviso;
								Avviso.nAvviso = 3;
								Avviso.sNomeFile = "";
								sMsgType = "";
								//report informativo sulle variabili non trovate : [0011]
								if (AG_bCNC2000)
								{
									Funzioni.RisorsaStringa(4822,out sMsgType);
								}
								else if (AG_bBKeeper)
								{
									Funzioni.RisorsaStringa(4848,out sMsgType);
								}
								sMsgType = sMsgType + ritorno.ToString()+ AG_sSeparatoreReport;
								sMsgType = sMsgType + Campo.sEtichetta + AG_sSeparatoreReport;
								sMsgType = sMsgType + sAccoda.Replace("?",AG_sSeparatoreReport) + Funzioni.RisorsaStringa(0)+"";
								Avviso.sAvviso = sMsgType;
								if (File.Exists(AG_sFileAvvisi)) 
								{
									swFileAvvisi = File.AppendText(AG_sFileAvvisi);
								}
								else
								{					
									swFileAvvisi = File.CreateText(AG_sFileAvvisi);
								}
								swFileAvvisi.WriteLine(DateTime.Now.ToString()+"?"+
									Avviso.sNomeFile+"?"+
									Avviso.nAvviso.ToString() + "?" +
									Avviso.sAvviso); 
								swFileAvvisi.Close();
								VisualizzaAvviso(sMsgType);
							}
						} while(ritorno==-1);
						// Only a return of 2 counts as success on this path. Any other value, 0
						// included, is logged as notice code 3.
						if (ritorno!=2)
						{
							stAvviso Avviso;
							Avviso.nAvviso = 3;
							Avviso.sNomeFile = "";
							sMsgType = "";
							//report informativo sulle variabili non trovate : [0011]
							if (AG_bCNC2000)
							{
								Funzioni.RisorsaStringa(4822,out sMsgType);
							}
							else if (AG_bBKeeper)
							{
								Funzioni.RisorsaStringa(4848,out sMsgType);
							}
							sMsgType = sMsgType + ritorno.ToString()+ AG_sSeparatoreReport;
							sMsgType = sMsgType + Campo.sEtichetta + AG_sSeparatoreReport;
							sMsgType = sMsgType + sAccoda.Replace("?",AG_sSeparatoreReport) + Funzioni.RisorsaStringa(0)+"";
							Avviso.sAvviso = sMsgType;
							if (File.Exists(AG_sFileAvvisi)) 
							{
								swFileAvvisi = File.AppendText(AG_sFileAvvisi);
							}
							else
							{					
								swFileAvvisi = File.CreateText(AG_sFileAvvisi);
							}
							swFileAvvisi.WriteLine(DateTime.Now.ToString()+"?"+
								Avviso.sNomeFile+"?"+
								Avviso.nAvviso.ToString() + "?" +
								Avviso.sAvviso); 
							swFileAvvisi.Close();
							VisualizzaAvviso(sMsgType);

						}
						else
						{
							bool bOkAging = true;
							if (AG_bFileBarcode && AG_bFileBarcodeEsisteEtich && !CercaEtichetta(sDataCodice,ref Campo,false,true) )
							{
								bOkAging = false;
							}
							// Customer 4 always sets device 2, whatever the result of the
							// CercaEtichetta check: 1 when the mirror was normalized to the 4208
							// value above, 0 otherwise.
							if (AG_nCliente == 4)
							{
								if (Campo.sMirror == Funzioni.RisorsaStringa(4208) )// scarto
								{
									AG_bOkAlbatrosDisp = AG_Albatros.SettaDispositivo(2,1);
								}
								else
								{
									AG_bOkAlbatrosDisp = AG_Albatros.SettaDispositivo(2,0);
								}
							}
							if (bOkAging)
							{
								if (AG_bAlbatros)
								{
									int iAng;
									for (iAng=0;iAng<AG_aDispositivi.Count;iAng++)
									{
										stDispositivo Disp;
										Disp = (stDispositivo)AG_aDispositivi[iAng];
										int nDispositivo = Convert.ToInt32(Disp.sIndice);
										if (Disp.sDescrizione.ToUpper()==Funzioni.RisorsaStringa(4694))
										{
											if (AG_nCliente == 4)
											{
												AG_bOkAlbatrosDisp = AG_Albatros.SettaDispositivoDouble(nDispositivo,Convert.ToDouble(Campo.sAltezza));
											}
											else
											{
												AG_bOkAlbatrosDisp = AG_Albatros.SettaDispositivo(nDispositivo,1);
											}
											break;
										}
									}
								}
							}
						
							if (AG_bStart)
							{
								AG_bOkAlbatrosDisp = AG_Albatros.Inizia();
							}

							// Customer 4 pieces are always added to the local list, even outside
							// barcode-file mode.
							if ((AG_bFileBarcode && !AG_bFileBarcodeEsisteEtich) || AG_nCliente == 4)
							{
								Campo.sDataAccodamento = DateTime.Now.ToString();
								Campo.bAccodato = true;
								AG_aPezziLista.Add(Campo);
								int nItems = AG_aPezziLista.Count;
								grdLista.Invoke(new delGrdLista(SetGrdLista), nItems + 1 );
								if (nItems > 0)
								{
									grdLista.Invoke(new delGrdListaCurCell(SetGrdListaCurCell), nItems-1);
								}
								AG_nProgressivo++;
								SalvaLista();
							}
						}
					}
					else //standard
					{
						// The standard layout orders its fields as program, comment, length,
						// height, thickness and mirror, then the 4874 text and the variables, each
						// followed by '?'. This order differs from the WSC and CNC2000 layouts.
						string sAccoda;
						if (chkAccodaLista.Checked)
						{
							sAccoda = Campo.sProgramma+sEstensioneFileWscCnc2000;
						}
						else if (AG_aColonneListerWscCnc2000[1] == "")
						{
							string sVariabili = "";
							int iCiclo;
							for (iCiclo = 0;iCiclo<=Campo.sVariabile.GetUpperBound(0);iCiclo++)
							{
								sVariabili = sVariabili + Campo.sVariabile[iCiclo]+"?";
							}
							if (AG_sDirProgrammi!="")
							{
								sAccoda = sSubDir + Campo.sProgramma+sEstensioneFile +"?"+ Campo.sCommento+ "?"+ Campo.sLunghezza +"?"+ Campo.sAltezza+ "?"+ Campo.sSpessore+ "?"+ Campo.sMirror +Funzioni.RisorsaStringa(4874)+sVariabili;
							}
							else
							{
								sAccoda = Campo.sProgramma+sEstensioneFile +"?"+ Campo.sCommento+ "?"+ Campo.sLunghezza +"?"+ Campo.sAltezza+ "?"+ Campo.sSpessore+ "?"+ Campo.sMirror +Funzioni.RisorsaStringa(4874)+sVariabili;
							}
						}
						else
						{
							CalcolaColonne(out sAccoda,sEstensioneFile,ref Campo);
						}

						int ritorno = 0;
						if (chkAccodaLista.Checked)
						{
							ritorno = AG_Albatros.AccodaLista(sAccoda,0);
						}
						else
						{
							ritorno = AG_Albatros.Accoda(sAccoda,0);
						}
						// On this path 0 means rejection and is logged as notice code 4; any other
						// value is treated as queued.
						if (ritorno==0)
						{
							stAvviso Avviso;
							Avviso.nAvviso = 4;
							Avviso.sNomeFile = "";
							Funzioni.RisorsaStringa(4896,out sMsgType);
							sMsgType = sMsgType + Campo.sEtichetta + AG_sSeparatoreReport;
							sMsgType = sMsgType + sAccoda.Replace("?",AG_sSeparatoreReport) + Funzioni.RisorsaStringa(0)+"";
							Avviso.sAvviso = sMsgType;
							if (File.Exists(AG_sFileAvvisi)) 
							{
								swFileAvvisi = File.AppendText(AG_sFileAvvisi);
							}
							else
							{					
								swFileAvvisi = File.CreateText(AG_sFileAvvisi);
							}
							swFileAvvisi.WriteLine(DateTime.Now.ToString()+"?"+
								Avviso.sNomeFile+"?"+
								Avviso.nAvviso.ToString() + "?" +
								Avviso.sAvviso); 
							swFileAvvisi.Close();
							VisualizzaAvviso(sMsgType);
						}
						else
						{
							bool bOkAging = true;
							if (AG_bFileBarcode && AG_bFileBarcodeEsisteEtich && !CercaEtichetta(sDataCodice,ref Campo,false,true) )
							{
								bOkAging = false;
							}
							if (bOkAging)
							{
								if (AG_bAlbatros)
								{
									int iAng;
									for (iAng=0;iAng<AG_aDispositivi.Count;iAng++)
									{
										stDispositivo Disp;
										Disp = (stDispositivo)AG_aDispositivi[iAng];
										int nDispositivo = Convert.ToInt32(Disp.sIndice);
										if (Disp.sDescrizione.ToUpper()==Funzioni.RisorsaStringa(4694))
										{
											AG_bOkAlbatrosDisp = AG_Albatros.SettaDispositivo(nDispositivo,1);
											break;
										}
									}
								}
							}
						
							if (AG_bStart)
							{
								AG_bOkAlbatrosDisp = AG_Albatros.Inizia();
							}

							if (AG_bFileBarcode && !AG_bFileBarcodeEsisteEtich)
							{
								Campo.sDataAccodamento = DateTime.Now.ToString();
								Campo.bAccodato = true;
								AG_aPezziLista.Add(Campo);
								int nItems = AG_aPezziLista.Count;
								grdLista.Invoke(new delGrdLista(SetGrdLista), nItems + 1 );
								if (nItems > 0)
								{
									grdLista.Invoke(new delGrdListaCurCell(SetGrdListaCurCell), nItems-1);
								}
								AG_nProgressivo++;
								SalvaLista();
							}
						}
					}

				} //fine se chiave trovata
				else 
				{
					// For a program that was not found, the text is chosen in order. In
					// barcode-file mode without bEtikNotFound it names the label with the 4520
					// suffix; customer 3 uses the 4456 suffix; otherwise the list-mode suffix or
					// the program suffix is used. In the last two cases Campo.sProgramma replaces
					// the label whenever bEtikNotFound is set.
					stAvviso Avviso;
					Avviso.nAvviso = 5;
					Avviso.sNomeFile = "";
					//report informativo chiave non trovata:[000F]
					if (AG_bFileBarcode && !bEtikNotFound)
					{
						Funzioni.RisorsaStringa(4922,out sMsgType);
						sMsgType = sMsgType + sDataCodice + Funzioni.RisorsaStringa(4520);
					}
					else if (AG_nCliente == 3)
					{
						Funzioni.RisorsaStringa(4948,out sMsgType);
						if (bEtikNotFound)
						{
							sMsgType = sMsgType + Campo.sProgramma + Funzioni.RisorsaStringa(4456);
						}
						else
						{
							sMsgType = sMsgType + sDataCodice + Funzioni.RisorsaStringa(4456);
						}
					}
					else 
					{
						Funzioni.RisorsaStringa(4974,out sMsgType);
						if (chkAccodaLista.Checked)
						{
							if (bEtikNotFound)
							{
								sMsgType = sMsgType + Campo.sProgramma + sEstensioneFileWscCnc2000;
							}
							else
							{
								sMsgType = sMsgType + sDataCodice + sEstensioneFileWscCnc2000;
							}
						}
						else
						{
							if (bEtikNotFound)
							{
								sMsgType = sMsgType + Campo.sProgramma + sEstensioneFile;
							}
							else
							{
								sMsgType = sMsgType + sDataCodice + sEstensioneFile;
							}
						}

					}
					Avviso.sAvviso = sMsgType;
					if (File.Exists(AG_sFileAvvisi)) 
					{
						swFileAvvisi = File.AppendText(AG_sFileAvvisi);
					}
					else
					{					
						swFileAvvisi = File.CreateText(AG_sFileAvvisi);
					}
					swFileAvvisi.WriteLine(DateTime.Now.ToString()+"?"+
						Avviso.sNomeFile+"?"+
						Avviso.nAvviso.ToString() + "?" +
						Avviso.sAvviso);
					swFileAvvisi.Close();
					VisualizzaAvviso(sMsgType);
				}
			} // fine try
			catch(Exception errMsg) 
			{
				// Any exception from parsing, file access or the AG_Albatros calls ends processing
				// of this label. It is logged with code 1, its message and stack trace, then shown
				// by VisualizzaErrore.
				stErrore Errore;
				Errore.nErrore = 1;
				Errore.sNomeFile = "";
				Errore.sErrore = errMsg.Message;
				if (File.Exists(AG_sFileErrori))
				{
					swFileErrori = File.AppendText(AG_sFileErrori);
				}
				else
				{
					swFileErrori = File.CreateText(AG_sFileErrori);
				}
				swFileErrori.WriteLine(DateTime.Now.ToString()+"?"+
					Errore.sNomeFile+"?"+
					Errore.nErrore.ToString() + "?" +
					Errore.sErrore + "?" +
					errMsg.StackTrace.ToString());
				swFileErrori.Close();
				VisualizzaErrore(errMsg.Message);
			}            
            
        }
    }
}
