/*
 * Sets positions, captions, tab order and event handlers for the options form's controls.
 */
using System.Windows.Forms;

namespace Barcode
{
    public partial class frmOpzioni : Form
    {
        void InitializeComponentPart2()
        {
            this.txtCarattereInizialeTxt.TabIndex = 32;
            this.txtCarattereInizialeTxt.Tag = "";
            this.txtCarattereInizialeTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblCarattereInizialeTxt
            // 
            this.lblCarattereInizialeTxt.AutoSize = true;
            this.lblCarattereInizialeTxt.Location = new System.Drawing.Point(3, 390);
            this.lblCarattereInizialeTxt.MaximumSize = new System.Drawing.Size(180, 0);
            this.lblCarattereInizialeTxt.Name = "lblCarattereInizialeTxt";
            this.lblCarattereInizialeTxt.Size = new System.Drawing.Size(133, 13);
            this.lblCarattereInizialeTxt.TabIndex = 31;
            this.lblCarattereInizialeTxt.Text = "Carattere iniziale TXT";
            // 
            // chkBKeeper
            // 
            this.chkBKeeper.AutoSize = true;
            this.chkBKeeper.Location = new System.Drawing.Point(6, 492);
            this.chkBKeeper.Name = "chkBKeeper";
            this.chkBKeeper.Size = new System.Drawing.Size(67, 17);
            this.chkBKeeper.TabIndex = 30;
            this.chkBKeeper.Text = "BKeeper";
            this.chkBKeeper.UseVisualStyleBackColor = true;
            // 
            // chkEstensioneDxf
            // 
            this.chkEstensioneDxf.AutoSize = true;
            this.chkEstensioneDxf.Location = new System.Drawing.Point(254, 515);
            this.chkEstensioneDxf.Name = "chkEstensioneDxf";
            this.chkEstensioneDxf.Size = new System.Drawing.Size(97, 17);
            this.chkEstensioneDxf.TabIndex = 29;
            this.chkEstensioneDxf.Text = "Estensione dxf";
            this.chkEstensioneDxf.UseVisualStyleBackColor = true;
            // 
            // chkGenesis
            // 
            this.chkGenesis.AutoSize = true;
            this.chkGenesis.Location = new System.Drawing.Point(6, 515);
            this.chkGenesis.Name = "chkGenesis";
            this.chkGenesis.Size = new System.Drawing.Size(64, 17);
            this.chkGenesis.TabIndex = 28;
            this.chkGenesis.Text = "Genesis";
            this.chkGenesis.UseVisualStyleBackColor = true;
            // 
            // chkAccodaLista
            // 
            this.chkAccodaLista.AutoSize = true;
            this.chkAccodaLista.Location = new System.Drawing.Point(6, 538);
            this.chkAccodaLista.Name = "chkAccodaLista";
            this.chkAccodaLista.Size = new System.Drawing.Size(84, 17);
            this.chkAccodaLista.TabIndex = 27;
            this.chkAccodaLista.Text = "Accoda lista";
            this.chkAccodaLista.UseVisualStyleBackColor = true;
            // 
            // txtTerminatore
            // 
            this.txtTerminatore.Location = new System.Drawing.Point(185, 563);
            this.txtTerminatore.Name = "txtTerminatore";
            this.txtTerminatore.Size = new System.Drawing.Size(60, 20);
            this.txtTerminatore.TabIndex = 26;
            this.txtTerminatore.Tag = "";
            this.txtTerminatore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblTerminatore
            // 
            this.lblTerminatore.AutoSize = true;
            this.lblTerminatore.Location = new System.Drawing.Point(1, 566);
            this.lblTerminatore.Name = "lblTerminatore";
            this.lblTerminatore.Size = new System.Drawing.Size(105, 13);
            this.lblTerminatore.TabIndex = 25;
            this.lblTerminatore.Text = "Carattere terminatore";
            // 
            // chkFileBarcodeEsisteEtich
            // 
            this.chkFileBarcodeEsisteEtich.AutoSize = true;
            this.chkFileBarcodeEsisteEtich.Location = new System.Drawing.Point(254, 538);
            this.chkFileBarcodeEsisteEtich.Name = "chkFileBarcodeEsisteEtich";
            this.chkFileBarcodeEsisteEtich.Size = new System.Drawing.Size(151, 17);
            this.chkFileBarcodeEsisteEtich.TabIndex = 24;
            this.chkFileBarcodeEsisteEtich.Text = "File barcode esiste etichetta";
            this.chkFileBarcodeEsisteEtich.UseVisualStyleBackColor = true;
            // 
            // txtDirProgrammi
            // 
            this.txtDirProgrammi.Location = new System.Drawing.Point(6, 67);
            this.txtDirProgrammi.Name = "txtDirProgrammi";
            this.txtDirProgrammi.Size = new System.Drawing.Size(399, 20);
            this.txtDirProgrammi.TabIndex = 22;
            this.txtDirProgrammi.Tag = "";
            // 
            // lblDirProgrammi
            // 
            this.lblDirProgrammi.AutoSize = true;
            this.lblDirProgrammi.Location = new System.Drawing.Point(3, 51);
            this.lblDirProgrammi.Name = "lblDirProgrammi";
            this.lblDirProgrammi.Size = new System.Drawing.Size(100, 13);
            this.lblDirProgrammi.TabIndex = 21;
            this.lblDirProgrammi.Text = "Directory programmi";
            // 
            // btnDirProgrammi
            // 
            this.btnDirProgrammi.Location = new System.Drawing.Point(411, 67);
            this.btnDirProgrammi.Name = "btnDirProgrammi";
            this.btnDirProgrammi.Size = new System.Drawing.Size(84, 23);
            this.btnDirProgrammi.TabIndex = 23;
            this.btnDirProgrammi.Tag = "";
            this.btnDirProgrammi.Text = "Sfoglia...";
            this.btnDirProgrammi.UseVisualStyleBackColor = true;
            this.btnDirProgrammi.Click += new System.EventHandler(this.btnDirProgrammi_Click);
            // 
            // chkTpaEdi32
            // 
            this.chkTpaEdi32.AutoSize = true;
            this.chkTpaEdi32.Location = new System.Drawing.Point(254, 492);
            this.chkTpaEdi32.Name = "chkTpaEdi32";
            this.chkTpaEdi32.Size = new System.Drawing.Size(160, 17);
            this.chkTpaEdi32.TabIndex = 20;
            this.chkTpaEdi32.Text = "Leggi da TpaEdi32.setting";
            this.chkTpaEdi32.UseVisualStyleBackColor = true;
            // 
            // chkCNC2000
            // 
            this.chkCNC2000.AutoSize = true;
            this.chkCNC2000.Location = new System.Drawing.Point(6, 470);
            this.chkCNC2000.Name = "chkCNC2000";
            this.chkCNC2000.Size = new System.Drawing.Size(69, 17);
            this.chkCNC2000.TabIndex = 19;
            this.chkCNC2000.Text = "CNC2000";
            this.chkCNC2000.UseVisualStyleBackColor = true;
            // 
            // chkWsc
            // 
            this.chkWsc.AutoSize = true;
            this.chkWsc.Location = new System.Drawing.Point(6, 447);
            this.chkWsc.Name = "chkWsc";
            this.chkWsc.Size = new System.Drawing.Size(48, 17);
            this.chkWsc.TabIndex = 18;
            this.chkWsc.Text = "WSC";
            this.chkWsc.UseVisualStyleBackColor = true;
            // 
            // chkAlbatrosCmd
            // 
            this.chkAlbatrosCmd.AutoSize = true;
            this.chkAlbatrosCmd.Location = new System.Drawing.Point(254, 447);
            this.chkAlbatrosCmd.Name = "chkAlbatrosCmd";
            this.chkAlbatrosCmd.Size = new System.Drawing.Size(108, 17);
            this.chkAlbatrosCmd.TabIndex = 17;
            this.chkAlbatrosCmd.Text = "Albatros [CmdEQ]";
            this.chkAlbatrosCmd.UseVisualStyleBackColor = true;
            this.chkAlbatrosCmd.CheckedChanged += new System.EventHandler(this.chkAlbatrosCmd_CheckedChanged);
            // 
            // chkFileBarcode
            // 
            this.chkFileBarcode.AutoSize = true;
            this.chkFileBarcode.Location = new System.Drawing.Point(254, 470);
            this.chkFileBarcode.Name = "chkFileBarcode";
            this.chkFileBarcode.Size = new System.Drawing.Size(68, 17);
            this.chkFileBarcode.TabIndex = 16;
            this.chkFileBarcode.Text = "File barcode";
            this.chkFileBarcode.UseVisualStyleBackColor = true;
            // 
            // txtTimeoutStart
            // 
            this.txtTimeoutStart.Location = new System.Drawing.Point(185, 163);
            this.txtTimeoutStart.Name = "txtTimeoutStart";
            this.txtTimeoutStart.Size = new System.Drawing.Size(60, 20);
            this.txtTimeoutStart.TabIndex = 15;
            this.txtTimeoutStart.Tag = "";
            this.txtTimeoutStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtTimeoutStart.Validating += new System.ComponentModel.CancelEventHandler(this.txtTimeoutStart_Validating);
            // 
            // lblTimeoutStart
            // 
            this.lblTimeoutStart.AutoSize = true;
            this.lblTimeoutStart.Location = new System.Drawing.Point(3, 166);
            this.lblTimeoutStart.Name = "lblTimeoutStart";
            this.lblTimeoutStart.Size = new System.Drawing.Size(119, 13);
            this.lblTimeoutStart.TabIndex = 14;
            this.lblTimeoutStart.Text = "Timeout dopo invio start";
            // 
            // chkAlbatros
            // 
            this.chkAlbatros.AutoSize = true;
            this.chkAlbatros.Location = new System.Drawing.Point(6, 424);
            this.chkAlbatros.Name = "chkAlbatros";
            this.chkAlbatros.Size = new System.Drawing.Size(64, 17);
            this.chkAlbatros.TabIndex = 13;
            this.chkAlbatros.Text = "Albatros";
            this.chkAlbatros.UseVisualStyleBackColor = true;
            // 
            // txtDirTpaini
            // 
            this.txtDirTpaini.Location = new System.Drawing.Point(6, 30);
            this.txtDirTpaini.Name = "txtDirTpaini";
            this.txtDirTpaini.Size = new System.Drawing.Size(399, 20);
            this.txtDirTpaini.TabIndex = 11;
            this.txtDirTpaini.Tag = "";
            // 
            // lblDirTpaini
            // 
            this.lblDirTpaini.AutoSize = true;
            this.lblDirTpaini.Location = new System.Drawing.Point(3, 14);
            this.lblDirTpaini.Name = "lblDirTpaini";
            this.lblDirTpaini.Size = new System.Drawing.Size(97, 13);
            this.lblDirTpaini.TabIndex = 10;
            this.lblDirTpaini.Text = "Directory Tpaini.dll";
            // 
            // btnDirTpaini
            // 
            this.btnDirTpaini.Location = new System.Drawing.Point(411, 30);
            this.btnDirTpaini.Name = "btnDirTpaini";
            this.btnDirTpaini.Size = new System.Drawing.Size(84, 23);
            this.btnDirTpaini.TabIndex = 12;
            this.btnDirTpaini.Tag = "";
            this.btnDirTpaini.Text = "Sfoglia...";
            this.btnDirTpaini.UseVisualStyleBackColor = true;
            this.btnDirTpaini.Click += new System.EventHandler(this.btnDirTpaini_Click);
            // 
            // chkStart
            // 
            this.chkStart.AutoSize = true;
            this.chkStart.Location = new System.Drawing.Point(254, 424);
            this.chkStart.Name = "chkStart";
            this.chkStart.Size = new System.Drawing.Size(103, 17);
            this.chkStart.TabIndex = 9;
            this.chkStart.Text = "Attendi comando";
            this.chkStart.UseVisualStyleBackColor = true;
            // 
            // txtCarattereFinale
            // 
            this.txtCarattereFinale.Location = new System.Drawing.Point(435, 364);
            this.txtCarattereFinale.Name = "txtCarattereFinale";
            this.txtCarattereFinale.Size = new System.Drawing.Size(60, 20);
            this.txtCarattereFinale.TabIndex = 8;
            this.txtCarattereFinale.Tag = "";
            this.txtCarattereFinale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtCarattereFinale.Validating += new System.ComponentModel.CancelEventHandler(this.txtCarattereFinale_Validating);
            // 
            // lblCarattereFinale
            // 
            this.lblCarattereFinale.AutoSize = true;
            this.lblCarattereFinale.Location = new System.Drawing.Point(253, 364);
            this.lblCarattereFinale.Name = "lblCarattereFinale";
            this.lblCarattereFinale.Size = new System.Drawing.Size(109, 13);
            this.lblCarattereFinale.TabIndex = 7;
            this.lblCarattereFinale.Text = "Carattere codice finale";
            // 
            // txtCarattereIniziale
            // 
            this.txtCarattereIniziale.Location = new System.Drawing.Point(185, 364);
            this.txtCarattereIniziale.Name = "txtCarattereIniziale";
            this.txtCarattereIniziale.Size = new System.Drawing.Size(60, 20);
            this.txtCarattereIniziale.TabIndex = 6;
            this.txtCarattereIniziale.Tag = "";
            this.txtCarattereIniziale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtCarattereIniziale.Validating += new System.ComponentModel.CancelEventHandler(this.txtCarattereIniziale_Validating);
            // 
            // lblCarattereIniziale
            // 
            this.lblCarattereIniziale.AutoSize = true;
            this.lblCarattereIniziale.Location = new System.Drawing.Point(3, 364);
            this.lblCarattereIniziale.Name = "lblCarattereIniziale";
            this.lblCarattereIniziale.Size = new System.Drawing.Size(115, 13);
            this.lblCarattereIniziale.TabIndex = 5;
            this.lblCarattereIniziale.Text = "Carattere codice iniziale";
            // 
            // grpSeriale
            // 
            this.grpSeriale.Controls.Add(this.txtSimulaTastiera);
            this.grpSeriale.Controls.Add(this.chkSimulaTastiera);
            this.grpSeriale.Controls.Add(this.cmbStopBits);
            this.grpSeriale.Controls.Add(this.lblStopBits);
            this.grpSeriale.Controls.Add(this.cmbDataBits);
            this.grpSeriale.Controls.Add(this.lblDataBits);
            this.grpSeriale.Controls.Add(this.cmbParity);
            this.grpSeriale.Controls.Add(this.lblParity);
            this.grpSeriale.Controls.Add(this.cmbBaudRate);
            this.grpSeriale.Controls.Add(this.lblBaudRate);
            this.grpSeriale.Controls.Add(this.cmbPorta);
            this.grpSeriale.Controls.Add(this.lblPorta);
            this.grpSeriale.Location = new System.Drawing.Point(254, 146);
            this.grpSeriale.Name = "grpSeriale";
            this.grpSeriale.Size = new System.Drawing.Size(241, 214);
            this.grpSeriale.TabIndex = 4;
            this.grpSeriale.TabStop = false;
            this.grpSeriale.Text = "Porta seriale";
            // 
            // txtSimulaTastiera
            // 
            this.txtSimulaTastiera.Location = new System.Drawing.Point(9, 180);
            this.txtSimulaTastiera.Name = "txtSimulaTastiera";
            this.txtSimulaTastiera.Size = new System.Drawing.Size(226, 20);
            this.txtSimulaTastiera.TabIndex = 11;
            this.txtSimulaTastiera.Tag = "";
            this.txtSimulaTastiera.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtSimulaTastiera_KeyPress);
            // 
            // chkSimulaTastiera
            // 
            this.chkSimulaTastiera.AutoSize = true;
            this.chkSimulaTastiera.Location = new System.Drawing.Point(9, 157);
            this.chkSimulaTastiera.Name = "chkSimulaTastiera";
            this.chkSimulaTastiera.Size = new System.Drawing.Size(94, 17);
            this.chkSimulaTastiera.TabIndex = 10;
            this.chkSimulaTastiera.Text = "Simula con tastiera attiva...";
            this.chkSimulaTastiera.UseVisualStyleBackColor = true;
            this.chkSimulaTastiera.CheckedChanged += new System.EventHandler(this.chkSimulaTastiera_CheckedChanged);
            // 
            // cmbStopBits
            // 
            this.cmbStopBits.FormattingEnabled = true;
            this.cmbStopBits.Items.AddRange(new object[] { "One", "OnePointFive", "Two" });
            this.cmbStopBits.Location = new System.Drawing.Point(147, 124);
            this.cmbStopBits.Name = "cmbStopBits";
            this.cmbStopBits.Size = new System.Drawing.Size(88, 21);
            this.cmbStopBits.TabIndex = 9;
            // 
            // lblStopBits
            // 
            this.lblStopBits.AutoSize = true;
            this.lblStopBits.Location = new System.Drawing.Point(6, 132);
            this.lblStopBits.MaximumSize = new System.Drawing.Size(125, 0);
            this.lblStopBits.Name = "lblStopBits";
            this.lblStopBits.Size = new System.Drawing.Size(48, 13);
            this.lblStopBits.TabIndex = 8;
            this.lblStopBits.Text = "Stop bits";
            // 
            // cmbDataBits
            // 
            this.cmbDataBits.FormattingEnabled = true;
            this.cmbDataBits.Items.AddRange(new object[] { "5", "6", "7", "8" });
            this.cmbDataBits.Location = new System.Drawing.Point(147, 97);
            this.cmbDataBits.Name = "cmbDataBits";
            this.cmbDataBits.Size = new System.Drawing.Size(88, 21);
            this.cmbDataBits.TabIndex = 7;
            // 
            // lblDataBits
            // 
            this.lblDataBits.AutoSize = true;
            this.lblDataBits.Location = new System.Drawing.Point(6, 105);
            this.lblDataBits.MaximumSize = new System.Drawing.Size(125, 0);
            this.lblDataBits.Name = "lblDataBits";
            this.lblDataBits.Size = new System.Drawing.Size(49, 13);
            this.lblDataBits.TabIndex = 6;
            this.lblDataBits.Text = "Data bits";
            // 
            // cmbParity
            // 
            this.cmbParity.FormattingEnabled = true;
            this.cmbParity.Items.AddRange(new object[] { "None", "Odd", "Even", "Mark", "Space" });
            this.cmbParity.Location = new System.Drawing.Point(147, 70);
            this.cmbParity.Name = "cmbParity";
            this.cmbParity.Size = new System.Drawing.Size(88, 21);
            this.cmbParity.TabIndex = 5;
            // 
            // lblParity
            // 
            this.lblParity.AutoSize = true;
            this.lblParity.Location = new System.Drawing.Point(6, 78);
            this.lblParity.MaximumSize = new System.Drawing.Size(125, 0);
            this.lblParity.Name = "lblParity";
            this.lblParity.Size = new System.Drawing.Size(34, 13);
            this.lblParity.TabIndex = 4;
            this.lblParity.Text = "Parity";
            // 
            // cmbBaudRate
            // 
            this.cmbBaudRate.FormattingEnabled = true;
            this.cmbBaudRate.Items.AddRange(new object[] { "1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200" });
            this.cmbBaudRate.Location = new System.Drawing.Point(147, 43);
            this.cmbBaudRate.Name = "cmbBaudRate";
            this.cmbBaudRate.Size = new System.Drawing.Size(88, 21);
            this.cmbBaudRate.TabIndex = 3;
            // 
            // lblBaudRate
            // 
            this.lblBaudRate.AutoSize = true;
            this.lblBaudRate.Location = new System.Drawing.Point(6, 51);
            this.lblBaudRate.MaximumSize = new System.Drawing.Size(125, 0);
            this.lblBaudRate.Name = "lblBaudRate";
            this.lblBaudRate.Size = new System.Drawing.Size(53, 13);
            this.lblBaudRate.TabIndex = 2;
            this.lblBaudRate.Text = "Baud rate";
            // 
            // cmbPorta
            // 
            this.cmbPorta.FormattingEnabled = true;
            this.cmbPorta.Location = new System.Drawing.Point(147, 16);
            this.cmbPorta.Name = "cmbPorta";
            this.cmbPorta.Size = new System.Drawing.Size(88, 21);
            this.cmbPorta.TabIndex = 1;
            // 
            // lblPorta
            // 
            this.lblPorta.AutoSize = true;
            this.lblPorta.Location = new System.Drawing.Point(6, 24);
            this.lblPorta.MaximumSize = new System.Drawing.Size(125, 0);
            this.lblPorta.Name = "lblPorta";
            this.lblPorta.Size = new System.Drawing.Size(32, 13);
            this.lblPorta.TabIndex = 0;
            this.lblPorta.Text = "Porta";
            // 
            // chkUSB
            // 
            this.chkUSB.AutoSize = true;
            this.chkUSB.Location = new System.Drawing.Point(6, 143);
            this.chkUSB.Name = "chkUSB";
            this.chkUSB.Size = new System.Drawing.Size(84, 17);
            this.chkUSB.TabIndex = 3;
            this.chkUSB.Text = "USB";
            this.chkUSB.UseVisualStyleBackColor = true;
            this.chkUSB.CheckedChanged += new System.EventHandler(this.chkUSB_CheckedChanged);
            // 
            // tabDispositivi
            // 
            this.tabDispositivi.Controls.Add(this.txtSeparatoreTxt);
            this.tabDispositivi.Controls.Add(this.lblSeparatoreTxt);
            this.tabDispositivi.Controls.Add(this.txtSeparatore);
            this.tabDispositivi.Controls.Add(this.lblSeparatore);
            this.tabDispositivi.Controls.Add(this.lblCampiEtichetta);
            this.tabDispositivi.Controls.Add(this.grdCampiEtichetta);
            this.tabDispositivi.Controls.Add(this.txtCustom);
            this.tabDispositivi.Controls.Add(this.lblCustom);
            this.tabDispositivi.Controls.Add(this.lblColonne);
            this.tabDispositivi.Controls.Add(this.lblDisp);
            this.tabDispositivi.Controls.Add(this.grdWscLister);
            this.tabDispositivi.Controls.Add(this.grdDispositivi);
            this.tabDispositivi.Location = new System.Drawing.Point(4, 22);
            this.tabDispositivi.Name = "tabDispositivi";
            this.tabDispositivi.Size = new System.Drawing.Size(501, 595);
            this.tabDispositivi.TabIndex = 1;
            this.tabDispositivi.Text = "Dispositivi";
            this.tabDispositivi.UseVisualStyleBackColor = true;
            // 
            // txtSeparatoreTxt
            // 
            this.txtSeparatoreTxt.Location = new System.Drawing.Point(423, 446);
            this.txtSeparatoreTxt.Name = "txtSeparatoreTxt";
            this.txtSeparatoreTxt.Size = new System.Drawing.Size(60, 20);
            this.txtSeparatoreTxt.TabIndex = 23;
            this.txtSeparatoreTxt.Tag = "";
            this.txtSeparatoreTxt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblSeparatoreTxt
            // 
            this.lblSeparatoreTxt.AutoSize = true;
            this.lblSeparatoreTxt.Location = new System.Drawing.Point(239, 446);
            this.lblSeparatoreTxt.MaximumSize = new System.Drawing.Size(180, 0);
            this.lblSeparatoreTxt.Name = "lblSeparatoreTxt";
            this.lblSeparatoreTxt.Size = new System.Drawing.Size(77, 13);
            this.lblSeparatoreTxt.TabIndex = 22;
            this.lblSeparatoreTxt.Text = "Separatore TXT";
            // 
            // txtSeparatore
            // 
            this.txtSeparatore.Location = new System.Drawing.Point(173, 446);
            this.txtSeparatore.Name = "txtSeparatore";
            this.txtSeparatore.Size = new System.Drawing.Size(60, 20);
            this.txtSeparatore.TabIndex = 21;
            this.txtSeparatore.Tag = "";
            this.txtSeparatore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblSeparatore
            // 
            this.lblSeparatore.AutoSize = true;
            this.lblSeparatore.Location = new System.Drawing.Point(14, 446);
            this.lblSeparatore.Name = "lblSeparatore";
            this.lblSeparatore.Size = new System.Drawing.Size(59, 13);
            this.lblSeparatore.TabIndex = 20;
            this.lblSeparatore.Text = "Separatore";
            // 
            // lblCampiEtichetta
            // 
            this.lblCampiEtichetta.AutoSize = true;
            this.lblCampiEtichetta.Location = new System.Drawing.Point(20, 16);
            this.lblCampiEtichetta.Name = "lblCampiEtichetta";
            this.lblCampiEtichetta.Size = new System.Drawing.Size(46, 13);
            this.lblCampiEtichetta.TabIndex = 19;
            this.lblCampiEtichetta.Text = "Etichetta";
            // 
            // grdCampiEtichetta
            // 
            this.grdCampiEtichetta.AllowUserToAddRows = false;
            this.grdCampiEtichetta.AllowUserToDeleteRows = false;
            this.grdCampiEtichetta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grdCampiEtichetta.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            dataGridViewTextBoxColumn1,
            dataGridViewComboBoxColumn1,
            dataGridViewTextBoxColumn2,
            dataGridViewTextBoxColumn3,
            dataGridViewComboBoxColumn2,
            dataGridViewTextBoxColumn4,
            dataGridViewTextBoxColumn5,
            dataGridViewComboBoxColumn3,
            dataGridViewTextBoxColumn6,
            dataGridViewTextBoxColumn7,
            dataGridViewComboBoxColumn4,
            dataGridViewTextBoxColumn8,
            dataGridViewTextBoxColumn9,
            dataGridViewComboBoxColumn5,
            dataGridViewTextBoxColumn10,
            dataGridViewTextBoxColumn11,
            dataGridViewComboBoxColumn6,
            dataGridViewTextBoxColumn12,
            dataGridViewTextBoxColumn13,
            dataGridViewComboBoxColumn7,
            dataGridViewTextBoxColumn14,
            dataGridViewTextBoxColumn15,
            dataGridViewComboBoxColumn8,
            dataGridViewTextBoxColumn16,
            dataGridViewTextBoxColumn17,
            dataGridViewComboBoxColumn9,
            dataGridViewTextBoxColumn18,
            dataGridViewTextBoxColumn19,
            dataGridViewComboBoxColumn10,
            dataGridViewTextBoxColumn20,
            dataGridViewTextBoxColumn21,
            dataGridViewComboBoxColumn11,
            dataGridViewTextBoxColumn22,
            dataGridViewTextBoxColumn23,
            dataGridViewComboBoxColumn12,
            dataGridViewTextBoxColumn24,
            dataGridViewTextBoxColumn25,
            dataGridViewComboBoxColumn13,
            dataGridViewTextBoxColumn26,
            dataGridViewTextBoxColumn27,
            dataGridViewComboBoxColumn14,
            dataGridViewTextBoxColumn28,
            dataGridViewTextBoxColumn29,
            dataGridViewComboBoxColumn15,
            dataGridViewTextBoxColumn30,
            dataGridViewTextBoxColumn31,
            dataGridViewComboBoxColumn16,
            dataGridViewTextBoxColumn32,
            dataGridViewTextBoxColumn33,
            dataGridViewComboBoxColumn17,
            dataGridViewTextBoxColumn34,
            dataGridViewTextBoxColumn35,
            dataGridViewComboBoxColumn18,
            dataGridViewTextBoxColumn36,
            dataGridViewTextBoxColumn37,
            dataGridViewComboBoxColumn19,
            dataGridViewTextBoxColumn38,
            dataGridViewTextBoxColumn39,
            dataGridViewComboBoxColumn20,
            dataGridViewTextBoxColumn40,
            dataGridViewTextBoxColumn41,
            dataGridViewComboBoxColumn21,
            dataGridViewTextBoxColumn42,
            dataGridViewTextBoxColumn43,
            dataGridViewComboBoxColumn22,
            dataGridViewTextBoxColumn44,
            dataGridViewTextBoxColumn45,
            dataGridViewComboBoxColumn23,
            dataGridViewTextBoxColumn46,
            dataGridViewTextBoxColumn47,
            dataGridViewComboBoxColumn24,
            dataGridViewTextBoxColumn48,
            dataGridViewTextBoxColumn49,
            dataGridViewComboBoxColumn25,
            dataGridViewTextBoxColumn50,
            dataGridViewTextBoxColumn51,
            dataGridViewComboBoxColumn26,
            dataGridViewTextBoxColumn52,
            dataGridViewTextBoxColumn53,
            dataGridViewComboBoxColumn27,
            dataGridViewTextBoxColumn54,
            dataGridViewTextBoxColumn55,
            dataGridViewComboBoxColumn28,
            dataGridViewTextBoxColumn56,
            dataGridViewTextBoxColumn57,
            dataGridViewComboBoxColumn29,
            dataGridViewTextBoxColumn58,
            dataGridViewTextBoxColumn59,
            dataGridViewComboBoxColumn30,
            dataGridViewTextBoxColumn60,
            dataGridViewTextBoxColumn61,
            dataGridViewComboBoxColumn31,
            dataGridViewTextBoxColumn62,
            dataGridViewTextBoxColumn63,
            dataGridViewComboBoxColumn32,
            dataGridViewTextBoxColumn64,
            dataGridViewTextBoxColumn65,
            dataGridViewComboBoxColumn33,
            dataGridViewTextBoxColumn66,
            dataGridViewTextBoxColumn67,
            dataGridViewComboBoxColumn34,
            dataGridViewTextBoxColumn68,
            dataGridViewTextBoxColumn69,
            dataGridViewComboBoxColumn35,
            dataGridViewTextBoxColumn70,
            dataGridViewTextBoxColumn71,
            dataGridViewComboBoxColumn36,
            dataGridViewTextBoxColumn72,
            dataGridViewTextBoxColumn73,
            dataGridViewComboBoxColumn37,
            dataGridViewTextBoxColumn74,
            dataGridViewTextBoxColumn75,
            dataGridViewComboBoxColumn38,
            dataGridViewTextBoxColumn76,
            dataGridViewTextBoxColumn77,
            dataGridViewComboBoxColumn39,
            dataGridViewTextBoxColumn78,
            dataGridViewTextBoxColumn79,
            dataGridViewComboBoxColumn40,
            dataGridViewTextBoxColumn80,
            dataGridViewTextBoxColumn81,
            dataGridViewComboBoxColumn41,
            dataGridViewTextBoxColumn82,
            dataGridViewTextBoxColumn83,
            dataGridViewComboBoxColumn42,
            dataGridViewTextBoxColumn84,
            dataGridViewTextBoxColumn85,
            dataGridViewComboBoxColumn43,
            dataGridViewTextBoxColumn86,
            dataGridViewTextBoxColumn87,
            dataGridViewComboBoxColumn44,
            dataGridViewTextBoxColumn88,
            dataGridViewTextBoxColumn89,
            dataGridViewComboBoxColumn45,
            dataGridViewTextBoxColumn90,
            dataGridViewTextBoxColumn91,
            dataGridViewComboBoxColumn46,
            dataGridViewTextBoxColumn92,
            dataGridViewTextBoxColumn93,
            dataGridViewComboBoxColumn47,
            dataGridViewTextBoxColumn94,
            dataGridViewTextBoxColumn95,
            dataGridViewComboBoxColumn48,
            dataGridViewTextBoxColumn96,
            dataGridViewTextBoxColumn97,
            dataGridViewComboBoxColumn49,
            dataGridViewTextBoxColumn98,
            dataGridViewTextBoxColumn99,
            dataGridViewComboBoxColumn50,
            dataGridViewTextBoxColumn100,
            dataGridViewTextBoxColumn101,
            dataGridViewComboBoxColumn51,
            dataGridViewTextBoxColumn102,
            dataGridViewTextBoxColumn103,
            dataGridViewComboBoxColumn52,
            dataGridViewTextBoxColumn104,
            dataGridViewTextBoxColumn105,
            dataGridViewComboBoxColumn53,
            dataGridViewTextBoxColumn106,
            dataGridViewTextBoxColumn107,
            dataGridViewComboBoxColumn54,
            dataGridViewTextBoxColumn108,
            dataGridViewTextBoxColumn109,
            dataGridViewComboBoxColumn55,
            dataGridViewTextBoxColumn110,
            dataGridViewTextBoxColumn111,
            dataGridViewComboBoxColumn56,
            dataGridViewTextBoxColumn112,
            dataGridViewTextBoxColumn113,
            dataGridViewComboBoxColumn57,
            dataGridViewTextBoxColumn114,
            dataGridViewTextBoxColumn115,
            dataGridViewComboBoxColumn58,
            dataGridViewTextBoxColumn116,
            dataGridViewTextBoxColumn117,
            dataGridViewComboBoxColumn59,
            dataGridViewTextBoxColumn118,
            dataGridViewTextBoxColumn119,
            dataGridViewComboBoxColumn60,
            dataGridViewTextBoxColumn120});
            this.grdCampiEtichetta.Location = new System.Drawing.Point(14, 32);
            this.grdCampiEtichetta.Name = "grdCampiEtichetta";
            this.grdCampiEtichetta.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders;
            this.grdCampiEtichetta.Size = new System.Drawing.Size(469, 105);
            this.grdCampiEtichetta.TabIndex = 18;
            // 
            // dataGridViewTextBoxColumn1
            // 
            this.dataGridViewTextBoxColumn1.HeaderText = "Nome visibile";
            this.dataGridViewTextBoxColumn1.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn1.Name = "txtTitolo1";
            this.dataGridViewTextBoxColumn1.Width = 125;
            // 
            // dataGridViewComboBoxColumn1
            // 
            this.dataGridViewComboBoxColumn1.HeaderText = "Tipo di dato";
            this.dataGridViewComboBoxColumn1.Items.AddRange(new object[] {
            "1-Carattere a disposizione",
            "2-Barcode",
            "3-Barcode in debug",
            "L-Lunghezza massimo campo",
            "X",
            "N",
            "E",
            "8",
            "7",
            "6",
            "5",
            "4",
            "3",
            "2",
            "1",
            "0",
            "Tipo 17",
            "Tipo 18",
            "Tipo 19"});
            this.dataGridViewComboBoxColumn1.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn1.Name = "cmbTipo1";
            this.dataGridViewComboBoxColumn1.Width = 125;
            // 
            // dataGridViewTextBoxColumn2
            // 
            this.dataGridViewTextBoxColumn2.HeaderText = "Carattere iniziale";
            this.dataGridViewTextBoxColumn2.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn2.Name = "txtDaCarattere1";
            this.dataGridViewTextBoxColumn2.Width = 125;
            // 
            // dataGridViewTextBoxColumn3
            // 
            this.dataGridViewTextBoxColumn3.HeaderText = "Nome visibile";
            this.dataGridViewTextBoxColumn3.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn3.Name = "txtTitolo2";
            this.dataGridViewTextBoxColumn3.Width = 125;
            // 
            // dataGridViewComboBoxColumn2
            // 
            this.dataGridViewComboBoxColumn2.HeaderText = "Tipo di dato";
            this.dataGridViewComboBoxColumn2.Items.AddRange(new object[] {
            "1-Carattere a disposizione",
            "2-Barcode",
            "3-Barcode in debug",
            "L-Lunghezza massimo campo",
            "X",
            "N",
            "E",
            "8",
            "7",
            "6",
            "5",
            "4",
            "3",
            "2",
            "1",
            "0",
            "Tipo 17",
            "Tipo 18",
            "Tipo 19"});
            this.dataGridViewComboBoxColumn2.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn2.Name = "cmbTipo2";
            this.dataGridViewComboBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.dataGridViewComboBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.dataGridViewComboBoxColumn2.Width = 125;
            // 
            // dataGridViewTextBoxColumn4
            // 
            this.dataGridViewTextBoxColumn4.HeaderText = "Carattere iniziale";
            this.dataGridViewTextBoxColumn4.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn4.Name = "txtDaCarattere2";
            this.dataGridViewTextBoxColumn4.Width = 125;
            // 
            // dataGridViewTextBoxColumn5
            // 
            this.dataGridViewTextBoxColumn5.HeaderText = "Nome visibile";
            this.dataGridViewTextBoxColumn5.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn5.Name = "txtTitolo3";
            this.dataGridViewTextBoxColumn5.Width = 125;
            // 
            // dataGridViewComboBoxColumn3
            // 
            this.dataGridViewComboBoxColumn3.HeaderText = "Tipo di dato";
            this.dataGridViewComboBoxColumn3.Items.AddRange(new object[] {
            "1-Carattere a disposizione",
            "2-Barcode",
            "3-Barcode in debug",
            "L-Lunghezza massimo campo",
            "X",
            "N",
            "E",
            "8",
            "7",
            "6",
            "5",
            "4",
            "3",
            "2",
            "1",
            "0",
            "Tipo 17",
            "Tipo 18",
            "Tipo 19"});
            this.dataGridViewComboBoxColumn3.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn3.Name = "cmbTipo3";
            this.dataGridViewComboBoxColumn3.Width = 125;
            // 
            // dataGridViewTextBoxColumn6
            // 
            this.dataGridViewTextBoxColumn6.HeaderText = "Carattere iniziale";
            this.dataGridViewTextBoxColumn6.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn6.Name = "txtDaCarattere3";
            this.dataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.dataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            this.dataGridViewTextBoxColumn6.Width = 125;
            // 
            // dataGridViewTextBoxColumn7
            // 
            this.dataGridViewTextBoxColumn7.HeaderText = "Nome visibile";
            this.dataGridViewTextBoxColumn7.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn7.Name = "txtTitolo4";
            this.dataGridViewTextBoxColumn7.Width = 125;
            // 
            // dataGridViewComboBoxColumn4
            // 
            this.dataGridViewComboBoxColumn4.HeaderText = "Tipo di dato";
            this.dataGridViewComboBoxColumn4.Items.AddRange(new object[] {
            "1-Carattere a disposizione",
            "2-Barcode",
            "3-Barcode in debug",
            "L-Lunghezza massimo campo",
            "X",
            "N",
            "E",
            "8",
            "7",
            "6",
            "5",
            "4",
            "3",
            "2",
            "1",
            "0",
            "Tipo 17",
            "Tipo 18",
            "Tipo 19"});
            this.dataGridViewComboBoxColumn4.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn4.Name = "cmbTipo4";
            this.dataGridViewComboBoxColumn4.Width = 125;
            // 
            // dataGridViewTextBoxColumn8
            // 
            this.dataGridViewTextBoxColumn8.HeaderText = "Carattere iniziale";
            this.dataGridViewTextBoxColumn8.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn8.Name = "txtDaCarattere4";
            this.dataGridViewTextBoxColumn8.Width = 125;
            // 
            // dataGridViewTextBoxColumn9
            // 
            this.dataGridViewTextBoxColumn9.HeaderText = "Nome visibile";
            this.dataGridViewTextBoxColumn9.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn9.Name = "txtTitolo5";
            this.dataGridViewTextBoxColumn9.Width = 125;
            // 
            // dataGridViewComboBoxColumn5
            // 
            this.dataGridViewComboBoxColumn5.HeaderText = "Tipo di dato";
            this.dataGridViewComboBoxColumn5.Items.AddRange(new object[] {
            "1-Carattere a disposizione",
            "2-Barcode",
            "3-Barcode in debug",
            "L-Lunghezza massimo campo",
            "X",
            "N",
            "E",
            "8",
            "7",
            "6",
            "5",
            "4",
            "3",
            "2",
            "1",
            "0",
            "Tipo 17",
            "Tipo 18",
            "Tipo 19"});
            this.dataGridViewComboBoxColumn5.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn5.Name = "cmbTipo5";
            this.dataGridViewComboBoxColumn5.Width = 125;
            // 
            // dataGridViewTextBoxColumn10
            // 
            this.dataGridViewTextBoxColumn10.HeaderText = "Carattere iniziale";
            this.dataGridViewTextBoxColumn10.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn10.Name = "txtDaCarattere5";
            this.dataGridViewTextBoxColumn10.Width = 125;
            // 
            // dataGridViewTextBoxColumn11
            // 
            this.dataGridViewTextBoxColumn11.HeaderText = "Nome visibile";
            this.dataGridViewTextBoxColumn11.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn11.Name = "txtTitolo6";
            this.dataGridViewTextBoxColumn11.Width = 125;
            // 
            // dataGridViewComboBoxColumn6
            // 
            this.dataGridViewComboBoxColumn6.HeaderText = "Tipo di dato";
            this.dataGridViewComboBoxColumn6.Items.AddRange(new object[] {
            "1-Carattere a disposizione",
            "2-Barcode",
            "3-Barcode in debug",
            "L-Lunghezza massimo campo",
            "X",
            "N",
            "E",
            "8",
            "7",
            "6",
            "5",
            "4",
            "3",
            "2",
            "1",
            "0",
            "Tipo 17",
            "Tipo 18",
            "Tipo 19"});
            this.dataGridViewComboBoxColumn6.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn6.Name = "cmbTipo6";
            this.dataGridViewComboBoxColumn6.Width = 125;
            // 
            // dataGridViewTextBoxColumn12
            // 
            this.dataGridViewTextBoxColumn12.HeaderText = "Carattere iniziale";
            this.dataGridViewTextBoxColumn12.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn12.Name = "txtDaCarattere6";
            this.dataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.dataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            this.dataGridViewTextBoxColumn12.Width = 125;
            // 
            // dataGridViewTextBoxColumn13
            // 
            this.dataGridViewTextBoxColumn13.HeaderText = "Nome visibile";
            this.dataGridViewTextBoxColumn13.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn13.Name = "txtTitolo7";
            this.dataGridViewTextBoxColumn13.Width = 125;
            // 
            // dataGridViewComboBoxColumn7
            // 
            this.dataGridViewComboBoxColumn7.HeaderText = "Tipo di dato";
            this.dataGridViewComboBoxColumn7.Items.AddRange(new object[] {
            "1-Carattere a disposizione",
            "2-Barcode",
            "3-Barcode in debug",
            "L-Lunghezza massimo campo",
            "X",
            "N",
            "E",
            "8",
            "7",
            "6",
            "5",
            "4",
            "3",
            "2",
            "1",
            "0",
            "Tipo 17",
            "Tipo 18",
            "Tipo 19"});
            this.dataGridViewComboBoxColumn7.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn7.Name = "cmbTipo7";
            this.dataGridViewComboBoxColumn7.Width = 125;
            // 
            // dataGridViewTextBoxColumn14
            // 
            this.dataGridViewTextBoxColumn14.HeaderText = "Carattere iniziale";
            this.dataGridViewTextBoxColumn14.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn14.Name = "txtDaCarattere7";
            this.dataGridViewTextBoxColumn14.Width = 125;
            // 
            // dataGridViewTextBoxColumn15
            // 
            this.dataGridViewTextBoxColumn15.HeaderText = "Nome visibile";
            this.dataGridViewTextBoxColumn15.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn15.Name = "txtTitolo8";
            this.dataGridViewTextBoxColumn15.Width = 125;
            // 
            // dataGridViewComboBoxColumn8
            // 
            this.dataGridViewComboBoxColumn8.HeaderText = "Tipo di dato";
            this.dataGridViewComboBoxColumn8.Items.AddRange(new object[] {
            "1-Carattere a disposizione",
            "2-Barcode",
            "3-Barcode in debug",
            "L-Lunghezza massimo campo",
            "X",
            "N",
            "E",
            "8",
            "7",
            "6",
            "5",
            "4",
            "3",
            "2",
            "1",
            "0",
            "Tipo 17",
            "Tipo 18",
            "Tipo 19"});
            this.dataGridViewComboBoxColumn8.MinimumWidth = 6;
        }
    }
}
