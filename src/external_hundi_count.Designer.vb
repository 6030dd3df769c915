<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class External_hundi_count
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(External_hundi_count))
        Me.cmb_col_hundi = New System.Windows.Forms.ComboBox()
        Me.txt_col_mob = New System.Windows.Forms.TextBox()
        Me.cmb_col_name = New System.Windows.Forms.ComboBox()
        Me.lbl_col_tot = New System.Windows.Forms.Label()
        Me.tbtot = New System.Windows.Forms.TextBox()
        Me.txtcoltid = New System.Windows.Forms.TextBox()
        Me.grid_col = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_clear = New System.Windows.Forms.Button()
        Me.btn_col_delete = New System.Windows.Forms.Button()
        Me.btn_col_edit = New System.Windows.Forms.Button()
        Me.btn_col_save = New System.Windows.Forms.Button()
        Me.btn_col_print1 = New System.Windows.Forms.Button()
        Me.btn_col_print2 = New System.Windows.Forms.Button()
        Me.grid_col_display = New System.Windows.Forms.DataGridView()
        Me.col_sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_hundi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_ent_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_tid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_col_show = New System.Windows.Forms.Button()
        Me.lbl_col_dt = New System.Windows.Forms.Label()
        Me.dt_col_to = New System.Windows.Forms.DateTimePicker()
        Me.dt_col_from = New System.Windows.Forms.DateTimePicker()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_address = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btn_chk = New System.Windows.Forms.Button()
        Me.txt_hno = New System.Windows.Forms.TextBox()
        Me.cb_hundi_yr = New System.Windows.Forms.ComboBox()
        Me.txtOldrpt = New System.Windows.Forms.TextBox()
        CType(Me.grid_col, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_col_display, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmb_col_hundi
        '
        Me.cmb_col_hundi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_col_hundi.FormattingEnabled = True
        Me.cmb_col_hundi.Location = New System.Drawing.Point(504, 136)
        Me.cmb_col_hundi.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmb_col_hundi.Name = "cmb_col_hundi"
        Me.cmb_col_hundi.Size = New System.Drawing.Size(172, 34)
        Me.cmb_col_hundi.TabIndex = 19
        '
        'txt_col_mob
        '
        Me.txt_col_mob.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_col_mob.Location = New System.Drawing.Point(504, 302)
        Me.txt_col_mob.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_col_mob.Name = "txt_col_mob"
        Me.txt_col_mob.Size = New System.Drawing.Size(160, 35)
        Me.txt_col_mob.TabIndex = 18
        '
        'cmb_col_name
        '
        Me.cmb_col_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_col_name.FormattingEnabled = True
        Me.cmb_col_name.Location = New System.Drawing.Point(504, 212)
        Me.cmb_col_name.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmb_col_name.Name = "cmb_col_name"
        Me.cmb_col_name.Size = New System.Drawing.Size(339, 34)
        Me.cmb_col_name.TabIndex = 17
        '
        'lbl_col_tot
        '
        Me.lbl_col_tot.AutoSize = True
        Me.lbl_col_tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_col_tot.Location = New System.Drawing.Point(242, 949)
        Me.lbl_col_tot.Name = "lbl_col_tot"
        Me.lbl_col_tot.Size = New System.Drawing.Size(68, 29)
        Me.lbl_col_tot.TabIndex = 21
        Me.lbl_col_tot.Text = "Total"
        '
        'tbtot
        '
        Me.tbtot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbtot.Location = New System.Drawing.Point(326, 942)
        Me.tbtot.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.tbtot.Name = "tbtot"
        Me.tbtot.ReadOnly = True
        Me.tbtot.Size = New System.Drawing.Size(160, 35)
        Me.tbtot.TabIndex = 20
        '
        'txtcoltid
        '
        Me.txtcoltid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcoltid.Location = New System.Drawing.Point(500, 516)
        Me.txtcoltid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtcoltid.Name = "txtcoltid"
        Me.txtcoltid.Size = New System.Drawing.Size(105, 35)
        Me.txtcoltid.TabIndex = 24
        Me.txtcoltid.Visible = False
        '
        'grid_col
        '
        Me.grid_col.AllowUserToAddRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grid_col.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grid_col.BackgroundColor = System.Drawing.Color.White
        Me.grid_col.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_col.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.value, Me.deno, Me.cnt, Me.amount})
        Me.grid_col.Location = New System.Drawing.Point(14, 89)
        Me.grid_col.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grid_col.Name = "grid_col"
        Me.grid_col.RowHeadersWidth = 62
        Me.grid_col.RowTemplate.Height = 24
        Me.grid_col.Size = New System.Drawing.Size(474, 846)
        Me.grid_col.TabIndex = 25
        '
        'id
        '
        Me.id.HeaderText = "ID"
        Me.id.MinimumWidth = 8
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        Me.id.Width = 150
        '
        'value
        '
        Me.value.HeaderText = "Value"
        Me.value.MinimumWidth = 8
        Me.value.Name = "value"
        Me.value.ReadOnly = True
        Me.value.Visible = False
        Me.value.Width = 150
        '
        'deno
        '
        Me.deno.HeaderText = "Denomination"
        Me.deno.MinimumWidth = 8
        Me.deno.Name = "deno"
        Me.deno.ReadOnly = True
        Me.deno.Width = 150
        '
        'cnt
        '
        Me.cnt.HeaderText = "Count"
        Me.cnt.MinimumWidth = 8
        Me.cnt.Name = "cnt"
        Me.cnt.Width = 50
        '
        'amount
        '
        Me.amount.HeaderText = "Amount"
        Me.amount.MinimumWidth = 8
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        Me.amount.Width = 75
        '
        'btn_clear
        '
        Me.btn_clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_clear.Location = New System.Drawing.Point(699, 811)
        Me.btn_clear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_clear.Name = "btn_clear"
        Me.btn_clear.Size = New System.Drawing.Size(152, 50)
        Me.btn_clear.TabIndex = 34
        Me.btn_clear.Text = "CLEAR"
        Me.btn_clear.UseVisualStyleBackColor = True
        '
        'btn_col_delete
        '
        Me.btn_col_delete.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_col_delete.Location = New System.Drawing.Point(519, 811)
        Me.btn_col_delete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_col_delete.Name = "btn_col_delete"
        Me.btn_col_delete.Size = New System.Drawing.Size(152, 50)
        Me.btn_col_delete.TabIndex = 33
        Me.btn_col_delete.Text = "DELETE"
        Me.btn_col_delete.UseVisualStyleBackColor = True
        '
        'btn_col_edit
        '
        Me.btn_col_edit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_col_edit.Location = New System.Drawing.Point(699, 731)
        Me.btn_col_edit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_col_edit.Name = "btn_col_edit"
        Me.btn_col_edit.Size = New System.Drawing.Size(152, 50)
        Me.btn_col_edit.TabIndex = 32
        Me.btn_col_edit.Text = "EDIT"
        Me.btn_col_edit.UseVisualStyleBackColor = True
        '
        'btn_col_save
        '
        Me.btn_col_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_col_save.Location = New System.Drawing.Point(519, 731)
        Me.btn_col_save.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_col_save.Name = "btn_col_save"
        Me.btn_col_save.Size = New System.Drawing.Size(152, 50)
        Me.btn_col_save.TabIndex = 31
        Me.btn_col_save.Text = "SAVE"
        Me.btn_col_save.UseVisualStyleBackColor = True
        '
        'btn_col_print1
        '
        Me.btn_col_print1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_col_print1.Location = New System.Drawing.Point(519, 886)
        Me.btn_col_print1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_col_print1.Name = "btn_col_print1"
        Me.btn_col_print1.Size = New System.Drawing.Size(152, 50)
        Me.btn_col_print1.TabIndex = 35
        Me.btn_col_print1.Text = "RECEIPT"
        Me.btn_col_print1.UseVisualStyleBackColor = True
        '
        'btn_col_print2
        '
        Me.btn_col_print2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_col_print2.Location = New System.Drawing.Point(699, 886)
        Me.btn_col_print2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_col_print2.Name = "btn_col_print2"
        Me.btn_col_print2.Size = New System.Drawing.Size(152, 50)
        Me.btn_col_print2.TabIndex = 36
        Me.btn_col_print2.Text = "SCHEDULE"
        Me.btn_col_print2.UseVisualStyleBackColor = True
        Me.btn_col_print2.Visible = False
        '
        'grid_col_display
        '
        Me.grid_col_display.AllowUserToAddRows = False
        Me.grid_col_display.BackgroundColor = System.Drawing.Color.White
        Me.grid_col_display.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_col_display.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_sl, Me.col_hundi, Me.col_ent_name, Me.col_amt, Me.col_tid})
        Me.grid_col_display.Location = New System.Drawing.Point(878, 136)
        Me.grid_col_display.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grid_col_display.Name = "grid_col_display"
        Me.grid_col_display.RowHeadersWidth = 62
        Me.grid_col_display.RowTemplate.Height = 24
        Me.grid_col_display.Size = New System.Drawing.Size(598, 800)
        Me.grid_col_display.TabIndex = 37
        '
        'col_sl
        '
        Me.col_sl.HeaderText = "Sl"
        Me.col_sl.MinimumWidth = 8
        Me.col_sl.Name = "col_sl"
        Me.col_sl.ReadOnly = True
        Me.col_sl.Width = 30
        '
        'col_hundi
        '
        Me.col_hundi.HeaderText = "Hundika"
        Me.col_hundi.MinimumWidth = 8
        Me.col_hundi.Name = "col_hundi"
        Me.col_hundi.ReadOnly = True
        Me.col_hundi.Width = 75
        '
        'col_ent_name
        '
        Me.col_ent_name.HeaderText = "Name"
        Me.col_ent_name.MinimumWidth = 8
        Me.col_ent_name.Name = "col_ent_name"
        Me.col_ent_name.ReadOnly = True
        Me.col_ent_name.Width = 150
        '
        'col_amt
        '
        Me.col_amt.HeaderText = "Amount"
        Me.col_amt.MinimumWidth = 8
        Me.col_amt.Name = "col_amt"
        Me.col_amt.ReadOnly = True
        Me.col_amt.Width = 150
        '
        'col_tid
        '
        Me.col_tid.HeaderText = "tid"
        Me.col_tid.MinimumWidth = 8
        Me.col_tid.Name = "col_tid"
        Me.col_tid.ReadOnly = True
        Me.col_tid.Visible = False
        Me.col_tid.Width = 150
        '
        'btn_col_show
        '
        Me.btn_col_show.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_col_show.Location = New System.Drawing.Point(1324, 80)
        Me.btn_col_show.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_col_show.Name = "btn_col_show"
        Me.btn_col_show.Size = New System.Drawing.Size(152, 50)
        Me.btn_col_show.TabIndex = 41
        Me.btn_col_show.Text = "SHOW"
        Me.btn_col_show.UseVisualStyleBackColor = True
        '
        'lbl_col_dt
        '
        Me.lbl_col_dt.AutoSize = True
        Me.lbl_col_dt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_col_dt.Location = New System.Drawing.Point(1052, 88)
        Me.lbl_col_dt.Name = "lbl_col_dt"
        Me.lbl_col_dt.Size = New System.Drawing.Size(48, 29)
        Me.lbl_col_dt.TabIndex = 40
        Me.lbl_col_dt.Text = "TO"
        '
        'dt_col_to
        '
        Me.dt_col_to.CustomFormat = ""
        Me.dt_col_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_col_to.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_col_to.Location = New System.Drawing.Point(1119, 88)
        Me.dt_col_to.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dt_col_to.Name = "dt_col_to"
        Me.dt_col_to.Size = New System.Drawing.Size(155, 35)
        Me.dt_col_to.TabIndex = 39
        '
        'dt_col_from
        '
        Me.dt_col_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_col_from.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_col_from.Location = New System.Drawing.Point(878, 88)
        Me.dt_col_from.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dt_col_from.Name = "dt_col_from"
        Me.dt_col_from.Size = New System.Drawing.Size(151, 35)
        Me.dt_col_from.TabIndex = 38
        '
        'PrintDocument1
        '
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
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(498, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 29)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Hundika"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(498, 178)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 29)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(497, 344)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 29)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Address"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(498, 266)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 29)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Phone"
        '
        'txt_address
        '
        Me.txt_address.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_address.Location = New System.Drawing.Point(498, 300)
        Me.txt_address.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_address.Multiline = True
        Me.txt_address.Name = "txt_address"
        Me.txt_address.Size = New System.Drawing.Size(367, 208)
        Me.txt_address.TabIndex = 46
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(431, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(440, 38)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "External Hundika  Counting"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(3, 11)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1492, 62)
        Me.Panel1.TabIndex = 48
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(-1, -1)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1492, 62)
        Me.Panel2.TabIndex = 49
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btn_chk)
        Me.Panel3.Controls.Add(Me.txt_hno)
        Me.Panel3.Controls.Add(Me.txt_address)
        Me.Panel3.Controls.Add(Me.cb_hundi_yr)
        Me.Panel3.Controls.Add(Me.txtOldrpt)
        Me.Panel3.Controls.Add(Me.txtcoltid)
        Me.Panel3.Location = New System.Drawing.Point(3, 78)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1496, 908)
        Me.Panel3.TabIndex = 50
        '
        'btn_chk
        '
        Me.btn_chk.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_chk.Location = New System.Drawing.Point(727, 566)
        Me.btn_chk.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_chk.Name = "btn_chk"
        Me.btn_chk.Size = New System.Drawing.Size(135, 50)
        Me.btn_chk.TabIndex = 51
        Me.btn_chk.Text = "SEARCH"
        Me.btn_chk.UseVisualStyleBackColor = True
        '
        'txt_hno
        '
        Me.txt_hno.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_hno.Location = New System.Drawing.Point(637, 569)
        Me.txt_hno.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_hno.Name = "txt_hno"
        Me.txt_hno.Size = New System.Drawing.Size(83, 39)
        Me.txt_hno.TabIndex = 53
        '
        'cb_hundi_yr
        '
        Me.cb_hundi_yr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_hundi_yr.FormattingEnabled = True
        Me.cb_hundi_yr.Location = New System.Drawing.Point(498, 569)
        Me.cb_hundi_yr.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cb_hundi_yr.Name = "cb_hundi_yr"
        Me.cb_hundi_yr.Size = New System.Drawing.Size(136, 37)
        Me.cb_hundi_yr.TabIndex = 52
        '
        'txtOldrpt
        '
        Me.txtOldrpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOldrpt.Location = New System.Drawing.Point(645, 516)
        Me.txtOldrpt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtOldrpt.Name = "txtOldrpt"
        Me.txtOldrpt.Size = New System.Drawing.Size(105, 35)
        Me.txtOldrpt.TabIndex = 51
        Me.txtOldrpt.Visible = False
        '
        'External_hundi_count
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1509, 1001)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_col_show)
        Me.Controls.Add(Me.lbl_col_dt)
        Me.Controls.Add(Me.dt_col_to)
        Me.Controls.Add(Me.dt_col_from)
        Me.Controls.Add(Me.grid_col_display)
        Me.Controls.Add(Me.btn_clear)
        Me.Controls.Add(Me.btn_col_delete)
        Me.Controls.Add(Me.btn_col_edit)
        Me.Controls.Add(Me.btn_col_save)
        Me.Controls.Add(Me.btn_col_print1)
        Me.Controls.Add(Me.btn_col_print2)
        Me.Controls.Add(Me.grid_col)
        Me.Controls.Add(Me.lbl_col_tot)
        Me.Controls.Add(Me.tbtot)
        Me.Controls.Add(Me.cmb_col_hundi)
        Me.Controls.Add(Me.txt_col_mob)
        Me.Controls.Add(Me.cmb_col_name)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "External_hundi_count"
        Me.Text = "external_hundi_count"
        CType(Me.grid_col, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_col_display, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmb_col_hundi As ComboBox
    Friend WithEvents txt_col_mob As TextBox
    Friend WithEvents cmb_col_name As ComboBox
    Friend WithEvents lbl_col_tot As Label
    Friend WithEvents tbtot As TextBox
    Friend WithEvents txtcoltid As TextBox
    Friend WithEvents grid_col As DataGridView
    Friend WithEvents id As DataGridViewTextBoxColumn
    Friend WithEvents value As DataGridViewTextBoxColumn
    Friend WithEvents deno As DataGridViewTextBoxColumn
    Friend WithEvents cnt As DataGridViewTextBoxColumn
    Friend WithEvents amount As DataGridViewTextBoxColumn
    Friend WithEvents btn_clear As Button
    Friend WithEvents btn_col_delete As Button
    Friend WithEvents btn_col_edit As Button
    Friend WithEvents btn_col_save As Button
    Friend WithEvents btn_col_print1 As Button
    Friend WithEvents btn_col_print2 As Button
    Friend WithEvents grid_col_display As DataGridView
    Friend WithEvents col_sl As DataGridViewTextBoxColumn
    Friend WithEvents col_hundi As DataGridViewTextBoxColumn
    Friend WithEvents col_ent_name As DataGridViewTextBoxColumn
    Friend WithEvents col_amt As DataGridViewTextBoxColumn
    Friend WithEvents col_tid As DataGridViewTextBoxColumn
    Friend WithEvents btn_col_show As Button
    Friend WithEvents lbl_col_dt As Label
    Friend WithEvents dt_col_to As DateTimePicker
    Friend WithEvents dt_col_from As DateTimePicker
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_address As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents txtOldrpt As TextBox
    Friend WithEvents cb_hundi_yr As ComboBox
    Friend WithEvents txt_hno As TextBox
    Friend WithEvents btn_chk As Button
End Class
