/*
 * Saves the form's settings to an XML file by starting from a fixed skeleton, adding one element
 * per setting under the root in a fixed order, then writing the whole document to the path in
 * AG_strFileXml. Each scalar setting sits in one attribute whose name is shared by all setting
 * elements. Strings are written as they are; numbers and booleans go through ToString(). Two
 * arrays become containers of position-numbered children, and each accepted device becomes one
 * element whose fields are joined into a single attribute. Nothing reaches disk until the document
 * is complete.
 */
using System;

namespace Barcode
{
    public partial class frmMain : System.Windows.Forms.Form
    {
		/// <summary>
		/// Takes no arguments and returns nothing: every value comes from the form's fields, and
		/// the result is the file itself. Both arrays and the device list must be non-null, because
		/// the loops call GetUpperBound and Count on them directly and would throw
		/// NullReferenceException before the save. The language assignment runs first, so a failure
		/// later in the method leaves AG_sLinguaPrec already changed even though no file is
		/// written.
		/// </summary>
		private void ScriveXml()
		{
			// The previous-language field is overwritten with the current language before saving,
			// so the value written later under the language element is the current one and the two
			// fields agree after every save.
			AG_sLinguaPrec = AG_sLingua;

            // A new document is built on each call and nothing is read back from the existing
            // file. Any element not produced below is absent from the next saved file, because the
            // save replaces the whole file.
            System.Xml.XmlDocument xmlDoc = new System.Xml.XmlDocument();
            // The root element comes from a fixed XML skeleton; all settings below are appended as
            // its direct children.
            xmlDoc.LoadXml(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3364));

            // DocumentElement is the skeleton's root. Every setting, both array containers and
            // each device element are appended to it, so they become its direct children in the
            // order the blocks run.
            System.Xml.XmlNode xmlNode = xmlDoc.DocumentElement;
            // Reused by every block below, and each block assigns a fresh element before touching
            // it. Nothing carries over between settings except in the keyboard-simulation block,
            // where the child is added to the element still held here.
            System.Xml.XmlElement xmlEl;
            // Reassigned in every block, so each element gets its own attribute object.
            System.Xml.XmlAttribute xmlAttr;

            // Each setting block follows the same steps: create the element, create the value
            // attribute, set its text, attach the attribute, then attach the element to the root.
            // The attribute name is shared, so the element name is the only thing that tells one
            // setting from another in the file.
            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(704));
            // The attribute name returned here is the same for every scalar setting. Within the
            // file, each setting's value is found under that one attribute name on its own
            // element.
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // String fields are assigned with no conversion. When the document is written,
            // XmlDocument escapes quotes, ampersands and angle brackets in attribute values, so a
            // path containing them is stored as text.
            xmlAttr.Value = AG_sDirFileLista;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(664));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sConnAS400;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(686));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sTabella;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(732));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sDirTpaini;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(754));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sDirProgrammi;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(782));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // The separator and terminator settings are plain strings like the paths, so
            // multi-character values are kept whole. For example, a two-character separator is
            // saved as both characters.
            xmlAttr.Value = AG_sSeparatoreReport;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(818));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sSeparatoreCampiEtichetta;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(870));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sTerminatoreEtichetta;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(914));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sSeparatoreCampiTxt;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(954));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // Booleans are saved with bool.ToString(), which gives "True" or "False" regardless of
            // culture; the reader must accept these forms.
            xmlAttr.Value = AG_bLogoTPA.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            // The element only becomes part of the output once it is attached to the root here. A
            // block that builds an element but skips this step leaves that setting out of the
            // file.
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(972));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bLogoTOP.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(990));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // The maximized flag and the width and height below are written independently, so the
            // file keeps the last width and height even when this flag is True.
            xmlAttr.Value = AG_bMaximized.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1012));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // Integers are saved with ToString() under the current culture; for plain integers
            // this yields digits with an optional minus sign and no group separators.
            xmlAttr.Value = AG_nLarghezzaForm.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1042));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // Written right after the width. For example, a form 1024 wide and 768 high is saved
            // as the attribute texts "1024" and "768".
            xmlAttr.Value = AG_nAltezzaForm.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1068));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_nSplitterDistance.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1104));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // The start and end character positions are two separate integers. For example, start
            // 3 and end 10 are saved as "3" and "10", each on its own element.
            xmlAttr.Value = AG_nCarattereIniziale.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1142));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_nCarattereFinale.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1176));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // This pair is kept apart from the pair above, so both pairs are saved even when their
            // values are equal.
            xmlAttr.Value = AG_nCarattereInizialeTxt.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1220));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_nCarattereFinaleTxt.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1260));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_nCliente.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1306));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // The counter is saved with whatever value it holds when this method runs. Calling
            // this method after the counter changes is what carries the new value into the file.
            xmlAttr.Value = AG_nProgressivo.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1332));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // Both timeouts are plain integers. Nothing here converts units, so the file holds
            // exactly the number in the field.
            xmlAttr.Value = AG_nTimeoutStart.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1360));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_nTimeoutSeriale.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1392));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // Written as its digits with no range test here, so zero or a negative size is saved
            // the same way, for example "-1".
            xmlAttr.Value = AG_nReadBufferSize.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1424));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bDiscardNullSeriale.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1464));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bLettoreUSB.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1488));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // This flag is only written here. The integer texts produced during this same call
            // still depend on the culture current while it runs, not on this flag's value.
            xmlAttr.Value = AG_bCulturaEnUS.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1514));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // Holds the value copied from the current language at the start of this method.
            xmlAttr.Value = AG_sLinguaPrec;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1538));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bRS232.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1552));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // The enable flag and the two keyboard-simulation strings are saved separately, so the
            // strings are kept in the file even when the flag is False.
            xmlAttr.Value = AG_bAbilSimulaTastiera.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1592));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // This is the one setting element that also gets a child. Its attribute carries this
            // string, and a child element added below carries the second string.
            xmlAttr.Value = AG_sSimulaTastiera;
            xmlEl.Attributes.Append(xmlAttr);
            // The element is attached to the root first. The child added next still appears in the
            // file, because xmlEl remains a reference to the same node that is now in the tree.
            xmlNode.AppendChild(xmlEl);
            // The second keyboard-simulation string is stored as element text under the
            // keyboard-simulation element rather than in an attribute, so its reader must check
            // the child element, not the attribute.
            System.Xml.XmlNode xmlFiglio = xmlDoc.CreateNode(System.Xml.XmlNodeType.Element, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2942), "");
            // Assigning InnerText lets XmlDocument escape markup characters, so any characters in
            // this string are saved as text.
            xmlFiglio.InnerText = AG_sSimulaTastieraRusso;
            // xmlEl still points at the keyboard-simulation element here. Moving this step below
            // the next block's CreateElement would attach the child to the next setting instead.
            xmlEl.AppendChild(xmlFiglio);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1624));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sFileBarcodeTxt;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1656));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sFileExcel;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1678));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sFileExcelMacro;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1710));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // Stored as an integer code whose meaning is applied where the spreadsheet is opened.
            // This method only writes the current value, for example 0 as "0".
            xmlAttr.Value = AG_nFileExcelUpdateLinks.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1754));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bFileExcelReadOnly.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1792));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // The format is an integer code written as its digits, like the other numeric
            // spreadsheet options.
            xmlAttr.Value = AG_nFileExcelFormat.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            // Spreadsheet passwords are written as plain attribute text like every other setting.
            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1826));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sFileExcelPassword;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1864));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sFileExcelWriteResPassword;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1918));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // Flags for the spreadsheet options are interleaved with strings and integers in the
            // same order as the fields, and each is written as "True" or "False".
            xmlAttr.Value = AG_bFileExcelIgnoreReadOnlyRecommended.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(1990));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // The origin and the delimiter below are stored as the field text, with no conversion.
            xmlAttr.Value = AG_sFileExcelOrigin;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2024));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sFileExcelDelimiter;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2064));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bFileExcelEditable.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2102));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bFileExcelNotify.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2136));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // The converter is another integer code, written as its digits.
            xmlAttr.Value = AG_nFileExcelConverter.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2176));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bFileExcelAddToMru.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2214));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bFileExcelLocal.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2246));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // ToString() is applied to this value and to the next one, so the saved text is
            // whatever ToString() returns for each field.
            xmlAttr.Value = AG_sFileExcelCorruptLoad.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2290));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sNomeProgrammaStandard.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2336));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // A day count written as its digits, for example 30 becomes "30". Zero and negative
            // values are written the same way.
            xmlAttr.Value = AG_nGiorniPulizia.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2366));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // From here to the close-window flag, each block writes one flag. Every one of them is
            // present on each save, whether True or False.
            xmlAttr.Value = AG_bStart.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2380));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bAlbatros.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2400));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bAlbatros32.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2424));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bTpaEdi32.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2444));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bEstensioneDxf.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2474));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bWindows7.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2494));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bWsc.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2504));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bCNC2000.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2522));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bBKeeper.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2540));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bGenesis.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2558));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bFinestraChiude.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2590));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // The two file-barcode flags are saved independently, so the second one is written
            // even when the first is False.
            xmlAttr.Value = AG_bFileBarcode.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2616));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bFileBarcodeEsisteEtich.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2664));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bAccodaListe.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2690));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_bAlbatrosCmd.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2716));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // The serial-port settings are kept as strings rather than parsed numbers, so a baud
            // rate held as the text "9600" is stored exactly as "9600".
            xmlAttr.Value = AG_sPortaSeriale;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2744));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sBaudRateSeriale;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2778));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sParitySeriale;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2808));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sDataBitsSeriale;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2842));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            xmlAttr.Value = AG_sStopBitsSeriale;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2876));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // The open-and-close flag is the last serial-port setting and is written as "True" or
            // "False" like the other flags.
            xmlAttr.Value = AG_bApreChiudeSeriale.ToString();
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2914));
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
            // Column widths arrive as one ready-made string and are saved as they are. Splitting
            // it into separate widths is left to the code that reads it.
            xmlAttr.Value = AG_sColumnsWidth;
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            // This container carries a different attribute name and a constant value instead of a
            // setting, and its contents are the indexed children added below.
            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2982));
            // This container uses a different attribute name from the settings, and its value is a
            // fixed string. The same attribute is written on both containers in every saved file.
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3500));
            xmlAttr.Value = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3522);
            xmlEl.Attributes.Append(xmlAttr);
            // The container is attached to the root before its children are added. The loop then
            // appends to xmlEl, which still refers to this container.
            xmlNode.AppendChild(xmlEl);

            // One child element per label field, named with a fixed prefix plus its array
            // position, so positions are kept even for empty entries: an empty or null entry still
            // produces an element, just with no text.
            for (int ii = 0; ii <= AG_aCampiEtichetta.GetUpperBound(0); ii++)
            {
                // Element names are the prefix followed by ii in decimal, so a 4-element array
                // gives prefix0 through prefix3. GetUpperBound(0) returns -1 for an empty array,
                // so the loop runs zero times and the container is saved with no children.
                xmlFiglio = xmlDoc.CreateNode(System.Xml.XmlNodeType.Element, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3542) + ii.ToString(), "");
                // The non-short-circuit & evaluates both comparisons; comparing a null string with
                // "" does not throw, so a null entry simply gets no text.
                if (AG_aCampiEtichetta[ii] != "" & AG_aCampiEtichetta[ii] != null)
                {
                    // The element has no attribute, so its value lives in this text alone.
                    xmlFiglio.InnerText = AG_aCampiEtichetta[ii];
                }
                // Appended whether or not text was set, which keeps the numbering continuous from
                // 0 to the upper bound.
                xmlEl.AppendChild(xmlFiglio);
            }


            // Container for the list column definitions, tagged with the same constant attribute
            // as the label field container.
            xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3014));
            // Same attribute name and fixed value as on the label-field container, so the two
            // containers differ only in their element names.
            xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3500));
            xmlAttr.Value = PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3522);
            xmlEl.Attributes.Append(xmlAttr);
            xmlNode.AppendChild(xmlEl);

            // Same layout as the label fields: one indexed child per list column, written even
            // when empty so the array length survives a round trip.
            for (int ii = 0; ii <= AG_aColonneListerWscCnc2000.GetUpperBound(0); ii++)
            {
                // Uses the same child prefix as the label-field loop. Children with equal numbers
                // in the two containers are told apart only by the container they sit under.
                xmlFiglio = xmlDoc.CreateNode(System.Xml.XmlNodeType.Element, PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3542) + ii.ToString(), "");
                // Same empty-or-null test as in the label-field loop. The & evaluates both halves,
                // and neither comparison throws on null.
                if (AG_aColonneListerWscCnc2000[ii] != "" & AG_aColonneListerWscCnc2000[ii] != null)
                {
                    xmlFiglio.InnerText = AG_aColonneListerWscCnc2000[ii];
                }
                // Appended even without text, so the container's child count equals the array
                // length.
                xmlEl.AppendChild(xmlFiglio);
            }

            // Only devices whose index lies between 1 and 99 inclusive are written; others are
            // dropped from the file. The element name takes the position in the list, not the
            // device index, so skipping a device leaves a gap, e.g. positions 0 and 2 saved when
            // position 1 has index 0.
            for (int ii = 0; ii < AG_aDispositivi.Count; ii++)
            {
                // AG_aDispositivi holds untyped items, so each one is cast to stDispositivo. An
                // item of another type throws InvalidCastException and ends the save before the
                // file is written.
                frmMain.stDispositivo st = (frmMain.stDispositivo)AG_aDispositivi[ii];
                // Convert.ToInt32 throws on an index string that is not a number, which aborts the
                // save before anything is written to disk; a null index converts to 0 and the
                // device is skipped.
                int nIndice = Convert.ToInt32(st.sIndice);
                // For example, "99" becomes 99 and is saved, while "100" or "0" is skipped. A
                // numeric string too large for an int, such as "99999999999", throws
                // OverflowException instead. Both comparisons are evaluated by &, which gives the
                // same result as && here.
                if (nIndice > 0 & nIndice <= 99)
                {
                    // The element is named with the device prefix plus ii, its position in
                    // AG_aDispositivi, not nIndice. The index itself is still saved as the first
                    // field of the attribute.
                    xmlEl = xmlDoc.CreateElement(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(2956) + ii.ToString());
                    // Uses the same value attribute name as the scalar settings, so each device
                    // element carries one attribute like a setting does.
                    xmlAttr = xmlDoc.CreateAttribute(PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(3484));
                    // All six device fields go into one attribute, each followed by the same
                    // separator, including after the last field, so a field containing that
                    // separator text will split wrongly when read back.
                    xmlAttr.Value = st.sIndice + PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(260) + st.sMacchina + PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(260) + st.sGruppo + PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(260) + st.sSottoGruppo + PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(260) + st.sDispositivo + PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(260) + st.sDescrizione + PRyNfW6mjuaTGj2S0j.x2e4SAFyXo7xT4t2H1.x18ZyIKtY(260);
                    // For example, fields "7", "M1", "G1", "S1", "D1", "Press" with separator S
                    // produce "7SM1SG1SS1SD1SPressS": six separators for six fields. String
                    // concatenation treats a null field as empty, so a null field adds only its
                    // separator.
                    xmlEl.Attributes.Append(xmlAttr);
                    // Devices are appended to the root after both containers, so they follow them
                    // in the file.
                    xmlNode.AppendChild(xmlEl);
                }
            }

            // Save overwrites the file in one call at the end; an exception earlier in this method
            // leaves the previous file untouched, while a failure here (bad path, locked file, no
            // permission) propagates to the caller.
            xmlDoc.Save(AG_strFileXml);
		}
	}
}
