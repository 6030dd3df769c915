<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class asset_sales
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grid_asset = New System.Windows.Forms.DataGridView()
        Me.asset_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aquired_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asset_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asset_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txt_t_id = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txt_value = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.t_xt_unit = New System.Windows.Forms.TextBox()
        Me.txt_qty = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_item = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txt_asset_id = New System.Windows.Forms.TextBox()
        Me.txt_aquired_id = New System.Windows.Forms.TextBox()
        Me.txt_acc_code = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb_asset = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_group = New System.Windows.Forms.ComboBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_descri = New System.Windows.Forms.RichTextBox()
        Me.txt_ref = New System.Windows.Forms.TextBox()
        Me.lbl_ref = New System.Windows.Forms.Label()
        Me.lbl_bank = New System.Windows.Forms.Label()
        Me.cmb_bank = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.rad_bank = New System.Windows.Forms.RadioButton()
        Me.rad_cash = New System.Windows.Forms.RadioButton()
        Me.txt_s_value = New System.Windows.Forms.TextBox()
        Me.txt_s_qty = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmb_buyer = New System.Windows.Forms.ComboBox()
        Me.dt1 = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dt_to = New System.Windows.Forms.DateTimePicker()
        Me.dt_from = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.grid_show = New System.Windows.Forms.DataGridView()
        Me.t_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ent_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.del = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.grid_asset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.grid_show, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.grid_show)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.dt_from)
        Me.Panel1.Controls.Add(Me.dt_to)
        Me.Panel1.Location = New System.Drawing.Point(771, 106)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(619, 907)
        Me.Panel1.TabIndex = 0
        '
        'grid_asset
        '
        Me.grid_asset.AllowUserToAddRows = False
        Me.grid_asset.BackgroundColor = System.Drawing.Color.White
        Me.grid_asset.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_asset.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.asset_id, Me.aquired_id, Me.asset_code, Me.asset_name, Me.qty, Me.unit, Me.value})
        Me.grid_asset.Location = New System.Drawing.Point(3, 4)
        Me.grid_asset.Name = "grid_asset"
        Me.grid_asset.RowHeadersWidth = 62
        Me.grid_asset.RowTemplate.Height = 28
        Me.grid_asset.Size = New System.Drawing.Size(735, 345)
        Me.grid_asset.TabIndex = 3
        '
        'asset_id
        '
        Me.asset_id.HeaderText = "asset_id"
        Me.asset_id.MinimumWidth = 8
        Me.asset_id.Name = "asset_id"
        Me.asset_id.ReadOnly = True
        Me.asset_id.Visible = False
        Me.asset_id.Width = 150
        '
        'aquired_id
        '
        Me.aquired_id.HeaderText = "aquired_id"
        Me.aquired_id.MinimumWidth = 8
        Me.aquired_id.Name = "aquired_id"
        Me.aquired_id.ReadOnly = True
        Me.aquired_id.Visible = False
        Me.aquired_id.Width = 150
        '
        'asset_code
        '
        Me.asset_code.HeaderText = "asset_code"
        Me.asset_code.MinimumWidth = 8
        Me.asset_code.Name = "asset_code"
        Me.asset_code.ReadOnly = True
        Me.asset_code.Visible = False
        Me.asset_code.Width = 150
        '
        'asset_name
        '
        Me.asset_name.HeaderText = "Item"
        Me.asset_name.MinimumWidth = 8
        Me.asset_name.Name = "asset_name"
        Me.asset_name.ReadOnly = True
        Me.asset_name.Width = 200
        '
        'qty
        '
        Me.qty.HeaderText = "Qty"
        Me.qty.MinimumWidth = 8
        Me.qty.Name = "qty"
        Me.qty.ReadOnly = True
        Me.qty.Width = 50
        '
        'unit
        '
        Me.unit.HeaderText = "Unit"
        Me.unit.MinimumWidth = 8
        Me.unit.Name = "unit"
        Me.unit.ReadOnly = True
        Me.unit.Width = 50
        '
        'value
        '
        Me.value.HeaderText = "Value"
        Me.value.MinimumWidth = 8
        Me.value.Name = "value"
        Me.value.ReadOnly = True
        Me.value.Width = 80
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txt_t_id)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(12, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1378, 88)
        Me.Panel2.TabIndex = 5
        '
        'txt_t_id
        '
        Me.txt_t_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_t_id.Location = New System.Drawing.Point(217, 30)
        Me.txt_t_id.Name = "txt_t_id"
        Me.txt_t_id.ReadOnly = True
        Me.txt_t_id.Size = New System.Drawing.Size(100, 32)
        Me.txt_t_id.TabIndex = 15
        Me.txt_t_id.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(650, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 26)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ASSET SALES"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txt_value)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.t_xt_unit)
        Me.Panel3.Controls.Add(Me.txt_qty)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.txt_item)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.grid_asset)
        Me.Panel3.Location = New System.Drawing.Point(12, 207)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(753, 446)
        Me.Panel3.TabIndex = 1
        '
        'txt_value
        '
        Me.txt_value.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_value.Location = New System.Drawing.Point(553, 404)
        Me.txt_value.Name = "txt_value"
        Me.txt_value.ReadOnly = True
        Me.txt_value.Size = New System.Drawing.Size(185, 32)
        Me.txt_value.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(469, 407)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 26)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Value"
        '
        't_xt_unit
        '
        Me.t_xt_unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_xt_unit.Location = New System.Drawing.Point(318, 404)
        Me.t_xt_unit.Name = "t_xt_unit"
        Me.t_xt_unit.ReadOnly = True
        Me.t_xt_unit.Size = New System.Drawing.Size(100, 32)
        Me.t_xt_unit.TabIndex = 10
        '
        'txt_qty
        '
        Me.txt_qty.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_qty.Location = New System.Drawing.Point(100, 407)
        Me.txt_qty.Name = "txt_qty"
        Me.txt_qty.ReadOnly = True
        Me.txt_qty.Size = New System.Drawing.Size(100, 32)
        Me.txt_qty.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(251, 410)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 26)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Unit"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 407)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 26)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Qty"
        '
        'txt_item
        '
        Me.txt_item.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_item.Location = New System.Drawing.Point(100, 361)
        Me.txt_item.Name = "txt_item"
        Me.txt_item.ReadOnly = True
        Me.txt_item.Size = New System.Drawing.Size(638, 32)
        Me.txt_item.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 364)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 26)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Item"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.txt_asset_id)
        Me.Panel4.Controls.Add(Me.txt_aquired_id)
        Me.Panel4.Controls.Add(Me.txt_acc_code)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.cmb_asset)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.cmb_group)
        Me.Panel4.Location = New System.Drawing.Point(12, 106)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(753, 95)
        Me.Panel4.TabIndex = 2
        '
        'txt_asset_id
        '
        Me.txt_asset_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_asset_id.Location = New System.Drawing.Point(626, 3)
        Me.txt_asset_id.Name = "txt_asset_id"
        Me.txt_asset_id.ReadOnly = True
        Me.txt_asset_id.Size = New System.Drawing.Size(100, 32)
        Me.txt_asset_id.TabIndex = 15
        Me.txt_asset_id.Visible = False
        '
        'txt_aquired_id
        '
        Me.txt_aquired_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_aquired_id.Location = New System.Drawing.Point(511, 4)
        Me.txt_aquired_id.Name = "txt_aquired_id"
        Me.txt_aquired_id.ReadOnly = True
        Me.txt_aquired_id.Size = New System.Drawing.Size(100, 32)
        Me.txt_aquired_id.TabIndex = 14
        Me.txt_aquired_id.Visible = False
        '
        'txt_acc_code
        '
        Me.txt_acc_code.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_acc_code.Location = New System.Drawing.Point(405, 7)
        Me.txt_acc_code.Name = "txt_acc_code"
        Me.txt_acc_code.ReadOnly = True
        Me.txt_acc_code.Size = New System.Drawing.Size(100, 32)
        Me.txt_acc_code.TabIndex = 13
        Me.txt_acc_code.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(313, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 26)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Asset"
        '
        'cmb_asset
        '
        Me.cmb_asset.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_asset.FormattingEnabled = True
        Me.cmb_asset.Location = New System.Drawing.Point(317, 42)
        Me.cmb_asset.Name = "cmb_asset"
        Me.cmb_asset.Size = New System.Drawing.Size(421, 34)
        Me.cmb_asset.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 26)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Group"
        '
        'cmb_group
        '
        Me.cmb_group.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_group.FormattingEnabled = True
        Me.cmb_group.Location = New System.Drawing.Point(3, 42)
        Me.cmb_group.Name = "cmb_group"
        Me.cmb_group.Size = New System.Drawing.Size(308, 34)
        Me.cmb_group.TabIndex = 3
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.txt_descri)
        Me.Panel5.Controls.Add(Me.txt_ref)
        Me.Panel5.Controls.Add(Me.lbl_ref)
        Me.Panel5.Controls.Add(Me.lbl_bank)
        Me.Panel5.Controls.Add(Me.cmb_bank)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.rad_bank)
        Me.Panel5.Controls.Add(Me.rad_cash)
        Me.Panel5.Controls.Add(Me.txt_s_value)
        Me.Panel5.Controls.Add(Me.txt_s_qty)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.cmb_buyer)
        Me.Panel5.Controls.Add(Me.dt1)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Location = New System.Drawing.Point(12, 659)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(753, 354)
        Me.Panel5.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Enabled = False
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(21, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(121, 26)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Description"
        '
        'txt_descri
        '
        Me.txt_descri.Location = New System.Drawing.Point(18, 257)
        Me.txt_descri.Name = "txt_descri"
        Me.txt_descri.Size = New System.Drawing.Size(519, 78)
        Me.txt_descri.TabIndex = 15
        Me.txt_descri.Text = ""
        '
        'txt_ref
        '
        Me.txt_ref.Enabled = False
        Me.txt_ref.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ref.Location = New System.Drawing.Point(607, 114)
        Me.txt_ref.Name = "txt_ref"
        Me.txt_ref.Size = New System.Drawing.Size(131, 32)
        Me.txt_ref.TabIndex = 14
        Me.txt_ref.Visible = False
        '
        'lbl_ref
        '
        Me.lbl_ref.AutoSize = True
        Me.lbl_ref.Enabled = False
        Me.lbl_ref.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ref.Location = New System.Drawing.Point(531, 120)
        Me.lbl_ref.Name = "lbl_ref"
        Me.lbl_ref.Size = New System.Drawing.Size(52, 26)
        Me.lbl_ref.TabIndex = 13
        Me.lbl_ref.Text = "Ref:"
        Me.lbl_ref.Visible = False
        '
        'lbl_bank
        '
        Me.lbl_bank.AutoSize = True
        Me.lbl_bank.Enabled = False
        Me.lbl_bank.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bank.Location = New System.Drawing.Point(18, 125)
        Me.lbl_bank.Name = "lbl_bank"
        Me.lbl_bank.Size = New System.Drawing.Size(62, 26)
        Me.lbl_bank.TabIndex = 12
        Me.lbl_bank.Text = "Bank"
        Me.lbl_bank.Visible = False
        '
        'cmb_bank
        '
        Me.cmb_bank.Enabled = False
        Me.cmb_bank.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_bank.FormattingEnabled = True
        Me.cmb_bank.Location = New System.Drawing.Point(110, 117)
        Me.cmb_bank.Name = "cmb_bank"
        Me.cmb_bank.Size = New System.Drawing.Size(415, 34)
        Me.cmb_bank.TabIndex = 6
        Me.cmb_bank.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(548, 283)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(190, 52)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "SAVE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'rad_bank
        '
        Me.rad_bank.AutoSize = True
        Me.rad_bank.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_bank.Location = New System.Drawing.Point(651, 71)
        Me.rad_bank.Name = "rad_bank"
        Me.rad_bank.Size = New System.Drawing.Size(87, 30)
        Me.rad_bank.TabIndex = 10
        Me.rad_bank.TabStop = True
        Me.rad_bank.Text = "Bank"
        Me.rad_bank.UseVisualStyleBackColor = True
        '
        'rad_cash
        '
        Me.rad_cash.AutoSize = True
        Me.rad_cash.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_cash.Location = New System.Drawing.Point(536, 71)
        Me.rad_cash.Name = "rad_cash"
        Me.rad_cash.Size = New System.Drawing.Size(88, 30)
        Me.rad_cash.TabIndex = 9
        Me.rad_cash.TabStop = True
        Me.rad_cash.Text = "Cash"
        Me.rad_cash.UseVisualStyleBackColor = True
        '
        'txt_s_value
        '
        Me.txt_s_value.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_s_value.Location = New System.Drawing.Point(323, 70)
        Me.txt_s_value.Name = "txt_s_value"
        Me.txt_s_value.Size = New System.Drawing.Size(131, 32)
        Me.txt_s_value.TabIndex = 8
        '
        'txt_s_qty
        '
        Me.txt_s_qty.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_s_qty.Location = New System.Drawing.Point(110, 70)
        Me.txt_s_qty.Name = "txt_s_qty"
        Me.txt_s_qty.Size = New System.Drawing.Size(100, 32)
        Me.txt_s_qty.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(231, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 26)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Value"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(18, 73)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 26)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Qty"
        '
        'cmb_buyer
        '
        Me.cmb_buyer.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_buyer.FormattingEnabled = True
        Me.cmb_buyer.Location = New System.Drawing.Point(317, 10)
        Me.cmb_buyer.Name = "cmb_buyer"
        Me.cmb_buyer.Size = New System.Drawing.Size(421, 34)
        Me.cmb_buyer.TabIndex = 4
        '
        'dt1
        '
        Me.dt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt1.Location = New System.Drawing.Point(11, 13)
        Me.dt1.Name = "dt1"
        Me.dt1.Size = New System.Drawing.Size(200, 32)
        Me.dt1.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(231, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 26)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Sold To"
        '
        'dt_to
        '
        Me.dt_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_to.Location = New System.Drawing.Point(287, 37)
        Me.dt_to.Name = "dt_to"
        Me.dt_to.Size = New System.Drawing.Size(200, 32)
        Me.dt_to.TabIndex = 4
        '
        'dt_from
        '
        Me.dt_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_from.Location = New System.Drawing.Point(22, 37)
        Me.dt_from.Name = "dt_from"
        Me.dt_from.Size = New System.Drawing.Size(200, 32)
        Me.dt_from.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(228, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 26)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "To"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(493, 29)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(116, 52)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "SHOW"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'grid_show
        '
        Me.grid_show.AllowUserToAddRows = False
        Me.grid_show.BackgroundColor = System.Drawing.Color.White
        Me.grid_show.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_show.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.t_id, Me.ent_name, Me.amt, Me.del})
        Me.grid_show.Location = New System.Drawing.Point(8, 105)
        Me.grid_show.Name = "grid_show"
        Me.grid_show.RowHeadersWidth = 62
        Me.grid_show.RowTemplate.Height = 28
        Me.grid_show.Size = New System.Drawing.Size(606, 797)
        Me.grid_show.TabIndex = 13
        '
        't_id
        '
        Me.t_id.HeaderText = "t_id"
        Me.t_id.MinimumWidth = 8
        Me.t_id.Name = "t_id"
        Me.t_id.ReadOnly = True
        Me.t_id.Visible = False
        Me.t_id.Width = 50
        '
        'ent_name
        '
        Me.ent_name.HeaderText = "Name"
        Me.ent_name.MinimumWidth = 8
        Me.ent_name.Name = "ent_name"
        Me.ent_name.ReadOnly = True
        Me.ent_name.Width = 200
        '
        'amt
        '
        Me.amt.HeaderText = "Amount"
        Me.amt.MinimumWidth = 8
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        Me.amt.Width = 80
        '
        'del
        '
        Me.del.HeaderText = ""
        Me.del.MinimumWidth = 8
        Me.del.Name = "del"
        Me.del.ReadOnly = True
        Me.del.Width = 50
        '
        'asset_sales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1565, 1039)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "asset_sales"
        Me.Text = "asset_sales"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grid_asset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.grid_show, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents grid_asset As DataGridView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents cmb_group As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents cmb_asset As ComboBox
    Friend WithEvents t_xt_unit As TextBox
    Friend WithEvents txt_qty As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_item As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_value As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_aquired_id As TextBox
    Friend WithEvents txt_acc_code As TextBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents txt_s_value As TextBox
    Friend WithEvents txt_s_qty As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents cmb_buyer As ComboBox
    Friend WithEvents dt1 As DateTimePicker
    Friend WithEvents Label9 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents rad_bank As RadioButton
    Friend WithEvents rad_cash As RadioButton
    Friend WithEvents lbl_bank As Label
    Friend WithEvents cmb_bank As ComboBox
    Friend WithEvents txt_ref As TextBox
    Friend WithEvents lbl_ref As Label
    Friend WithEvents txt_t_id As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txt_descri As RichTextBox
    Friend WithEvents txt_asset_id As TextBox
    Friend WithEvents asset_id As DataGridViewTextBoxColumn
    Friend WithEvents aquired_id As DataGridViewTextBoxColumn
    Friend WithEvents asset_code As DataGridViewTextBoxColumn
    Friend WithEvents asset_name As DataGridViewTextBoxColumn
    Friend WithEvents qty As DataGridViewTextBoxColumn
    Friend WithEvents unit As DataGridViewTextBoxColumn
    Friend WithEvents value As DataGridViewTextBoxColumn
    Friend WithEvents grid_show As DataGridView
    Friend WithEvents Button2 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents dt_from As DateTimePicker
    Friend WithEvents dt_to As DateTimePicker
    Friend WithEvents t_id As DataGridViewTextBoxColumn
    Friend WithEvents ent_name As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents del As DataGridViewButtonColumn
End Class
