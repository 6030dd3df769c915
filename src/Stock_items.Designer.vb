<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Stock_items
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
        Me.rad_off_mat = New System.Windows.Forms.RadioButton()
        Me.rad_mat = New System.Windows.Forms.RadioButton()
        Me.grid_mat_items = New System.Windows.Forms.DataGridView()
        Me.sl_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.item_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.item_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_item = New System.Windows.Forms.TextBox()
        Me.pnl_mat = New System.Windows.Forms.Panel()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.txt_id = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn_add = New System.Windows.Forms.Button()
        Me.txt_reo = New System.Windows.Forms.TextBox()
        Me.txt_max = New System.Windows.Forms.TextBox()
        Me.txt_mini = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_unit = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnl_off = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmb_devatha = New System.Windows.Forms.ComboBox()
        Me.grid_off = New System.Windows.Forms.DataGridView()
        Me.code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.off_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl_off_mat = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.lbl_dm_id = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.grid_mat_to = New System.Windows.Forms.DataGridView()
        Me.m_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.m_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grid_mat_from = New System.Windows.Forms.DataGridView()
        Me.mat_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mat_unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mat_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_off_id = New System.Windows.Forms.Label()
        Me.lbl_off_name = New System.Windows.Forms.Label()
        CType(Me.grid_mat_items, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_mat.SuspendLayout()
        Me.pnl_off.SuspendLayout()
        CType(Me.grid_off, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_off_mat.SuspendLayout()
        CType(Me.grid_mat_to, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_mat_from, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rad_off_mat
        '
        Me.rad_off_mat.AutoSize = True
        Me.rad_off_mat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_off_mat.Location = New System.Drawing.Point(154, 15)
        Me.rad_off_mat.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rad_off_mat.Name = "rad_off_mat"
        Me.rad_off_mat.Size = New System.Drawing.Size(206, 24)
        Me.rad_off_mat.TabIndex = 0
        Me.rad_off_mat.TabStop = True
        Me.rad_off_mat.Text = "Materials for Offerings"
        Me.rad_off_mat.UseVisualStyleBackColor = True
        '
        'rad_mat
        '
        Me.rad_mat.AutoSize = True
        Me.rad_mat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_mat.Location = New System.Drawing.Point(50, 15)
        Me.rad_mat.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.rad_mat.Name = "rad_mat"
        Me.rad_mat.Size = New System.Drawing.Size(96, 24)
        Me.rad_mat.TabIndex = 1
        Me.rad_mat.TabStop = True
        Me.rad_mat.Text = "Material "
        Me.rad_mat.UseVisualStyleBackColor = True
        '
        'grid_mat_items
        '
        Me.grid_mat_items.AllowUserToAddRows = False
        Me.grid_mat_items.BackgroundColor = System.Drawing.Color.White
        Me.grid_mat_items.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_mat_items.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl_no, Me.item_id, Me.item_name})
        Me.grid_mat_items.Location = New System.Drawing.Point(494, 46)
        Me.grid_mat_items.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grid_mat_items.Name = "grid_mat_items"
        Me.grid_mat_items.RowTemplate.Height = 24
        Me.grid_mat_items.Size = New System.Drawing.Size(373, 398)
        Me.grid_mat_items.TabIndex = 2
        Me.grid_mat_items.Visible = False
        '
        'sl_no
        '
        Me.sl_no.HeaderText = "Sl"
        Me.sl_no.Name = "sl_no"
        Me.sl_no.ReadOnly = True
        Me.sl_no.Width = 50
        '
        'item_id
        '
        Me.item_id.HeaderText = "ID"
        Me.item_id.Name = "item_id"
        Me.item_id.ReadOnly = True
        Me.item_id.Visible = False
        '
        'item_name
        '
        Me.item_name.HeaderText = "Item Name"
        Me.item_name.Name = "item_name"
        Me.item_name.ReadOnly = True
        Me.item_name.Width = 250
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(95, 32)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Item"
        '
        'txt_item
        '
        Me.txt_item.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_item.Location = New System.Drawing.Point(144, 32)
        Me.txt_item.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_item.Name = "txt_item"
        Me.txt_item.Size = New System.Drawing.Size(236, 26)
        Me.txt_item.TabIndex = 4
        '
        'pnl_mat
        '
        Me.pnl_mat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_mat.Controls.Add(Me.btndelete)
        Me.pnl_mat.Controls.Add(Me.txt_id)
        Me.pnl_mat.Controls.Add(Me.Button1)
        Me.pnl_mat.Controls.Add(Me.btn_add)
        Me.pnl_mat.Controls.Add(Me.Label1)
        Me.pnl_mat.Controls.Add(Me.txt_item)
        Me.pnl_mat.Controls.Add(Me.txt_reo)
        Me.pnl_mat.Controls.Add(Me.txt_max)
        Me.pnl_mat.Controls.Add(Me.txt_mini)
        Me.pnl_mat.Controls.Add(Me.Label5)
        Me.pnl_mat.Controls.Add(Me.Label4)
        Me.pnl_mat.Controls.Add(Me.Label3)
        Me.pnl_mat.Controls.Add(Me.cmb_unit)
        Me.pnl_mat.Controls.Add(Me.Label2)
        Me.pnl_mat.Location = New System.Drawing.Point(37, 44)
        Me.pnl_mat.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.pnl_mat.Name = "pnl_mat"
        Me.pnl_mat.Size = New System.Drawing.Size(427, 400)
        Me.pnl_mat.TabIndex = 5
        Me.pnl_mat.Visible = False
        '
        'btndelete
        '
        Me.btndelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndelete.Location = New System.Drawing.Point(159, 257)
        Me.btndelete.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(106, 42)
        Me.btndelete.TabIndex = 15
        Me.btndelete.Text = "DELETE"
        Me.btndelete.UseVisualStyleBackColor = True
        '
        'txt_id
        '
        Me.txt_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_id.Location = New System.Drawing.Point(262, 200)
        Me.txt_id.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_id.Name = "txt_id"
        Me.txt_id.Size = New System.Drawing.Size(75, 26)
        Me.txt_id.TabIndex = 14
        Me.txt_id.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(274, 257)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 42)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "CLEAR"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btn_add
        '
        Me.btn_add.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_add.Location = New System.Drawing.Point(49, 257)
        Me.btn_add.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Size = New System.Drawing.Size(106, 42)
        Me.btn_add.TabIndex = 12
        Me.btn_add.Text = "ADD"
        Me.btn_add.UseVisualStyleBackColor = True
        '
        'txt_reo
        '
        Me.txt_reo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_reo.Location = New System.Drawing.Point(144, 200)
        Me.txt_reo.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_reo.Name = "txt_reo"
        Me.txt_reo.Size = New System.Drawing.Size(75, 26)
        Me.txt_reo.TabIndex = 11
        '
        'txt_max
        '
        Me.txt_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_max.Location = New System.Drawing.Point(144, 158)
        Me.txt_max.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_max.Name = "txt_max"
        Me.txt_max.Size = New System.Drawing.Size(75, 26)
        Me.txt_max.TabIndex = 10
        '
        'txt_mini
        '
        Me.txt_mini.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_mini.Location = New System.Drawing.Point(144, 117)
        Me.txt_mini.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.txt_mini.Name = "txt_mini"
        Me.txt_mini.Size = New System.Drawing.Size(75, 26)
        Me.txt_mini.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(28, 202)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 20)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Re Order Level"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(56, 162)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Max.Level"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(57, 117)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Mini.Level"
        '
        'cmb_unit
        '
        Me.cmb_unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_unit.FormattingEnabled = True
        Me.cmb_unit.Location = New System.Drawing.Point(144, 73)
        Me.cmb_unit.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmb_unit.Name = "cmb_unit"
        Me.cmb_unit.Size = New System.Drawing.Size(170, 28)
        Me.cmb_unit.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(98, 73)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Unit"
        '
        'pnl_off
        '
        Me.pnl_off.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_off.Controls.Add(Me.Button2)
        Me.pnl_off.Controls.Add(Me.cmb_devatha)
        Me.pnl_off.Controls.Add(Me.grid_off)
        Me.pnl_off.Location = New System.Drawing.Point(21, 57)
        Me.pnl_off.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.pnl_off.Name = "pnl_off"
        Me.pnl_off.Size = New System.Drawing.Size(364, 502)
        Me.pnl_off.TabIndex = 6
        Me.pnl_off.Visible = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(274, 11)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(77, 29)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "SHOW"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmb_devatha
        '
        Me.cmb_devatha.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_devatha.FormattingEnabled = True
        Me.cmb_devatha.Location = New System.Drawing.Point(4, 10)
        Me.cmb_devatha.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.cmb_devatha.Name = "cmb_devatha"
        Me.cmb_devatha.Size = New System.Drawing.Size(231, 25)
        Me.cmb_devatha.TabIndex = 1
        '
        'grid_off
        '
        Me.grid_off.BackgroundColor = System.Drawing.Color.White
        Me.grid_off.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_off.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.code, Me.id, Me.off_name})
        Me.grid_off.Location = New System.Drawing.Point(2, 60)
        Me.grid_off.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grid_off.Name = "grid_off"
        Me.grid_off.RowTemplate.Height = 24
        Me.grid_off.Size = New System.Drawing.Size(350, 437)
        Me.grid_off.TabIndex = 0
        '
        'code
        '
        Me.code.HeaderText = "Code"
        Me.code.Name = "code"
        Me.code.ReadOnly = True
        Me.code.Width = 50
        '
        'id
        '
        Me.id.HeaderText = "ID"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Width = 50
        '
        'off_name
        '
        Me.off_name.HeaderText = "Offerings"
        Me.off_name.Name = "off_name"
        Me.off_name.ReadOnly = True
        Me.off_name.Width = 200
        '
        'pnl_off_mat
        '
        Me.pnl_off_mat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_off_mat.Controls.Add(Me.Button6)
        Me.pnl_off_mat.Controls.Add(Me.lbl_dm_id)
        Me.pnl_off_mat.Controls.Add(Me.Button5)
        Me.pnl_off_mat.Controls.Add(Me.Button4)
        Me.pnl_off_mat.Controls.Add(Me.Button3)
        Me.pnl_off_mat.Controls.Add(Me.grid_mat_to)
        Me.pnl_off_mat.Controls.Add(Me.grid_mat_from)
        Me.pnl_off_mat.Controls.Add(Me.lbl_off_id)
        Me.pnl_off_mat.Controls.Add(Me.lbl_off_name)
        Me.pnl_off_mat.Location = New System.Drawing.Point(389, 44)
        Me.pnl_off_mat.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.pnl_off_mat.Name = "pnl_off_mat"
        Me.pnl_off_mat.Size = New System.Drawing.Size(622, 502)
        Me.pnl_off_mat.TabIndex = 7
        Me.pnl_off_mat.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(243, 414)
        Me.Button6.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(98, 33)
        Me.Button6.TabIndex = 8
        Me.Button6.Text = "DELETE"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'lbl_dm_id
        '
        Me.lbl_dm_id.AutoSize = True
        Me.lbl_dm_id.Location = New System.Drawing.Point(411, 19)
        Me.lbl_dm_id.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_dm_id.Name = "lbl_dm_id"
        Me.lbl_dm_id.Size = New System.Drawing.Size(45, 13)
        Me.lbl_dm_id.TabIndex = 7
        Me.lbl_dm_id.Text = "lbl_dmid"
        Me.lbl_dm_id.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(243, 327)
        Me.Button5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(98, 33)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "SAVE"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(243, 236)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(98, 34)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "<="
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(243, 153)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(98, 34)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "=>"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'grid_mat_to
        '
        Me.grid_mat_to.AllowUserToAddRows = False
        Me.grid_mat_to.BackgroundColor = System.Drawing.Color.White
        Me.grid_mat_to.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_mat_to.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.m_id, Me.m_name, Me.unit, Me.qty})
        Me.grid_mat_to.Location = New System.Drawing.Point(353, 48)
        Me.grid_mat_to.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grid_mat_to.Name = "grid_mat_to"
        Me.grid_mat_to.RowTemplate.Height = 24
        Me.grid_mat_to.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_mat_to.Size = New System.Drawing.Size(263, 449)
        Me.grid_mat_to.TabIndex = 3
        '
        'm_id
        '
        Me.m_id.HeaderText = "m_id"
        Me.m_id.Name = "m_id"
        Me.m_id.ReadOnly = True
        Me.m_id.Visible = False
        '
        'm_name
        '
        Me.m_name.HeaderText = "Material"
        Me.m_name.Name = "m_name"
        Me.m_name.ReadOnly = True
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
        Me.qty.Width = 50
        '
        'grid_mat_from
        '
        Me.grid_mat_from.AllowUserToAddRows = False
        Me.grid_mat_from.BackgroundColor = System.Drawing.Color.White
        Me.grid_mat_from.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_mat_from.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.mat_id, Me.mat_unit, Me.mat_name})
        Me.grid_mat_from.Location = New System.Drawing.Point(2, 48)
        Me.grid_mat_from.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grid_mat_from.Name = "grid_mat_from"
        Me.grid_mat_from.RowTemplate.Height = 24
        Me.grid_mat_from.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_mat_from.Size = New System.Drawing.Size(229, 449)
        Me.grid_mat_from.TabIndex = 2
        '
        'mat_id
        '
        Me.mat_id.HeaderText = "mat_id"
        Me.mat_id.Name = "mat_id"
        Me.mat_id.ReadOnly = True
        Me.mat_id.Visible = False
        '
        'mat_unit
        '
        Me.mat_unit.HeaderText = "unit"
        Me.mat_unit.Name = "mat_unit"
        Me.mat_unit.ReadOnly = True
        Me.mat_unit.Visible = False
        '
        'mat_name
        '
        Me.mat_name.HeaderText = "Materials"
        Me.mat_name.Name = "mat_name"
        Me.mat_name.ReadOnly = True
        Me.mat_name.Width = 150
        '
        'lbl_off_id
        '
        Me.lbl_off_id.AutoSize = True
        Me.lbl_off_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_off_id.Location = New System.Drawing.Point(20, 10)
        Me.lbl_off_id.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_off_id.Name = "lbl_off_id"
        Me.lbl_off_id.Size = New System.Drawing.Size(14, 20)
        Me.lbl_off_id.TabIndex = 1
        Me.lbl_off_id.Text = "."
        '
        'lbl_off_name
        '
        Me.lbl_off_name.AutoSize = True
        Me.lbl_off_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_off_name.Location = New System.Drawing.Point(64, 10)
        Me.lbl_off_name.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_off_name.Name = "lbl_off_name"
        Me.lbl_off_name.Size = New System.Drawing.Size(14, 20)
        Me.lbl_off_name.TabIndex = 0
        Me.lbl_off_name.Text = "."
        '
        'Stock_items
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1040, 558)
        Me.Controls.Add(Me.pnl_off_mat)
        Me.Controls.Add(Me.pnl_off)
        Me.Controls.Add(Me.grid_mat_items)
        Me.Controls.Add(Me.rad_mat)
        Me.Controls.Add(Me.rad_off_mat)
        Me.Controls.Add(Me.pnl_mat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "Stock_items"
        Me.Text = "Stock_items"
        CType(Me.grid_mat_items, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_mat.ResumeLayout(False)
        Me.pnl_mat.PerformLayout()
        Me.pnl_off.ResumeLayout(False)
        CType(Me.grid_off, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_off_mat.ResumeLayout(False)
        Me.pnl_off_mat.PerformLayout()
        CType(Me.grid_mat_to, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_mat_from, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rad_off_mat As System.Windows.Forms.RadioButton
    Friend WithEvents rad_mat As System.Windows.Forms.RadioButton
    Friend WithEvents grid_mat_items As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_item As System.Windows.Forms.TextBox
    Friend WithEvents pnl_mat As System.Windows.Forms.Panel
    Friend WithEvents btn_add As System.Windows.Forms.Button
    Friend WithEvents txt_reo As System.Windows.Forms.TextBox
    Friend WithEvents txt_max As System.Windows.Forms.TextBox
    Friend WithEvents txt_mini As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_unit As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents sl_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents item_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents item_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txt_id As System.Windows.Forms.TextBox
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents pnl_off As System.Windows.Forms.Panel
    Friend WithEvents grid_off As System.Windows.Forms.DataGridView
    Friend WithEvents pnl_off_mat As System.Windows.Forms.Panel
    Friend WithEvents lbl_off_name As System.Windows.Forms.Label
    Friend WithEvents lbl_off_id As System.Windows.Forms.Label
    Friend WithEvents grid_mat_from As System.Windows.Forms.DataGridView
    Friend WithEvents grid_mat_to As System.Windows.Forms.DataGridView
    Friend WithEvents m_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents m_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmb_devatha As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents off_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button4 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents mat_id As DataGridViewTextBoxColumn
    Friend WithEvents mat_unit As DataGridViewTextBoxColumn
    Friend WithEvents mat_name As DataGridViewTextBoxColumn
    Friend WithEvents Button5 As Button
    Friend WithEvents lbl_dm_id As Label
    Friend WithEvents Button6 As Button
End Class
