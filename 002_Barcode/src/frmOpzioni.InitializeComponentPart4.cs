/*
 * Sets sizes, positions, names and combo-box items for the options form's grid columns and
 * controls.
 */
namespace Barcode
{
    public partial class frmOpzioni : System.Windows.Forms.Form
    {
        /// <summary>
        /// The AddRange order fixes each grid column's index.
        /// </summary>
        private void InitializeComponentPart4()
        {
            //
            // dataGridViewTextBoxColumn107
            //
            this.dataGridViewTextBoxColumn107.Name = global::Protection.StringDecoder.Decode(26112);
            this.dataGridViewTextBoxColumn107.Width = 125;
            //
            // dataGridViewComboBoxColumn54
            //
            this.dataGridViewComboBoxColumn54.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn54.Name = global::Protection.StringDecoder.Decode(26172);
            this.dataGridViewComboBoxColumn54.Width = 125;
            //
            // dataGridViewTextBoxColumn108
            //
            this.dataGridViewTextBoxColumn108.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn108.Name = global::Protection.StringDecoder.Decode(26232);
            this.dataGridViewTextBoxColumn108.Width = 125;
            //
            // dataGridViewTextBoxColumn109
            //
            this.dataGridViewTextBoxColumn109.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn109.Name = global::Protection.StringDecoder.Decode(26292);
            this.dataGridViewTextBoxColumn109.Width = 125;
            //
            // dataGridViewComboBoxColumn55
            //
            this.dataGridViewComboBoxColumn55.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn55.Name = global::Protection.StringDecoder.Decode(26352);
            this.dataGridViewComboBoxColumn55.Width = 125;
            //
            // dataGridViewTextBoxColumn110
            //
            this.dataGridViewTextBoxColumn110.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn110.Name = global::Protection.StringDecoder.Decode(26412);
            this.dataGridViewTextBoxColumn110.Width = 125;
            //
            // dataGridViewTextBoxColumn111
            //
            this.dataGridViewTextBoxColumn111.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn111.Name = global::Protection.StringDecoder.Decode(26472);
            this.dataGridViewTextBoxColumn111.Width = 125;
            //
            // dataGridViewComboBoxColumn56
            //
            this.dataGridViewComboBoxColumn56.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn56.Name = global::Protection.StringDecoder.Decode(26532);
            this.dataGridViewComboBoxColumn56.Width = 125;
            //
            // dataGridViewTextBoxColumn112
            //
            this.dataGridViewTextBoxColumn112.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn112.Name = global::Protection.StringDecoder.Decode(26592);
            this.dataGridViewTextBoxColumn112.Width = 125;
            //
            // dataGridViewTextBoxColumn113
            //
            this.dataGridViewTextBoxColumn113.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn113.Name = global::Protection.StringDecoder.Decode(26652);
            this.dataGridViewTextBoxColumn113.Width = 125;
            //
            // dataGridViewComboBoxColumn57
            //
            this.dataGridViewComboBoxColumn57.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn57.Name = global::Protection.StringDecoder.Decode(26712);
            this.dataGridViewComboBoxColumn57.Width = 125;
            //
            // dataGridViewTextBoxColumn114
            //
            this.dataGridViewTextBoxColumn114.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn114.Name = global::Protection.StringDecoder.Decode(26772);
            this.dataGridViewTextBoxColumn114.Width = 125;
            //
            // dataGridViewTextBoxColumn115
            //
            this.dataGridViewTextBoxColumn115.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn115.Name = global::Protection.StringDecoder.Decode(26832);
            this.dataGridViewTextBoxColumn115.Width = 125;
            //
            // dataGridViewComboBoxColumn58
            //
            this.dataGridViewComboBoxColumn58.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn58.Name = global::Protection.StringDecoder.Decode(26892);
            this.dataGridViewComboBoxColumn58.Width = 125;
            //
            // dataGridViewTextBoxColumn116
            //
            this.dataGridViewTextBoxColumn116.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn116.Name = global::Protection.StringDecoder.Decode(26952);
            this.dataGridViewTextBoxColumn116.Width = 125;
            //
            // dataGridViewTextBoxColumn117
            //
            this.dataGridViewTextBoxColumn117.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn117.Name = global::Protection.StringDecoder.Decode(27012);
            this.dataGridViewTextBoxColumn117.Width = 125;
            //
            // dataGridViewComboBoxColumn59
            //
            this.dataGridViewComboBoxColumn59.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn59.Name = global::Protection.StringDecoder.Decode(27072);
            this.dataGridViewComboBoxColumn59.Width = 125;
            //
            // dataGridViewTextBoxColumn118
            //
            this.dataGridViewTextBoxColumn118.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn118.Name = global::Protection.StringDecoder.Decode(27132);
            this.dataGridViewTextBoxColumn118.Width = 125;
            //
            // dataGridViewTextBoxColumn119
            //
            this.dataGridViewTextBoxColumn119.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn119.Name = global::Protection.StringDecoder.Decode(27192);
            this.dataGridViewTextBoxColumn119.Width = 125;
            //
            // dataGridViewComboBoxColumn60
            //
            this.dataGridViewComboBoxColumn60.MinimumWidth = 6;
            this.dataGridViewComboBoxColumn60.Name = global::Protection.StringDecoder.Decode(27252);
            this.dataGridViewComboBoxColumn60.Width = 125;
            //
            // dataGridViewTextBoxColumn120
            //
            this.dataGridViewTextBoxColumn120.MinimumWidth = 6;
            this.dataGridViewTextBoxColumn120.Name = global::Protection.StringDecoder.Decode(27312);
            this.dataGridViewTextBoxColumn120.Width = 125;
            //
            // txtCustom
            //
            this.txtCustom.Location = new System.Drawing.Point(173, 472);
            this.txtCustom.Name = global::Protection.StringDecoder.Decode(27372);
            this.txtCustom.Size = new System.Drawing.Size(60, 20);
            this.txtCustom.TabIndex = 17;
            this.txtCustom.Tag = "";
            this.txtCustom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // lblCustom
            // 
            this.lblCustom.AutoSize = true;
            this.lblCustom.Location = new System.Drawing.Point(14, 472);
            this.lblCustom.Name = global::Protection.StringDecoder.Decode(27394);
            this.lblCustom.Size = new System.Drawing.Size(42, 13);
            this.lblCustom.TabIndex = 16;
            this.lblCustom.Text = global::Protection.StringDecoder.Decode(27416);
            // 
            // lblColonne
            // 
            this.lblColonne.AutoSize = true;
            this.lblColonne.Location = new System.Drawing.Point(20, 151);
            this.lblColonne.Name = global::Protection.StringDecoder.Decode(27432);
            this.lblColonne.Size = new System.Drawing.Size(46, 13);
            this.lblColonne.TabIndex = 12;
            this.lblColonne.Text = global::Protection.StringDecoder.Decode(16652);
            // 
            // lblDisp
            // 
            this.lblDisp.AutoSize = true;
            this.lblDisp.Location = new System.Drawing.Point(20, 289);
            this.lblDisp.Name = global::Protection.StringDecoder.Decode(27456);
            this.lblDisp.Size = new System.Drawing.Size(54, 13);
            this.lblDisp.TabIndex = 11;
            this.lblDisp.Text = global::Protection.StringDecoder.Decode(2956);
            //
            // grdWscLister
            //
            this.grdWscLister.AllowUserToAddRows = false;
            this.grdWscLister.AllowUserToDeleteRows = false;
            this.grdWscLister.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grdWscLister.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.CampoWsc1,
            this.Campo1,
            this.Campo2,
            this.CampoWsc2,
            this.Campo3,
            this.Campo4,
            this.CampoWsc3,
            this.Campo5,
            this.Campo6,
            this.CampoWsc4,
            this.Campo7,
            this.Campo8,
            this.CampoWsc5,
            this.Campo9,
            this.Campo10,
            this.CampoWsc6,
            this.Campo11,
            this.Campo12,
            this.CampoWsc7,
            this.Campo13,
            this.Campo14,
            this.CampoWsc8,
            this.Campo15,
            this.Campo16,
            this.CampoWsc9,
            this.Campo17,
            this.Campo18,
            this.CampoWsc10,
            this.Campo19,
            this.Campo20,
            this.CampoWsc11,
            this.Campo21,
            this.Campo22,
            this.CampoWsc12,
            this.Campo23,
            this.Campo24,
            this.CampoWsc13,
            this.Campo25,
            this.Campo26,
            this.CampoWsc14,
            this.Campo27,
            this.Campo28,
            this.CampoWsc15,
            this.Campo29,
            this.Campo30,
            this.CampoWsc16,
            this.Campo31,
            this.Campo32,
            this.CampoWsc17,
            this.Campo33,
            this.Campo34,
            this.CampoWsc18,
            this.Campo35,
            this.Campo36,
            this.CampoWsc19,
            this.Campo37,
            this.Campo38,
            this.CampoWsc20,
            this.Campo39,
            this.Campo40,
            this.CampoWsc21,
            this.Campo41,
            this.Campo42,
            this.CampoWsc22,
            this.Campo43,
            this.Campo44,
            this.CampoWsc23,
            this.Campo45,
            this.Campo46,
            this.CampoWsc24,
            this.Campo47,
            this.Campo48,
            this.CampoWsc25,
            this.Campo49,
            this.Campo50,
            this.CampoWsc26,
            this.Campo51,
            this.Campo52,
            this.CampoWsc27,
            this.Campo53,
            this.Campo54,
            this.CampoWsc28,
            this.Campo55,
            this.Campo56,
            this.CampoWsc29,
            this.Campo57,
            this.Campo58,
            this.CampoWsc30,
            this.Campo59,
            this.Campo60,
            this.CampoWsc31,
            this.Campo61,
            this.Campo62,
            this.CampoWsc32,
            this.Campo63,
            this.Campo64,
            this.CampoWsc33,
            this.Campo65,
            this.Campo66,
            this.CampoWsc34,
            this.Campo67,
            this.Campo68,
            this.CampoWsc35,
            this.Campo69,
            this.Campo70,
            this.CampoWsc36,
            this.Campo71,
            this.Campo72,
            this.CampoWsc37,
            this.Campo73,
            this.Campo74,
            this.CampoWsc38,
            this.Campo75,
            this.Campo76,
            this.CampoWsc39,
            this.Campo77,
            this.Campo78,
            this.CampoWsc40,
            this.Campo79,
            this.Campo80,
            this.CampoWsc41,
            this.Campo81,
            this.Campo82,
            this.CampoWsc42,
            this.Campo83,
            this.Campo84,
            this.CampoWsc43,
            this.Campo85,
            this.Campo86,
            this.CampoWsc44,
            this.Campo87,
            this.Campo88,
            this.CampoWsc45,
            this.Campo89,
            this.Campo90,
            this.CampoWsc46,
            this.Campo91,
            this.Campo92,
            this.CampoWsc47,
            this.Campo93,
            this.Campo94,
            this.CampoWsc48,
            this.Campo95,
            this.Campo96,
            this.CampoWsc49,
            this.Campo97,
            this.Campo98,
            this.CampoWsc50,
            this.Campo99,
            this.Campo100,
            this.CampoWsc51,
            this.Campo101,
            this.Campo102,
            this.CampoWsc52,
            this.Campo103,
            this.Campo104,
            this.CampoWsc53,
            this.Campo105,
            this.Campo106,
            this.CampoWsc54,
            this.Campo107,
            this.Campo108,
            this.CampoWsc55,
            this.Campo109,
            this.Campo110,
            this.CampoWsc56,
            this.Campo111,
            this.Campo112,
            this.CampoWsc57,
            this.Campo113,
            this.Campo114,
            this.CampoWsc58,
            this.Campo115,
            this.Campo116,
            this.CampoWsc59,
            this.Campo117,
            this.Campo118,
            this.CampoWsc60,
            this.Campo119,
            this.Campo120});
            this.grdWscLister.Location = new System.Drawing.Point(14, 167);
            this.grdWscLister.Name = global::Protection.StringDecoder.Decode(27474);
            this.grdWscLister.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders;
            this.grdWscLister.Size = new System.Drawing.Size(469, 105);
            this.grdWscLister.TabIndex = 4;
            //
            // CampoWsc1
            //
            this.CampoWsc1.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc1.MinimumWidth = 6;
            this.CampoWsc1.Name = global::Protection.StringDecoder.Decode(27530);
            this.CampoWsc1.Width = 125;
            //
            // Campo1
            //
            this.Campo1.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo1.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo1.MinimumWidth = 6;
            this.Campo1.Name = global::Protection.StringDecoder.Decode(27552);
            this.Campo1.Width = 125;
            //
            // Campo2
            //
            this.Campo2.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo2.MinimumWidth = 6;
            this.Campo2.Name = global::Protection.StringDecoder.Decode(27568);
            this.Campo2.Width = 125;
            //
            // CampoWsc2
            //
            this.CampoWsc2.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc2.MinimumWidth = 6;
            this.CampoWsc2.Name = global::Protection.StringDecoder.Decode(27584);
            this.CampoWsc2.Width = 125;
            //
            // Campo3
            //
            this.Campo3.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo3.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo3.MinimumWidth = 6;
            this.Campo3.Name = global::Protection.StringDecoder.Decode(27606);
            this.Campo3.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.Campo3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.Campo3.Width = 125;
            //
            // Campo4
            //
            this.Campo4.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo4.MinimumWidth = 6;
            this.Campo4.Name = global::Protection.StringDecoder.Decode(27622);
            this.Campo4.Width = 125;
            //
            // CampoWsc3
            //
            this.CampoWsc3.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc3.MinimumWidth = 6;
            this.CampoWsc3.Name = global::Protection.StringDecoder.Decode(27638);
            this.CampoWsc3.Width = 125;
            //
            // Campo5
            //
            this.Campo5.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo5.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo5.MinimumWidth = 6;
            this.Campo5.Name = global::Protection.StringDecoder.Decode(27660);
            this.Campo5.Width = 125;
            //
            // Campo6
            //
            this.Campo6.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo6.MinimumWidth = 6;
            this.Campo6.Name = global::Protection.StringDecoder.Decode(27676);
            this.Campo6.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.Campo6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            this.Campo6.Width = 125;
            //
            // CampoWsc4
            //
            this.CampoWsc4.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc4.MinimumWidth = 6;
            this.CampoWsc4.Name = global::Protection.StringDecoder.Decode(27692);
            this.CampoWsc4.Width = 125;
            //
            // Campo7
            //
            this.Campo7.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo7.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo7.MinimumWidth = 6;
            this.Campo7.Name = global::Protection.StringDecoder.Decode(27714);
            this.Campo7.Width = 125;
            //
            // Campo8
            //
            this.Campo8.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo8.MinimumWidth = 6;
            this.Campo8.Name = global::Protection.StringDecoder.Decode(27730);
            this.Campo8.Width = 125;
            //
            // CampoWsc5
            //
            this.CampoWsc5.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc5.MinimumWidth = 6;
            this.CampoWsc5.Name = global::Protection.StringDecoder.Decode(27746);
            this.CampoWsc5.Width = 125;
            //
            // Campo9
            //
            this.Campo9.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo9.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo9.MinimumWidth = 6;
            this.Campo9.Name = global::Protection.StringDecoder.Decode(27768);
            this.Campo9.Width = 125;
            //
            // Campo10
            //
            this.Campo10.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo10.MinimumWidth = 6;
            this.Campo10.Name = global::Protection.StringDecoder.Decode(27784);
            this.Campo10.Width = 125;
            //
            // CampoWsc6
            //
            this.CampoWsc6.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc6.MinimumWidth = 6;
            this.CampoWsc6.Name = global::Protection.StringDecoder.Decode(27802);
            this.CampoWsc6.Width = 125;
            //
            // Campo11
            //
            this.Campo11.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo11.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo11.MinimumWidth = 6;
            this.Campo11.Name = global::Protection.StringDecoder.Decode(27824);
            this.Campo11.Width = 125;
            //
            // Campo12
            //
            this.Campo12.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo12.MinimumWidth = 6;
            this.Campo12.Name = global::Protection.StringDecoder.Decode(27842);
            this.Campo12.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.Campo12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            this.Campo12.Width = 125;
            //
            // CampoWsc7
            //
            this.CampoWsc7.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc7.MinimumWidth = 6;
            this.CampoWsc7.Name = global::Protection.StringDecoder.Decode(27860);
            this.CampoWsc7.Width = 125;
            //
            // Campo13
            //
            this.Campo13.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo13.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo13.MinimumWidth = 6;
            this.Campo13.Name = global::Protection.StringDecoder.Decode(27882);
            this.Campo13.Width = 125;
            //
            // Campo14
            //
            this.Campo14.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo14.MinimumWidth = 6;
            this.Campo14.Name = global::Protection.StringDecoder.Decode(27900);
            this.Campo14.Width = 125;
            //
            // CampoWsc8
            //
            this.CampoWsc8.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc8.MinimumWidth = 6;
            this.CampoWsc8.Name = global::Protection.StringDecoder.Decode(27918);
            this.CampoWsc8.Width = 125;
            //
            // Campo15
            //
            this.Campo15.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo15.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo15.MinimumWidth = 6;
            this.Campo15.Name = global::Protection.StringDecoder.Decode(27940);
            this.Campo15.Width = 125;
            //
            // Campo16
            //
            this.Campo16.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo16.MinimumWidth = 6;
            this.Campo16.Name = global::Protection.StringDecoder.Decode(27958);
            this.Campo16.Width = 125;
            //
            // CampoWsc9
            //
            this.CampoWsc9.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc9.MinimumWidth = 6;
            this.CampoWsc9.Name = global::Protection.StringDecoder.Decode(27976);
            this.CampoWsc9.Width = 125;
            //
            // Campo17
            //
            this.Campo17.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo17.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo17.MinimumWidth = 6;
            this.Campo17.Name = global::Protection.StringDecoder.Decode(27998);
            this.Campo17.Width = 125;
            //
            // Campo18
            //
            this.Campo18.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo18.MinimumWidth = 6;
            this.Campo18.Name = global::Protection.StringDecoder.Decode(28016);
            this.Campo18.Width = 125;
            //
            // CampoWsc10
            //
            this.CampoWsc10.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc10.MinimumWidth = 6;
            this.CampoWsc10.Name = global::Protection.StringDecoder.Decode(28034);
            this.CampoWsc10.Width = 125;
            //
            // Campo19
            //
            this.Campo19.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo19.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo19.MinimumWidth = 6;
            this.Campo19.Name = global::Protection.StringDecoder.Decode(28058);
            this.Campo19.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.Campo19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.Campo19.Width = 125;
            //
            // Campo20
            //
            this.Campo20.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo20.MinimumWidth = 6;
            this.Campo20.Name = global::Protection.StringDecoder.Decode(28076);
            this.Campo20.Width = 125;
            //
            // CampoWsc11
            //
            this.CampoWsc11.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc11.MinimumWidth = 6;
            this.CampoWsc11.Name = global::Protection.StringDecoder.Decode(28094);
            this.CampoWsc11.Width = 125;
            //
            // Campo21
            //
            this.Campo21.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo21.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo21.MinimumWidth = 6;
            this.Campo21.Name = global::Protection.StringDecoder.Decode(28118);
            this.Campo21.Width = 125;
            //
            // Campo22
            //
            this.Campo22.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo22.MinimumWidth = 6;
            this.Campo22.Name = global::Protection.StringDecoder.Decode(28136);
            this.Campo22.Width = 125;
            //
            // CampoWsc12
            //
            this.CampoWsc12.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc12.MinimumWidth = 6;
            this.CampoWsc12.Name = global::Protection.StringDecoder.Decode(28154);
            this.CampoWsc12.Width = 125;
            //
            // Campo23
            //
            this.Campo23.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo23.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo23.MinimumWidth = 6;
            this.Campo23.Name = global::Protection.StringDecoder.Decode(28178);
            this.Campo23.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.Campo23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.Campo23.Width = 125;
            //
            // Campo24
            //
            this.Campo24.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo24.MinimumWidth = 6;
            this.Campo24.Name = global::Protection.StringDecoder.Decode(28196);
            this.Campo24.Width = 125;
            //
            // CampoWsc13
            //
            this.CampoWsc13.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc13.MinimumWidth = 6;
            this.CampoWsc13.Name = global::Protection.StringDecoder.Decode(28214);
            this.CampoWsc13.Width = 125;
            //
            // Campo25
            //
            this.Campo25.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo25.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo25.MinimumWidth = 6;
            this.Campo25.Name = global::Protection.StringDecoder.Decode(28238);
            this.Campo25.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.Campo25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.Campo25.Width = 125;
            //
            // Campo26
            //
            this.Campo26.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo26.MinimumWidth = 6;
            this.Campo26.Name = global::Protection.StringDecoder.Decode(28256);
            this.Campo26.Width = 125;
            //
            // CampoWsc14
            //
            this.CampoWsc14.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc14.MinimumWidth = 6;
            this.CampoWsc14.Name = global::Protection.StringDecoder.Decode(28274);
            this.CampoWsc14.Width = 125;
            //
            // Campo27
            //
            this.Campo27.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo27.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo27.MinimumWidth = 6;
            this.Campo27.Name = global::Protection.StringDecoder.Decode(28298);
            this.Campo27.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.Campo27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.Campo27.Width = 125;
            //
            // Campo28
            //
            this.Campo28.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo28.MinimumWidth = 6;
            this.Campo28.Name = global::Protection.StringDecoder.Decode(28316);
            this.Campo28.Width = 125;
            //
            // CampoWsc15
            //
            this.CampoWsc15.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc15.MinimumWidth = 6;
            this.CampoWsc15.Name = global::Protection.StringDecoder.Decode(28334);
            this.CampoWsc15.Width = 125;
            //
            // Campo29
            //
            this.Campo29.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo29.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo29.MinimumWidth = 6;
            this.Campo29.Name = global::Protection.StringDecoder.Decode(28358);
            this.Campo29.Width = 125;
            //
            // Campo30
            //
            this.Campo30.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo30.MinimumWidth = 6;
            this.Campo30.Name = global::Protection.StringDecoder.Decode(28376);
            this.Campo30.Width = 125;
            //
            // CampoWsc16
            //
            this.CampoWsc16.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc16.MinimumWidth = 6;
            this.CampoWsc16.Name = global::Protection.StringDecoder.Decode(28394);
            this.CampoWsc16.Width = 125;
            //
            // Campo31
            //
            this.Campo31.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo31.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo31.MinimumWidth = 6;
            this.Campo31.Name = global::Protection.StringDecoder.Decode(28418);
            this.Campo31.Width = 125;
            //
            // Campo32
            //
            this.Campo32.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo32.MinimumWidth = 6;
            this.Campo32.Name = global::Protection.StringDecoder.Decode(28436);
            this.Campo32.Width = 125;
            //
            // CampoWsc17
            //
            this.CampoWsc17.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc17.MinimumWidth = 6;
            this.CampoWsc17.Name = global::Protection.StringDecoder.Decode(28454);
            this.CampoWsc17.Width = 125;
            //
            // Campo33
            //
            this.Campo33.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo33.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo33.MinimumWidth = 6;
            this.Campo33.Name = global::Protection.StringDecoder.Decode(28478);
            this.Campo33.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.Campo33.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.Campo33.Width = 125;
            //
            // Campo34
            //
            this.Campo34.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo34.MinimumWidth = 6;
            this.Campo34.Name = global::Protection.StringDecoder.Decode(28496);
            this.Campo34.Width = 125;
            //
            // CampoWsc18
            //
            this.CampoWsc18.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc18.MinimumWidth = 6;
            this.CampoWsc18.Name = global::Protection.StringDecoder.Decode(28514);
            this.CampoWsc18.Width = 125;
            //
            // Campo35
            //
            this.Campo35.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo35.Items.AddRange(new object[] {
            global::Protection.StringDecoder.Decode(7002),
            global::Protection.StringDecoder.Decode(7024),
            global::Protection.StringDecoder.Decode(7044),
            global::Protection.StringDecoder.Decode(7082),
            global::Protection.StringDecoder.Decode(7098),
            global::Protection.StringDecoder.Decode(7120),
            global::Protection.StringDecoder.Decode(7138),
            global::Protection.StringDecoder.Decode(7158),
            global::Protection.StringDecoder.Decode(7174),
            global::Protection.StringDecoder.Decode(8146),
            global::Protection.StringDecoder.Decode(8172),
            global::Protection.StringDecoder.Decode(8198),
            global::Protection.StringDecoder.Decode(8224),
            global::Protection.StringDecoder.Decode(8250),
            global::Protection.StringDecoder.Decode(8276),
            global::Protection.StringDecoder.Decode(8302),
            global::Protection.StringDecoder.Decode(8328),
            global::Protection.StringDecoder.Decode(8354),
            global::Protection.StringDecoder.Decode(8380)});
            this.Campo35.MinimumWidth = 6;
            this.Campo35.Name = global::Protection.StringDecoder.Decode(28538);
            this.Campo35.Width = 125;
            //
            // Campo36
            //
            this.Campo36.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo36.MinimumWidth = 6;
            this.Campo36.Name = global::Protection.StringDecoder.Decode(28556);
            this.Campo36.Width = 125;
            //
            // CampoWsc19
            //
            this.CampoWsc19.HeaderText = global::Protection.StringDecoder.Decode(27502);
            this.CampoWsc19.MinimumWidth = 6;
            this.CampoWsc19.Name = global::Protection.StringDecoder.Decode(28574);
            this.CampoWsc19.Width = 125;
            //
            // Campo37
            //
            this.Campo37.HeaderText = global::Protection.StringDecoder.Decode(16798);
            this.Campo37.MinimumWidth = 6;
            this.Campo37.Name = global::Protection.StringDecoder.Decode(28598);
            this.Campo37.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.Campo37.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic;
            this.Campo37.Width = 125;
            //
            // Campo38
            //
            this.Campo38.HeaderText = global::Protection.StringDecoder.Decode(16894);
            this.Campo38.MinimumWidth = 6;
            this.Campo38.Name = global::Protection.StringDecoder.Decode(28616);
            this.Campo38.Width = 125;
            //
            // CampoWsc20
            //
            this.CampoWsc20.MinimumWidth = 6;
            this.CampoWsc20.Name = global::Protection.StringDecoder.Decode(28634);
            this.CampoWsc20.Width = 125;
            //
            // Campo39
            //
            this.Campo39.MinimumWidth = 6;
            this.Campo39.Name = global::Protection.StringDecoder.Decode(28658);
            this.Campo39.Width = 125;
            //
            // Campo40
            //
            this.Campo40.MinimumWidth = 6;
            this.Campo40.Name = global::Protection.StringDecoder.Decode(28676);
            this.Campo40.Width = 125;
            //
            // CampoWsc21
            //
            this.CampoWsc21.MinimumWidth = 6;
            this.CampoWsc21.Name = global::Protection.StringDecoder.Decode(28694);
            this.CampoWsc21.Width = 125;
            //
            // Campo41
            //
            this.Campo41.MinimumWidth = 6;
            this.Campo41.Name = global::Protection.StringDecoder.Decode(28718);
            this.Campo41.Width = 125;
            //
            // Campo42
            //
            this.Campo42.MinimumWidth = 6;
            this.Campo42.Name = global::Protection.StringDecoder.Decode(28736);
            this.Campo42.Width = 125;
            //
            // CampoWsc22
            //
            this.CampoWsc22.MinimumWidth = 6;
            this.CampoWsc22.Name = global::Protection.StringDecoder.Decode(28754);
            this.CampoWsc22.Width = 125;
            //
            // Campo43
            //
            this.Campo43.MinimumWidth = 6;
            this.Campo43.Name = global::Protection.StringDecoder.Decode(28778);
            this.Campo43.Width = 125;
            //
            // Campo44
            //
            this.Campo44.MinimumWidth = 6;
            this.Campo44.Name = global::Protection.StringDecoder.Decode(28796);
            this.Campo44.Width = 125;
            //
            // CampoWsc23
            //
            this.CampoWsc23.MinimumWidth = 6;
            this.CampoWsc23.Name = global::Protection.StringDecoder.Decode(28814);
            this.CampoWsc23.Width = 125;
            //
            // Campo45
            //
            this.Campo45.MinimumWidth = 6;
            this.Campo45.Name = global::Protection.StringDecoder.Decode(28838);
            this.Campo45.Width = 125;
            //
            // Campo46
            //
            this.Campo46.MinimumWidth = 6;
            this.Campo46.Name = global::Protection.StringDecoder.Decode(28856);
            this.Campo46.Width = 125;
        }
    }
}
