<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class receipt_register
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rad_issue = New System.Windows.Forms.RadioButton()
        Me.rad_reg = New System.Windows.Forms.RadioButton()
        Me.panel_receipt = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.dt_reg_to = New System.Windows.Forms.DateTimePicker()
        Me.dt_reg_from = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dt_reg = New System.Windows.Forms.DateTimePicker()
        Me.txt_rpt_start = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grid_rpt = New System.Windows.Forms.DataGridView()
        Me.dm_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.batch_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.book_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rpt_start = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.leaves = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.del = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txt_leaf_count = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_book_count = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_book_nos = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_batch = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panel_issue = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dt_issue_to = New System.Windows.Forms.DateTimePicker()
        Me.dt_issue_from = New System.Windows.Forms.DateTimePicker()
        Me.txt_name = New System.Windows.Forms.TextBox()
        Me.grid_issue = New System.Windows.Forms.DataGridView()
        Me.issue_dm_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bookid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ent_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_batch_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_bookno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rptstart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_leaves = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_del = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.grid_books = New System.Windows.Forms.DataGridView()
        Me.book_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.batchid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bookno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rptfrom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.leaf_count = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue_status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.remark = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.txt_address = New System.Windows.Forms.TextBox()
        Me.txt_mob = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dt_issue = New System.Windows.Forms.DateTimePicker()
        Me.Panel1.SuspendLayout()
        Me.panel_receipt.SuspendLayout()
        CType(Me.grid_rpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_issue.SuspendLayout()
        CType(Me.grid_issue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_books, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 19.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(99, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(352, 38)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Receipt Book  Register"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rad_issue)
        Me.Panel1.Controls.Add(Me.rad_reg)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(11, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1479, 100)
        Me.Panel1.TabIndex = 1
        '
        'rad_issue
        '
        Me.rad_issue.AutoSize = True
        Me.rad_issue.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_issue.Location = New System.Drawing.Point(1067, 38)
        Me.rad_issue.Name = "rad_issue"
        Me.rad_issue.Size = New System.Drawing.Size(191, 28)
        Me.rad_issue.TabIndex = 1
        Me.rad_issue.TabStop = True
        Me.rad_issue.Text = "Receipt book Issue"
        Me.rad_issue.UseVisualStyleBackColor = True
        '
        'rad_reg
        '
        Me.rad_reg.AutoSize = True
        Me.rad_reg.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_reg.Location = New System.Drawing.Point(691, 38)
        Me.rad_reg.Name = "rad_reg"
        Me.rad_reg.Size = New System.Drawing.Size(207, 28)
        Me.rad_reg.TabIndex = 0
        Me.rad_reg.TabStop = True
        Me.rad_reg.Text = "Receipt book registry"
        Me.rad_reg.UseVisualStyleBackColor = True
        '
        'panel_receipt
        '
        Me.panel_receipt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_receipt.Controls.Add(Me.Label8)
        Me.panel_receipt.Controls.Add(Me.Button2)
        Me.panel_receipt.Controls.Add(Me.dt_reg_to)
        Me.panel_receipt.Controls.Add(Me.dt_reg_from)
        Me.panel_receipt.Controls.Add(Me.Label7)
        Me.panel_receipt.Controls.Add(Me.dt_reg)
        Me.panel_receipt.Controls.Add(Me.txt_rpt_start)
        Me.panel_receipt.Controls.Add(Me.Label6)
        Me.panel_receipt.Controls.Add(Me.grid_rpt)
        Me.panel_receipt.Controls.Add(Me.Button1)
        Me.panel_receipt.Controls.Add(Me.txt_leaf_count)
        Me.panel_receipt.Controls.Add(Me.Label5)
        Me.panel_receipt.Controls.Add(Me.txt_book_count)
        Me.panel_receipt.Controls.Add(Me.Label4)
        Me.panel_receipt.Controls.Add(Me.txt_book_nos)
        Me.panel_receipt.Controls.Add(Me.Label3)
        Me.panel_receipt.Controls.Add(Me.txt_batch)
        Me.panel_receipt.Controls.Add(Me.Label2)
        Me.panel_receipt.Enabled = False
        Me.panel_receipt.Location = New System.Drawing.Point(12, 132)
        Me.panel_receipt.Name = "panel_receipt"
        Me.panel_receipt.Size = New System.Drawing.Size(1478, 674)
        Me.panel_receipt.TabIndex = 2
        Me.panel_receipt.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(975, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 25)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "TO"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(1265, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(126, 39)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "SHOW"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'dt_reg_to
        '
        Me.dt_reg_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_reg_to.Location = New System.Drawing.Point(1053, 13)
        Me.dt_reg_to.Name = "dt_reg_to"
        Me.dt_reg_to.Size = New System.Drawing.Size(163, 30)
        Me.dt_reg_to.TabIndex = 15
        '
        'dt_reg_from
        '
        Me.dt_reg_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_reg_from.Location = New System.Drawing.Point(778, 13)
        Me.dt_reg_from.Name = "dt_reg_from"
        Me.dt_reg_from.Size = New System.Drawing.Size(171, 30)
        Me.dt_reg_from.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 25)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Date"
        '
        'dt_reg
        '
        Me.dt_reg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_reg.Location = New System.Drawing.Point(282, 58)
        Me.dt_reg.Name = "dt_reg"
        Me.dt_reg.Size = New System.Drawing.Size(147, 30)
        Me.dt_reg.TabIndex = 12
        '
        'txt_rpt_start
        '
        Me.txt_rpt_start.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_rpt_start.Location = New System.Drawing.Point(282, 222)
        Me.txt_rpt_start.Name = "txt_rpt_start"
        Me.txt_rpt_start.Size = New System.Drawing.Size(100, 30)
        Me.txt_rpt_start.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 227)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(184, 25)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Starting Receipt No."
        '
        'grid_rpt
        '
        Me.grid_rpt.AllowUserToAddRows = False
        Me.grid_rpt.BackgroundColor = System.Drawing.Color.White
        Me.grid_rpt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_rpt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dm_id, Me.batch_id, Me.book_no, Me.rpt_start, Me.leaves, Me.status, Me.del})
        Me.grid_rpt.Location = New System.Drawing.Point(594, 58)
        Me.grid_rpt.Name = "grid_rpt"
        Me.grid_rpt.RowTemplate.Height = 24
        Me.grid_rpt.Size = New System.Drawing.Size(803, 600)
        Me.grid_rpt.TabIndex = 9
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
        Me.batch_id.Width = 75
        '
        'book_no
        '
        Me.book_no.HeaderText = "Book No"
        Me.book_no.Name = "book_no"
        Me.book_no.ReadOnly = True
        '
        'rpt_start
        '
        Me.rpt_start.HeaderText = "Rpt No Start"
        Me.rpt_start.Name = "rpt_start"
        Me.rpt_start.ReadOnly = True
        Me.rpt_start.Width = 75
        '
        'leaves
        '
        Me.leaves.HeaderText = "Leaves"
        Me.leaves.Name = "leaves"
        Me.leaves.ReadOnly = True
        Me.leaves.Width = 75
        '
        'status
        '
        Me.status.HeaderText = "Status"
        Me.status.Name = "status"
        Me.status.Width = 75
        '
        'del
        '
        Me.del.HeaderText = ""
        Me.del.Name = "del"
        Me.del.ReadOnly = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(139, 449)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(126, 54)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "SAVE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txt_leaf_count
        '
        Me.txt_leaf_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_leaf_count.Location = New System.Drawing.Point(282, 339)
        Me.txt_leaf_count.Name = "txt_leaf_count"
        Me.txt_leaf_count.Size = New System.Drawing.Size(100, 30)
        Me.txt_leaf_count.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 344)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(159, 25)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Leaves per Book"
        '
        'txt_book_count
        '
        Me.txt_book_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_book_count.Location = New System.Drawing.Point(282, 280)
        Me.txt_book_count.Name = "txt_book_count"
        Me.txt_book_count.Size = New System.Drawing.Size(100, 30)
        Me.txt_book_count.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 285)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 25)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Number of Books"
        '
        'txt_book_nos
        '
        Me.txt_book_nos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_book_nos.Location = New System.Drawing.Point(282, 160)
        Me.txt_book_nos.Name = "txt_book_nos"
        Me.txt_book_nos.Size = New System.Drawing.Size(100, 30)
        Me.txt_book_nos.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 165)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(164, 25)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Starting Book No."
        '
        'txt_batch
        '
        Me.txt_batch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_batch.Location = New System.Drawing.Point(282, 103)
        Me.txt_batch.Name = "txt_batch"
        Me.txt_batch.ReadOnly = True
        Me.txt_batch.Size = New System.Drawing.Size(100, 30)
        Me.txt_batch.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 25)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Batch No."
        '
        'panel_issue
        '
        Me.panel_issue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_issue.Controls.Add(Me.Button4)
        Me.panel_issue.Controls.Add(Me.Label13)
        Me.panel_issue.Controls.Add(Me.dt_issue_to)
        Me.panel_issue.Controls.Add(Me.dt_issue_from)
        Me.panel_issue.Controls.Add(Me.txt_name)
        Me.panel_issue.Controls.Add(Me.grid_issue)
        Me.panel_issue.Controls.Add(Me.Button3)
        Me.panel_issue.Controls.Add(Me.grid_books)
        Me.panel_issue.Controls.Add(Me.txt_address)
        Me.panel_issue.Controls.Add(Me.txt_mob)
        Me.panel_issue.Controls.Add(Me.Label12)
        Me.panel_issue.Controls.Add(Me.Label11)
        Me.panel_issue.Controls.Add(Me.Label10)
        Me.panel_issue.Controls.Add(Me.Label9)
        Me.panel_issue.Controls.Add(Me.dt_issue)
        Me.panel_issue.Enabled = False
        Me.panel_issue.Location = New System.Drawing.Point(16, 132)
        Me.panel_issue.Name = "panel_issue"
        Me.panel_issue.Size = New System.Drawing.Size(1474, 688)
        Me.panel_issue.TabIndex = 18
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(1168, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(116, 36)
        Me.Button4.TabIndex = 15
        Me.Button4.Text = "SHOW"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(844, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 25)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "TO"
        '
        'dt_issue_to
        '
        Me.dt_issue_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_issue_to.Location = New System.Drawing.Point(933, 9)
        Me.dt_issue_to.Name = "dt_issue_to"
        Me.dt_issue_to.Size = New System.Drawing.Size(148, 30)
        Me.dt_issue_to.TabIndex = 13
        '
        'dt_issue_from
        '
        Me.dt_issue_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_issue_from.Location = New System.Drawing.Point(658, 9)
        Me.dt_issue_from.Name = "dt_issue_from"
        Me.dt_issue_from.Size = New System.Drawing.Size(148, 30)
        Me.dt_issue_from.TabIndex = 12
        '
        'txt_name
        '
        Me.txt_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_name.Location = New System.Drawing.Point(182, 128)
        Me.txt_name.Name = "txt_name"
        Me.txt_name.Size = New System.Drawing.Size(460, 30)
        Me.txt_name.TabIndex = 11
        '
        'grid_issue
        '
        Me.grid_issue.AllowUserToAddRows = False
        Me.grid_issue.BackgroundColor = System.Drawing.Color.White
        Me.grid_issue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_issue.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.issue_dm_id, Me.bookid, Me.ent_name, Me.issue_batch_id, Me.issue_bookno, Me.rptstart, Me.issue_leaves, Me.issue_del})
        Me.grid_issue.Location = New System.Drawing.Point(658, 47)
        Me.grid_issue.Name = "grid_issue"
        Me.grid_issue.RowTemplate.Height = 24
        Me.grid_issue.Size = New System.Drawing.Size(631, 582)
        Me.grid_issue.TabIndex = 10
        '
        'issue_dm_id
        '
        Me.issue_dm_id.HeaderText = "issue_id"
        Me.issue_dm_id.Name = "issue_dm_id"
        Me.issue_dm_id.ReadOnly = True
        Me.issue_dm_id.Visible = False
        '
        'bookid
        '
        Me.bookid.HeaderText = "book_id"
        Me.bookid.Name = "bookid"
        Me.bookid.ReadOnly = True
        Me.bookid.Visible = False
        '
        'ent_name
        '
        Me.ent_name.HeaderText = "Name"
        Me.ent_name.Name = "ent_name"
        Me.ent_name.ReadOnly = True
        '
        'issue_batch_id
        '
        Me.issue_batch_id.HeaderText = "Batch ID"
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
        'rptstart
        '
        Me.rptstart.HeaderText = "Rpt Start"
        Me.rptstart.Name = "rptstart"
        Me.rptstart.ReadOnly = True
        Me.rptstart.Width = 50
        '
        'issue_leaves
        '
        Me.issue_leaves.HeaderText = "Leaves"
        Me.issue_leaves.Name = "issue_leaves"
        Me.issue_leaves.Width = 50
        '
        'issue_del
        '
        Me.issue_del.HeaderText = ""
        Me.issue_del.Name = "issue_del"
        Me.issue_del.ReadOnly = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(171, 635)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(128, 41)
        Me.Button3.TabIndex = 9
        Me.Button3.UseVisualStyleBackColor = True
        '
        'grid_books
        '
        Me.grid_books.AllowUserToAddRows = False
        Me.grid_books.BackgroundColor = System.Drawing.Color.White
        Me.grid_books.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_books.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.book_id, Me.batchid, Me.bookno, Me.rptfrom, Me.leaf_count, Me.issue_status, Me.remark, Me.issue})
        Me.grid_books.Location = New System.Drawing.Point(29, 256)
        Me.grid_books.Name = "grid_books"
        Me.grid_books.RowTemplate.Height = 24
        Me.grid_books.Size = New System.Drawing.Size(613, 373)
        Me.grid_books.TabIndex = 8
        '
        'book_id
        '
        Me.book_id.HeaderText = "Book_id"
        Me.book_id.Name = "book_id"
        Me.book_id.ReadOnly = True
        Me.book_id.Visible = False
        '
        'batchid
        '
        Me.batchid.HeaderText = "Batch No."
        Me.batchid.Name = "batchid"
        Me.batchid.ReadOnly = True
        Me.batchid.Width = 50
        '
        'bookno
        '
        Me.bookno.HeaderText = "Book No."
        Me.bookno.Name = "bookno"
        Me.bookno.ReadOnly = True
        Me.bookno.Width = 50
        '
        'rptfrom
        '
        Me.rptfrom.HeaderText = "Receipt From"
        Me.rptfrom.Name = "rptfrom"
        Me.rptfrom.ReadOnly = True
        Me.rptfrom.Width = 75
        '
        'leaf_count
        '
        Me.leaf_count.HeaderText = "Leaves"
        Me.leaf_count.Name = "leaf_count"
        Me.leaf_count.ReadOnly = True
        Me.leaf_count.Width = 60
        '
        'issue_status
        '
        Me.issue_status.HeaderText = "Status"
        Me.issue_status.Name = "issue_status"
        Me.issue_status.ReadOnly = True
        Me.issue_status.Visible = False
        '
        'remark
        '
        Me.remark.HeaderText = "Remark"
        Me.remark.Name = "remark"
        Me.remark.ReadOnly = True
        '
        'issue
        '
        Me.issue.HeaderText = ""
        Me.issue.Name = "issue"
        Me.issue.Width = 25
        '
        'txt_address
        '
        Me.txt_address.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_address.Location = New System.Drawing.Point(182, 180)
        Me.txt_address.Multiline = True
        Me.txt_address.Name = "txt_address"
        Me.txt_address.Size = New System.Drawing.Size(460, 70)
        Me.txt_address.TabIndex = 7
        '
        'txt_mob
        '
        Me.txt_mob.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_mob.Location = New System.Drawing.Point(182, 75)
        Me.txt_mob.Name = "txt_mob"
        Me.txt_mob.Size = New System.Drawing.Size(148, 30)
        Me.txt_mob.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(24, 174)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 25)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Address"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 133)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 25)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Name"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 25)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Phone"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(24, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 25)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Date"
        '
        'dt_issue
        '
        Me.dt_issue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_issue.Location = New System.Drawing.Point(182, 27)
        Me.dt_issue.Name = "dt_issue"
        Me.dt_issue.Size = New System.Drawing.Size(148, 30)
        Me.dt_issue.TabIndex = 0
        '
        'receipt_register
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1502, 832)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panel_issue)
        Me.Controls.Add(Me.panel_receipt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "receipt_register"
        Me.Text = "receipt_register"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panel_receipt.ResumeLayout(False)
        Me.panel_receipt.PerformLayout()
        CType(Me.grid_rpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_issue.ResumeLayout(False)
        Me.panel_issue.PerformLayout()
        CType(Me.grid_issue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_books, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents panel_receipt As Panel
    Friend WithEvents txt_leaf_count As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_book_count As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_book_nos As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_batch As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents grid_rpt As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents txt_rpt_start As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents rad_reg As RadioButton
    Friend WithEvents rad_issue As RadioButton
    Friend WithEvents dm_id As DataGridViewTextBoxColumn
    Friend WithEvents batch_id As DataGridViewTextBoxColumn
    Friend WithEvents book_no As DataGridViewTextBoxColumn
    Friend WithEvents rpt_start As DataGridViewTextBoxColumn
    Friend WithEvents leaves As DataGridViewTextBoxColumn
    Friend WithEvents status As DataGridViewTextBoxColumn
    Friend WithEvents del As DataGridViewButtonColumn
    Friend WithEvents Label7 As Label
    Friend WithEvents dt_reg As DateTimePicker
    Friend WithEvents Label8 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents dt_reg_to As DateTimePicker
    Friend WithEvents dt_reg_from As DateTimePicker
    Friend WithEvents panel_issue As Panel
    Friend WithEvents dt_issue As DateTimePicker
    Friend WithEvents txt_address As TextBox
    Friend WithEvents txt_mob As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents grid_books As DataGridView
    Friend WithEvents grid_issue As DataGridView
    Friend WithEvents txt_name As TextBox
    Friend WithEvents book_id As DataGridViewTextBoxColumn
    Friend WithEvents batchid As DataGridViewTextBoxColumn
    Friend WithEvents bookno As DataGridViewTextBoxColumn
    Friend WithEvents rptfrom As DataGridViewTextBoxColumn
    Friend WithEvents leaf_count As DataGridViewTextBoxColumn
    Friend WithEvents issue_status As DataGridViewTextBoxColumn
    Friend WithEvents remark As DataGridViewTextBoxColumn
    Friend WithEvents issue As DataGridViewCheckBoxColumn
    Friend WithEvents Label13 As Label
    Friend WithEvents dt_issue_to As DateTimePicker
    Friend WithEvents dt_issue_from As DateTimePicker
    Friend WithEvents Button4 As Button
    Friend WithEvents issue_dm_id As DataGridViewTextBoxColumn
    Friend WithEvents bookid As DataGridViewTextBoxColumn
    Friend WithEvents ent_name As DataGridViewTextBoxColumn
    Friend WithEvents issue_batch_id As DataGridViewTextBoxColumn
    Friend WithEvents issue_bookno As DataGridViewTextBoxColumn
    Friend WithEvents rptstart As DataGridViewTextBoxColumn
    Friend WithEvents issue_leaves As DataGridViewTextBoxColumn
    Friend WithEvents issue_del As DataGridViewButtonColumn
End Class
