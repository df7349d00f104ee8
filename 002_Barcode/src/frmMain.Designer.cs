using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Xml.Serialization;
using System.IO;
using System.Media;
using System.IO.Ports;
namespace Barcode
{
    public partial class frmMain : Form
    {
        /// <summary>
        /// Grid runs in VirtualMode, so cell values come from CellValueNeeded and CellValuePushed;
        /// the control and bar buttons start hidden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmMain));
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.grdLista = new System.Windows.Forms.DataGridView();
            this.Etichetta = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Programma = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Commento = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Ripetizioni = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Area = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Mirror = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Lunghezza = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Altezza = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Spessore = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Carico = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Scarico = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var1 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var2 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var3 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var4 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var5 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var6 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var7 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var8 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var9 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var10 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var11 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var12 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var13 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var14 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var15 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var16 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var17 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var18 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var19 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var20 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var21 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var22 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var23 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var24 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var25 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var26 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var27 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var28 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var29 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var30 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var31 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var32 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var33 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var34 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var35 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var36 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var37 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var38 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var39 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var40 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var41 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var42 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var43 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var44 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var45 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var46 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var47 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var48 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var49 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Var50 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.DataAccodamento = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.chkAccodaLista = new System.Windows.Forms.CheckBox();
            this.btnExcel = new System.Windows.Forms.Button();
            this.btnAccoda = new System.Windows.Forms.Button();
            this.btnResetta = new System.Windows.Forms.Button();
            this.buttonHold = new System.Windows.Forms.Button();
            this.buttonResetta = new System.Windows.Forms.Button();
            this.buttonFerma = new System.Windows.Forms.Button();
            this.buttonInizia = new System.Windows.Forms.Button();
            this.lblEtichetta = new System.Windows.Forms.Label();
            this.txtEtichetta = new System.Windows.Forms.TextBox();
            this.menuStrip1 = new System.Windows.Forms.MenuStrip();
            this.listeToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.nuovaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.apreToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.salvaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.salvaConNomeToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.opzioniToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.reportToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.opzioniToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            this.accodaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.cercaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.resettaToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.renvalinToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            this.serialPort1 = new System.IO.Ports.SerialPort(this.components);
            this.statusStrip1 = new System.Windows.Forms.StatusStrip();
            this.saveFileDialog1 = new System.Windows.Forms.SaveFileDialog();
            this.timer1 = new System.Windows.Forms.Timer(this.components);
            this.statusStrip2 = new System.Windows.Forms.StatusStrip();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdLista)).BeginInit();
            this.menuStrip1.SuspendLayout();
            this.SuspendLayout();
            // 
            // splitContainer1
            // 
            this.splitContainer1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.splitContainer1.Location = new System.Drawing.Point(0, 24);
            this.splitContainer1.Name = "splitContainer1";
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.grdLista);
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.chkAccodaLista);
            this.splitContainer1.Panel2.Controls.Add(this.btnExcel);
            this.splitContainer1.Panel2.Controls.Add(this.btnAccoda);
            this.splitContainer1.Panel2.Controls.Add(this.btnResetta);
            this.splitContainer1.Panel2.Controls.Add(this.buttonHold);
            this.splitContainer1.Panel2.Controls.Add(this.buttonResetta);
            this.splitContainer1.Panel2.Controls.Add(this.buttonFerma);
            this.splitContainer1.Panel2.Controls.Add(this.buttonInizia);
            this.splitContainer1.Panel2.Controls.Add(this.lblEtichetta);
            this.splitContainer1.Panel2.Controls.Add(this.txtEtichetta);
            this.splitContainer1.Size = new System.Drawing.Size(828, 373);
            this.splitContainer1.SplitterDistance = 439;
            this.splitContainer1.TabIndex = 0;
            // 
            // grdLista
            // 
            this.grdLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grdLista.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.Etichetta,
            this.Programma,
            this.Commento,
            this.Ripetizioni,
            this.Area,
            this.Mirror,
            this.Lunghezza,
            this.Altezza,
            this.Spessore,
            this.Carico,
            this.Scarico,
            this.Var1,
            this.Var2,
            this.Var3,
            this.Var4,
            this.Var5,
            this.Var6,
            this.Var7,
            this.Var8,
            this.Var9,
            this.Var10,
            this.Var11,
            this.Var12,
            this.Var13,
            this.Var14,
            this.Var15,
            this.Var16,
            this.Var17,
            this.Var18,
            this.Var19,
            this.Var20,
            this.Var21,
            this.Var22,
            this.Var23,
            this.Var24,
            this.Var25,
            this.Var26,
            this.Var27,
            this.Var28,
            this.Var29,
            this.Var30,
            this.Var31,
            this.Var32,
            this.Var33,
            this.Var34,
            this.Var35,
            this.Var36,
            this.Var37,
            this.Var38,
            this.Var39,
            this.Var40,
            this.Var41,
            this.Var42,
            this.Var43,
            this.Var44,
            this.Var45,
            this.Var46,
            this.Var47,
            this.Var48,
            this.Var49,
            this.Var50,
            this.DataAccodamento});
            this.grdLista.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grdLista.Location = new System.Drawing.Point(0, 0);
            this.grdLista.Name = "grdLista";
            dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle1.NullValue = null;
            dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.grdLista.RowHeadersDefaultCellStyle = dataGridViewCellStyle1;
            this.grdLista.RowHeadersWidth = 51;
            this.grdLista.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.grdLista.Size = new System.Drawing.Size(439, 373);
            this.grdLista.TabIndex = 3;
            this.grdLista.VirtualMode = true;
            this.grdLista.CellBeginEdit += new System.Windows.Forms.DataGridViewCellCancelEventHandler(this.grdLista_CellBeginEdit);
            this.grdLista.CellValueNeeded += new System.Windows.Forms.DataGridViewCellValueEventHandler(this.grdLista_CellValueNeeded);
            this.grdLista.CellValuePushed += new System.Windows.Forms.DataGridViewCellValueEventHandler(this.grdLista_CellValuePushed);
            this.grdLista.NewRowNeeded += new System.Windows.Forms.DataGridViewRowEventHandler(this.grdLista_NewRowNeeded);
            this.grdLista.RowEnter += new System.Windows.Forms.DataGridViewCellEventHandler(this.grdLista_RowEnter);
            this.grdLista.RowValidated += new System.Windows.Forms.DataGridViewCellEventHandler(this.grdLista_RowValidated);
            this.grdLista.UserDeletingRow += new System.Windows.Forms.DataGridViewRowCancelEventHandler(this.grdLista_UserDeletingRow);
            // 
            // Etichetta
            // 
            this.Etichetta.HeaderText = "Etichetta";
            this.Etichetta.MinimumWidth = 6;
            this.Etichetta.Name = "Etichetta";
            this.Etichetta.Width = 125;
            // 
            // Programma
            // 
            this.Programma.HeaderText = "Programma";
            this.Programma.MinimumWidth = 6;
            this.Programma.Name = "Programma";
            this.Programma.Width = 125;
            // 
            // Commento
            // 
            this.Commento.HeaderText = "Commento";
            this.Commento.MinimumWidth = 6;
            this.Commento.Name = "Commento";
            this.Commento.Width = 125;
            // 
            // Ripetizioni
            // 
            this.Ripetizioni.HeaderText = "Ripetizioni";
            this.Ripetizioni.MinimumWidth = 6;
            this.Ripetizioni.Name = "Ripetizioni";
            this.Ripetizioni.Width = 125;
            // 
            // Area
            // 
            this.Area.HeaderText = "Area";
            this.Area.MinimumWidth = 6;
            this.Area.Name = "Area";
            this.Area.Width = 125;
            // 
            // Mirror
            // 
            this.Mirror.HeaderText = "Mirror";
            this.Mirror.MinimumWidth = 6;
            this.Mirror.Name = "Mirror";
            this.Mirror.Width = 125;
            // 
            // Lunghezza
            // 
            this.Lunghezza.HeaderText = "Lunghezza";
            this.Lunghezza.MinimumWidth = 6;
            this.Lunghezza.Name = "Lunghezza";
            this.Lunghezza.Width = 125;
            // 
            // Altezza
            // 
            this.Altezza.HeaderText = "Altezza";
            this.Altezza.MinimumWidth = 6;
            this.Altezza.Name = "Altezza";
            this.Altezza.Width = 125;
            // 
            // Spessore
            // 
            this.Spessore.HeaderText = "Spessore";
            this.Spessore.MinimumWidth = 6;
            this.Spessore.Name = "Spessore";
            this.Spessore.Width = 125;
            // 
            // Carico
            // 
            this.Carico.HeaderText = "Carico";
            this.Carico.MinimumWidth = 6;
            this.Carico.Name = "Carico";
            this.Carico.Width = 125;
            // 
            // Scarico
            // 
            this.Scarico.HeaderText = "Scarico";
            this.Scarico.MinimumWidth = 6;
            this.Scarico.Name = "Scarico";
            this.Scarico.Width = 125;
            // 
            // Var1
            // 
            this.Var1.HeaderText = "μ1";
            this.Var1.MinimumWidth = 6;
            this.Var1.Name = "Var1";
            this.Var1.Width = 125;
            // 
            // Var2
            // 
            this.Var2.HeaderText = "μ2";
            this.Var2.MinimumWidth = 6;
            this.Var2.Name = "Var2";
            this.Var2.Width = 125;
            // 
            // Var3
            // 
            this.Var3.HeaderText = "μ3";
            this.Var3.MinimumWidth = 6;
            this.Var3.Name = "Var3";
            this.Var3.Width = 125;
            // 
            // Var4
            // 
            this.Var4.HeaderText = "μ4";
            this.Var4.MinimumWidth = 6;
            this.Var4.Name = "Var4";
            this.Var4.Width = 125;
            // 
            // Var5
            // 
            this.Var5.HeaderText = "μ5";
            this.Var5.MinimumWidth = 6;
            this.Var5.Name = "Var5";
            this.Var5.Width = 125;
            // 
            // Var6
            // 
            this.Var6.HeaderText = "μ6";
            this.Var6.MinimumWidth = 6;
            this.Var6.Name = "Var6";
            this.Var6.Width = 125;
            // 
            // Var7
            // 
            this.Var7.HeaderText = "μ7";
            this.Var7.MinimumWidth = 6;
            this.Var7.Name = "Var7";
            this.Var7.Width = 125;
            // 
            // Var8
            // 
            this.Var8.HeaderText = "μ8";
            this.Var8.MinimumWidth = 6;
            this.Var8.Name = "Var8";
            this.Var8.Width = 125;
            // 
            // Var9
            // 
            this.Var9.HeaderText = "μ9";
            this.Var9.MinimumWidth = 6;
            this.Var9.Name = "Var9";
            this.Var9.Width = 125;
            // 
            // Var10
            // 
            this.Var10.HeaderText = "μ10";
            this.Var10.MinimumWidth = 6;
            this.Var10.Name = "Var10";
            this.Var10.Width = 125;
            // 
            // Var11
            // 
            this.Var11.HeaderText = "μ11";
            this.Var11.MinimumWidth = 6;
            this.Var11.Name = "Var11";
            this.Var11.Width = 125;
            // 
            // Var12
            // 
            this.Var12.HeaderText = "μ12";
            this.Var12.MinimumWidth = 6;
            this.Var12.Name = "Var12";
            this.Var12.Width = 125;
            // 
            // Var13
            // 
            this.Var13.HeaderText = "μ13";
            this.Var13.MinimumWidth = 6;
            this.Var13.Name = "Var13";
            this.Var13.Width = 125;
            // 
            // Var14
            // 
            this.Var14.HeaderText = "μ14";
            this.Var14.MinimumWidth = 6;
            this.Var14.Name = "Var14";
            this.Var14.Width = 125;
            // 
            // Var15
            // 
            this.Var15.HeaderText = "μ15";
            this.Var15.MinimumWidth = 6;
            this.Var15.Name = "Var15";
            this.Var15.Width = 125;
            // 
            // Var16
            // 
            this.Var16.HeaderText = "μ16";
            this.Var16.MinimumWidth = 6;
            this.Var16.Name = "Var16";
            this.Var16.Width = 125;
            // 
            // Var17
            // 
            this.Var17.HeaderText = "μ17";
            this.Var17.MinimumWidth = 6;
            this.Var17.Name = "Var17";
            this.Var17.Width = 125;
            // 
            // Var18
            // 
            this.Var18.HeaderText = "μ18";
            this.Var18.MinimumWidth = 6;
            this.Var18.Name = "Var18";
            this.Var18.Width = 125;
            // 
            // Var19
            // 
            this.Var19.HeaderText = "μ19";
            this.Var19.MinimumWidth = 6;
            this.Var19.Name = "Var19";
            this.Var19.Width = 125;
            // 
            // Var20
            // 
            this.Var20.HeaderText = "μ20";
            this.Var20.MinimumWidth = 6;
            this.Var20.Name = "Var20";
            this.Var20.Width = 125;
            // 
            // Var21
            // 
            this.Var21.HeaderText = "μ21";
            this.Var21.MinimumWidth = 6;
            this.Var21.Name = "Var21";
            this.Var21.Width = 125;
            // 
            // Var22
            // 
            this.Var22.HeaderText = "μ22";
            this.Var22.MinimumWidth = 6;
            this.Var22.Name = "Var22";
            this.Var22.Width = 125;
            // 
            // Var23
            // 
            this.Var23.HeaderText = "μ23";
            this.Var23.MinimumWidth = 6;
            this.Var23.Name = "Var23";
            this.Var23.Width = 125;
            // 
            // Var24
            // 
            this.Var24.HeaderText = "μ24";
            this.Var24.MinimumWidth = 6;
            this.Var24.Name = "Var24";
            this.Var24.Width = 125;
            // 
            // Var25
            // 
            this.Var25.HeaderText = "μ25";
            this.Var25.MinimumWidth = 6;
            this.Var25.Name = "Var25";
            this.Var25.Width = 125;
            // 
            // Var26
            // 
            this.Var26.HeaderText = "μ26";
            this.Var26.MinimumWidth = 6;
            this.Var26.Name = "Var26";
            this.Var26.Width = 125;
            // 
            // Var27
            // 
            this.Var27.HeaderText = "μ27";
            this.Var27.MinimumWidth = 6;
            this.Var27.Name = "Var27";
            this.Var27.Width = 125;
            // 
            // Var28
            // 
            this.Var28.HeaderText = "μ28";
            this.Var28.MinimumWidth = 6;
            this.Var28.Name = "Var28";
            this.Var28.Width = 125;
            // 
            // Var29
            // 
            this.Var29.HeaderText = "μ29";
            this.Var29.MinimumWidth = 6;
            this.Var29.Name = "Var29";
            this.Var29.Width = 125;
            // 
            // Var30
            // 
            this.Var30.HeaderText = "μ30";
            this.Var30.MinimumWidth = 6;
            this.Var30.Name = "Var30";
            this.Var30.Width = 125;
            // 
            // Var31
            // 
            this.Var31.HeaderText = "μ31";
            this.Var31.MinimumWidth = 6;
            this.Var31.Name = "Var31";
            this.Var31.Width = 125;
            // 
            // Var32
            // 
            this.Var32.HeaderText = "μ32";
            this.Var32.MinimumWidth = 6;
            this.Var32.Name = "Var32";
            this.Var32.Width = 125;
            // 
            // Var33
            // 
            this.Var33.HeaderText = "μ33";
            this.Var33.MinimumWidth = 6;
            this.Var33.Name = "Var33";
            this.Var33.Width = 125;
            // 
            // Var34
            // 
            this.Var34.HeaderText = "μ34";
            this.Var34.MinimumWidth = 6;
            this.Var34.Name = "Var34";
            this.Var34.Width = 125;
            // 
            // Var35
            // 
            this.Var35.HeaderText = "μ35";
            this.Var35.MinimumWidth = 6;
            this.Var35.Name = "Var35";
            this.Var35.Width = 125;
            // 
            // Var36
            // 
            this.Var36.HeaderText = "μ36";
            this.Var36.MinimumWidth = 6;
            this.Var36.Name = "Var36";
            this.Var36.Width = 125;
            // 
            // Var37
            // 
            this.Var37.HeaderText = "μ37";
            this.Var37.MinimumWidth = 6;
            this.Var37.Name = "Var37";
            this.Var37.Width = 125;
            // 
            // Var38
            // 
            this.Var38.HeaderText = "μ38";
            this.Var38.MinimumWidth = 6;
            this.Var38.Name = "Var38";
            this.Var38.Width = 125;
            // 
            // Var39
            // 
            this.Var39.HeaderText = "μ39";
            this.Var39.MinimumWidth = 6;
            this.Var39.Name = "Var39";
            this.Var39.Width = 125;
            // 
            // Var40
            // 
            this.Var40.HeaderText = "μ40";
            this.Var40.MinimumWidth = 6;
            this.Var40.Name = "Var40";
            this.Var40.Width = 125;
            // 
            // Var41
            // 
            this.Var41.HeaderText = "μ41";
            this.Var41.MinimumWidth = 6;
            this.Var41.Name = "Var41";
            this.Var41.Width = 125;
            // 
            // Var42
            // 
            this.Var42.HeaderText = "μ42";
            this.Var42.MinimumWidth = 6;
            this.Var42.Name = "Var42";
            this.Var42.Width = 125;
            // 
            // Var43
            // 
            this.Var43.HeaderText = "μ43";
            this.Var43.MinimumWidth = 6;
            this.Var43.Name = "Var43";
            this.Var43.Width = 125;
            // 
            // Var44
            // 
            this.Var44.HeaderText = "μ44";
            this.Var44.MinimumWidth = 6;
            this.Var44.Name = "Var44";
            this.Var44.Width = 125;
            // 
            // Var45
            // 
            this.Var45.HeaderText = "μ45";
            this.Var45.MinimumWidth = 6;
            this.Var45.Name = "Var45";
            this.Var45.Width = 125;
            // 
            // Var46
            // 
            this.Var46.HeaderText = "μ46";
            this.Var46.MinimumWidth = 6;
            this.Var46.Name = "Var46";
            this.Var46.Width = 125;
            // 
            // Var47
            // 
            this.Var47.HeaderText = "μ47";
            this.Var47.MinimumWidth = 6;
            this.Var47.Name = "Var47";
            this.Var47.Width = 125;
            // 
            // Var48
            // 
            this.Var48.HeaderText = "μ48";
            this.Var48.MinimumWidth = 6;
            this.Var48.Name = "Var48";
            this.Var48.Width = 125;
            // 
            // Var49
            // 
            this.Var49.HeaderText = "μ49";
            this.Var49.MinimumWidth = 6;
            this.Var49.Name = "Var49";
            this.Var49.Width = 125;
            // 
            // Var50
            // 
            this.Var50.HeaderText = "μ50";
            this.Var50.MinimumWidth = 6;
            this.Var50.Name = "Var50";
            this.Var50.Width = 125;
            // 
            // DataAccodamento
            // 
            this.DataAccodamento.HeaderText = "DataAccodamento";
            this.DataAccodamento.MinimumWidth = 6;
            this.DataAccodamento.Name = "DataAccodamento";
            this.DataAccodamento.Width = 125;
            // 
            // chkAccodaLista
            // 
            this.chkAccodaLista.AutoSize = true;
            this.chkAccodaLista.Location = new System.Drawing.Point(6, 89);
            this.chkAccodaLista.Name = "chkAccodaLista";
            this.chkAccodaLista.Size = new System.Drawing.Size(84, 17);
            this.chkAccodaLista.TabIndex = 52;
            this.chkAccodaLista.Text = "Accoda Lista";
            this.chkAccodaLista.UseVisualStyleBackColor = true;
            // 
            // btnExcel
            // 
            this.btnExcel.Enabled = false;
            this.btnExcel.Location = new System.Drawing.Point(220, 60);
            this.btnExcel.Name = "btnExcel";
            this.btnExcel.Size = new System.Drawing.Size(100, 23);
            this.btnExcel.TabIndex = 13;
            this.btnExcel.Text = "Export to Excel";
            this.btnExcel.UseVisualStyleBackColor = true;
            this.btnExcel.Visible = false;
            this.btnExcel.Click += new System.EventHandler(this.btnExcel_Click);
            // 
            // btnAccoda
            // 
            this.btnAccoda.Location = new System.Drawing.Point(6, 60);
            this.btnAccoda.Name = "btnAccoda";
            this.btnAccoda.Size = new System.Drawing.Size(100, 23);
            this.btnAccoda.TabIndex = 1;
            this.btnAccoda.Text = "LISTA";
            this.btnAccoda.UseVisualStyleBackColor = true;
            this.btnAccoda.Click += new System.EventHandler(this.btnAccoda_Click);
            // 
            // btnResetta
            // 
            this.btnResetta.Location = new System.Drawing.Point(113, 60);
            this.btnResetta.Name = "btnResetta";
            this.btnResetta.Size = new System.Drawing.Size(100, 23);
            this.btnResetta.TabIndex = 11;
            this.btnResetta.Text = "Resetta Lista";
            this.btnResetta.UseVisualStyleBackColor = true;
            this.btnResetta.Click += new System.EventHandler(this.btnResetta_Click);
            // 
            // buttonHold
            // 
            this.buttonHold.BackColor = System.Drawing.Color.Aqua;
            this.buttonHold.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.buttonHold.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonHold.Location = new System.Drawing.Point(6, 151);
            this.buttonHold.Name = "buttonHold";
            this.buttonHold.Size = new System.Drawing.Size(85, 33);
            this.buttonHold.TabIndex = 10;
            this.buttonHold.Text = "&Hold";
            this.buttonHold.UseVisualStyleBackColor = false;
            this.buttonHold.Visible = false;
            this.buttonHold.Click += new System.EventHandler(this.buttonHold_Click);
            // 
            // buttonResetta
            // 
            this.buttonResetta.BackColor = System.Drawing.Color.Yellow;
            this.buttonResetta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.buttonResetta.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonResetta.Location = new System.Drawing.Point(247, 112);
            this.buttonResetta.Name = "buttonResetta";
            this.buttonResetta.Size = new System.Drawing.Size(130, 33);
            this.buttonResetta.TabIndex = 9;
            this.buttonResetta.Text = "&Resetta";
            this.buttonResetta.UseVisualStyleBackColor = false;
            this.buttonResetta.Visible = false;
            this.buttonResetta.Click += new System.EventHandler(this.buttonResetta_Click);
            // 
            // buttonFerma
            // 
            this.buttonFerma.BackColor = System.Drawing.Color.Red;
            this.buttonFerma.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.buttonFerma.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonFerma.Location = new System.Drawing.Point(126, 112);
            this.buttonFerma.Name = "buttonFerma";
            this.buttonFerma.Size = new System.Drawing.Size(115, 33);
            this.buttonFerma.TabIndex = 8;
            this.buttonFerma.Text = "&Ferma";
            this.buttonFerma.UseVisualStyleBackColor = false;
            this.buttonFerma.Visible = false;
            this.buttonFerma.Click += new System.EventHandler(this.buttonFerma_Click);
            // 
            // buttonInizia
            // 
            this.buttonInizia.BackColor = System.Drawing.Color.Lime;
            this.buttonInizia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.buttonInizia.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonInizia.Location = new System.Drawing.Point(6, 112);
            this.buttonInizia.Name = "buttonInizia";
            this.buttonInizia.Size = new System.Drawing.Size(115, 33);
            this.buttonInizia.TabIndex = 7;
            this.buttonInizia.Text = "&Inizia";
            this.buttonInizia.UseVisualStyleBackColor = false;
            this.buttonInizia.Visible = false;
            this.buttonInizia.Click += new System.EventHandler(this.buttonInizia_Click);
            // 
            // lblEtichetta
            // 
            this.lblEtichetta.AutoSize = true;
            this.lblEtichetta.Location = new System.Drawing.Point(3, 9);
            this.lblEtichetta.Name = "lblEtichetta";
            this.lblEtichetta.Size = new System.Drawing.Size(49, 13);
            this.lblEtichetta.TabIndex = 5;
            this.lblEtichetta.Text = "Etichetta";
            // 
            // txtEtichetta
            // 
            this.txtEtichetta.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtEtichetta.BackColor = System.Drawing.Color.Yellow;
            this.txtEtichetta.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtEtichetta.Location = new System.Drawing.Point(6, 25);
            this.txtEtichetta.Name = "txtEtichetta";
            this.txtEtichetta.Size = new System.Drawing.Size(367, 29);
            this.txtEtichetta.TabIndex = 0;
            this.txtEtichetta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.txtEtichetta.Click += new System.EventHandler(this.txtEtichetta_Click);
            this.txtEtichetta.TextChanged += new System.EventHandler(this.txtEtichetta_TextChanged);
            this.txtEtichetta.DoubleClick += new System.EventHandler(this.txtEtichetta_DoubleClick);
            this.txtEtichetta.Enter += new System.EventHandler(this.txtEtichetta_Enter);
            // 
            // menuStrip1
            // 
            this.menuStrip1.ImageScalingSize = new System.Drawing.Size(20, 20);
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.listeToolStripMenuItem,
            this.opzioniToolStripMenuItem});
            this.menuStrip1.Location = new System.Drawing.Point(0, 0);
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.Padding = new System.Windows.Forms.Padding(4, 2, 0, 2);
            this.menuStrip1.Size = new System.Drawing.Size(828, 24);
            this.menuStrip1.TabIndex = 1;
            this.menuStrip1.Text = "menuStrip1";
            // 
            // listeToolStripMenuItem
            // 
            this.listeToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.nuovaToolStripMenuItem,
            this.apreToolStripMenuItem,
            this.salvaToolStripMenuItem,
            this.salvaConNomeToolStripMenuItem});
            this.listeToolStripMenuItem.Name = "listeToolStripMenuItem";
            this.listeToolStripMenuItem.Size = new System.Drawing.Size(83, 20);
            this.listeToolStripMenuItem.Text = "File Cicli...";
            // 
            // nuovaToolStripMenuItem
            // 
            this.nuovaToolStripMenuItem.Name = "nuovaToolStripMenuItem";
            this.nuovaToolStripMenuItem.Size = new System.Drawing.Size(170, 22);
            this.nuovaToolStripMenuItem.Text = "Nuova Lista";
            this.nuovaToolStripMenuItem.Click += new System.EventHandler(this.nuovaToolStripMenuItem_Click);
            // 
            // apreToolStripMenuItem
            // 
            this.apreToolStripMenuItem.Name = "apreToolStripMenuItem";
            this.apreToolStripMenuItem.Size = new System.Drawing.Size(170, 22);
            this.apreToolStripMenuItem.Text = "Apre...";
            this.apreToolStripMenuItem.Click += new System.EventHandler(this.apreToolStripMenuItem_Click);
            // 
            // salvaToolStripMenuItem
            // 
            this.salvaToolStripMenuItem.Name = "salvaToolStripMenuItem";
            this.salvaToolStripMenuItem.Size = new System.Drawing.Size(170, 22);
            this.salvaToolStripMenuItem.Text = "Salva";
            this.salvaToolStripMenuItem.Click += new System.EventHandler(this.salvaToolStripMenuItem_Click);
            // 
            // salvaConNomeToolStripMenuItem
            // 
            this.salvaConNomeToolStripMenuItem.Name = "salvaConNomeToolStripMenuItem";
            this.salvaConNomeToolStripMenuItem.Size = new System.Drawing.Size(170, 22);
            this.salvaConNomeToolStripMenuItem.Text = "Salva con nome...";
            this.salvaConNomeToolStripMenuItem.Click += new System.EventHandler(this.salvaConNomeToolStripMenuItem_Click);
            // 
            // opzioniToolStripMenuItem
            // 
            this.opzioniToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.reportToolStripMenuItem,
            this.opzioniToolStripMenuItem1,
            this.accodaToolStripMenuItem,
            this.cercaToolStripMenuItem,
            this.resettaToolStripMenuItem,
            this.renvalinToolStripMenuItem});
            this.opzioniToolStripMenuItem.Name = "opzioniToolStripMenuItem";
            this.opzioniToolStripMenuItem.Size = new System.Drawing.Size(71, 20);
            this.opzioniToolStripMenuItem.Text = "Opzioni...";
            this.opzioniToolStripMenuItem.DropDownOpening += new System.EventHandler(this.opzioniToolStripMenuItem_DropDownOpening);
            // 
            // reportToolStripMenuItem
            // 
            this.reportToolStripMenuItem.Name = "reportToolStripMenuItem";
            this.reportToolStripMenuItem.Size = new System.Drawing.Size(127, 22);
            this.reportToolStripMenuItem.Text = "Stampe...";
            this.reportToolStripMenuItem.Click += new System.EventHandler(this.reportToolStripMenuItem_Click);
            // 
            // opzioniToolStripMenuItem1
            // 
            this.opzioniToolStripMenuItem1.Name = "opzioniToolStripMenuItem1";
            this.opzioniToolStripMenuItem1.Size = new System.Drawing.Size(127, 22);
            this.opzioniToolStripMenuItem1.Text = "Opzioni...";
            this.opzioniToolStripMenuItem1.Click += new System.EventHandler(this.opzioniToolStripMenuItem1_Click);
            // 
            // accodaToolStripMenuItem
            // 
            this.accodaToolStripMenuItem.Name = "accodaToolStripMenuItem";
            this.accodaToolStripMenuItem.Size = new System.Drawing.Size(127, 22);
            this.accodaToolStripMenuItem.Text = "Accoda...";
            this.accodaToolStripMenuItem.Click += new System.EventHandler(this.accodaToolStripMenuItem_Click);
            // 
            // cercaToolStripMenuItem
            // 
            this.cercaToolStripMenuItem.Name = "cercaToolStripMenuItem";
            this.cercaToolStripMenuItem.Size = new System.Drawing.Size(127, 22);
            this.cercaToolStripMenuItem.Text = "Cerca...";
            this.cercaToolStripMenuItem.Click += new System.EventHandler(this.cercaToolStripMenuItem_Click);
            // 
            // resettaToolStripMenuItem
            // 
            this.resettaToolStripMenuItem.Name = "resettaToolStripMenuItem";
            this.resettaToolStripMenuItem.Size = new System.Drawing.Size(127, 22);
            this.resettaToolStripMenuItem.Text = "Resetta...";
            this.resettaToolStripMenuItem.Click += new System.EventHandler(this.resettaToolStripMenuItem_Click);
            // 
            // renvalinToolStripMenuItem
            // 
            this.renvalinToolStripMenuItem.Name = "renvalinToolStripMenuItem";
            this.renvalinToolStripMenuItem.Size = new System.Drawing.Size(127, 22);
            this.renvalinToolStripMenuItem.Text = "Renvalin AS/400...";
            this.renvalinToolStripMenuItem.Visible = false;
            this.renvalinToolStripMenuItem.Click += new System.EventHandler(this.renvalinToolStripMenuItem_Click);
            // 
            // openFileDialog1
            // 
            this.openFileDialog1.FileName = "mydocument.xml";
            this.openFileDialog1.FileOk += new System.ComponentModel.CancelEventHandler(this.openFileDialog1_FileOk);
            // 
            // serialPort1
            // 
            this.serialPort1.ReadTimeout = 500;
            this.serialPort1.ErrorReceived += new System.IO.Ports.SerialErrorReceivedEventHandler(this.serialPort1_ErrorReceived);
            this.serialPort1.DataReceived += new System.IO.Ports.SerialDataReceivedEventHandler(this.serialPort1_DataReceived);
            // 
            // statusStrip1
            // 
            this.statusStrip1.AutoSize = false;
            this.statusStrip1.ImageScalingSize = new System.Drawing.Size(20, 20);
            this.statusStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow;
            this.statusStrip1.Location = new System.Drawing.Point(0, 422);
            this.statusStrip1.Name = "statusStrip1";
            this.statusStrip1.Size = new System.Drawing.Size(828, 22);
            this.statusStrip1.TabIndex = 2;
            // 
            // saveFileDialog1
            // 
            this.saveFileDialog1.FileOk += new System.ComponentModel.CancelEventHandler(this.saveFileDialog1_FileOk);
            // 
            // timer1
            // 
            this.timer1.Interval = 2500;
            this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
            // 
            // statusStrip2
            // 
            this.statusStrip2.AutoSize = false;
            this.statusStrip2.ImageScalingSize = new System.Drawing.Size(20, 20);
            this.statusStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow;
            this.statusStrip2.Location = new System.Drawing.Point(0, 400);
            this.statusStrip2.Name = "statusStrip2";
            this.statusStrip2.Size = new System.Drawing.Size(828, 22);
            this.statusStrip2.TabIndex = 3;
            this.statusStrip2.Text = "statusStrip2";
            // 
            // frmMain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(828, 444);
            this.Controls.Add(this.statusStrip2);
            this.Controls.Add(this.statusStrip1);
            this.Controls.Add(this.splitContainer1);
            this.Controls.Add(this.menuStrip1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmMain";
            this.Text = "Barcode Reader";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.frmMain_FormClosing);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.frmMain_FormClosed);
            this.Load += new System.EventHandler(this.frmMain_Load);
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            this.splitContainer1.Panel2.PerformLayout();
            this.splitContainer1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grdLista)).EndInit();
            this.menuStrip1.ResumeLayout(false);
            this.menuStrip1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private System.Windows.Forms.ToolStripMenuItem renvalinToolStripMenuItem;
    }
}
