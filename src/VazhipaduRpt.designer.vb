Partial Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VazhipaduRpt))
        Me.vashipadu_grid = New System.Windows.Forms.DataGridView()
        Me.ent_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.star = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.star_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.off_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dev_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vazhipadu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dev_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.off_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rm = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.txtstar = New System.Windows.Forms.TextBox()
        Me.txt_devatha = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_star_id = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_vazhipadu = New System.Windows.Forms.TextBox()
        Me.txt_dev_code = New System.Windows.Forms.TextBox()
        Me.cmb_offer_type = New System.Windows.Forms.ComboBox()
        Me.txt_offering = New System.Windows.Forms.TextBox()
        Me.txt_date = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_qty = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_tot = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmb_mal_month = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chk_future = New System.Windows.Forms.CheckBox()
        Me.txt_phone = New System.Windows.Forms.TextBox()
        Me.txt_template = New System.Windows.Forms.TextBox()
        Me.lbl_ph = New System.Windows.Forms.Label()
        Me.lbl_temp = New System.Windows.Forms.Label()
        Me.chk_retrive = New System.Windows.Forms.CheckBox()
        Me.btn_clear = New System.Windows.Forms.Button()
        Me.txt_rpt = New System.Windows.Forms.TextBox()
        Me.btn_select = New System.Windows.Forms.Button()
        Me.chk_rpt = New System.Windows.Forms.CheckBox()
        Me.chk_pack = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_gross = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_pack_rate = New System.Windows.Forms.TextBox()
        Me.txt_pack_id = New System.Windows.Forms.TextBox()
        Me.txt_tid = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblrpt = New System.Windows.Forms.Label()
        Me.txt_type = New System.Windows.Forms.TextBox()
        Me.lbl_rpt = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.dtOff = New System.Windows.Forms.DateTimePicker()
        Me.lblbank = New System.Windows.Forms.Label()
        Me.cbbank = New System.Windows.Forms.ComboBox()
        Me.rbonline = New System.Windows.Forms.RadioButton()
        Me.rbbank = New System.Windows.Forms.RadioButton()
        Me.rbcard = New System.Windows.Forms.RadioButton()
        Me.rbcash = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbcard = New System.Windows.Forms.TextBox()
        Me.lbl = New System.Windows.Forms.Label()
        Me.rbupi = New System.Windows.Forms.RadioButton()
        Me.rbcheque = New System.Windows.Forms.RadioButton()
        Me.chkjoint = New System.Windows.Forms.CheckBox()
        Me.txt_bkd_phone = New System.Windows.Forms.TextBox()
        Me.txt_bkd_name = New System.Windows.Forms.TextBox()
        Me.txt_bkd_address = New System.Windows.Forms.TextBox()
        Me.lbl_bkdName = New System.Windows.Forms.Label()
        Me.lbl_bkd_Addrss = New System.Windows.Forms.Label()
        Me.lb_bkd_phone = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.txt_tdate = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.qty_payasam = New System.Windows.Forms.Label()
        Me.qty_avil = New System.Windows.Forms.Label()
        Me.lbl_payasam = New System.Windows.Forms.Label()
        Me.lbl_avil = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.chk_laser = New System.Windows.Forms.CheckBox()
        CType(Me.vashipadu_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'vashipadu_grid
        '
        Me.vashipadu_grid.AllowUserToAddRows = False
        Me.vashipadu_grid.AllowUserToDeleteRows = False
        Me.vashipadu_grid.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.vashipadu_grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.vashipadu_grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.vashipadu_grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ent_name, Me.sl, Me.star, Me.star_id, Me.off_code, Me.status, Me.dev_code, Me.vazhipadu, Me.dev_name, Me.dt, Me.rate, Me.qty, Me.amount, Me.off_id, Me.rm})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.vashipadu_grid.DefaultCellStyle = DataGridViewCellStyle2
        Me.vashipadu_grid.Location = New System.Drawing.Point(6, 14)
        Me.vashipadu_grid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.vashipadu_grid.Name = "vashipadu_grid"
        Me.vashipadu_grid.RowHeadersWidth = 51
        Me.vashipadu_grid.RowTemplate.Height = 30
        Me.vashipadu_grid.Size = New System.Drawing.Size(1443, 535)
        Me.vashipadu_grid.TabIndex = 0
        '
        'ent_name
        '
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ent_name.DefaultCellStyle = DataGridViewCellStyle3
        Me.ent_name.HeaderText = "Name"
        Me.ent_name.MinimumWidth = 6
        Me.ent_name.Name = "ent_name"
        Me.ent_name.ReadOnly = True
        Me.ent_name.Width = 200
        '
        'sl
        '
        Me.sl.HeaderText = "sl"
        Me.sl.MinimumWidth = 6
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Visible = False
        Me.sl.Width = 125
        '
        'star
        '
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.star.DefaultCellStyle = DataGridViewCellStyle4
        Me.star.HeaderText = "Star"
        Me.star.MinimumWidth = 6
        Me.star.Name = "star"
        Me.star.ReadOnly = True
        Me.star.Width = 120
        '
        'star_id
        '
        Me.star_id.HeaderText = "star_id"
        Me.star_id.MinimumWidth = 6
        Me.star_id.Name = "star_id"
        Me.star_id.ReadOnly = True
        Me.star_id.Visible = False
        Me.star_id.Width = 20
        '
        'off_code
        '
        Me.off_code.HeaderText = "off_code"
        Me.off_code.MinimumWidth = 6
        Me.off_code.Name = "off_code"
        Me.off_code.ReadOnly = True
        Me.off_code.Visible = False
        Me.off_code.Width = 20
        '
        'status
        '
        Me.status.HeaderText = "status"
        Me.status.MinimumWidth = 6
        Me.status.Name = "status"
        Me.status.ReadOnly = True
        Me.status.Visible = False
        Me.status.Width = 125
        '
        'dev_code
        '
        Me.dev_code.HeaderText = "dev_code"
        Me.dev_code.MinimumWidth = 6
        Me.dev_code.Name = "dev_code"
        Me.dev_code.ReadOnly = True
        Me.dev_code.Visible = False
        Me.dev_code.Width = 125
        '
        'vazhipadu
        '
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vazhipadu.DefaultCellStyle = DataGridViewCellStyle5
        Me.vazhipadu.HeaderText = "Vazhipadu"
        Me.vazhipadu.MinimumWidth = 6
        Me.vazhipadu.Name = "vazhipadu"
        Me.vazhipadu.ReadOnly = True
        Me.vazhipadu.Width = 150
        '
        'dev_name
        '
        Me.dev_name.HeaderText = "Devatha"
        Me.dev_name.MinimumWidth = 2
        Me.dev_name.Name = "dev_name"
        Me.dev_name.Width = 80
        '
        'dt
        '
        Me.dt.DataPropertyName = "Date"
        Me.dt.HeaderText = "Date"
        Me.dt.MinimumWidth = 2
        Me.dt.Name = "dt"
        Me.dt.ReadOnly = True
        Me.dt.Width = 80
        '
        'rate
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.rate.DefaultCellStyle = DataGridViewCellStyle6
        Me.rate.HeaderText = "Rate"
        Me.rate.MinimumWidth = 2
        Me.rate.Name = "rate"
        Me.rate.ReadOnly = True
        Me.rate.Width = 50
        '
        'qty
        '
        Me.qty.HeaderText = "Quantity"
        Me.qty.MinimumWidth = 2
        Me.qty.Name = "qty"
        Me.qty.ReadOnly = True
        Me.qty.Width = 50
        '
        'amount
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.amount.DefaultCellStyle = DataGridViewCellStyle7
        Me.amount.HeaderText = "Amount"
        Me.amount.MinimumWidth = 2
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        Me.amount.Width = 150
        '
        'off_id
        '
        Me.off_id.HeaderText = "v_id"
        Me.off_id.MinimumWidth = 6
        Me.off_id.Name = "off_id"
        Me.off_id.ReadOnly = True
        Me.off_id.Visible = False
        Me.off_id.Width = 10
        '
        'rm
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle8.NullValue = "X"
        Me.rm.DefaultCellStyle = DataGridViewCellStyle8
        Me.rm.HeaderText = "Remove"
        Me.rm.MinimumWidth = 6
        Me.rm.Name = "rm"
        Me.rm.Width = 50
        '
        'txt_name
        '
        Me.txt_name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_name.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txt_name.Location = New System.Drawing.Point(3, 66)
        Me.txt_name.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.Size = New System.Drawing.Size(424, 35)
        Me.txt_name.TabIndex = 1
        '
        'txtstar
        '
        Me.txtstar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtstar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstar.Location = New System.Drawing.Point(432, 66)
        Me.txtstar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtstar.Name = "txtstar"
        Me.txtstar.Size = New System.Drawing.Size(161, 35)
        Me.txtstar.TabIndex = 2
        '
        'txt_devatha
        '
        Me.txt_devatha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_devatha.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_devatha.Location = New System.Drawing.Point(598, 66)
        Me.txt_devatha.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_devatha.Name = "txt_devatha"
        Me.txt_devatha.Size = New System.Drawing.Size(238, 35)
        Me.txt_devatha.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 29)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(429, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 29)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Star"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(596, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 29)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Devatha"
        '
        'txt_star_id
        '
        Me.txt_star_id.Location = New System.Drawing.Point(615, 878)
        Me.txt_star_id.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_star_id.Name = "txt_star_id"
        Me.txt_star_id.Size = New System.Drawing.Size(112, 26)
        Me.txt_star_id.TabIndex = 7
        Me.txt_star_id.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(842, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 29)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Vazhipadu"
        '
        'txt_vazhipadu
        '
        Me.txt_vazhipadu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_vazhipadu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_vazhipadu.Location = New System.Drawing.Point(842, 66)
        Me.txt_vazhipadu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_vazhipadu.Name = "txt_vazhipadu"
        Me.txt_vazhipadu.Size = New System.Drawing.Size(233, 35)
        Me.txt_vazhipadu.TabIndex = 4
        '
        'txt_dev_code
        '
        Me.txt_dev_code.Location = New System.Drawing.Point(908, 878)
        Me.txt_dev_code.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_dev_code.Name = "txt_dev_code"
        Me.txt_dev_code.Size = New System.Drawing.Size(112, 26)
        Me.txt_dev_code.TabIndex = 10
        Me.txt_dev_code.Visible = False
        '
        'cmb_offer_type
        '
        Me.cmb_offer_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_offer_type.FormattingEnabled = True
        Me.cmb_offer_type.ItemHeight = 26
        Me.cmb_offer_type.Location = New System.Drawing.Point(1155, 68)
        Me.cmb_offer_type.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmb_offer_type.Name = "cmb_offer_type"
        Me.cmb_offer_type.Size = New System.Drawing.Size(136, 34)
        Me.cmb_offer_type.TabIndex = 6
        '
        'txt_offering
        '
        Me.txt_offering.Location = New System.Drawing.Point(1506, 758)
        Me.txt_offering.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_offering.Name = "txt_offering"
        Me.txt_offering.Size = New System.Drawing.Size(112, 26)
        Me.txt_offering.TabIndex = 12
        Me.txt_offering.Visible = False
        '
        'txt_date
        '
        Me.txt_date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_date.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_date.Location = New System.Drawing.Point(1294, 68)
        Me.txt_date.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_date.Name = "txt_date"
        Me.txt_date.Size = New System.Drawing.Size(149, 35)
        Me.txt_date.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(1312, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 29)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Date"
        '
        'txt_qty
        '
        Me.txt_qty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_qty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_qty.Location = New System.Drawing.Point(1078, 66)
        Me.txt_qty.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_qty.Name = "txt_qty"
        Me.txt_qty.Size = New System.Drawing.Size(70, 35)
        Me.txt_qty.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1078, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 29)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Qty"
        '
        'txt_tot
        '
        Me.txt_tot.BackColor = System.Drawing.Color.White
        Me.txt_tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tot.Location = New System.Drawing.Point(1293, 555)
        Me.txt_tot.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_tot.Name = "txt_tot"
        Me.txt_tot.ReadOnly = True
        Me.txt_tot.Size = New System.Drawing.Size(156, 39)
        Me.txt_tot.TabIndex = 17
        Me.txt_tot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(1221, 565)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 29)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "NET"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmb_mal_month)
        Me.Panel1.Controls.Add(Me.txtstar)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txt_devatha)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txt_vazhipadu)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txt_qty)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cmb_offer_type)
        Me.Panel1.Controls.Add(Me.txt_date)
        Me.Panel1.Controls.Add(Me.txt_name)
        Me.Panel1.Location = New System.Drawing.Point(6, 808)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1451, 128)
        Me.Panel1.TabIndex = 19
        '
        'cmb_mal_month
        '
        Me.cmb_mal_month.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_mal_month.FormattingEnabled = True
        Me.cmb_mal_month.Location = New System.Drawing.Point(608, 68)
        Me.cmb_mal_month.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmb_mal_month.Name = "cmb_mal_month"
        Me.cmb_mal_month.Size = New System.Drawing.Size(160, 34)
        Me.cmb_mal_month.TabIndex = 17
        Me.cmb_mal_month.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(14, 942)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(162, 62)
        Me.Button1.TabIndex = 20
        Me.Button1.Text = "&PRINT"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chk_future
        '
        Me.chk_future.AutoSize = True
        Me.chk_future.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_future.Location = New System.Drawing.Point(16, 2)
        Me.chk_future.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_future.Name = "chk_future"
        Me.chk_future.Size = New System.Drawing.Size(193, 33)
        Me.chk_future.TabIndex = 21
        Me.chk_future.Text = "Save for future"
        Me.chk_future.UseVisualStyleBackColor = True
        '
        'txt_phone
        '
        Me.txt_phone.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_phone.Location = New System.Drawing.Point(284, 98)
        Me.txt_phone.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_phone.MaxLength = 10
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.Size = New System.Drawing.Size(157, 32)
        Me.txt_phone.TabIndex = 22
        Me.txt_phone.Visible = False
        '
        'txt_template
        '
        Me.txt_template.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_template.Location = New System.Drawing.Point(284, 48)
        Me.txt_template.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_template.Name = "txt_template"
        Me.txt_template.Size = New System.Drawing.Size(157, 32)
        Me.txt_template.TabIndex = 23
        Me.txt_template.Visible = False
        '
        'lbl_ph
        '
        Me.lbl_ph.AutoSize = True
        Me.lbl_ph.Location = New System.Drawing.Point(465, 105)
        Me.lbl_ph.Name = "lbl_ph"
        Me.lbl_ph.Size = New System.Drawing.Size(158, 20)
        Me.lbl_ph.TabIndex = 24
        Me.lbl_ph.Text = "Enter Phone Number"
        Me.lbl_ph.Visible = False
        '
        'lbl_temp
        '
        Me.lbl_temp.AutoSize = True
        Me.lbl_temp.Location = New System.Drawing.Point(465, 58)
        Me.lbl_temp.Name = "lbl_temp"
        Me.lbl_temp.Size = New System.Drawing.Size(111, 20)
        Me.lbl_temp.TabIndex = 25
        Me.lbl_temp.Text = "Enter a  Name"
        Me.lbl_temp.Visible = False
        '
        'chk_retrive
        '
        Me.chk_retrive.AutoSize = True
        Me.chk_retrive.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_retrive.Location = New System.Drawing.Point(16, 42)
        Me.chk_retrive.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_retrive.Name = "chk_retrive"
        Me.chk_retrive.Size = New System.Drawing.Size(231, 33)
        Me.chk_retrive.TabIndex = 26
        Me.chk_retrive.Text = "Select from saved"
        Me.chk_retrive.UseVisualStyleBackColor = True
        '
        'btn_clear
        '
        Me.btn_clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_clear.Location = New System.Drawing.Point(528, 942)
        Me.btn_clear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btn_clear.Name = "btn_clear"
        Me.btn_clear.Size = New System.Drawing.Size(166, 62)
        Me.btn_clear.TabIndex = 27
        Me.btn_clear.Text = "&CLEAR"
        Me.btn_clear.UseVisualStyleBackColor = True
        '
        'txt_rpt
        '
        Me.txt_rpt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_rpt.Location = New System.Drawing.Point(336, 8)
        Me.txt_rpt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_rpt.Name = "txt_rpt"
        Me.txt_rpt.Size = New System.Drawing.Size(107, 32)
        Me.txt_rpt.TabIndex = 28
        Me.txt_rpt.Visible = False
        '
        'btn_select
        '
        Me.btn_select.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_select.Location = New System.Drawing.Point(462, 2)
        Me.btn_select.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btn_select.Name = "btn_select"
        Me.btn_select.Size = New System.Drawing.Size(124, 42)
        Me.btn_select.TabIndex = 29
        Me.btn_select.Text = "Select"
        Me.btn_select.UseVisualStyleBackColor = True
        Me.btn_select.Visible = False
        '
        'chk_rpt
        '
        Me.chk_rpt.AutoSize = True
        Me.chk_rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_rpt.Location = New System.Drawing.Point(16, 82)
        Me.chk_rpt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_rpt.Name = "chk_rpt"
        Me.chk_rpt.Size = New System.Drawing.Size(236, 33)
        Me.chk_rpt.TabIndex = 30
        Me.chk_rpt.Text = "Select with receipt"
        Me.chk_rpt.UseVisualStyleBackColor = True
        '
        'chk_pack
        '
        Me.chk_pack.AutoSize = True
        Me.chk_pack.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_pack.Location = New System.Drawing.Point(16, 112)
        Me.chk_pack.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_pack.Name = "chk_pack"
        Me.chk_pack.Size = New System.Drawing.Size(133, 33)
        Me.chk_pack.TabIndex = 31
        Me.chk_pack.Text = "Package"
        Me.chk_pack.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(562, 562)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 29)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "TOTAL"
        Me.Label8.Visible = False
        '
        'txt_gross
        '
        Me.txt_gross.BackColor = System.Drawing.Color.White
        Me.txt_gross.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_gross.Location = New System.Drawing.Point(658, 555)
        Me.txt_gross.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_gross.Name = "txt_gross"
        Me.txt_gross.ReadOnly = True
        Me.txt_gross.Size = New System.Drawing.Size(148, 39)
        Me.txt_gross.TabIndex = 32
        Me.txt_gross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_gross.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(844, 565)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(196, 29)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "PACKAGE RATE"
        Me.Label9.Visible = False
        '
        'txt_pack_rate
        '
        Me.txt_pack_rate.BackColor = System.Drawing.Color.White
        Me.txt_pack_rate.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_pack_rate.Location = New System.Drawing.Point(1058, 555)
        Me.txt_pack_rate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_pack_rate.Name = "txt_pack_rate"
        Me.txt_pack_rate.ReadOnly = True
        Me.txt_pack_rate.Size = New System.Drawing.Size(148, 39)
        Me.txt_pack_rate.TabIndex = 34
        Me.txt_pack_rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_pack_rate.Visible = False
        '
        'txt_pack_id
        '
        Me.txt_pack_id.Location = New System.Drawing.Point(1506, 668)
        Me.txt_pack_id.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_pack_id.Name = "txt_pack_id"
        Me.txt_pack_id.Size = New System.Drawing.Size(112, 26)
        Me.txt_pack_id.TabIndex = 36
        Me.txt_pack_id.Visible = False
        '
        'txt_tid
        '
        Me.txt_tid.Location = New System.Drawing.Point(1506, 702)
        Me.txt_tid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_tid.Name = "txt_tid"
        Me.txt_tid.Size = New System.Drawing.Size(112, 26)
        Me.txt_tid.TabIndex = 37
        Me.txt_tid.Visible = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(178, 942)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(166, 62)
        Me.Button2.TabIndex = 38
        Me.Button2.Text = "&DUPLICATE"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(1107, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(167, 26)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "LAST RECEIPT"
        '
        'lblrpt
        '
        Me.lblrpt.AutoSize = True
        Me.lblrpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrpt.ForeColor = System.Drawing.Color.Red
        Me.lblrpt.Location = New System.Drawing.Point(1346, 98)
        Me.lblrpt.Name = "lblrpt"
        Me.lblrpt.Size = New System.Drawing.Size(24, 26)
        Me.lblrpt.TabIndex = 40
        Me.lblrpt.Text = "0"
        '
        'txt_type
        '
        Me.txt_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_type.ForeColor = System.Drawing.Color.Red
        Me.txt_type.Location = New System.Drawing.Point(276, 8)
        Me.txt_type.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_type.Name = "txt_type"
        Me.txt_type.Size = New System.Drawing.Size(61, 32)
        Me.txt_type.TabIndex = 41
        Me.txt_type.Text = "A"
        Me.txt_type.Visible = False
        '
        'lbl_rpt
        '
        Me.lbl_rpt.AutoSize = True
        Me.lbl_rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rpt.ForeColor = System.Drawing.Color.Red
        Me.lbl_rpt.Location = New System.Drawing.Point(1280, 98)
        Me.lbl_rpt.Name = "lbl_rpt"
        Me.lbl_rpt.Size = New System.Drawing.Size(27, 26)
        Me.lbl_rpt.TabIndex = 42
        Me.lbl_rpt.Text = "A"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'dtOff
        '
        Me.dtOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtOff.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtOff.Location = New System.Drawing.Point(1272, 5)
        Me.dtOff.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtOff.Name = "dtOff"
        Me.dtOff.Size = New System.Drawing.Size(168, 32)
        Me.dtOff.TabIndex = 43
        '
        'lblbank
        '
        Me.lblbank.AutoSize = True
        Me.lblbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbank.Location = New System.Drawing.Point(633, 48)
        Me.lblbank.Name = "lblbank"
        Me.lblbank.Size = New System.Drawing.Size(140, 26)
        Me.lblbank.TabIndex = 57
        Me.lblbank.Text = "Select Bank"
        Me.lblbank.Visible = False
        '
        'cbbank
        '
        Me.cbbank.FormattingEnabled = True
        Me.cbbank.Location = New System.Drawing.Point(776, 52)
        Me.cbbank.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbbank.Name = "cbbank"
        Me.cbbank.Size = New System.Drawing.Size(289, 28)
        Me.cbbank.TabIndex = 56
        Me.cbbank.Visible = False
        '
        'rbonline
        '
        Me.rbonline.AutoSize = True
        Me.rbonline.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbonline.Location = New System.Drawing.Point(705, 8)
        Me.rbonline.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbonline.Name = "rbonline"
        Me.rbonline.Size = New System.Drawing.Size(94, 29)
        Me.rbonline.TabIndex = 55
        Me.rbonline.TabStop = True
        Me.rbonline.Text = "Online"
        Me.rbonline.UseVisualStyleBackColor = True
        '
        'rbbank
        '
        Me.rbbank.AutoSize = True
        Me.rbbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbbank.Location = New System.Drawing.Point(1002, 8)
        Me.rbbank.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbbank.Name = "rbbank"
        Me.rbbank.Size = New System.Drawing.Size(82, 29)
        Me.rbbank.TabIndex = 54
        Me.rbbank.TabStop = True
        Me.rbbank.Text = "Bank"
        Me.rbbank.UseVisualStyleBackColor = True
        '
        'rbcard
        '
        Me.rbcard.AutoSize = True
        Me.rbcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcard.Location = New System.Drawing.Point(804, 8)
        Me.rbcard.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcard.Name = "rbcard"
        Me.rbcard.Size = New System.Drawing.Size(80, 29)
        Me.rbcard.TabIndex = 53
        Me.rbcard.TabStop = True
        Me.rbcard.Text = "Card"
        Me.rbcard.UseVisualStyleBackColor = True
        '
        'rbcash
        '
        Me.rbcash.AutoSize = True
        Me.rbcash.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcash.Location = New System.Drawing.Point(615, 8)
        Me.rbcash.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcash.Name = "rbcash"
        Me.rbcash.Size = New System.Drawing.Size(84, 29)
        Me.rbcash.TabIndex = 52
        Me.rbcash.TabStop = True
        Me.rbcash.Text = "Cash"
        Me.rbcash.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.tbcard)
        Me.Panel2.Controls.Add(Me.lbl)
        Me.Panel2.Controls.Add(Me.dtOff)
        Me.Panel2.Controls.Add(Me.rbupi)
        Me.Panel2.Controls.Add(Me.rbcheque)
        Me.Panel2.Controls.Add(Me.lblbank)
        Me.Panel2.Controls.Add(Me.cbbank)
        Me.Panel2.Controls.Add(Me.rbonline)
        Me.Panel2.Controls.Add(Me.rbbank)
        Me.Panel2.Controls.Add(Me.lbl_rpt)
        Me.Panel2.Controls.Add(Me.rbcard)
        Me.Panel2.Controls.Add(Me.lblrpt)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.rbcash)
        Me.Panel2.Controls.Add(Me.txt_type)
        Me.Panel2.Controls.Add(Me.chk_pack)
        Me.Panel2.Controls.Add(Me.chk_rpt)
        Me.Panel2.Controls.Add(Me.btn_select)
        Me.Panel2.Controls.Add(Me.txt_rpt)
        Me.Panel2.Controls.Add(Me.chk_retrive)
        Me.Panel2.Controls.Add(Me.lbl_temp)
        Me.Panel2.Controls.Add(Me.lbl_ph)
        Me.Panel2.Controls.Add(Me.txt_template)
        Me.Panel2.Controls.Add(Me.txt_phone)
        Me.Panel2.Controls.Add(Me.chk_future)
        Me.Panel2.Location = New System.Drawing.Point(6, 602)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1451, 148)
        Me.Panel2.TabIndex = 60
        '
        'tbcard
        '
        Me.tbcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbcard.Location = New System.Drawing.Point(888, 100)
        Me.tbcard.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbcard.Name = "tbcard"
        Me.tbcard.Size = New System.Drawing.Size(176, 32)
        Me.tbcard.TabIndex = 63
        Me.tbcard.Visible = False
        '
        'lbl
        '
        Me.lbl.AutoSize = True
        Me.lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl.Location = New System.Drawing.Point(633, 102)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(37, 26)
        Me.lbl.TabIndex = 62
        Me.lbl.Text = "lbl"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl.Visible = False
        '
        'rbupi
        '
        Me.rbupi.AutoSize = True
        Me.rbupi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbupi.Location = New System.Drawing.Point(1090, 8)
        Me.rbupi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbupi.Name = "rbupi"
        Me.rbupi.Size = New System.Drawing.Size(69, 29)
        Me.rbupi.TabIndex = 61
        Me.rbupi.TabStop = True
        Me.rbupi.Text = "UPI"
        Me.rbupi.UseVisualStyleBackColor = True
        '
        'rbcheque
        '
        Me.rbcheque.AutoSize = True
        Me.rbcheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcheque.Location = New System.Drawing.Point(891, 8)
        Me.rbcheque.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcheque.Name = "rbcheque"
        Me.rbcheque.Size = New System.Drawing.Size(107, 29)
        Me.rbcheque.TabIndex = 60
        Me.rbcheque.TabStop = True
        Me.rbcheque.Text = "Cheque"
        Me.rbcheque.UseVisualStyleBackColor = True
        '
        'chkjoint
        '
        Me.chkjoint.AutoSize = True
        Me.chkjoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkjoint.Location = New System.Drawing.Point(16, 768)
        Me.chkjoint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkjoint.Name = "chkjoint"
        Me.chkjoint.Size = New System.Drawing.Size(181, 30)
        Me.chkjoint.TabIndex = 61
        Me.chkjoint.Text = "Joint Offering"
        Me.chkjoint.UseVisualStyleBackColor = True
        '
        'txt_bkd_phone
        '
        Me.txt_bkd_phone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_bkd_phone.Location = New System.Drawing.Point(200, 758)
        Me.txt_bkd_phone.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_bkd_phone.Name = "txt_bkd_phone"
        Me.txt_bkd_phone.Size = New System.Drawing.Size(158, 35)
        Me.txt_bkd_phone.TabIndex = 62
        Me.txt_bkd_phone.Visible = False
        '
        'txt_bkd_name
        '
        Me.txt_bkd_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_bkd_name.Location = New System.Drawing.Point(510, 758)
        Me.txt_bkd_name.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_bkd_name.Name = "txt_bkd_name"
        Me.txt_bkd_name.Size = New System.Drawing.Size(265, 35)
        Me.txt_bkd_name.TabIndex = 63
        Me.txt_bkd_name.Visible = False
        '
        'txt_bkd_address
        '
        Me.txt_bkd_address.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_bkd_address.Location = New System.Drawing.Point(939, 758)
        Me.txt_bkd_address.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_bkd_address.Name = "txt_bkd_address"
        Me.txt_bkd_address.Size = New System.Drawing.Size(518, 35)
        Me.txt_bkd_address.TabIndex = 64
        Me.txt_bkd_address.Visible = False
        '
        'lbl_bkdName
        '
        Me.lbl_bkdName.AutoSize = True
        Me.lbl_bkdName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bkdName.Location = New System.Drawing.Point(393, 762)
        Me.lbl_bkdName.Name = "lbl_bkdName"
        Me.lbl_bkdName.Size = New System.Drawing.Size(78, 29)
        Me.lbl_bkdName.TabIndex = 65
        Me.lbl_bkdName.Text = "Name"
        Me.lbl_bkdName.Visible = False
        '
        'lbl_bkd_Addrss
        '
        Me.lbl_bkd_Addrss.AutoSize = True
        Me.lbl_bkd_Addrss.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bkd_Addrss.Location = New System.Drawing.Point(837, 762)
        Me.lbl_bkd_Addrss.Name = "lbl_bkd_Addrss"
        Me.lbl_bkd_Addrss.Size = New System.Drawing.Size(102, 29)
        Me.lbl_bkd_Addrss.TabIndex = 66
        Me.lbl_bkd_Addrss.Text = "Address"
        Me.lbl_bkd_Addrss.Visible = False
        '
        'lb_bkd_phone
        '
        Me.lb_bkd_phone.AutoSize = True
        Me.lb_bkd_phone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_bkd_phone.Location = New System.Drawing.Point(54, 762)
        Me.lb_bkd_phone.Name = "lb_bkd_phone"
        Me.lb_bkd_phone.Size = New System.Drawing.Size(83, 29)
        Me.lb_bkd_phone.TabIndex = 67
        Me.lb_bkd_phone.Text = "Phone"
        Me.lb_bkd_phone.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(354, 942)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(166, 62)
        Me.btnDelete.TabIndex = 68
        Me.btnDelete.Text = "&DELETE"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'txt_tdate
        '
        Me.txt_tdate.Location = New System.Drawing.Point(1656, 702)
        Me.txt_tdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_tdate.Name = "txt_tdate"
        Me.txt_tdate.Size = New System.Drawing.Size(112, 26)
        Me.txt_tdate.TabIndex = 69
        Me.txt_tdate.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.qty_payasam)
        Me.Panel3.Controls.Add(Me.qty_avil)
        Me.Panel3.Controls.Add(Me.lbl_payasam)
        Me.Panel3.Controls.Add(Me.lbl_avil)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.chk_laser)
        Me.Panel3.Location = New System.Drawing.Point(6, 2)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1505, 1040)
        Me.Panel3.TabIndex = 70
        '
        'qty_payasam
        '
        Me.qty_payasam.AutoSize = True
        Me.qty_payasam.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qty_payasam.ForeColor = System.Drawing.Color.Red
        Me.qty_payasam.Location = New System.Drawing.Point(1329, 989)
        Me.qty_payasam.Name = "qty_payasam"
        Me.qty_payasam.Size = New System.Drawing.Size(124, 32)
        Me.qty_payasam.TabIndex = 75
        Me.qty_payasam.Text = "Label14"
        Me.qty_payasam.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.qty_payasam.Visible = False
        '
        'qty_avil
        '
        Me.qty_avil.AutoSize = True
        Me.qty_avil.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qty_avil.ForeColor = System.Drawing.Color.Red
        Me.qty_avil.Location = New System.Drawing.Point(1326, 949)
        Me.qty_avil.Name = "qty_avil"
        Me.qty_avil.Size = New System.Drawing.Size(124, 32)
        Me.qty_avil.TabIndex = 74
        Me.qty_avil.Text = "Label13"
        Me.qty_avil.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.qty_avil.Visible = False
        '
        'lbl_payasam
        '
        Me.lbl_payasam.AutoSize = True
        Me.lbl_payasam.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_payasam.ForeColor = System.Drawing.Color.Red
        Me.lbl_payasam.Location = New System.Drawing.Point(1182, 992)
        Me.lbl_payasam.Name = "lbl_payasam"
        Me.lbl_payasam.Size = New System.Drawing.Size(124, 32)
        Me.lbl_payasam.TabIndex = 73
        Me.lbl_payasam.Text = "പായസം"
        Me.lbl_payasam.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_payasam.Visible = False
        '
        'lbl_avil
        '
        Me.lbl_avil.AutoSize = True
        Me.lbl_avil.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_avil.ForeColor = System.Drawing.Color.Red
        Me.lbl_avil.Location = New System.Drawing.Point(1204, 952)
        Me.lbl_avil.Name = "lbl_avil"
        Me.lbl_avil.Size = New System.Drawing.Size(109, 32)
        Me.lbl_avil.TabIndex = 72
        Me.lbl_avil.Text = "അവൽ"
        Me.lbl_avil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_avil.Visible = False
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(696, 938)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(276, 62)
        Me.Button3.TabIndex = 71
        Me.Button3.Text = "CHANGE PAYMENT"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'chk_laser
        '
        Me.chk_laser.AutoSize = True
        Me.chk_laser.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_laser.Location = New System.Drawing.Point(987, 952)
        Me.chk_laser.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chk_laser.Name = "chk_laser"
        Me.chk_laser.Size = New System.Drawing.Size(195, 33)
        Me.chk_laser.TabIndex = 0
        Me.chk_laser.Text = "LASER PRINT"
        Me.chk_laser.UseVisualStyleBackColor = True
        Me.chk_laser.Visible = False
        '
        'VazhipaduRpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1514, 997)
        Me.ControlBox = False
        Me.Controls.Add(Me.vashipadu_grid)
        Me.Controls.Add(Me.txt_tdate)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.lb_bkd_phone)
        Me.Controls.Add(Me.lbl_bkd_Addrss)
        Me.Controls.Add(Me.lbl_bkdName)
        Me.Controls.Add(Me.txt_bkd_address)
        Me.Controls.Add(Me.txt_bkd_name)
        Me.Controls.Add(Me.txt_bkd_phone)
        Me.Controls.Add(Me.chkjoint)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txt_tid)
        Me.Controls.Add(Me.txt_pack_id)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txt_pack_rate)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt_gross)
        Me.Controls.Add(Me.btn_clear)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt_tot)
        Me.Controls.Add(Me.txt_offering)
        Me.Controls.Add(Me.txt_dev_code)
        Me.Controls.Add(Me.txt_star_id)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "VazhipaduRpt"
        CType(Me.vashipadu_grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
