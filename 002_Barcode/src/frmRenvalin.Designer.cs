namespace Barcode
{
    partial class frmRenvalin
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmRenvalin));
            this.lblCommessa = new System.Windows.Forms.Label();
            this.txtData = new System.Windows.Forms.TextBox();
            this.lblData = new System.Windows.Forms.Label();
            this.txtPila = new System.Windows.Forms.TextBox();
            this.lblPila = new System.Windows.Forms.Label();
            this.txtOrdine = new System.Windows.Forms.TextBox();
            this.lblOrdine = new System.Windows.Forms.Label();
            this.btnCerca = new System.Windows.Forms.Button();
            this.grdAS400 = new System.Windows.Forms.DataGridView();
            this.C1 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C2 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C3 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C4 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C5 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C6 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C7 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C8 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C9 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C10 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C11 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C12 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C13 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C14 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C15 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C16 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C17 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C18 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C19 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C20 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C21 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C22 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C23 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C24 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C25 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C26 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C27 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C28 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C29 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C30 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C31 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C32 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C33 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C34 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C35 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C36 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C37 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C38 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C39 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C40 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C41 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C42 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C43 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C44 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C45 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C46 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C47 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C48 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C49 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C50 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C51 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C52 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C53 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C54 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C55 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C56 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C57 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C58 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C59 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C60 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C61 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C62 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C63 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C64 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C65 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C66 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C67 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C68 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C69 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C70 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C71 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C72 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.C73 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.txtCommessa5 = new System.Windows.Forms.TextBox();
            this.btnResetta = new System.Windows.Forms.Button();
            this.btnAggiorna = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.grdAS400)).BeginInit();
            this.SuspendLayout();
            // 
            // lblCommessa
            // 
            this.lblCommessa.AutoSize = true;
            this.lblCommessa.Location = new System.Drawing.Point(25, 18);
            this.lblCommessa.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblCommessa.Name = "lblCommessa";
            this.lblCommessa.Size = new System.Drawing.Size(77, 17);
            this.lblCommessa.TabIndex = 16;
            this.lblCommessa.Text = "";
            // 
            // txtData
            // 
            this.txtData.Location = new System.Drawing.Point(185, 47);
            this.txtData.Margin = new System.Windows.Forms.Padding(4);
            this.txtData.Name = "txtData";
            this.txtData.Size = new System.Drawing.Size(121, 22);
            this.txtData.TabIndex = 19;
            this.txtData.Tag = "";
            // 
            // lblData
            // 
            this.lblData.AutoSize = true;
            this.lblData.Location = new System.Drawing.Point(25, 50);
            this.lblData.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblData.Name = "lblData";
            this.lblData.Size = new System.Drawing.Size(38, 17);
            this.lblData.TabIndex = 18;
            this.lblData.Text = "";
            // 
            // txtPila
            // 
            this.txtPila.Location = new System.Drawing.Point(185, 79);
            this.txtPila.Margin = new System.Windows.Forms.Padding(4);
            this.txtPila.Name = "txtPila";
            this.txtPila.Size = new System.Drawing.Size(121, 22);
            this.txtPila.TabIndex = 21;
            this.txtPila.Tag = "";
            // 
            // lblPila
            // 
            this.lblPila.AutoSize = true;
            this.lblPila.Location = new System.Drawing.Point(25, 82);
            this.lblPila.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblPila.Name = "lblPila";
            this.lblPila.Size = new System.Drawing.Size(31, 17);
            this.lblPila.TabIndex = 20;
            this.lblPila.Text = "";
            // 
            // txtOrdine
            // 
            this.txtOrdine.Location = new System.Drawing.Point(185, 111);
            this.txtOrdine.Margin = new System.Windows.Forms.Padding(4);
            this.txtOrdine.Name = "txtOrdine";
            this.txtOrdine.Size = new System.Drawing.Size(121, 22);
            this.txtOrdine.TabIndex = 23;
            this.txtOrdine.Tag = "";
            // 
            // lblOrdine
            // 
            this.lblOrdine.AutoSize = true;
            this.lblOrdine.Location = new System.Drawing.Point(25, 114);
            this.lblOrdine.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lblOrdine.Name = "lblOrdine";
            this.lblOrdine.Size = new System.Drawing.Size(51, 17);
            this.lblOrdine.TabIndex = 22;
            this.lblOrdine.Text = "";
            // 
            // btnCerca
            // 
            this.btnCerca.Location = new System.Drawing.Point(555, 15);
            this.btnCerca.Margin = new System.Windows.Forms.Padding(4);
            this.btnCerca.Name = "btnCerca";
            this.btnCerca.Size = new System.Drawing.Size(100, 28);
            this.btnCerca.TabIndex = 24;
            this.btnCerca.Tag = "";
            this.btnCerca.Text = "";
            this.btnCerca.UseVisualStyleBackColor = true;
            this.btnCerca.Click += new System.EventHandler(this.btnCerca_Click);
            // 
            // grdAS400
            // 
            this.grdAS400.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grdAS400.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.C1,
            this.C2,
            this.C3,
            this.C4,
            this.C5,
            this.C6,
            this.C7,
            this.C8,
            this.C9,
            this.C10,
            this.C11,
            this.C12,
            this.C13,
            this.C14,
            this.C15,
            this.C16,
            this.C17,
            this.C18,
            this.C19,
            this.C20,
            this.C21,
            this.C22,
            this.C23,
            this.C24,
            this.C25,
            this.C26,
            this.C27,
            this.C28,
            this.C29,
            this.C30,
            this.C31,
            this.C32,
            this.C33,
            this.C34,
            this.C35,
            this.C36,
            this.C37,
            this.C38,
            this.C39,
            this.C40,
            this.C41,
            this.C42,
            this.C43,
            this.C44,
            this.C45,
            this.C46,
            this.C47,
            this.C48,
            this.C49,
            this.C50,
            this.C51,
            this.C52,
            this.C53,
            this.C54,
            this.C55,
            this.C56,
            this.C57,
            this.C58,
            this.C59,
            this.C60,
            this.C61,
            this.C62,
            this.C63,
            this.C64,
            this.C65,
            this.C66,
            this.C67,
            this.C68,
            this.C69,
            this.C70,
            this.C71,
            this.C72,
            this.C73});
            this.grdAS400.Location = new System.Drawing.Point(29, 164);
            this.grdAS400.Margin = new System.Windows.Forms.Padding(4);
            this.grdAS400.Name = "grdAS400";
            this.grdAS400.RowHeadersWidth = 51;
            this.grdAS400.Size = new System.Drawing.Size(724, 513);
            this.grdAS400.TabIndex = 25;
            // 
            // C1
            // 
            this.C1.HeaderText = "C1";
            this.C1.MinimumWidth = 6;
            this.C1.Name = "C1";
            this.C1.Width = 125;
            // 
            // C2
            // 
            this.C2.HeaderText = "C2";
            this.C2.MinimumWidth = 6;
            this.C2.Name = "C2";
            this.C2.Width = 125;
            // 
            // C3
            // 
            this.C3.HeaderText = "C3";
            this.C3.MinimumWidth = 6;
            this.C3.Name = "C3";
            this.C3.Width = 125;
            // 
            // C4
            // 
            this.C4.HeaderText = "C4";
            this.C4.MinimumWidth = 6;
            this.C4.Name = "C4";
            this.C4.Width = 125;
            // 
            // C5
            // 
            this.C5.HeaderText = "C5";
            this.C5.MinimumWidth = 6;
            this.C5.Name = "C5";
            this.C5.Width = 125;
            // 
            // C6
            // 
            this.C6.HeaderText = "C6";
            this.C6.MinimumWidth = 6;
            this.C6.Name = "C6";
            this.C6.Width = 125;
            // 
            // C7
            // 
            this.C7.HeaderText = "C7";
            this.C7.MinimumWidth = 6;
            this.C7.Name = "C7";
            this.C7.Width = 125;
            // 
            // C8
            // 
            this.C8.HeaderText = "C8";
            this.C8.MinimumWidth = 6;
            this.C8.Name = "C8";
            this.C8.Width = 125;
            // 
            // C9
            // 
            this.C9.HeaderText = "C9";
            this.C9.MinimumWidth = 6;
            this.C9.Name = "C9";
            this.C9.Width = 125;
            // 
            // C10
            // 
            this.C10.HeaderText = "C10";
            this.C10.MinimumWidth = 6;
            this.C10.Name = "C10";
            this.C10.Width = 125;
            // 
            // C11
            // 
            this.C11.HeaderText = "C11";
            this.C11.MinimumWidth = 6;
            this.C11.Name = "C11";
            this.C11.Width = 125;
            // 
            // C12
            // 
            this.C12.HeaderText = "C12";
            this.C12.MinimumWidth = 6;
            this.C12.Name = "C12";
            this.C12.Width = 125;
            // 
            // C13
            // 
            this.C13.HeaderText = "C13";
            this.C13.MinimumWidth = 6;
            this.C13.Name = "C13";
            this.C13.Width = 125;
            // 
            // C14
            // 
            this.C14.HeaderText = "C14";
            this.C14.MinimumWidth = 6;
            this.C14.Name = "C14";
            this.C14.Width = 125;
            // 
            // C15
            // 
            this.C15.HeaderText = "C15";
            this.C15.MinimumWidth = 6;
            this.C15.Name = "C15";
            this.C15.Width = 125;
            // 
            // C16
            // 
            this.C16.HeaderText = "C16";
            this.C16.MinimumWidth = 6;
            this.C16.Name = "C16";
            this.C16.Width = 125;
            // 
            // C17
            // 
            this.C17.HeaderText = "C17";
            this.C17.MinimumWidth = 6;
            this.C17.Name = "C17";
            this.C17.Width = 125;
            // 
            // C18
            // 
            this.C18.HeaderText = "C18";
            this.C18.MinimumWidth = 6;
            this.C18.Name = "C18";
            this.C18.Width = 125;
            // 
            // C19
            // 
            this.C19.HeaderText = "C19";
            this.C19.MinimumWidth = 6;
            this.C19.Name = "C19";
            this.C19.Width = 125;
            // 
            // C20
            // 
            this.C20.HeaderText = "C20";
            this.C20.MinimumWidth = 6;
            this.C20.Name = "C20";
            this.C20.Width = 125;
            // 
            // C21
            // 
            this.C21.HeaderText = "C21";
            this.C21.MinimumWidth = 6;
            this.C21.Name = "C21";
            this.C21.Width = 125;
            // 
            // C22
            // 
            this.C22.HeaderText = "C22";
            this.C22.MinimumWidth = 6;
            this.C22.Name = "C22";
            this.C22.Width = 125;
            // 
            // C23
            // 
            this.C23.HeaderText = "C23";
            this.C23.MinimumWidth = 6;
            this.C23.Name = "C23";
            this.C23.Width = 125;
            // 
            // C24
            // 
            this.C24.HeaderText = "C24";
            this.C24.MinimumWidth = 6;
            this.C24.Name = "C24";
            this.C24.Width = 125;
            // 
            // C25
            // 
            this.C25.HeaderText = "C25";
            this.C25.MinimumWidth = 6;
            this.C25.Name = "C25";
            this.C25.Width = 125;
            // 
            // C26
            // 
            this.C26.HeaderText = "C26";
            this.C26.MinimumWidth = 6;
            this.C26.Name = "C26";
            this.C26.Width = 125;
            // 
            // C27
            // 
            this.C27.HeaderText = "C27";
            this.C27.MinimumWidth = 6;
            this.C27.Name = "C27";
            this.C27.Width = 125;
            // 
            // C28
            // 
            this.C28.HeaderText = "C28";
            this.C28.MinimumWidth = 6;
            this.C28.Name = "C28";
            this.C28.Width = 125;
            // 
            // C29
            // 
            this.C29.HeaderText = "C29";
            this.C29.MinimumWidth = 6;
            this.C29.Name = "C29";
            this.C29.Width = 125;
            // 
            // C30
            // 
            this.C30.HeaderText = "C30";
            this.C30.MinimumWidth = 6;
            this.C30.Name = "C30";
            this.C30.Width = 125;
            // 
            // C31
            // 
            this.C31.HeaderText = "C31";
            this.C31.MinimumWidth = 6;
            this.C31.Name = "C31";
            this.C31.Width = 125;
            // 
            // C32
            // 
            this.C32.HeaderText = "C32";
            this.C32.MinimumWidth = 6;
            this.C32.Name = "C32";
            this.C32.Width = 125;
            // 
            // C33
            // 
            this.C33.HeaderText = "C33";
            this.C33.MinimumWidth = 6;
            this.C33.Name = "C33";
            this.C33.Width = 125;
            // 
            // C34
            // 
            this.C34.HeaderText = "C34";
            this.C34.MinimumWidth = 6;
            this.C34.Name = "C34";
            this.C34.Width = 125;
            // 
            // C35
            // 
            this.C35.HeaderText = "C35";
            this.C35.MinimumWidth = 6;
            this.C35.Name = "C35";
            this.C35.Width = 125;
            // 
            // C36
            // 
            this.C36.HeaderText = "C36";
            this.C36.MinimumWidth = 6;
            this.C36.Name = "C36";
            this.C36.Width = 125;
            // 
            // C37
            // 
            this.C37.HeaderText = "C37";
            this.C37.MinimumWidth = 6;
            this.C37.Name = "C37";
            this.C37.Width = 125;
            // 
            // C38
            // 
            this.C38.HeaderText = "C38";
            this.C38.MinimumWidth = 6;
            this.C38.Name = "C38";
            this.C38.Width = 125;
            // 
            // C39
            // 
            this.C39.HeaderText = "C39";
            this.C39.MinimumWidth = 6;
            this.C39.Name = "C39";
            this.C39.Width = 125;
            // 
            // C40
            // 
            this.C40.HeaderText = "C40";
            this.C40.MinimumWidth = 6;
            this.C40.Name = "C40";
            this.C40.Width = 125;
            // 
            // C41
            // 
            this.C41.HeaderText = "C41";
            this.C41.MinimumWidth = 6;
            this.C41.Name = "C41";
            this.C41.Width = 125;
            // 
            // C42
            // 
            this.C42.HeaderText = "C42";
            this.C42.MinimumWidth = 6;
            this.C42.Name = "C42";
            this.C42.Width = 125;
            // 
            // C43
            // 
            this.C43.HeaderText = "C43";
            this.C43.MinimumWidth = 6;
            this.C43.Name = "C43";
            this.C43.Width = 125;
            // 
            // C44
            // 
            this.C44.HeaderText = "C44";
            this.C44.MinimumWidth = 6;
            this.C44.Name = "C44";
            this.C44.Width = 125;
            // 
            // C45
            // 
            this.C45.HeaderText = "C45";
            this.C45.MinimumWidth = 6;
            this.C45.Name = "C45";
            this.C45.Width = 125;
            // 
            // C46
            // 
            this.C46.HeaderText = "C46";
            this.C46.MinimumWidth = 6;
            this.C46.Name = "C46";
            this.C46.Width = 125;
            // 
            // C47
            // 
            this.C47.HeaderText = "C47";
            this.C47.MinimumWidth = 6;
            this.C47.Name = "C47";
            this.C47.Width = 125;
            // 
            // C48
            // 
            this.C48.HeaderText = "C48";
            this.C48.MinimumWidth = 6;
            this.C48.Name = "C48";
            this.C48.Width = 125;
            // 
            // C49
            // 
            this.C49.HeaderText = "C49";
            this.C49.MinimumWidth = 6;
            this.C49.Name = "C49";
            this.C49.Width = 125;
            // 
            // C50
            // 
            this.C50.HeaderText = "C50";
            this.C50.MinimumWidth = 6;
            this.C50.Name = "C50";
            this.C50.Width = 125;
            // 
            // C51
            // 
            this.C51.HeaderText = "C51";
            this.C51.MinimumWidth = 6;
            this.C51.Name = "C51";
            this.C51.Width = 125;
            // 
            // C52
            // 
            this.C52.HeaderText = "C52";
            this.C52.MinimumWidth = 6;
            this.C52.Name = "C52";
            this.C52.Width = 125;
            // 
            // C53
            // 
            this.C53.HeaderText = "C53";
            this.C53.MinimumWidth = 6;
            this.C53.Name = "C53";
            this.C53.Width = 125;
            // 
            // C54
            // 
            this.C54.HeaderText = "C54";
            this.C54.MinimumWidth = 6;
            this.C54.Name = "C54";
            this.C54.Width = 125;
            // 
            // C55
            // 
            this.C55.HeaderText = "C55";
            this.C55.MinimumWidth = 6;
            this.C55.Name = "C55";
            this.C55.Width = 125;
            // 
            // C56
            // 
            this.C56.HeaderText = "C56";
            this.C56.MinimumWidth = 6;
            this.C56.Name = "C56";
            this.C56.Width = 125;
            // 
            // C57
            // 
            this.C57.HeaderText = "C57";
            this.C57.MinimumWidth = 6;
            this.C57.Name = "C57";
            this.C57.Width = 125;
            // 
            // C58
            // 
            this.C58.HeaderText = "C58";
            this.C58.MinimumWidth = 6;
            this.C58.Name = "C58";
            this.C58.Width = 125;
            // 
            // C59
            // 
            this.C59.HeaderText = "C59";
            this.C59.MinimumWidth = 6;
            this.C59.Name = "C59";
            this.C59.Width = 125;
            // 
            // C60
            // 
            this.C60.HeaderText = "C60";
            this.C60.MinimumWidth = 6;
            this.C60.Name = "C60";
            this.C60.Width = 125;
            // 
            // C61
            // 
            this.C61.HeaderText = "C61";
            this.C61.MinimumWidth = 6;
            this.C61.Name = "C61";
            this.C61.Width = 125;
            // 
            // C62
            // 
            this.C62.HeaderText = "C62";
            this.C62.MinimumWidth = 6;
            this.C62.Name = "C62";
            this.C62.Width = 125;
            // 
            // C63
            // 
            this.C63.HeaderText = "C63";
            this.C63.MinimumWidth = 6;
            this.C63.Name = "C63";
            this.C63.Width = 125;
            // 
            // C64
            // 
            this.C64.HeaderText = "C64";
            this.C64.MinimumWidth = 6;
            this.C64.Name = "C64";
            this.C64.Width = 125;
            // 
            // C65
            // 
            this.C65.HeaderText = "C65";
            this.C65.MinimumWidth = 6;
            this.C65.Name = "C65";
            this.C65.Width = 125;
            // 
            // C66
            // 
            this.C66.HeaderText = "C66";
            this.C66.MinimumWidth = 6;
            this.C66.Name = "C66";
            this.C66.Width = 125;
            // 
            // C67
            // 
            this.C67.HeaderText = "C67";
            this.C67.MinimumWidth = 6;
            this.C67.Name = "C67";
            this.C67.Width = 125;
            // 
            // C68
            // 
            this.C68.HeaderText = "C68";
            this.C68.MinimumWidth = 6;
            this.C68.Name = "C68";
            this.C68.Width = 125;
            // 
            // C69
            // 
            this.C69.HeaderText = "C69";
            this.C69.MinimumWidth = 6;
            this.C69.Name = "C69";
            this.C69.Width = 125;
            // 
            // C70
            // 
            this.C70.HeaderText = "C70";
            this.C70.MinimumWidth = 6;
            this.C70.Name = "C70";
            this.C70.Width = 125;
            // 
            // C71
            // 
            this.C71.HeaderText = "C71";
            this.C71.MinimumWidth = 6;
            this.C71.Name = "C71";
            this.C71.Width = 125;
            // 
            // C72
            // 
            this.C72.HeaderText = "C72";
            this.C72.MinimumWidth = 6;
            this.C72.Name = "C72";
            this.C72.Width = 125;
            // 
            // C73
            // 
            this.C73.HeaderText = "C73";
            this.C73.MinimumWidth = 6;
            this.C73.Name = "C73";
            this.C73.Width = 125;
            // 
            // txtCommessa5
            // 
            this.txtCommessa5.Location = new System.Drawing.Point(185, 15);
            this.txtCommessa5.Margin = new System.Windows.Forms.Padding(4);
            this.txtCommessa5.Name = "txtCommessa5";
            this.txtCommessa5.Size = new System.Drawing.Size(336, 22);
            this.txtCommessa5.TabIndex = 26;
            this.txtCommessa5.Tag = "";
            // 
            // btnResetta
            // 
            this.btnResetta.Location = new System.Drawing.Point(781, 164);
            this.btnResetta.Margin = new System.Windows.Forms.Padding(4);
            this.btnResetta.Name = "btnResetta";
            this.btnResetta.Size = new System.Drawing.Size(100, 28);
            this.btnResetta.TabIndex = 27;
            this.btnResetta.Tag = "";
            this.btnResetta.Text = "";
            this.btnResetta.UseVisualStyleBackColor = true;
            this.btnResetta.Click += new System.EventHandler(this.btnResetta_Click);
            // 
            // btnAggiorna
            // 
            this.btnAggiorna.Location = new System.Drawing.Point(781, 199);
            this.btnAggiorna.Margin = new System.Windows.Forms.Padding(4);
            this.btnAggiorna.Name = "btnAggiorna";
            this.btnAggiorna.Size = new System.Drawing.Size(100, 28);
            this.btnAggiorna.TabIndex = 28;
            this.btnAggiorna.Tag = "";
            this.btnAggiorna.Text = "";
            this.btnAggiorna.UseVisualStyleBackColor = true;
            this.btnAggiorna.Click += new System.EventHandler(this.btnAggiorna_Click);
            // 
            // frmRenvalin
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(963, 722);
            this.Controls.Add(this.btnAggiorna);
            this.Controls.Add(this.btnResetta);
            this.Controls.Add(this.txtCommessa5);
            this.Controls.Add(this.grdAS400);
            this.Controls.Add(this.btnCerca);
            this.Controls.Add(this.txtOrdine);
            this.Controls.Add(this.lblOrdine);
            this.Controls.Add(this.txtPila);
            this.Controls.Add(this.lblPila);
            this.Controls.Add(this.txtData);
            this.Controls.Add(this.lblData);
            this.Controls.Add(this.lblCommessa);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Margin = new System.Windows.Forms.Padding(4);
            this.Name = "frmRenvalin";
            this.Text = "";
            ((System.ComponentModel.ISupportInitialize)(this.grdAS400)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private System.Windows.Forms.TextBox txtCommessa;
        private System.Windows.Forms.Label lblCommessa;
        private System.Windows.Forms.TextBox txtData;
        private System.Windows.Forms.Label lblData;
        private System.Windows.Forms.TextBox txtPila;
        private System.Windows.Forms.Label lblPila;
        private System.Windows.Forms.TextBox txtOrdine;
        private System.Windows.Forms.Label lblOrdine;
        private System.Windows.Forms.Button btnCerca;
        private System.Windows.Forms.DataGridView grdAS400;
        private System.Windows.Forms.DataGridViewTextBoxColumn C1;
        private System.Windows.Forms.DataGridViewTextBoxColumn C2;
        private System.Windows.Forms.DataGridViewTextBoxColumn C3;
        private System.Windows.Forms.DataGridViewTextBoxColumn C4;
        private System.Windows.Forms.DataGridViewTextBoxColumn C5;
        private System.Windows.Forms.DataGridViewTextBoxColumn C6;
        private System.Windows.Forms.DataGridViewTextBoxColumn C7;
        private System.Windows.Forms.DataGridViewTextBoxColumn C8;
        private System.Windows.Forms.DataGridViewTextBoxColumn C9;
        private System.Windows.Forms.DataGridViewTextBoxColumn C10;
        private System.Windows.Forms.DataGridViewTextBoxColumn C11;
        private System.Windows.Forms.DataGridViewTextBoxColumn C12;
        private System.Windows.Forms.DataGridViewTextBoxColumn C13;
        private System.Windows.Forms.DataGridViewTextBoxColumn C14;
        private System.Windows.Forms.DataGridViewTextBoxColumn C15;
        private System.Windows.Forms.DataGridViewTextBoxColumn C16;
        private System.Windows.Forms.DataGridViewTextBoxColumn C17;
        private System.Windows.Forms.DataGridViewTextBoxColumn C18;
        private System.Windows.Forms.DataGridViewTextBoxColumn C19;
        private System.Windows.Forms.DataGridViewTextBoxColumn C20;
        private System.Windows.Forms.DataGridViewTextBoxColumn C21;
        private System.Windows.Forms.DataGridViewTextBoxColumn C22;
        private System.Windows.Forms.DataGridViewTextBoxColumn C23;
        private System.Windows.Forms.DataGridViewTextBoxColumn C24;
        private System.Windows.Forms.DataGridViewTextBoxColumn C25;
        private System.Windows.Forms.DataGridViewTextBoxColumn C26;
        private System.Windows.Forms.DataGridViewTextBoxColumn C27;
        private System.Windows.Forms.DataGridViewTextBoxColumn C28;
        private System.Windows.Forms.DataGridViewTextBoxColumn C29;
        private System.Windows.Forms.DataGridViewTextBoxColumn C30;
        private System.Windows.Forms.DataGridViewTextBoxColumn C31;
        private System.Windows.Forms.DataGridViewTextBoxColumn C32;
        private System.Windows.Forms.DataGridViewTextBoxColumn C33;
        private System.Windows.Forms.DataGridViewTextBoxColumn C34;
        private System.Windows.Forms.DataGridViewTextBoxColumn C35;
        private System.Windows.Forms.DataGridViewTextBoxColumn C36;
        private System.Windows.Forms.DataGridViewTextBoxColumn C37;
        private System.Windows.Forms.DataGridViewTextBoxColumn C38;
        private System.Windows.Forms.DataGridViewTextBoxColumn C39;
        private System.Windows.Forms.DataGridViewTextBoxColumn C40;
        private System.Windows.Forms.DataGridViewTextBoxColumn C41;
        private System.Windows.Forms.DataGridViewTextBoxColumn C42;
        private System.Windows.Forms.DataGridViewTextBoxColumn C43;
        private System.Windows.Forms.DataGridViewTextBoxColumn C44;
        private System.Windows.Forms.DataGridViewTextBoxColumn C45;
        private System.Windows.Forms.DataGridViewTextBoxColumn C46;
        private System.Windows.Forms.DataGridViewTextBoxColumn C47;
        private System.Windows.Forms.DataGridViewTextBoxColumn C48;
        private System.Windows.Forms.DataGridViewTextBoxColumn C49;
        private System.Windows.Forms.DataGridViewTextBoxColumn C50;
        private System.Windows.Forms.DataGridViewTextBoxColumn C51;
        private System.Windows.Forms.DataGridViewTextBoxColumn C52;
        private System.Windows.Forms.DataGridViewTextBoxColumn C53;
        private System.Windows.Forms.DataGridViewTextBoxColumn C54;
        private System.Windows.Forms.DataGridViewTextBoxColumn C55;
        private System.Windows.Forms.DataGridViewTextBoxColumn C56;
        private System.Windows.Forms.DataGridViewTextBoxColumn C57;
        private System.Windows.Forms.DataGridViewTextBoxColumn C58;
        private System.Windows.Forms.DataGridViewTextBoxColumn C59;
        private System.Windows.Forms.DataGridViewTextBoxColumn C60;
        private System.Windows.Forms.DataGridViewTextBoxColumn C61;
        private System.Windows.Forms.DataGridViewTextBoxColumn C62;
        private System.Windows.Forms.DataGridViewTextBoxColumn C63;
        private System.Windows.Forms.DataGridViewTextBoxColumn C64;
        private System.Windows.Forms.DataGridViewTextBoxColumn C65;
        private System.Windows.Forms.DataGridViewTextBoxColumn C66;
        private System.Windows.Forms.DataGridViewTextBoxColumn C67;
        private System.Windows.Forms.DataGridViewTextBoxColumn C68;
        private System.Windows.Forms.DataGridViewTextBoxColumn C69;
        private System.Windows.Forms.DataGridViewTextBoxColumn C70;
        private System.Windows.Forms.DataGridViewTextBoxColumn C71;
        private System.Windows.Forms.DataGridViewTextBoxColumn C72;
        private System.Windows.Forms.DataGridViewTextBoxColumn C73;
        private System.Windows.Forms.TextBox txtCommessa5;
        private System.Windows.Forms.Button btnResetta;
        private System.Windows.Forms.Button btnAggiorna;
    }
}
