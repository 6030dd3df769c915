<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class coupon_reg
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
        Me.rad_issue = New System.Windows.Forms.RadioButton()
        Me.rad_reg = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panel_coupon_reg = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btn_coupen_save = New System.Windows.Forms.Button()
        Me.btn_show = New System.Windows.Forms.Button()
        Me.txt_book_nos = New System.Windows.Forms.TextBox()
        Me.txt_book_count = New System.Windows.Forms.TextBox()
        Me.dt_reg_to = New System.Windows.Forms.DateTimePicker()
        Me.txt_value = New System.Windows.Forms.TextBox()
        Me.txt_leaf_count = New System.Windows.Forms.TextBox()
        Me.dt_reg_from = New System.Windows.Forms.DateTimePicker()
        Me.txt_rpt_start = New System.Windows.Forms.TextBox()
        Me.txt_batch = New System.Windows.Forms.TextBox()
        Me.grid_coupon_reg = New System.Windows.Forms.DataGridView()
        Me.dm_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.batch_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.book_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coupon_start = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.count = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.del = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dt_coupon_reg = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panel_issue = New System.Windows.Forms.Panel()
        Me.btn_issue_save = New System.Windows.Forms.Button()
        Me.grid_coupon_issue = New System.Windows.Forms.DataGridView()
        Me.book_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_batch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_book_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_no_start = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_count = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_select = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dt_issue = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.cmb_value = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_address = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_mob = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.grid_issue = New System.Windows.Forms.DataGridView()
        Me.dt_issue_from = New System.Windows.Forms.DateTimePicker()
        Me.dt_issue_to = New System.Windows.Forms.DateTimePicker()
        Me.btnshow = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.issue_dm_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_book_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ent_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_batch_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_bookno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_coupon_start = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_leaves = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.leaf_value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_del = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel1.SuspendLayout()
        Me.panel_coupon_reg.SuspendLayout()
        CType(Me.grid_coupon_reg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_issue.SuspendLayout()
        CType(Me.grid_coupon_issue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_issue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rad_issue)
        Me.Panel1.Controls.Add(Me.rad_reg)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1467, 69)
        Me.Panel1.TabIndex = 0
        '
        'rad_issue
        '
        Me.rad_issue.AutoSize = True
        Me.rad_issue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_issue.Location = New System.Drawing.Point(897, 22)
        Me.rad_issue.Name = "rad_issue"
        Me.rad_issue.Size = New System.Drawing.Size(80, 29)
        Me.rad_issue.TabIndex = 2
        Me.rad_issue.TabStop = True
        Me.rad_issue.Text = "Issue"
        Me.rad_issue.UseVisualStyleBackColor = True
        '
        'rad_reg
        '
        Me.rad_reg.AutoSize = True
        Me.rad_reg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_reg.Location = New System.Drawing.Point(678, 22)
        Me.rad_reg.Name = "rad_reg"
        Me.rad_reg.Size = New System.Drawing.Size(135, 29)
        Me.rad_reg.TabIndex = 1
        Me.rad_reg.TabStop = True
        Me.rad_reg.Text = "Registration"
        Me.rad_reg.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(100, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(305, 36)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "COUPON REGISTER"
        '
        'panel_coupon_reg
        '
        Me.panel_coupon_reg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_coupon_reg.Controls.Add(Me.Label8)
        Me.panel_coupon_reg.Controls.Add(Me.btn_coupen_save)
        Me.panel_coupon_reg.Controls.Add(Me.btn_show)
        Me.panel_coupon_reg.Controls.Add(Me.txt_book_nos)
        Me.panel_coupon_reg.Controls.Add(Me.txt_book_count)
        Me.panel_coupon_reg.Controls.Add(Me.dt_reg_to)
        Me.panel_coupon_reg.Controls.Add(Me.txt_value)
        Me.panel_coupon_reg.Controls.Add(Me.txt_leaf_count)
        Me.panel_coupon_reg.Controls.Add(Me.dt_reg_from)
        Me.panel_coupon_reg.Controls.Add(Me.txt_rpt_start)
        Me.panel_coupon_reg.Controls.Add(Me.txt_batch)
        Me.panel_coupon_reg.Controls.Add(Me.grid_coupon_reg)
        Me.panel_coupon_reg.Controls.Add(Me.dt_coupon_reg)
        Me.panel_coupon_reg.Controls.Add(Me.Label7)
        Me.panel_coupon_reg.Controls.Add(Me.Label6)
        Me.panel_coupon_reg.Controls.Add(Me.Label5)
        Me.panel_coupon_reg.Controls.Add(Me.Label4)
        Me.panel_coupon_reg.Controls.Add(Me.Label3)
        Me.panel_coupon_reg.Controls.Add(Me.Label2)
        Me.panel_coupon_reg.Location = New System.Drawing.Point(12, 87)
        Me.panel_coupon_reg.Name = "panel_coupon_reg"
        Me.panel_coupon_reg.Size = New System.Drawing.Size(1467, 626)
        Me.panel_coupon_reg.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(853, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 25)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = " TO"
        '
        'btn_coupen_save
        '
        Me.btn_coupen_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_coupen_save.Location = New System.Drawing.Point(61, 530)
        Me.btn_coupen_save.Name = "btn_coupen_save"
        Me.btn_coupen_save.Size = New System.Drawing.Size(129, 49)
        Me.btn_coupen_save.TabIndex = 13
        Me.btn_coupen_save.Text = "SAVE"
        Me.btn_coupen_save.UseVisualStyleBackColor = True
        '
        'btn_show
        '
        Me.btn_show.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_show.Location = New System.Drawing.Point(1253, 6)
        Me.btn_show.Name = "btn_show"
        Me.btn_show.Size = New System.Drawing.Size(121, 41)
        Me.btn_show.TabIndex = 9
        Me.btn_show.Text = "SHOW"
        Me.btn_show.UseVisualStyleBackColor = True
        '
        'txt_book_nos
        '
        Me.txt_book_nos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_book_nos.Location = New System.Drawing.Point(395, 143)
        Me.txt_book_nos.Name = "txt_book_nos"
        Me.txt_book_nos.Size = New System.Drawing.Size(100, 30)
        Me.txt_book_nos.TabIndex = 12
        '
        'txt_book_count
        '
        Me.txt_book_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_book_count.Location = New System.Drawing.Point(395, 198)
        Me.txt_book_count.Name = "txt_book_count"
        Me.txt_book_count.Size = New System.Drawing.Size(100, 30)
        Me.txt_book_count.TabIndex = 11
        '
        'dt_reg_to
        '
        Me.dt_reg_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_reg_to.Location = New System.Drawing.Point(971, 11)
        Me.dt_reg_to.Name = "dt_reg_to"
        Me.dt_reg_to.Size = New System.Drawing.Size(133, 30)
        Me.dt_reg_to.TabIndex = 8
        '
        'txt_value
        '
        Me.txt_value.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_value.Location = New System.Drawing.Point(395, 394)
        Me.txt_value.Name = "txt_value"
        Me.txt_value.Size = New System.Drawing.Size(100, 30)
        Me.txt_value.TabIndex = 10
        '
        'txt_leaf_count
        '
        Me.txt_leaf_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_leaf_count.Location = New System.Drawing.Point(395, 324)
        Me.txt_leaf_count.Name = "txt_leaf_count"
        Me.txt_leaf_count.Size = New System.Drawing.Size(100, 30)
        Me.txt_leaf_count.TabIndex = 9
        '
        'dt_reg_from
        '
        Me.dt_reg_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_reg_from.Location = New System.Drawing.Point(653, 11)
        Me.dt_reg_from.Name = "dt_reg_from"
        Me.dt_reg_from.Size = New System.Drawing.Size(133, 30)
        Me.dt_reg_from.TabIndex = 7
        '
        'txt_rpt_start
        '
        Me.txt_rpt_start.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_rpt_start.Location = New System.Drawing.Point(395, 257)
        Me.txt_rpt_start.Name = "txt_rpt_start"
        Me.txt_rpt_start.Size = New System.Drawing.Size(100, 30)
        Me.txt_rpt_start.TabIndex = 8
        '
        'txt_batch
        '
        Me.txt_batch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_batch.Location = New System.Drawing.Point(395, 88)
        Me.txt_batch.Name = "txt_batch"
        Me.txt_batch.Size = New System.Drawing.Size(100, 30)
        Me.txt_batch.TabIndex = 7
        '
        'grid_coupon_reg
        '
        Me.grid_coupon_reg.AllowUserToAddRows = False
        Me.grid_coupon_reg.BackgroundColor = System.Drawing.Color.White
        Me.grid_coupon_reg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_coupon_reg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dm_id, Me.batch_id, Me.book_no, Me.coupon_start, Me.count, Me.value, Me.status, Me.del})
        Me.grid_coupon_reg.Location = New System.Drawing.Point(653, 62)
        Me.grid_coupon_reg.Name = "grid_coupon_reg"
        Me.grid_coupon_reg.RowTemplate.Height = 24
        Me.grid_coupon_reg.Size = New System.Drawing.Size(721, 544)
        Me.grid_coupon_reg.TabIndex = 0
        '
        'dm_id
        '
        Me.dm_id.HeaderText = "dm_id"
        Me.dm_id.Name = "dm_id"
        Me.dm_id.ReadOnly = True
        Me.dm_id.Visible = False
        '
        'batch_id
        '
        Me.batch_id.HeaderText = "Batch No"
        Me.batch_id.Name = "batch_id"
        Me.batch_id.ReadOnly = True
        Me.batch_id.Width = 70
        '
        'book_no
        '
        Me.book_no.HeaderText = "Book No."
        Me.book_no.Name = "book_no"
        Me.book_no.ReadOnly = True
        Me.book_no.Width = 70
        '
        'coupon_start
        '
        Me.coupon_start.HeaderText = "Starting coupon"
        Me.coupon_start.Name = "coupon_start"
        Me.coupon_start.ReadOnly = True
        Me.coupon_start.Width = 70
        '
        'count
        '
        Me.count.HeaderText = "Coupons"
        Me.count.Name = "count"
        Me.count.ReadOnly = True
        Me.count.Width = 70
        '
        'value
        '
        Me.value.HeaderText = "Value"
        Me.value.Name = "value"
        Me.value.ReadOnly = True
        Me.value.Width = 70
        '
        'status
        '
        Me.status.HeaderText = "Status"
        Me.status.Name = "status"
        Me.status.ReadOnly = True
        Me.status.Width = 50
        '
        'del
        '
        Me.del.HeaderText = ""
        Me.del.Name = "del"
        Me.del.ReadOnly = True
        Me.del.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.del.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.del.Width = 70
        '
        'dt_coupon_reg
        '
        Me.dt_coupon_reg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_coupon_reg.Location = New System.Drawing.Point(44, 35)
        Me.dt_coupon_reg.Name = "dt_coupon_reg"
        Me.dt_coupon_reg.Size = New System.Drawing.Size(133, 30)
        Me.dt_coupon_reg.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(39, 399)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(138, 25)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Coupon Value"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(39, 329)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(231, 25)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "No. of Coupons per Book"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(39, 262)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(189, 25)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Starting Coupon No."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(39, 201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 25)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "No. of Books"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(39, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(164, 25)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Starting Book No."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(39, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 25)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Batch No."
        '
        'panel_issue
        '
        Me.panel_issue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_issue.Controls.Add(Me.Label14)
        Me.panel_issue.Controls.Add(Me.btnshow)
        Me.panel_issue.Controls.Add(Me.dt_issue_to)
        Me.panel_issue.Controls.Add(Me.dt_issue_from)
        Me.panel_issue.Controls.Add(Me.grid_issue)
        Me.panel_issue.Controls.Add(Me.btn_issue_save)
        Me.panel_issue.Controls.Add(Me.grid_coupon_issue)
        Me.panel_issue.Controls.Add(Me.dt_issue)
        Me.panel_issue.Controls.Add(Me.Label13)
        Me.panel_issue.Controls.Add(Me.txt_name)
        Me.panel_issue.Controls.Add(Me.cmb_value)
        Me.panel_issue.Controls.Add(Me.Label12)
        Me.panel_issue.Controls.Add(Me.txt_address)
        Me.panel_issue.Controls.Add(Me.Label11)
        Me.panel_issue.Controls.Add(Me.Label10)
        Me.panel_issue.Controls.Add(Me.txt_mob)
        Me.panel_issue.Controls.Add(Me.Label9)
        Me.panel_issue.Location = New System.Drawing.Point(12, 87)
        Me.panel_issue.Name = "panel_issue"
        Me.panel_issue.Size = New System.Drawing.Size(1467, 746)
        Me.panel_issue.TabIndex = 15
        '
        'btn_issue_save
        '
        Me.btn_issue_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_issue_save.Location = New System.Drawing.Point(30, 690)
        Me.btn_issue_save.Name = "btn_issue_save"
        Me.btn_issue_save.Size = New System.Drawing.Size(93, 40)
        Me.btn_issue_save.TabIndex = 12
        Me.btn_issue_save.Text = "SAVE"
        Me.btn_issue_save.UseVisualStyleBackColor = True
        '
        'grid_coupon_issue
        '
        Me.grid_coupon_issue.AllowUserToAddRows = False
        Me.grid_coupon_issue.BackgroundColor = System.Drawing.Color.White
        Me.grid_coupon_issue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_coupon_issue.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.book_id, Me.issue_batch, Me.issue_book_no, Me.issue_no_start, Me.issue_count, Me.issue_status, Me.remark, Me.issue_select})
        Me.grid_coupon_issue.Location = New System.Drawing.Point(30, 249)
        Me.grid_coupon_issue.Name = "grid_coupon_issue"
        Me.grid_coupon_issue.RowTemplate.Height = 24
        Me.grid_coupon_issue.Size = New System.Drawing.Size(570, 435)
        Me.grid_coupon_issue.TabIndex = 11
        '
        'book_id
        '
        Me.book_id.HeaderText = "book_id"
        Me.book_id.Name = "book_id"
        Me.book_id.ReadOnly = True
        Me.book_id.Visible = False
        '
        'issue_batch
        '
        Me.issue_batch.HeaderText = "Batch"
        Me.issue_batch.Name = "issue_batch"
        Me.issue_batch.ReadOnly = True
        Me.issue_batch.Width = 50
        '
        'issue_book_no
        '
        Me.issue_book_no.HeaderText = "Book No"
        Me.issue_book_no.Name = "issue_book_no"
        Me.issue_book_no.ReadOnly = True
        Me.issue_book_no.Width = 70
        '
        'issue_no_start
        '
        Me.issue_no_start.HeaderText = "Starting Number"
        Me.issue_no_start.Name = "issue_no_start"
        Me.issue_no_start.ReadOnly = True
        Me.issue_no_start.Width = 70
        '
        'issue_count
        '
        Me.issue_count.HeaderText = "Leaves"
        Me.issue_count.Name = "issue_count"
        Me.issue_count.ReadOnly = True
        Me.issue_count.Width = 70
        '
        'issue_status
        '
        Me.issue_status.HeaderText = "Status"
        Me.issue_status.Name = "issue_status"
        Me.issue_status.ReadOnly = True
        Me.issue_status.Visible = False
        Me.issue_status.Width = 70
        '
        'remark
        '
        Me.remark.HeaderText = "Remark"
        Me.remark.Name = "remark"
        Me.remark.ReadOnly = True
        Me.remark.Width = 60
        '
        'issue_select
        '
        Me.issue_select.HeaderText = ""
        Me.issue_select.Name = "issue_select"
        Me.issue_select.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.issue_select.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.issue_select.Width = 50
        '
        'dt_issue
        '
        Me.dt_issue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_issue.Location = New System.Drawing.Point(113, 21)
        Me.dt_issue.Name = "dt_issue"
        Me.dt_issue.Size = New System.Drawing.Size(135, 30)
        Me.dt_issue.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(24, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 25)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Date"
        '
        'txt_name
        '
        Me.txt_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_name.Location = New System.Drawing.Point(113, 113)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.Size = New System.Drawing.Size(487, 30)
        Me.txt_name.TabIndex = 8
        '
        'cmb_value
        '
        Me.cmb_value.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_value.FormattingEnabled = True
        Me.cmb_value.Location = New System.Drawing.Point(477, 18)
        Me.cmb_value.Name = "cmb_value"
        Me.cmb_value.Size = New System.Drawing.Size(119, 33)
        Me.cmb_value.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(408, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 25)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Value"
        '
        'txt_address
        '
        Me.txt_address.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_address.Location = New System.Drawing.Point(113, 166)
        Me.txt_address.Multiline = True
        Me.txt_address.Name = "txt_address"
        Me.txt_address.Size = New System.Drawing.Size(487, 63)
        Me.txt_address.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 179)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 25)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Address"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 118)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 25)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Name"
        '
        'txt_mob
        '
        Me.txt_mob.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_mob.Location = New System.Drawing.Point(113, 65)
        Me.txt_mob.MaxLength = 10
        Me.txt_mob.Name = "txt_mob"
        Me.txt_mob.Size = New System.Drawing.Size(157, 30)
        Me.txt_mob.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(24, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 25)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Phone"
        '
        'grid_issue
        '
        Me.grid_issue.AllowUserToAddRows = False
        Me.grid_issue.BackgroundColor = System.Drawing.Color.White
        Me.grid_issue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_issue.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.issue_dm_id, Me.issue_book_id, Me.sl, Me.ent_name, Me.issue_batch_id, Me.issue_bookno, Me.issue_coupon_start, Me.issue_leaves, Me.leaf_value, Me.issue_del})
        Me.grid_issue.Location = New System.Drawing.Point(606, 54)
        Me.grid_issue.Name = "grid_issue"
        Me.grid_issue.RowTemplate.Height = 24
        Me.grid_issue.Size = New System.Drawing.Size(822, 630)
        Me.grid_issue.TabIndex = 13
        '
        'dt_issue_from
        '
        Me.dt_issue_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_issue_from.Location = New System.Drawing.Point(813, 9)
        Me.dt_issue_from.Name = "dt_issue_from"
        Me.dt_issue_from.Size = New System.Drawing.Size(208, 30)
        Me.dt_issue_from.TabIndex = 14
        '
        'dt_issue_to
        '
        Me.dt_issue_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_issue_to.Location = New System.Drawing.Point(1094, 12)
        Me.dt_issue_to.Name = "dt_issue_to"
        Me.dt_issue_to.Size = New System.Drawing.Size(202, 30)
        Me.dt_issue_to.TabIndex = 15
        '
        'btnshow
        '
        Me.btnshow.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnshow.Location = New System.Drawing.Point(1330, 8)
        Me.btnshow.Name = "btnshow"
        Me.btnshow.Size = New System.Drawing.Size(93, 40)
        Me.btnshow.TabIndex = 16
        Me.btnshow.Text = "SHOW"
        Me.btnshow.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(1037, 14)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 25)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "TO"
        '
        'issue_dm_id
        '
        Me.issue_dm_id.HeaderText = "Column1"
        Me.issue_dm_id.Name = "issue_dm_id"
        Me.issue_dm_id.ReadOnly = True
        Me.issue_dm_id.Visible = False
        '
        'issue_book_id
        '
        Me.issue_book_id.HeaderText = "Column1"
        Me.issue_book_id.Name = "issue_book_id"
        Me.issue_book_id.ReadOnly = True
        Me.issue_book_id.Visible = False
        '
        'sl
        '
        Me.sl.HeaderText = "Sl"
        Me.sl.Name = "sl"
        Me.sl.Width = 50
        '
        'ent_name
        '
        Me.ent_name.HeaderText = "Name"
        Me.ent_name.Name = "ent_name"
        Me.ent_name.ReadOnly = True
        Me.ent_name.Width = 150
        '
        'issue_batch_id
        '
        Me.issue_batch_id.HeaderText = "Batch"
        Me.issue_batch_id.Name = "issue_batch_id"
        Me.issue_batch_id.ReadOnly = True
        Me.issue_batch_id.Width = 50
        '
        'issue_bookno
        '
        Me.issue_bookno.HeaderText = "Book No."
        Me.issue_bookno.Name = "issue_bookno"
        Me.issue_bookno.ReadOnly = True
        Me.issue_bookno.Width = 50
        '
        'issue_coupon_start
        '
        Me.issue_coupon_start.HeaderText = "Starting No."
        Me.issue_coupon_start.Name = "issue_coupon_start"
        Me.issue_coupon_start.ReadOnly = True
        Me.issue_coupon_start.Width = 70
        '
        'issue_leaves
        '
        Me.issue_leaves.HeaderText = "Leaves"
        Me.issue_leaves.Name = "issue_leaves"
        Me.issue_leaves.ReadOnly = True
        Me.issue_leaves.Width = 50
        '
        'leaf_value
        '
        Me.leaf_value.HeaderText = "Value"
        Me.leaf_value.Name = "leaf_value"
        Me.leaf_value.ReadOnly = True
        Me.leaf_value.Width = 70
        '
        'issue_del
        '
        Me.issue_del.HeaderText = ""
        Me.issue_del.Name = "issue_del"
        Me.issue_del.ReadOnly = True
        Me.issue_del.Width = 70
        '
        'coupon_reg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1491, 827)
        Me.Controls.Add(Me.panel_issue)
        Me.Controls.Add(Me.panel_coupon_reg)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "coupon_reg"
        Me.Text = "coupon_reg"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panel_coupon_reg.ResumeLayout(False)
        Me.panel_coupon_reg.PerformLayout()
        CType(Me.grid_coupon_reg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_issue.ResumeLayout(False)
        Me.panel_issue.PerformLayout()
        CType(Me.grid_coupon_issue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_issue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents rad_issue As RadioButton
    Friend WithEvents rad_reg As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents panel_coupon_reg As Panel
    Friend WithEvents txt_book_nos As TextBox
    Friend WithEvents txt_book_count As TextBox
    Friend WithEvents txt_value As TextBox
    Friend WithEvents txt_leaf_count As TextBox
    Friend WithEvents txt_rpt_start As TextBox
    Friend WithEvents txt_batch As TextBox
    Friend WithEvents dt_coupon_reg As DateTimePicker
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents btn_coupen_save As Button
    Friend WithEvents grid_coupon_reg As DataGridView
    Friend WithEvents dt_reg_to As DateTimePicker
    Friend WithEvents dt_reg_from As DateTimePicker
    Friend WithEvents btn_show As Button
    Friend WithEvents dm_id As DataGridViewTextBoxColumn
    Friend WithEvents batch_id As DataGridViewTextBoxColumn
    Friend WithEvents book_no As DataGridViewTextBoxColumn
    Friend WithEvents coupon_start As DataGridViewTextBoxColumn
    Friend WithEvents count As DataGridViewTextBoxColumn
    Friend WithEvents value As DataGridViewTextBoxColumn
    Friend WithEvents status As DataGridViewTextBoxColumn
    Friend WithEvents del As DataGridViewButtonColumn
    Friend WithEvents Label8 As Label
    Friend WithEvents panel_issue As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents txt_address As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txt_mob As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents cmb_value As ComboBox
    Friend WithEvents txt_name As TextBox
    Friend WithEvents dt_issue As DateTimePicker
    Friend WithEvents Label13 As Label
    Friend WithEvents grid_coupon_issue As DataGridView
    Friend WithEvents btn_issue_save As Button
    Friend WithEvents book_id As DataGridViewTextBoxColumn
    Friend WithEvents issue_batch As DataGridViewTextBoxColumn
    Friend WithEvents issue_book_no As DataGridViewTextBoxColumn
    Friend WithEvents issue_no_start As DataGridViewTextBoxColumn
    Friend WithEvents issue_count As DataGridViewTextBoxColumn
    Friend WithEvents issue_status As DataGridViewTextBoxColumn
    Friend WithEvents remark As DataGridViewTextBoxColumn
    Friend WithEvents issue_select As DataGridViewCheckBoxColumn
    Friend WithEvents grid_issue As DataGridView
    Friend WithEvents Label14 As Label
    Friend WithEvents btnshow As Button
    Friend WithEvents dt_issue_to As DateTimePicker
    Friend WithEvents dt_issue_from As DateTimePicker
    Friend WithEvents issue_dm_id As DataGridViewTextBoxColumn
    Friend WithEvents issue_book_id As DataGridViewTextBoxColumn
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents ent_name As DataGridViewTextBoxColumn
    Friend WithEvents issue_batch_id As DataGridViewTextBoxColumn
    Friend WithEvents issue_bookno As DataGridViewTextBoxColumn
    Friend WithEvents issue_coupon_start As DataGridViewTextBoxColumn
    Friend WithEvents issue_leaves As DataGridViewTextBoxColumn
    Friend WithEvents leaf_value As DataGridViewTextBoxColumn
    Friend WithEvents issue_del As DataGridViewButtonColumn
End Class
