<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Purchase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grid_mat = New System.Windows.Forms.DataGridView()
        Me.radcash = New System.Windows.Forms.RadioButton()
        Me.radbank = New System.Windows.Forms.RadioButton()
        Me.radcredit = New System.Windows.Forms.RadioButton()
        Me.lblsupplier = New System.Windows.Forms.Label()
        Me.cmbsupplier = New System.Windows.Forms.ComboBox()
        Me.txtsupplier = New System.Windows.Forms.TextBox()
        Me.cmbbank = New System.Windows.Forms.ComboBox()
        Me.lblbank = New System.Windows.Forms.Label()
        Me.dtpurchase = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbItem = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUnit = New System.Windows.Forms.TextBox()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.txtAmt = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtInvoice = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.lblcheque = New System.Windows.Forms.Label()
        Me.txtCequeNo = New System.Windows.Forms.TextBox()
        Me.grid_mat_trans = New System.Windows.Forms.DataGridView()
        Me.dtto = New System.Windows.Forms.DateTimePicker()
        Me.dtfrom = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtTid = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.sl_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.item_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.item_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rm = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.invoice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.supplier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.t_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grid_mat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.grid_mat_trans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grid_mat
        '
        Me.grid_mat.AllowUserToAddRows = False
        Me.grid_mat.BackgroundColor = System.Drawing.Color.White
        Me.grid_mat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_mat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl_no, Me.item_name, Me.item_id, Me.unit, Me.qty, Me.amt, Me.rm})
        Me.grid_mat.Location = New System.Drawing.Point(8, 237)
        Me.grid_mat.Name = "grid_mat"
        Me.grid_mat.RowHeadersWidth = 62
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        Me.grid_mat.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.grid_mat.RowTemplate.Height = 40
        Me.grid_mat.Size = New System.Drawing.Size(777, 517)
        Me.grid_mat.TabIndex = 0
        '
        'radcash
        '
        Me.radcash.AutoSize = True
        Me.radcash.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radcash.Location = New System.Drawing.Point(14, 92)
        Me.radcash.Name = "radcash"
        Me.radcash.Size = New System.Drawing.Size(97, 33)
        Me.radcash.TabIndex = 1
        Me.radcash.TabStop = True
        Me.radcash.Text = "Cash"
        Me.radcash.UseVisualStyleBackColor = True
        '
        'radbank
        '
        Me.radbank.AutoSize = True
        Me.radbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radbank.Location = New System.Drawing.Point(186, 92)
        Me.radbank.Name = "radbank"
        Me.radbank.Size = New System.Drawing.Size(96, 33)
        Me.radbank.TabIndex = 2
        Me.radbank.TabStop = True
        Me.radbank.Text = "Bank"
        Me.radbank.UseVisualStyleBackColor = True
        '
        'radcredit
        '
        Me.radcredit.AutoSize = True
        Me.radcredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radcredit.Location = New System.Drawing.Point(330, 92)
        Me.radcredit.Name = "radcredit"
        Me.radcredit.Size = New System.Drawing.Size(109, 33)
        Me.radcredit.TabIndex = 3
        Me.radcredit.TabStop = True
        Me.radcredit.Text = "Credit"
        Me.radcredit.UseVisualStyleBackColor = True
        '
        'lblsupplier
        '
        Me.lblsupplier.AutoSize = True
        Me.lblsupplier.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsupplier.Location = New System.Drawing.Point(14, 191)
        Me.lblsupplier.Name = "lblsupplier"
        Me.lblsupplier.Size = New System.Drawing.Size(104, 29)
        Me.lblsupplier.TabIndex = 4
        Me.lblsupplier.Text = "Supplier"
        Me.lblsupplier.Visible = False
        '
        'cmbsupplier
        '
        Me.cmbsupplier.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsupplier.FormattingEnabled = True
        Me.cmbsupplier.Location = New System.Drawing.Point(156, 183)
        Me.cmbsupplier.Name = "cmbsupplier"
        Me.cmbsupplier.Size = New System.Drawing.Size(313, 37)
        Me.cmbsupplier.TabIndex = 5
        Me.cmbsupplier.Visible = False
        '
        'txtsupplier
        '
        Me.txtsupplier.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsupplier.Location = New System.Drawing.Point(134, 186)
        Me.txtsupplier.Name = "txtsupplier"
        Me.txtsupplier.Size = New System.Drawing.Size(292, 32)
        Me.txtsupplier.TabIndex = 6
        Me.txtsupplier.Visible = False
        '
        'cmbbank
        '
        Me.cmbbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbbank.FormattingEnabled = True
        Me.cmbbank.Location = New System.Drawing.Point(136, 137)
        Me.cmbbank.Name = "cmbbank"
        Me.cmbbank.Size = New System.Drawing.Size(296, 37)
        Me.cmbbank.TabIndex = 7
        Me.cmbbank.Visible = False
        '
        'lblbank
        '
        Me.lblbank.AutoSize = True
        Me.lblbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbank.Location = New System.Drawing.Point(14, 142)
        Me.lblbank.Name = "lblbank"
        Me.lblbank.Size = New System.Drawing.Size(67, 29)
        Me.lblbank.TabIndex = 8
        Me.lblbank.Text = "Bank"
        Me.lblbank.Visible = False
        '
        'dtpurchase
        '
        Me.dtpurchase.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpurchase.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpurchase.Location = New System.Drawing.Point(610, 89)
        Me.dtpurchase.Name = "dtpurchase"
        Me.dtpurchase.Size = New System.Drawing.Size(174, 35)
        Me.dtpurchase.TabIndex = 9
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(6, 95)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(138, 42)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "SAVE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbItem
        '
        Me.cmbItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbItem.FormattingEnabled = True
        Me.cmbItem.Location = New System.Drawing.Point(16, 845)
        Me.cmbItem.Name = "cmbItem"
        Me.cmbItem.Size = New System.Drawing.Size(304, 34)
        Me.cmbItem.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 814)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 26)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Item"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(352, 814)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 26)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Unit"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(445, 815)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 26)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Quantity"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(559, 815)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 26)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Amount"
        '
        'txtUnit
        '
        Me.txtUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnit.Location = New System.Drawing.Point(316, 34)
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.ReadOnly = True
        Me.txtUnit.Size = New System.Drawing.Size(112, 35)
        Me.txtUnit.TabIndex = 100
        '
        'txtQty
        '
        Me.txtQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQty.Location = New System.Drawing.Point(436, 34)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(90, 35)
        Me.txtQty.TabIndex = 17
        '
        'txtAmt
        '
        Me.txtAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmt.Location = New System.Drawing.Point(540, 34)
        Me.txtAmt.Name = "txtAmt"
        Me.txtAmt.Size = New System.Drawing.Size(105, 35)
        Me.txtAmt.TabIndex = 18
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(654, 28)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(106, 48)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "ADD"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(483, 191)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 29)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Invoice No."
        '
        'txtInvoice
        '
        Me.txtInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoice.Location = New System.Drawing.Point(620, 191)
        Me.txtInvoice.Name = "txtInvoice"
        Me.txtInvoice.Size = New System.Drawing.Size(163, 35)
        Me.txtInvoice.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(548, 760)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 29)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Total"
        '
        'txtTotal
        '
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(650, 760)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(133, 35)
        Me.txtTotal.TabIndex = 23
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.txtUnit)
        Me.Panel1.Controls.Add(Me.txtQty)
        Me.Panel1.Controls.Add(Me.txtAmt)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Location = New System.Drawing.Point(14, 809)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(771, 176)
        Me.Panel1.TabIndex = 24
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(320, 95)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(138, 42)
        Me.Button6.TabIndex = 13
        Me.Button6.Text = "DELETE"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(476, 95)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(138, 42)
        Me.Button5.TabIndex = 12
        Me.Button5.Text = "CLEAR"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(171, 95)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(138, 42)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "EDIT"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'lblcheque
        '
        Me.lblcheque.AutoSize = True
        Me.lblcheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcheque.Location = New System.Drawing.Point(474, 135)
        Me.lblcheque.Name = "lblcheque"
        Me.lblcheque.Size = New System.Drawing.Size(142, 29)
        Me.lblcheque.TabIndex = 101
        Me.lblcheque.Text = "Cheque No."
        Me.lblcheque.Visible = False
        '
        'txtCequeNo
        '
        Me.txtCequeNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCequeNo.Location = New System.Drawing.Point(620, 135)
        Me.txtCequeNo.Name = "txtCequeNo"
        Me.txtCequeNo.Size = New System.Drawing.Size(163, 35)
        Me.txtCequeNo.TabIndex = 102
        Me.txtCequeNo.Visible = False
        '
        'grid_mat_trans
        '
        Me.grid_mat_trans.AllowUserToAddRows = False
        Me.grid_mat_trans.BackgroundColor = System.Drawing.Color.White
        Me.grid_mat_trans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_mat_trans.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dt, Me.invoice, Me.supplier, Me.amount, Me.t_id})
        Me.grid_mat_trans.Location = New System.Drawing.Point(797, 160)
        Me.grid_mat_trans.Name = "grid_mat_trans"
        Me.grid_mat_trans.RowHeadersWidth = 62
        Me.grid_mat_trans.RowTemplate.Height = 24
        Me.grid_mat_trans.Size = New System.Drawing.Size(628, 826)
        Me.grid_mat_trans.TabIndex = 103
        '
        'dtto
        '
        Me.dtto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtto.Location = New System.Drawing.Point(1029, 95)
        Me.dtto.Name = "dtto"
        Me.dtto.Size = New System.Drawing.Size(174, 35)
        Me.dtto.TabIndex = 104
        '
        'dtfrom
        '
        Me.dtfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtfrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfrom.Location = New System.Drawing.Point(802, 95)
        Me.dtfrom.Name = "dtfrom"
        Me.dtfrom.Size = New System.Drawing.Size(174, 35)
        Me.dtfrom.TabIndex = 105
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(987, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 29)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "To"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(1210, 94)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(136, 40)
        Me.Button3.TabIndex = 107
        Me.Button3.Text = "SHOW"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtTid
        '
        Me.txtTid.Location = New System.Drawing.Point(234, 760)
        Me.txtTid.Name = "txtTid"
        Me.txtTid.Size = New System.Drawing.Size(112, 26)
        Me.txtTid.TabIndex = 108
        Me.txtTid.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(746, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(157, 32)
        Me.Label8.TabIndex = 109
        Me.Label8.Text = "Purchases"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Location = New System.Drawing.Point(12, 15)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1413, 67)
        Me.Panel2.TabIndex = 110
        '
        'sl_no
        '
        Me.sl_no.Frozen = True
        Me.sl_no.HeaderText = "Sl"
        Me.sl_no.MinimumWidth = 8
        Me.sl_no.Name = "sl_no"
        Me.sl_no.ReadOnly = True
        Me.sl_no.Width = 50
        '
        'item_name
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.item_name.DefaultCellStyle = DataGridViewCellStyle5
        Me.item_name.Frozen = True
        Me.item_name.HeaderText = "Item Name"
        Me.item_name.MinimumWidth = 8
        Me.item_name.Name = "item_name"
        Me.item_name.ReadOnly = True
        Me.item_name.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.item_name.Width = 125
        '
        'item_id
        '
        Me.item_id.Frozen = True
        Me.item_id.HeaderText = "id"
        Me.item_id.MinimumWidth = 8
        Me.item_id.Name = "item_id"
        Me.item_id.ReadOnly = True
        Me.item_id.Visible = False
        Me.item_id.Width = 150
        '
        'unit
        '
        Me.unit.Frozen = True
        Me.unit.HeaderText = "Unit"
        Me.unit.MinimumWidth = 8
        Me.unit.Name = "unit"
        Me.unit.ReadOnly = True
        Me.unit.Width = 70
        '
        'qty
        '
        Me.qty.HeaderText = "Qty"
        Me.qty.MinimumWidth = 8
        Me.qty.Name = "qty"
        Me.qty.ReadOnly = True
        Me.qty.Width = 70
        '
        'amt
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.amt.DefaultCellStyle = DataGridViewCellStyle6
        Me.amt.HeaderText = "Amount"
        Me.amt.MinimumWidth = 8
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        Me.amt.Width = 70
        '
        'rm
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle7.NullValue = "X"
        Me.rm.DefaultCellStyle = DataGridViewCellStyle7
        Me.rm.HeaderText = "Remove"
        Me.rm.MinimumWidth = 8
        Me.rm.Name = "rm"
        Me.rm.ReadOnly = True
        Me.rm.Width = 50
        '
        'dt
        '
        Me.dt.HeaderText = "Date"
        Me.dt.MinimumWidth = 8
        Me.dt.Name = "dt"
        Me.dt.ReadOnly = True
        Me.dt.Width = 70
        '
        'invoice
        '
        Me.invoice.HeaderText = "Invoice No"
        Me.invoice.MinimumWidth = 8
        Me.invoice.Name = "invoice"
        Me.invoice.ReadOnly = True
        Me.invoice.Width = 70
        '
        'supplier
        '
        Me.supplier.HeaderText = "Supplier"
        Me.supplier.MinimumWidth = 8
        Me.supplier.Name = "supplier"
        Me.supplier.ReadOnly = True
        Me.supplier.Width = 125
        '
        'amount
        '
        Me.amount.HeaderText = "Amount"
        Me.amount.MinimumWidth = 8
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        Me.amount.Width = 70
        '
        't_id
        '
        Me.t_id.HeaderText = "tid"
        Me.t_id.MinimumWidth = 8
        Me.t_id.Name = "t_id"
        Me.t_id.ReadOnly = True
        Me.t_id.Visible = False
        Me.t_id.Width = 150
        '
        'Purchase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1560, 985)
        Me.Controls.Add(Me.txtTid)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dtfrom)
        Me.Controls.Add(Me.dtto)
        Me.Controls.Add(Me.grid_mat_trans)
        Me.Controls.Add(Me.txtCequeNo)
        Me.Controls.Add(Me.lblcheque)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtInvoice)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbItem)
        Me.Controls.Add(Me.dtpurchase)
        Me.Controls.Add(Me.lblbank)
        Me.Controls.Add(Me.cmbbank)
        Me.Controls.Add(Me.txtsupplier)
        Me.Controls.Add(Me.cmbsupplier)
        Me.Controls.Add(Me.lblsupplier)
        Me.Controls.Add(Me.radcredit)
        Me.Controls.Add(Me.radbank)
        Me.Controls.Add(Me.radcash)
        Me.Controls.Add(Me.grid_mat)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Purchase"
        Me.Text = "Purchase"
        CType(Me.grid_mat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grid_mat_trans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grid_mat As DataGridView
    Friend WithEvents radcash As RadioButton
    Friend WithEvents radbank As RadioButton
    Friend WithEvents radcredit As RadioButton
    Friend WithEvents lblsupplier As Label
    Friend WithEvents cmbsupplier As ComboBox
    Friend WithEvents txtsupplier As TextBox
    Friend WithEvents cmbbank As ComboBox
    Friend WithEvents lblbank As Label
    Friend WithEvents dtpurchase As DateTimePicker
    Friend WithEvents Button1 As Button
    Friend WithEvents cmbItem As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtUnit As TextBox
    Friend WithEvents txtQty As TextBox
    Friend WithEvents txtAmt As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents txtInvoice As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtTotal As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblcheque As Label
    Friend WithEvents txtCequeNo As TextBox
    Friend WithEvents grid_mat_trans As DataGridView
    Friend WithEvents dtto As DateTimePicker
    Friend WithEvents dtfrom As DateTimePicker
    Friend WithEvents Label7 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents txtTid As TextBox
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents sl_no As DataGridViewTextBoxColumn
    Friend WithEvents item_name As DataGridViewTextBoxColumn
    Friend WithEvents item_id As DataGridViewTextBoxColumn
    Friend WithEvents unit As DataGridViewTextBoxColumn
    Friend WithEvents qty As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents rm As DataGridViewButtonColumn
    Friend WithEvents dt As DataGridViewTextBoxColumn
    Friend WithEvents invoice As DataGridViewTextBoxColumn
    Friend WithEvents supplier As DataGridViewTextBoxColumn
    Friend WithEvents amount As DataGridViewTextBoxColumn
    Friend WithEvents t_id As DataGridViewTextBoxColumn
End Class
