Partial Class donation
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(donation))
        Me.lblname = New System.Windows.Forms.Label()
        Me.tbdescription = New System.Windows.Forms.TextBox()
        Me.lbrecipt = New System.Windows.Forms.Label()
        Me.btnsub = New System.Windows.Forms.Button()
        Me.lbdiscription = New System.Windows.Forms.Label()
        Me.dtpk_donation = New System.Windows.Forms.DateTimePicker()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tbname = New System.Windows.Forms.TextBox()
        Me.lbdate = New System.Windows.Forms.Label()
        Me.lblrpt = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lbdelete = New System.Windows.Forms.Button()
        Me.btnclear = New System.Windows.Forms.Button()
        Me.b = New System.Windows.Forms.Button()
        Me.btnedit = New System.Windows.Forms.Button()
        Me.btnduplicate = New System.Windows.Forms.Button()
        Me.tbrpt = New System.Windows.Forms.TextBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.grid_don = New System.Windows.Forms.DataGridView()
        Me.sl_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.item_name = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.item_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbamt = New System.Windows.Forms.TextBox()
        Me.cmb_bank = New System.Windows.Forms.ComboBox()
        Me.lbl_bank = New System.Windows.Forms.Label()
        Me.lblamt = New System.Windows.Forms.Label()
        Me.cbdonation = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbonline = New System.Windows.Forms.RadioButton()
        Me.rbcard = New System.Windows.Forms.RadioButton()
        Me.rbcheque = New System.Windows.Forms.RadioButton()
        Me.rbgoods = New System.Windows.Forms.RadioButton()
        Me.rbupi = New System.Windows.Forms.RadioButton()
        Me.rbbank = New System.Windows.Forms.RadioButton()
        Me.rbcash = New System.Windows.Forms.RadioButton()
        Me.tbcard = New System.Windows.Forms.TextBox()
        Me.tbtid = New System.Windows.Forms.TextBox()
        Me.lbl = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbdontype = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.grid_don, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        'lblname
        Me.lblname.AutoSize = True
        Me.lblname.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblname.Location = New System.Drawing.Point(11, 18)
        Me.lblname.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(57, 22)
        Me.lblname.TabIndex = 0
        Me.lblname.Text = "Name"
        'tbdescription
        Me.tbdescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbdescription.Location = New System.Drawing.Point(188, 329)
        Me.tbdescription.Margin = New System.Windows.Forms.Padding(4)
        Me.tbdescription.Multiline = True
        Me.tbdescription.Name = "tbdescription"
        Me.tbdescription.Size = New System.Drawing.Size(797, 67)
        Me.tbdescription.TabIndex = 8
        'lbrecipt
        Me.lbrecipt.AutoSize = True
        Me.lbrecipt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbrecipt.Location = New System.Drawing.Point(857, 10)
        Me.lbrecipt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbrecipt.Name = "lbrecipt"
        Me.lbrecipt.Size = New System.Drawing.Size(89, 22)
        Me.lbrecipt.TabIndex = 9
        Me.lbrecipt.Text = "Recipt No"
        Me.lbrecipt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'btnsub
        Me.btnsub.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsub.Location = New System.Drawing.Point(1011, 102)
        Me.btnsub.Margin = New System.Windows.Forms.Padding(4)
        Me.btnsub.Name = "btnsub"
        Me.btnsub.Size = New System.Drawing.Size(185, 32)
        Me.btnsub.TabIndex = 10
        Me.btnsub.Text = "Save"
        Me.btnsub.UseVisualStyleBackColor = True
        'lbdiscription
        Me.lbdiscription.AutoSize = True
        Me.lbdiscription.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbdiscription.Location = New System.Drawing.Point(11, 348)
        Me.lbdiscription.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbdiscription.Name = "lbdiscription"
        Me.lbdiscription.Size = New System.Drawing.Size(105, 22)
        Me.lbdiscription.TabIndex = 9
        Me.lbdiscription.Text = "Discription"
        'dtpk_donation
        Me.dtpk_donation.CustomFormat = "dd-MM-yyyy"
        Me.dtpk_donation.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpk_donation.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpk_donation.Location = New System.Drawing.Point(613, 46)
        Me.dtpk_donation.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpk_donation.Name = "dtpk_donation"
        Me.dtpk_donation.Size = New System.Drawing.Size(163, 34)
        Me.dtpk_donation.TabIndex = 19
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.PowderBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Location = New System.Drawing.Point(15, 15)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1251, 631)
        Me.Panel2.TabIndex = 20
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(558, 31)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 22)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "DONATION"
        'Panel3
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.tbname)
        Me.Panel3.Controls.Add(Me.lbdate)
        Me.Panel3.Controls.Add(Me.dtpk_donation)
        Me.Panel3.Controls.Add(Me.lblname)
        Me.Panel3.Controls.Add(Me.lblrpt)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(7, 75)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1232, 104)
        Me.Panel3.TabIndex = 6
        'tbname
        Me.tbname.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbname.Location = New System.Drawing.Point(15, 46)
        Me.tbname.Margin = New System.Windows.Forms.Padding(4)
        Me.tbname.Multiline = True
        Me.tbname.Name = "tbname"
        Me.tbname.Size = New System.Drawing.Size(567, 41)
        Me.tbname.TabIndex = 21
        'lbdate
        Me.lbdate.AutoSize = True
        Me.lbdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbdate.Location = New System.Drawing.Point(609, 18)
        Me.lbdate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbdate.Name = "lbdate"
        Me.lbdate.Size = New System.Drawing.Size(48, 22)
        Me.lbdate.TabIndex = 20
        Me.lbdate.Text = "Date"
        'lblrpt
        Me.lblrpt.AutoSize = True
        Me.lblrpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrpt.ForeColor = System.Drawing.Color.Red
        Me.lblrpt.Location = New System.Drawing.Point(1076, 56)
        Me.lblrpt.Name = "lblrpt"
        Me.lblrpt.Size = New System.Drawing.Size(20, 22)
        Me.lblrpt.TabIndex = 33
        Me.lblrpt.Text = "0"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1048, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 22)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "LAST RECEIPT"
        'Button1
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1121, 7)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 34)
        Me.Button1.TabIndex = 34
        Me.Button1.Text = "Select"
        Me.Button1.UseVisualStyleBackColor = True
        'lbdelete
        Me.lbdelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbdelete.Location = New System.Drawing.Point(1011, 231)
        Me.lbdelete.Margin = New System.Windows.Forms.Padding(4)
        Me.lbdelete.Name = "lbdelete"
        Me.lbdelete.Size = New System.Drawing.Size(185, 32)
        Me.lbdelete.TabIndex = 31
        Me.lbdelete.Text = "Delete"
        Me.lbdelete.UseVisualStyleBackColor = True
        'btnclear
        Me.btnclear.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclear.Location = New System.Drawing.Point(1011, 317)
        Me.btnclear.Margin = New System.Windows.Forms.Padding(4)
        Me.btnclear.Name = "btnclear"
        Me.btnclear.Size = New System.Drawing.Size(185, 32)
        Me.btnclear.TabIndex = 22
        Me.btnclear.Text = "Close"
        Me.btnclear.UseVisualStyleBackColor = True
        'b
        Me.b.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.b.Location = New System.Drawing.Point(1011, 274)
        Me.b.Margin = New System.Windows.Forms.Padding(4)
        Me.b.Name = "b"
        Me.b.Size = New System.Drawing.Size(185, 32)
        Me.b.TabIndex = 21
        Me.b.Text = "Clear"
        Me.b.UseVisualStyleBackColor = True
        'btnedit
        Me.btnedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnedit.Location = New System.Drawing.Point(1011, 188)
        Me.btnedit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(185, 32)
        Me.btnedit.TabIndex = 20
        Me.btnedit.Text = "Edit"
        Me.btnedit.UseVisualStyleBackColor = True
        'btnduplicate
        Me.btnduplicate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnduplicate.Location = New System.Drawing.Point(1011, 145)
        Me.btnduplicate.Margin = New System.Windows.Forms.Padding(4)
        Me.btnduplicate.Name = "btnduplicate"
        Me.btnduplicate.Size = New System.Drawing.Size(185, 32)
        Me.btnduplicate.TabIndex = 19
        Me.btnduplicate.Text = "Duplicate"
        Me.btnduplicate.UseVisualStyleBackColor = True
        'tbrpt
        Me.tbrpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbrpt.Location = New System.Drawing.Point(1024, 8)
        Me.tbrpt.Margin = New System.Windows.Forms.Padding(4)
        Me.tbrpt.Multiline = True
        Me.tbrpt.Name = "tbrpt"
        Me.tbrpt.Size = New System.Drawing.Size(89, 30)
        Me.tbrpt.TabIndex = 18
        'PrintPreviewDialog1
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        'grid_don
        Me.grid_don.BackgroundColor = System.Drawing.Color.White
        Me.grid_don.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_don.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl_no, Me.item_name, Me.item, Me.item_id, Me.unit, Me.qty})
        Me.grid_don.Location = New System.Drawing.Point(188, 68)
        Me.grid_don.Name = "grid_don"
        Me.grid_don.RowHeadersWidth = 51
        Me.grid_don.RowTemplate.Height = 24
        Me.grid_don.Size = New System.Drawing.Size(797, 254)
        Me.grid_don.TabIndex = 28
        Me.grid_don.Visible = False
        'sl_no
        Me.sl_no.HeaderText = "Sl"
        Me.sl_no.MinimumWidth = 6
        Me.sl_no.Name = "sl_no"
        Me.sl_no.ReadOnly = True
        Me.sl_no.Width = 50
        'item_name
        Me.item_name.HeaderText = "item"
        Me.item_name.MinimumWidth = 6
        Me.item_name.Name = "item_name"
        Me.item_name.Width = 200
        'item
        Me.item.HeaderText = "Item"
        Me.item.MinimumWidth = 6
        Me.item.Name = "item"
        Me.item.ReadOnly = True
        Me.item.Visible = False
        Me.item.Width = 125
        'item_id
        Me.item_id.HeaderText = "ID"
        Me.item_id.MinimumWidth = 6
        Me.item_id.Name = "item_id"
        Me.item_id.ReadOnly = True
        Me.item_id.Width = 125
        'unit
        Me.unit.HeaderText = "Unit"
        Me.unit.MinimumWidth = 6
        Me.unit.Name = "unit"
        Me.unit.ReadOnly = True
        Me.unit.Width = 125
        'qty
        Me.qty.HeaderText = "Qty"
        Me.qty.MinimumWidth = 6
        Me.qty.Name = "qty"
        Me.qty.Width = 125
        'tbamt
        Me.tbamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbamt.Location = New System.Drawing.Point(875, 119)
        Me.tbamt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbamt.Name = "tbamt"
        Me.tbamt.Size = New System.Drawing.Size(119, 28)
        Me.tbamt.TabIndex = 10
        'cmb_bank
        Me.cmb_bank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_bank.FormattingEnabled = True
        Me.cmb_bank.Location = New System.Drawing.Point(554, 10)
        Me.cmb_bank.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmb_bank.Name = "cmb_bank"
        Me.cmb_bank.Size = New System.Drawing.Size(287, 30)
        Me.cmb_bank.TabIndex = 11
        Me.cmb_bank.Visible = False
        'lbl_bank
        Me.lbl_bank.AutoSize = True
        Me.lbl_bank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bank.Location = New System.Drawing.Point(496, 12)
        Me.lbl_bank.Name = "lbl_bank"
        Me.lbl_bank.Size = New System.Drawing.Size(51, 22)
        Me.lbl_bank.TabIndex = 12
        Me.lbl_bank.Text = "Bank"
        Me.lbl_bank.Visible = False
        'lblamt
        Me.lblamt.AutoSize = True
        Me.lblamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblamt.Location = New System.Drawing.Point(780, 122)
        Me.lblamt.Name = "lblamt"
        Me.lblamt.Size = New System.Drawing.Size(71, 22)
        Me.lblamt.TabIndex = 13
        Me.lblamt.Text = "Amount"
        'cbdonation
        Me.cbdonation.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbdonation.FormattingEnabled = True
        Me.cbdonation.Location = New System.Drawing.Point(263, 8)
        Me.cbdonation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbdonation.Name = "cbdonation"
        Me.cbdonation.Size = New System.Drawing.Size(232, 30)
        Me.cbdonation.TabIndex = 14
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(124, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 22)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Donation Type"
        'rbonline
        Me.rbonline.AutoSize = True
        Me.rbonline.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbonline.Location = New System.Drawing.Point(8, 121)
        Me.rbonline.Margin = New System.Windows.Forms.Padding(4)
        Me.rbonline.Name = "rbonline"
        Me.rbonline.Size = New System.Drawing.Size(83, 26)
        Me.rbonline.TabIndex = 21
        Me.rbonline.TabStop = True
        Me.rbonline.Text = "Online"
        Me.rbonline.UseVisualStyleBackColor = True
        'rbcard
        Me.rbcard.AutoSize = True
        Me.rbcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcard.Location = New System.Drawing.Point(7, 92)
        Me.rbcard.Margin = New System.Windows.Forms.Padding(4)
        Me.rbcard.Name = "rbcard"
        Me.rbcard.Size = New System.Drawing.Size(70, 26)
        Me.rbcard.TabIndex = 22
        Me.rbcard.TabStop = True
        Me.rbcard.Text = "Card"
        Me.rbcard.UseVisualStyleBackColor = True
        'rbcheque
        Me.rbcheque.AutoSize = True
        Me.rbcheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcheque.Location = New System.Drawing.Point(8, 34)
        Me.rbcheque.Margin = New System.Windows.Forms.Padding(4)
        Me.rbcheque.Name = "rbcheque"
        Me.rbcheque.Size = New System.Drawing.Size(94, 26)
        Me.rbcheque.TabIndex = 23
        Me.rbcheque.TabStop = True
        Me.rbcheque.Text = "Cheque"
        Me.rbcheque.UseVisualStyleBackColor = True
        'rbgoods
        Me.rbgoods.AutoSize = True
        Me.rbgoods.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbgoods.Location = New System.Drawing.Point(7, 178)
        Me.rbgoods.Margin = New System.Windows.Forms.Padding(4)
        Me.rbgoods.Name = "rbgoods"
        Me.rbgoods.Size = New System.Drawing.Size(84, 26)
        Me.rbgoods.TabIndex = 7
        Me.rbgoods.TabStop = True
        Me.rbgoods.Text = "Goods"
        Me.rbgoods.UseVisualStyleBackColor = True
        'rbupi
        Me.rbupi.AutoSize = True
        Me.rbupi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbupi.Location = New System.Drawing.Point(7, 150)
        Me.rbupi.Margin = New System.Windows.Forms.Padding(4)
        Me.rbupi.Name = "rbupi"
        Me.rbupi.Size = New System.Drawing.Size(60, 26)
        Me.rbupi.TabIndex = 24
        Me.rbupi.TabStop = True
        Me.rbupi.Text = "UPI"
        Me.rbupi.UseVisualStyleBackColor = True
        'rbbank
        Me.rbbank.AutoSize = True
        Me.rbbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbbank.Location = New System.Drawing.Point(8, 63)
        Me.rbbank.Margin = New System.Windows.Forms.Padding(4)
        Me.rbbank.Name = "rbbank"
        Me.rbbank.Size = New System.Drawing.Size(72, 26)
        Me.rbbank.TabIndex = 6
        Me.rbbank.TabStop = True
        Me.rbbank.Text = "Bank"
        Me.rbbank.UseVisualStyleBackColor = True
        'rbcash
        Me.rbcash.AutoSize = True
        Me.rbcash.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcash.Location = New System.Drawing.Point(8, 10)
        Me.rbcash.Margin = New System.Windows.Forms.Padding(4)
        Me.rbcash.Name = "rbcash"
        Me.rbcash.Size = New System.Drawing.Size(73, 26)
        Me.rbcash.TabIndex = 25
        Me.rbcash.TabStop = True
        Me.rbcash.Text = "Cash"
        Me.rbcash.UseVisualStyleBackColor = True
        'tbcard
        Me.tbcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbcard.Location = New System.Drawing.Point(257, 121)
        Me.tbcard.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbcard.Name = "tbcard"
        Me.tbcard.Size = New System.Drawing.Size(238, 28)
        Me.tbcard.TabIndex = 26
        'tbtid
        Me.tbtid.Location = New System.Drawing.Point(3, 230)
        Me.tbtid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbtid.Name = "tbtid"
        Me.tbtid.Size = New System.Drawing.Size(100, 22)
        Me.tbtid.TabIndex = 36
        Me.tbtid.Visible = False
        'lbl
        Me.lbl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl.AutoSize = True
        Me.lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl.Location = New System.Drawing.Point(114, 123)
        Me.lbl.Name = "lbl"
        Me.lbl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl.Size = New System.Drawing.Size(64, 22)
        Me.lbl.TabIndex = 27
        Me.lbl.Text = "Label6"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.PowderBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbdontype)
        Me.Panel1.Controls.Add(Me.lbdiscription)
        Me.Panel1.Controls.Add(Me.tbdescription)
        Me.Panel1.Controls.Add(Me.btnclear)
        Me.Panel1.Controls.Add(Me.b)
        Me.Panel1.Controls.Add(Me.lbdelete)
        Me.Panel1.Controls.Add(Me.btnedit)
        Me.Panel1.Controls.Add(Me.btnduplicate)
        Me.Panel1.Controls.Add(Me.btnsub)
        Me.Panel1.Controls.Add(Me.lbl)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.tbtid)
        Me.Panel1.Controls.Add(Me.tbcard)
        Me.Panel1.Controls.Add(Me.rbcash)
        Me.Panel1.Controls.Add(Me.lbrecipt)
        Me.Panel1.Controls.Add(Me.tbrpt)
        Me.Panel1.Controls.Add(Me.rbbank)
        Me.Panel1.Controls.Add(Me.rbupi)
        Me.Panel1.Controls.Add(Me.rbgoods)
        Me.Panel1.Controls.Add(Me.rbcheque)
        Me.Panel1.Controls.Add(Me.rbcard)
        Me.Panel1.Controls.Add(Me.rbonline)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cbdonation)
        Me.Panel1.Controls.Add(Me.lblamt)
        Me.Panel1.Controls.Add(Me.lbl_bank)
        Me.Panel1.Controls.Add(Me.cmb_bank)
        Me.Panel1.Controls.Add(Me.tbamt)
        Me.Panel1.Controls.Add(Me.grid_don)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Location = New System.Drawing.Point(23, 203)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1232, 438)
        Me.Panel1.TabIndex = 18
        'cmbdontype
        Me.cmbdontype.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdontype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmbdontype.FormattingEnabled = True
        Me.cmbdontype.Location = New System.Drawing.Point(948, 8)
        Me.cmbdontype.Name = "cmbdontype"
        Me.cmbdontype.Size = New System.Drawing.Size(69, 30)
        Me.cmbdontype.TabIndex = 38
        'Panel4
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(1005, 68)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 338)
        Me.Panel4.TabIndex = 37
        'PrintDialog1
        Me.PrintDialog1.UseEXDialog = True
        'donation
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1574, 792)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "donation"
        Me.Text = "te"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.grid_don, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblname As Label
End Class
