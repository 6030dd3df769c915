<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DonationAssets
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DonationAssets))
        Me.tabdonview = New System.Windows.Forms.TabControl()
        Me.tab_don = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_don_pin = New System.Windows.Forms.TextBox()
        Me.txt_don_post = New System.Windows.Forms.TextBox()
        Me.cmb_don_dist = New System.Windows.Forms.ComboBox()
        Me.cmb_don_state = New System.Windows.Forms.ComboBox()
        Me.txt_don_address = New System.Windows.Forms.TextBox()
        Me.txt_don_mob = New System.Windows.Forms.TextBox()
        Me.cmb_don_name = New System.Windows.Forms.ComboBox()
        Me.paneldon = New System.Windows.Forms.Panel()
        Me.txt_unit = New System.Windows.Forms.TextBox()
        Me.txt_item = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txt_tid = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.dt_don = New System.Windows.Forms.DateTimePicker()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.grid_don_asset = New System.Windows.Forms.DataGridView()
        Me.acc_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asset_group = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sub_acc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asset_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asset_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.line_remove = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.txt_qty = New System.Windows.Forms.TextBox()
        Me.cmb_assetType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_don_items = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb_don_ac_name = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tab_view = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dt_to = New System.Windows.Forms.DateTimePicker()
        Me.dt_from = New System.Windows.Forms.DateTimePicker()
        Me.gridassetdon = New System.Windows.Forms.DataGridView()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rpt_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.devotee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asset_grp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.a_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.tabdonview.SuspendLayout()
        Me.tab_don.SuspendLayout()
        Me.paneldon.SuspendLayout()
        CType(Me.grid_don_asset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_view.SuspendLayout()
        CType(Me.gridassetdon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabdonview
        '
        Me.tabdonview.Controls.Add(Me.tab_don)
        Me.tabdonview.Controls.Add(Me.tab_view)
        Me.tabdonview.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabdonview.Location = New System.Drawing.Point(12, 90)
        Me.tabdonview.Name = "tabdonview"
        Me.tabdonview.SelectedIndex = 0
        Me.tabdonview.Size = New System.Drawing.Size(1155, 757)
        Me.tabdonview.TabIndex = 28
        '
        'tab_don
        '
        Me.tab_don.BackColor = System.Drawing.Color.PowderBlue
        Me.tab_don.Controls.Add(Me.Label12)
        Me.tab_don.Controls.Add(Me.Label11)
        Me.tab_don.Controls.Add(Me.Label10)
        Me.tab_don.Controls.Add(Me.Label9)
        Me.tab_don.Controls.Add(Me.Label8)
        Me.tab_don.Controls.Add(Me.Label7)
        Me.tab_don.Controls.Add(Me.Label6)
        Me.tab_don.Controls.Add(Me.txt_don_pin)
        Me.tab_don.Controls.Add(Me.txt_don_post)
        Me.tab_don.Controls.Add(Me.cmb_don_dist)
        Me.tab_don.Controls.Add(Me.cmb_don_state)
        Me.tab_don.Controls.Add(Me.txt_don_address)
        Me.tab_don.Controls.Add(Me.txt_don_mob)
        Me.tab_don.Controls.Add(Me.cmb_don_name)
        Me.tab_don.Controls.Add(Me.paneldon)
        Me.tab_don.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_don.Location = New System.Drawing.Point(4, 31)
        Me.tab_don.Name = "tab_don"
        Me.tab_don.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_don.Size = New System.Drawing.Size(1147, 722)
        Me.tab_don.TabIndex = 0
        Me.tab_don.Text = "Donation"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(949, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 17)
        Me.Label12.TabIndex = 54
        Me.Label12.Text = "Pin"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(949, 7)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 17)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "Post Office"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(708, 67)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 17)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "District"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(708, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 17)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "State"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(329, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 17)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "Address"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 17)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Mobile"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 17)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "Name"
        '
        'txt_don_pin
        '
        Me.txt_don_pin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_don_pin.Location = New System.Drawing.Point(953, 94)
        Me.txt_don_pin.Name = "txt_don_pin"
        Me.txt_don_pin.Size = New System.Drawing.Size(137, 27)
        Me.txt_don_pin.TabIndex = 47
        '
        'txt_don_post
        '
        Me.txt_don_post.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_don_post.Location = New System.Drawing.Point(953, 34)
        Me.txt_don_post.Name = "txt_don_post"
        Me.txt_don_post.Size = New System.Drawing.Size(137, 27)
        Me.txt_don_post.TabIndex = 46
        '
        'cmb_don_dist
        '
        Me.cmb_don_dist.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_don_dist.FormattingEnabled = True
        Me.cmb_don_dist.Location = New System.Drawing.Point(712, 94)
        Me.cmb_don_dist.Name = "cmb_don_dist"
        Me.cmb_don_dist.Size = New System.Drawing.Size(228, 28)
        Me.cmb_don_dist.TabIndex = 45
        '
        'cmb_don_state
        '
        Me.cmb_don_state.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_don_state.FormattingEnabled = True
        Me.cmb_don_state.Location = New System.Drawing.Point(712, 34)
        Me.cmb_don_state.Name = "cmb_don_state"
        Me.cmb_don_state.Size = New System.Drawing.Size(228, 28)
        Me.cmb_don_state.TabIndex = 44
        '
        'txt_don_address
        '
        Me.txt_don_address.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_don_address.Location = New System.Drawing.Point(324, 34)
        Me.txt_don_address.Multiline = True
        Me.txt_don_address.Name = "txt_don_address"
        Me.txt_don_address.Size = New System.Drawing.Size(380, 90)
        Me.txt_don_address.TabIndex = 43
        '
        'txt_don_mob
        '
        Me.txt_don_mob.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_don_mob.Location = New System.Drawing.Point(4, 94)
        Me.txt_don_mob.Name = "txt_don_mob"
        Me.txt_don_mob.Size = New System.Drawing.Size(163, 27)
        Me.txt_don_mob.TabIndex = 42
        '
        'cmb_don_name
        '
        Me.cmb_don_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_don_name.FormattingEnabled = True
        Me.cmb_don_name.Location = New System.Drawing.Point(3, 34)
        Me.cmb_don_name.Name = "cmb_don_name"
        Me.cmb_don_name.Size = New System.Drawing.Size(315, 28)
        Me.cmb_don_name.TabIndex = 41
        '
        'paneldon
        '
        Me.paneldon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.paneldon.Controls.Add(Me.txt_unit)
        Me.paneldon.Controls.Add(Me.txt_item)
        Me.paneldon.Controls.Add(Me.Label15)
        Me.paneldon.Controls.Add(Me.Button5)
        Me.paneldon.Controls.Add(Me.Button4)
        Me.paneldon.Controls.Add(Me.txt_tid)
        Me.paneldon.Controls.Add(Me.Button3)
        Me.paneldon.Controls.Add(Me.dt_don)
        Me.paneldon.Controls.Add(Me.btn_save)
        Me.paneldon.Controls.Add(Me.grid_don_asset)
        Me.paneldon.Controls.Add(Me.txt_qty)
        Me.paneldon.Controls.Add(Me.cmb_assetType)
        Me.paneldon.Controls.Add(Me.Label1)
        Me.paneldon.Controls.Add(Me.cmb_don_items)
        Me.paneldon.Controls.Add(Me.Label2)
        Me.paneldon.Controls.Add(Me.Label3)
        Me.paneldon.Controls.Add(Me.Button1)
        Me.paneldon.Controls.Add(Me.Label4)
        Me.paneldon.Controls.Add(Me.cmb_don_ac_name)
        Me.paneldon.Controls.Add(Me.Label5)
        Me.paneldon.Location = New System.Drawing.Point(-4, -38)
        Me.paneldon.Name = "paneldon"
        Me.paneldon.Size = New System.Drawing.Size(1155, 732)
        Me.paneldon.TabIndex = 55
        '
        'txt_unit
        '
        Me.txt_unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_unit.Location = New System.Drawing.Point(880, 529)
        Me.txt_unit.Name = "txt_unit"
        Me.txt_unit.ReadOnly = True
        Me.txt_unit.Size = New System.Drawing.Size(100, 27)
        Me.txt_unit.TabIndex = 64
        '
        'txt_item
        '
        Me.txt_item.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_item.Location = New System.Drawing.Point(12, 600)
        Me.txt_item.Name = "txt_item"
        Me.txt_item.Size = New System.Drawing.Size(856, 27)
        Me.txt_item.TabIndex = 63
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 577)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(99, 20)
        Me.Label15.TabIndex = 62
        Me.Label15.Text = "Item Details"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(176, 657)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(157, 43)
        Me.Button5.TabIndex = 61
        Me.Button5.Text = "Print"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(514, 657)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(157, 43)
        Me.Button4.TabIndex = 59
        Me.Button4.Text = "CLEAR"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txt_tid
        '
        Me.txt_tid.Location = New System.Drawing.Point(941, 652)
        Me.txt_tid.Name = "txt_tid"
        Me.txt_tid.ReadOnly = True
        Me.txt_tid.Size = New System.Drawing.Size(100, 22)
        Me.txt_tid.TabIndex = 58
        Me.txt_tid.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(342, 657)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(157, 43)
        Me.Button3.TabIndex = 57
        Me.Button3.Text = "DELETE"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'dt_don
        '
        Me.dt_don.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_don.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_don.CustomFormat = "dd-MM-yyyy"
        Me.dt_don.Location = New System.Drawing.Point(941, 179)
        Me.dt_don.Name = "dt_don"
        Me.dt_don.Size = New System.Drawing.Size(152, 30)
        Me.dt_don.TabIndex = 56
        '
        'btn_save
        '
        Me.btn_save.Location = New System.Drawing.Point(13, 654)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(157, 43)
        Me.btn_save.TabIndex = 56
        Me.btn_save.Text = "SAVE"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'grid_don_asset
        '
        Me.grid_don_asset.AllowUserToAddRows = False
        Me.grid_don_asset.BackgroundColor = System.Drawing.Color.White
        Me.grid_don_asset.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_don_asset.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.acc_code, Me.asset_group, Me.sub_acc, Me.asset_type, Me.asset_name, Me.item, Me.unit, Me.qty, Me.line_remove})
        Me.grid_don_asset.GridColor = System.Drawing.Color.DimGray
        Me.grid_don_asset.Location = New System.Drawing.Point(9, 223)
        Me.grid_don_asset.Name = "grid_don_asset"
        Me.grid_don_asset.RowTemplate.Height = 24
        Me.grid_don_asset.Size = New System.Drawing.Size(1135, 263)
        Me.grid_don_asset.TabIndex = 27
        '
        'acc_code
        '
        Me.acc_code.HeaderText = "Asset Code"
        Me.acc_code.Name = "acc_code"
        Me.acc_code.ReadOnly = True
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
        Me.item.Width = 150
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
        'line_remove
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle1.NullValue = "X"
        Me.line_remove.DefaultCellStyle = DataGridViewCellStyle1
        Me.line_remove.HeaderText = ""
        Me.line_remove.Name = "line_remove"
        Me.line_remove.ReadOnly = True
        Me.line_remove.Width = 50
        '
        'txt_qty
        '
        Me.txt_qty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_qty.Location = New System.Drawing.Point(997, 528)
        Me.txt_qty.Name = "txt_qty"
        Me.txt_qty.Size = New System.Drawing.Size(137, 27)
        Me.txt_qty.TabIndex = 33
        '
        'cmb_assetType
        '
        Me.cmb_assetType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_assetType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_assetType.FormattingEnabled = True
        Me.cmb_assetType.Location = New System.Drawing.Point(342, 528)
        Me.cmb_assetType.Name = "cmb_assetType"
        Me.cmb_assetType.Size = New System.Drawing.Size(228, 28)
        Me.cmb_assetType.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 492)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 20)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Asset Group"
        '
        'cmb_don_items
        '
        Me.cmb_don_items.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_don_items.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_don_items.FormattingEnabled = True
        Me.cmb_don_items.Location = New System.Drawing.Point(572, 528)
        Me.cmb_don_items.Name = "cmb_don_items"
        Me.cmb_don_items.Size = New System.Drawing.Size(296, 28)
        Me.cmb_don_items.TabIndex = 35
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(991, 497)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 20)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Quantity"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(869, 496)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 20)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Unit"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1059, 592)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 43)
        Me.Button1.TabIndex = 40
        Me.Button1.Text = "ADD"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(568, 495)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 20)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Asset Name"
        '
        'cmb_don_ac_name
        '
        Me.cmb_don_ac_name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_don_ac_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_don_ac_name.FormattingEnabled = True
        Me.cmb_don_ac_name.Location = New System.Drawing.Point(9, 528)
        Me.cmb_don_ac_name.Name = "cmb_don_ac_name"
        Me.cmb_don_ac_name.Size = New System.Drawing.Size(330, 28)
        Me.cmb_don_ac_name.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(346, 492)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 20)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Asset Type"
        '
        'tab_view
        '
        Me.tab_view.BackColor = System.Drawing.Color.PowderBlue
        Me.tab_view.Controls.Add(Me.Button2)
        Me.tab_view.Controls.Add(Me.Label14)
        Me.tab_view.Controls.Add(Me.dt_to)
        Me.tab_view.Controls.Add(Me.dt_from)
        Me.tab_view.Controls.Add(Me.gridassetdon)
        Me.tab_view.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tab_view.Location = New System.Drawing.Point(4, 31)
        Me.tab_view.Name = "tab_view"
        Me.tab_view.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_view.Size = New System.Drawing.Size(1147, 722)
        Me.tab_view.TabIndex = 1
        Me.tab_view.Text = "View"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(992, 22)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(116, 43)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "SHOW"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(689, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 29)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "To"
        '
        'dt_to
        '
        Me.dt_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_to.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_to.CustomFormat = "dd-MM-yyyy"
        Me.dt_to.Location = New System.Drawing.Point(774, 28)
        Me.dt_to.Name = "dt_to"
        Me.dt_to.Size = New System.Drawing.Size(195, 34)
        Me.dt_to.TabIndex = 2
        '
        'dt_from
        '
        Me.dt_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_from.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_from.CustomFormat = "dd-MM-yyyy"
        Me.dt_from.Location = New System.Drawing.Point(435, 28)
        Me.dt_from.Name = "dt_from"
        Me.dt_from.Size = New System.Drawing.Size(211, 34)
        Me.dt_from.TabIndex = 1
        '
        'gridassetdon
        '
        Me.gridassetdon.AllowUserToAddRows = False
        Me.gridassetdon.BackgroundColor = System.Drawing.Color.White
        Me.gridassetdon.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridassetdon.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.rpt_no, Me.dt, Me.devotee, Me.asset_grp, Me.a_name, Me.tid, Me.quantity, Me.unt})
        Me.gridassetdon.Location = New System.Drawing.Point(0, 77)
        Me.gridassetdon.Name = "gridassetdon"
        Me.gridassetdon.RowTemplate.Height = 24
        Me.gridassetdon.Size = New System.Drawing.Size(1141, 557)
        Me.gridassetdon.TabIndex = 0
        '
        'sl
        '
        Me.sl.HeaderText = "Sl"
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Width = 50
        '
        'rpt_no
        '
        Me.rpt_no.HeaderText = "Rpt_no"
        Me.rpt_no.Name = "rpt_no"
        Me.rpt_no.ReadOnly = True
        Me.rpt_no.Width = 70
        '
        'dt
        '
        Me.dt.HeaderText = "Date"
        Me.dt.Name = "dt"
        Me.dt.ReadOnly = True
        '
        'devotee
        '
        Me.devotee.HeaderText = "Name"
        Me.devotee.Name = "devotee"
        Me.devotee.ReadOnly = True
        Me.devotee.Width = 150
        '
        'asset_grp
        '
        Me.asset_grp.HeaderText = "Asset Group"
        Me.asset_grp.Name = "asset_grp"
        Me.asset_grp.ReadOnly = True
        Me.asset_grp.Width = 150
        '
        'a_name
        '
        Me.a_name.HeaderText = "Asset Name"
        Me.a_name.Name = "a_name"
        Me.a_name.ReadOnly = True
        Me.a_name.Width = 150
        '
        'tid
        '
        Me.tid.HeaderText = "tid"
        Me.tid.Name = "tid"
        Me.tid.ReadOnly = True
        Me.tid.Visible = False
        Me.tid.Width = 70
        '
        'quantity
        '
        Me.quantity.HeaderText = "Qty"
        Me.quantity.Name = "quantity"
        Me.quantity.ReadOnly = True
        Me.quantity.Width = 70
        '
        'unt
        '
        Me.unt.HeaderText = "Unit"
        Me.unt.Name = "unt"
        Me.unt.ReadOnly = True
        Me.unt.Width = 70
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1151, 72)
        Me.Panel1.TabIndex = 29
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(410, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(188, 29)
        Me.Label13.TabIndex = 55
        Me.Label13.Text = "Asset Donation"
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
        'DonationAssets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1195, 851)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tabdonview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "DonationAssets"
        Me.Text = "DonationAssets"
        Me.tabdonview.ResumeLayout(False)
        Me.tab_don.ResumeLayout(False)
        Me.tab_don.PerformLayout()
        Me.paneldon.ResumeLayout(False)
        Me.paneldon.PerformLayout()
        CType(Me.grid_don_asset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_view.ResumeLayout(False)
        Me.tab_view.PerformLayout()
        CType(Me.gridassetdon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabdonview As TabControl
    Friend WithEvents tab_don As TabPage
    Friend WithEvents tab_view As TabPage
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_qty As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents paneldon As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_don_pin As TextBox
    Friend WithEvents txt_don_post As TextBox
    Friend WithEvents cmb_don_dist As ComboBox
    Friend WithEvents cmb_don_state As ComboBox
    Friend WithEvents txt_don_address As TextBox
    Friend WithEvents txt_don_mob As TextBox
    Friend WithEvents cmb_don_name As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cmb_don_items As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmb_don_ac_name As ComboBox
    Friend WithEvents dt_don As DateTimePicker
    Friend WithEvents btn_save As Button
    Friend WithEvents grid_don_asset As DataGridView
    Friend WithEvents Button2 As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents dt_to As DateTimePicker
    Friend WithEvents dt_from As DateTimePicker
    Friend WithEvents gridassetdon As DataGridView
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents rpt_no As DataGridViewTextBoxColumn
    Friend WithEvents dt As DataGridViewTextBoxColumn
    Friend WithEvents devotee As DataGridViewTextBoxColumn
    Friend WithEvents asset_grp As DataGridViewTextBoxColumn
    Friend WithEvents a_name As DataGridViewTextBoxColumn
    Friend WithEvents tid As DataGridViewTextBoxColumn
    Friend WithEvents quantity As DataGridViewTextBoxColumn
    Friend WithEvents unt As DataGridViewTextBoxColumn
    Friend WithEvents txt_tid As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents cmb_assetType As ComboBox
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents Button5 As Button
    Friend WithEvents txt_item As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents acc_code As DataGridViewTextBoxColumn
    Friend WithEvents asset_group As DataGridViewTextBoxColumn
    Friend WithEvents sub_acc As DataGridViewTextBoxColumn
    Friend WithEvents asset_type As DataGridViewTextBoxColumn
    Friend WithEvents asset_name As DataGridViewTextBoxColumn
    Friend WithEvents item As DataGridViewTextBoxColumn
    Friend WithEvents unit As DataGridViewTextBoxColumn
    Friend WithEvents qty As DataGridViewTextBoxColumn
    Friend WithEvents line_remove As DataGridViewButtonColumn
    Friend WithEvents txt_unit As TextBox
End Class
