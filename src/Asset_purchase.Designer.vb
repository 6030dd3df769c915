<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Asset_purchase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabPurchase = New System.Windows.Forms.TabControl()
        Me.tab_purchase = New System.Windows.Forms.TabPage()
        Me.txt_unit = New System.Windows.Forms.TextBox()
        Me.txt_item = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txt_tid = New System.Windows.Forms.TextBox()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dt_asset = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_invoice = New System.Windows.Forms.TextBox()
        Me.lbl_cheque = New System.Windows.Forms.Label()
        Me.txt_cheque = New System.Windows.Forms.TextBox()
        Me.lbl_bank = New System.Windows.Forms.Label()
        Me.cmb_bank = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmb_supplier = New System.Windows.Forms.ComboBox()
        Me.rd_online = New System.Windows.Forms.RadioButton()
        Me.rd_credit = New System.Windows.Forms.RadioButton()
        Me.rd_bank = New System.Windows.Forms.RadioButton()
        Me.rd_cash = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_tot = New System.Windows.Forms.TextBox()
        Me.btn_add = New System.Windows.Forms.Button()
        Me.grid_details = New System.Windows.Forms.DataGridView()
        Me.acc_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asset_group = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sub_acc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asset_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asset_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.line_remove = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_amt = New System.Windows.Forms.TextBox()
        Me.txt_qty = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_asset = New System.Windows.Forms.ComboBox()
        Me.cmb_sub_name = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_ac_name = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tab_view = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dt_to = New System.Windows.Forms.DateTimePicker()
        Me.dt_from = New System.Windows.Forms.DateTimePicker()
        Me.grid_diaplay = New System.Windows.Forms.DataGridView()
        Me.t_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vr_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.invoice_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.supplier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vr_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPurchase.SuspendLayout()
        Me.tab_purchase.SuspendLayout()
        CType(Me.grid_details, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_view.SuspendLayout()
        CType(Me.grid_diaplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPurchase
        '
        Me.TabPurchase.AccessibleName = ""
        Me.TabPurchase.AllowDrop = True
        Me.TabPurchase.CausesValidation = False
        Me.TabPurchase.Controls.Add(Me.tab_purchase)
        Me.TabPurchase.Controls.Add(Me.tab_view)
        Me.TabPurchase.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPurchase.Location = New System.Drawing.Point(9, 59)
        Me.TabPurchase.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TabPurchase.Name = "TabPurchase"
        Me.TabPurchase.Padding = New System.Drawing.Point(0, 0)
        Me.TabPurchase.SelectedIndex = 0
        Me.TabPurchase.Size = New System.Drawing.Size(997, 587)
        Me.TabPurchase.TabIndex = 13
        '
        'tab_purchase
        '
        Me.tab_purchase.BackColor = System.Drawing.Color.PowderBlue
        Me.tab_purchase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tab_purchase.Controls.Add(Me.txt_unit)
        Me.tab_purchase.Controls.Add(Me.txt_item)
        Me.tab_purchase.Controls.Add(Me.Label14)
        Me.tab_purchase.Controls.Add(Me.Button4)
        Me.tab_purchase.Controls.Add(Me.Button3)
        Me.tab_purchase.Controls.Add(Me.Button2)
        Me.tab_purchase.Controls.Add(Me.txt_tid)
        Me.tab_purchase.Controls.Add(Me.btn_save)
        Me.tab_purchase.Controls.Add(Me.Label13)
        Me.tab_purchase.Controls.Add(Me.dt_asset)
        Me.tab_purchase.Controls.Add(Me.Label12)
        Me.tab_purchase.Controls.Add(Me.txt_invoice)
        Me.tab_purchase.Controls.Add(Me.lbl_cheque)
        Me.tab_purchase.Controls.Add(Me.txt_cheque)
        Me.tab_purchase.Controls.Add(Me.lbl_bank)
        Me.tab_purchase.Controls.Add(Me.cmb_bank)
        Me.tab_purchase.Controls.Add(Me.Label9)
        Me.tab_purchase.Controls.Add(Me.cmb_supplier)
        Me.tab_purchase.Controls.Add(Me.rd_online)
        Me.tab_purchase.Controls.Add(Me.rd_credit)
        Me.tab_purchase.Controls.Add(Me.rd_bank)
        Me.tab_purchase.Controls.Add(Me.rd_cash)
        Me.tab_purchase.Controls.Add(Me.Label7)
        Me.tab_purchase.Controls.Add(Me.txt_tot)
        Me.tab_purchase.Controls.Add(Me.btn_add)
        Me.tab_purchase.Controls.Add(Me.grid_details)
        Me.tab_purchase.Controls.Add(Me.Label6)
        Me.tab_purchase.Controls.Add(Me.Label5)
        Me.tab_purchase.Controls.Add(Me.Label4)
        Me.tab_purchase.Controls.Add(Me.txt_amt)
        Me.tab_purchase.Controls.Add(Me.txt_qty)
        Me.tab_purchase.Controls.Add(Me.Label3)
        Me.tab_purchase.Controls.Add(Me.cmb_asset)
        Me.tab_purchase.Controls.Add(Me.cmb_sub_name)
        Me.tab_purchase.Controls.Add(Me.Label2)
        Me.tab_purchase.Controls.Add(Me.cmb_ac_name)
        Me.tab_purchase.Controls.Add(Me.Label1)
        Me.tab_purchase.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_purchase.Location = New System.Drawing.Point(4, 29)
        Me.tab_purchase.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tab_purchase.Name = "tab_purchase"
        Me.tab_purchase.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tab_purchase.Size = New System.Drawing.Size(989, 554)
        Me.tab_purchase.TabIndex = 0
        Me.tab_purchase.Text = "Purchase"
        '
        'txt_unit
        '
        Me.txt_unit.Location = New System.Drawing.Point(657, 390)
        Me.txt_unit.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_unit.Name = "txt_unit"
        Me.txt_unit.ReadOnly = True
        Me.txt_unit.Size = New System.Drawing.Size(76, 23)
        Me.txt_unit.TabIndex = 51
        '
        'txt_item
        '
        Me.txt_item.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_item.Location = New System.Drawing.Point(14, 445)
        Me.txt_item.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_item.Name = "txt_item"
        Me.txt_item.Size = New System.Drawing.Size(590, 26)
        Me.txt_item.TabIndex = 50
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(16, 422)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(109, 17)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "Item Description"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(400, 508)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(103, 36)
        Me.Button4.TabIndex = 47
        Me.Button4.Text = "CLEAR"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(268, 508)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(103, 36)
        Me.Button3.TabIndex = 46
        Me.Button3.Text = "DELETE"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(145, 508)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(103, 36)
        Me.Button2.TabIndex = 45
        Me.Button2.Text = "EDIT"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txt_tid
        '
        Me.txt_tid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tid.Location = New System.Drawing.Point(826, 7)
        Me.txt_tid.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_tid.Name = "txt_tid"
        Me.txt_tid.Size = New System.Drawing.Size(110, 26)
        Me.txt_tid.TabIndex = 44
        Me.txt_tid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_tid.WordWrap = False
        '
        'btn_save
        '
        Me.btn_save.Location = New System.Drawing.Point(20, 508)
        Me.btn_save.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(103, 36)
        Me.btn_save.TabIndex = 43
        Me.btn_save.Text = "SAVE"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(776, 62)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 17)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "Date"
        '
        'dt_asset
        '
        Me.dt_asset.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_asset.CustomFormat = "dd-MM-yyyy"
        Me.dt_asset.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_asset.Location = New System.Drawing.Point(816, 58)
        Me.dt_asset.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dt_asset.Name = "dt_asset"
        Me.dt_asset.Size = New System.Drawing.Size(110, 23)
        Me.dt_asset.TabIndex = 41
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(614, 35)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(78, 17)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "Invoice No."
        '
        'txt_invoice
        '
        Me.txt_invoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_invoice.Location = New System.Drawing.Point(616, 58)
        Me.txt_invoice.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_invoice.Name = "txt_invoice"
        Me.txt_invoice.Size = New System.Drawing.Size(110, 23)
        Me.txt_invoice.TabIndex = 39
        Me.txt_invoice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_cheque
        '
        Me.lbl_cheque.AutoSize = True
        Me.lbl_cheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cheque.Location = New System.Drawing.Point(499, 33)
        Me.lbl_cheque.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_cheque.Name = "lbl_cheque"
        Me.lbl_cheque.Size = New System.Drawing.Size(83, 17)
        Me.lbl_cheque.TabIndex = 38
        Me.lbl_cheque.Text = "Cheque No."
        '
        'txt_cheque
        '
        Me.txt_cheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_cheque.Location = New System.Drawing.Point(501, 58)
        Me.txt_cheque.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_cheque.Name = "txt_cheque"
        Me.txt_cheque.Size = New System.Drawing.Size(110, 23)
        Me.txt_cheque.TabIndex = 37
        Me.txt_cheque.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_bank
        '
        Me.lbl_bank.AutoSize = True
        Me.lbl_bank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bank.Location = New System.Drawing.Point(254, 31)
        Me.lbl_bank.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_bank.Name = "lbl_bank"
        Me.lbl_bank.Size = New System.Drawing.Size(40, 17)
        Me.lbl_bank.TabIndex = 36
        Me.lbl_bank.Text = "Bank"
        '
        'cmb_bank
        '
        Me.cmb_bank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_bank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_bank.FormattingEnabled = True
        Me.cmb_bank.Location = New System.Drawing.Point(254, 56)
        Me.cmb_bank.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmb_bank.Name = "cmb_bank"
        Me.cmb_bank.Size = New System.Drawing.Size(240, 25)
        Me.cmb_bank.TabIndex = 35
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 33)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 17)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Supplier"
        '
        'cmb_supplier
        '
        Me.cmb_supplier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_supplier.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_supplier.FormattingEnabled = True
        Me.cmb_supplier.Location = New System.Drawing.Point(14, 56)
        Me.cmb_supplier.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmb_supplier.Name = "cmb_supplier"
        Me.cmb_supplier.Size = New System.Drawing.Size(235, 25)
        Me.cmb_supplier.TabIndex = 33
        '
        'rd_online
        '
        Me.rd_online.AutoSize = True
        Me.rd_online.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd_online.Location = New System.Drawing.Point(143, 7)
        Me.rd_online.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rd_online.Name = "rd_online"
        Me.rd_online.Size = New System.Drawing.Size(67, 21)
        Me.rd_online.TabIndex = 32
        Me.rd_online.TabStop = True
        Me.rd_online.Text = "Online"
        Me.rd_online.UseVisualStyleBackColor = True
        '
        'rd_credit
        '
        Me.rd_credit.AutoSize = True
        Me.rd_credit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd_credit.Location = New System.Drawing.Point(218, 7)
        Me.rd_credit.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rd_credit.Name = "rd_credit"
        Me.rd_credit.Size = New System.Drawing.Size(63, 21)
        Me.rd_credit.TabIndex = 31
        Me.rd_credit.TabStop = True
        Me.rd_credit.Text = "Credit"
        Me.rd_credit.UseVisualStyleBackColor = True
        '
        'rd_bank
        '
        Me.rd_bank.AutoSize = True
        Me.rd_bank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd_bank.Location = New System.Drawing.Point(80, 7)
        Me.rd_bank.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rd_bank.Name = "rd_bank"
        Me.rd_bank.Size = New System.Drawing.Size(58, 21)
        Me.rd_bank.TabIndex = 30
        Me.rd_bank.TabStop = True
        Me.rd_bank.Text = "Bank"
        Me.rd_bank.UseVisualStyleBackColor = True
        '
        'rd_cash
        '
        Me.rd_cash.AutoSize = True
        Me.rd_cash.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd_cash.Location = New System.Drawing.Point(16, 7)
        Me.rd_cash.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rd_cash.Name = "rd_cash"
        Me.rd_cash.Size = New System.Drawing.Size(58, 21)
        Me.rd_cash.TabIndex = 29
        Me.rd_cash.TabStop = True
        Me.rd_cash.Text = "Cash"
        Me.rd_cash.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(761, 367)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 17)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Total"
        '
        'txt_tot
        '
        Me.txt_tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tot.Location = New System.Drawing.Point(816, 361)
        Me.txt_tot.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_tot.Name = "txt_tot"
        Me.txt_tot.ReadOnly = True
        Me.txt_tot.Size = New System.Drawing.Size(112, 26)
        Me.txt_tot.TabIndex = 27
        '
        'btn_add
        '
        Me.btn_add.Location = New System.Drawing.Point(779, 442)
        Me.btn_add.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Size = New System.Drawing.Size(56, 28)
        Me.btn_add.TabIndex = 26
        Me.btn_add.Text = "ADD"
        Me.btn_add.UseVisualStyleBackColor = True
        '
        'grid_details
        '
        Me.grid_details.AllowUserToAddRows = False
        Me.grid_details.BackgroundColor = System.Drawing.Color.White
        Me.grid_details.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_details.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.acc_code, Me.asset_group, Me.sub_acc, Me.asset_type, Me.asset_name, Me.item, Me.unit, Me.qty, Me.amount, Me.line_remove})
        Me.grid_details.GridColor = System.Drawing.Color.DimGray
        Me.grid_details.Location = New System.Drawing.Point(7, 85)
        Me.grid_details.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grid_details.Name = "grid_details"
        Me.grid_details.RowTemplate.Height = 24
        Me.grid_details.Size = New System.Drawing.Size(919, 269)
        Me.grid_details.TabIndex = 25
        '
        'acc_code
        '
        Me.acc_code.HeaderText = "Asset Code"
        Me.acc_code.Name = "acc_code"
        Me.acc_code.ReadOnly = True
        Me.acc_code.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.acc_code.Visible = False
        '
        'asset_group
        '
        Me.asset_group.HeaderText = "Asset Group"
        Me.asset_group.Name = "asset_group"
        Me.asset_group.Width = 150
        '
        'sub_acc
        '
        Me.sub_acc.HeaderText = "Sub acc"
        Me.sub_acc.Name = "sub_acc"
        Me.sub_acc.ReadOnly = True
        Me.sub_acc.Visible = False
        '
        'asset_type
        '
        Me.asset_type.HeaderText = "Asset Type"
        Me.asset_type.Name = "asset_type"
        Me.asset_type.ReadOnly = True
        Me.asset_type.Width = 150
        '
        'asset_name
        '
        Me.asset_name.HeaderText = "Asset Name"
        Me.asset_name.Name = "asset_name"
        Me.asset_name.ReadOnly = True
        Me.asset_name.Width = 150
        '
        'item
        '
        Me.item.HeaderText = "Item"
        Me.item.Name = "item"
        Me.item.ReadOnly = True
        Me.item.Width = 200
        '
        'unit
        '
        Me.unit.HeaderText = "Unit"
        Me.unit.Name = "unit"
        Me.unit.ReadOnly = True
        Me.unit.Width = 50
        '
        'qty
        '
        Me.qty.HeaderText = "Qty"
        Me.qty.Name = "qty"
        Me.qty.ReadOnly = True
        Me.qty.Width = 75
        '
        'amount
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.amount.DefaultCellStyle = DataGridViewCellStyle1
        Me.amount.HeaderText = "Amount"
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        '
        'line_remove
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.NullValue = "X"
        Me.line_remove.DefaultCellStyle = DataGridViewCellStyle2
        Me.line_remove.HeaderText = ""
        Me.line_remove.Name = "line_remove"
        Me.line_remove.ReadOnly = True
        Me.line_remove.Width = 50
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(610, 419)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 17)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Qty"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(657, 367)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 17)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Unit"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(686, 420)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 17)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Value"
        '
        'txt_amt
        '
        Me.txt_amt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_amt.Location = New System.Drawing.Point(668, 445)
        Me.txt_amt.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_amt.Name = "txt_amt"
        Me.txt_amt.Size = New System.Drawing.Size(75, 26)
        Me.txt_amt.TabIndex = 21
        Me.txt_amt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_qty
        '
        Me.txt_qty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_qty.Location = New System.Drawing.Point(608, 445)
        Me.txt_qty.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_qty.Name = "txt_qty"
        Me.txt_qty.Size = New System.Drawing.Size(56, 26)
        Me.txt_qty.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(447, 366)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 17)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Asset Name"
        '
        'cmb_asset
        '
        Me.cmb_asset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_asset.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_asset.FormattingEnabled = True
        Me.cmb_asset.Location = New System.Drawing.Point(443, 389)
        Me.cmb_asset.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmb_asset.Name = "cmb_asset"
        Me.cmb_asset.Size = New System.Drawing.Size(210, 25)
        Me.cmb_asset.TabIndex = 17
        '
        'cmb_sub_name
        '
        Me.cmb_sub_name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_sub_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_sub_name.FormattingEnabled = True
        Me.cmb_sub_name.Location = New System.Drawing.Point(224, 390)
        Me.cmb_sub_name.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmb_sub_name.Name = "cmb_sub_name"
        Me.cmb_sub_name.Size = New System.Drawing.Size(216, 25)
        Me.cmb_sub_name.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(221, 367)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 17)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Asset Type"
        '
        'cmb_ac_name
        '
        Me.cmb_ac_name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ac_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_ac_name.FormattingEnabled = True
        Me.cmb_ac_name.Location = New System.Drawing.Point(14, 390)
        Me.cmb_ac_name.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmb_ac_name.Name = "cmb_ac_name"
        Me.cmb_ac_name.Size = New System.Drawing.Size(206, 25)
        Me.cmb_ac_name.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 367)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 17)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Asset Group"
        '
        'tab_view
        '
        Me.tab_view.BackColor = System.Drawing.Color.PowderBlue
        Me.tab_view.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tab_view.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tab_view.Controls.Add(Me.Label11)
        Me.tab_view.Controls.Add(Me.Label10)
        Me.tab_view.Controls.Add(Me.Button1)
        Me.tab_view.Controls.Add(Me.dt_to)
        Me.tab_view.Controls.Add(Me.dt_from)
        Me.tab_view.Controls.Add(Me.grid_diaplay)
        Me.tab_view.Location = New System.Drawing.Point(4, 29)
        Me.tab_view.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tab_view.Name = "tab_view"
        Me.tab_view.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tab_view.Size = New System.Drawing.Size(989, 554)
        Me.tab_view.TabIndex = 1
        Me.tab_view.Text = "View"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(645, 28)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 20)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "TO"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(413, 29)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 20)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "From"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(836, 16)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 34)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Show"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dt_to
        '
        Me.dt_to.CustomFormat = "dd-MM-yyyy"
        Me.dt_to.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_to.Location = New System.Drawing.Point(694, 26)
        Me.dt_to.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dt_to.Name = "dt_to"
        Me.dt_to.Size = New System.Drawing.Size(129, 26)
        Me.dt_to.TabIndex = 2
        '
        'dt_from
        '
        Me.dt_from.CustomFormat = "dd-MM-yyyy"
        Me.dt_from.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_from.Location = New System.Drawing.Point(460, 24)
        Me.dt_from.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.dt_from.Name = "dt_from"
        Me.dt_from.Size = New System.Drawing.Size(143, 26)
        Me.dt_from.TabIndex = 1
        '
        'grid_diaplay
        '
        Me.grid_diaplay.AllowUserToAddRows = False
        Me.grid_diaplay.BackgroundColor = System.Drawing.Color.White
        Me.grid_diaplay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_diaplay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.t_id, Me.vr_date, Me.invoice_no, Me.supplier, Me.vr_no, Me.amt})
        Me.grid_diaplay.Location = New System.Drawing.Point(4, 55)
        Me.grid_diaplay.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grid_diaplay.Name = "grid_diaplay"
        Me.grid_diaplay.RowTemplate.Height = 24
        Me.grid_diaplay.Size = New System.Drawing.Size(911, 427)
        Me.grid_diaplay.TabIndex = 0
        '
        't_id
        '
        Me.t_id.HeaderText = "t_id"
        Me.t_id.Name = "t_id"
        Me.t_id.ReadOnly = True
        Me.t_id.Visible = False
        '
        'vr_date
        '
        Me.vr_date.HeaderText = "Date"
        Me.vr_date.Name = "vr_date"
        Me.vr_date.ReadOnly = True
        Me.vr_date.Width = 150
        '
        'invoice_no
        '
        Me.invoice_no.HeaderText = "Invoice No"
        Me.invoice_no.Name = "invoice_no"
        Me.invoice_no.ReadOnly = True
        '
        'supplier
        '
        Me.supplier.HeaderText = "Supplier"
        Me.supplier.Name = "supplier"
        Me.supplier.ReadOnly = True
        Me.supplier.Width = 300
        '
        'vr_no
        '
        Me.vr_no.HeaderText = "Voucher No."
        Me.vr_no.Name = "vr_no"
        Me.vr_no.ReadOnly = True
        '
        'amt
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.amt.DefaultCellStyle = DataGridViewCellStyle3
        Me.amt.HeaderText = "Amount"
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Location = New System.Drawing.Point(12, 10)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(994, 48)
        Me.Panel1.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(358, 11)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(179, 26)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Asset Purchase"
        '
        'Asset_purchase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1040, 640)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabPurchase)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "Asset_purchase"
        Me.Text = "Asset_purchase"
        Me.TabPurchase.ResumeLayout(False)
        Me.tab_purchase.ResumeLayout(False)
        Me.tab_purchase.PerformLayout()
        CType(Me.grid_details, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_view.ResumeLayout(False)
        Me.tab_view.PerformLayout()
        CType(Me.grid_diaplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tab_view As TabPage
    Friend WithEvents tab_purchase As TabPage
    Friend WithEvents grid_details As DataGridView
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_amt As TextBox
    Friend WithEvents txt_qty As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmb_asset As ComboBox
    Friend WithEvents cmb_sub_name As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_ac_name As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btn_add As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents txt_tot As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents dt_asset As DateTimePicker
    Friend WithEvents Label12 As Label
    Friend WithEvents txt_invoice As TextBox
    Friend WithEvents lbl_cheque As Label
    Friend WithEvents txt_cheque As TextBox
    Friend WithEvents lbl_bank As Label
    Friend WithEvents cmb_bank As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cmb_supplier As ComboBox
    Friend WithEvents rd_online As RadioButton
    Friend WithEvents rd_credit As RadioButton
    Friend WithEvents rd_bank As RadioButton
    Friend WithEvents rd_cash As RadioButton
    Friend WithEvents btn_save As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents dt_to As DateTimePicker
    Friend WithEvents dt_from As DateTimePicker
    Friend WithEvents grid_diaplay As DataGridView
    Friend WithEvents t_id As DataGridViewTextBoxColumn
    Friend WithEvents vr_date As DataGridViewTextBoxColumn
    Friend WithEvents invoice_no As DataGridViewTextBoxColumn
    Friend WithEvents supplier As DataGridViewTextBoxColumn
    Friend WithEvents vr_no As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents TabPurchase As TabControl
    Friend WithEvents txt_tid As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents txt_item As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents acc_code As DataGridViewTextBoxColumn
    Friend WithEvents asset_group As DataGridViewTextBoxColumn
    Friend WithEvents sub_acc As DataGridViewTextBoxColumn
    Friend WithEvents asset_type As DataGridViewTextBoxColumn
    Friend WithEvents asset_name As DataGridViewTextBoxColumn
    Friend WithEvents item As DataGridViewTextBoxColumn
    Friend WithEvents unit As DataGridViewTextBoxColumn
    Friend WithEvents qty As DataGridViewTextBoxColumn
    Friend WithEvents amount As DataGridViewTextBoxColumn
    Friend WithEvents line_remove As DataGridViewButtonColumn
    Friend WithEvents txt_unit As TextBox
End Class
