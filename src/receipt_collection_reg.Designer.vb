<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class receipt_collection_reg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(receipt_collection_reg))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_phone = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_name = New System.Windows.Forms.ComboBox()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.grid_rpt = New System.Windows.Forms.DataGridView()
        Me.dm_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.book_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rpt_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.payee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.can = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.purp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rad_cancellation = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rad_collection = New System.Windows.Forms.RadioButton()
        Me.txt_t_id = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmb_ac = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb_book_no = New System.Windows.Forms.ComboBox()
        Me.panel_cancel = New System.Windows.Forms.Panel()
        Me.chk_select = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dt_rpt = New System.Windows.Forms.DateTimePicker()
        Me.panel_issue = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lbl_tot = New System.Windows.Forms.Label()
        Me.txt_tot = New System.Windows.Forms.TextBox()
        Me.grid_rpt_issue = New System.Windows.Forms.DataGridView()
        Me.t_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dmid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bookid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ent_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ent_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.book_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dt2 = New System.Windows.Forms.DateTimePicker()
        Me.dt1 = New System.Windows.Forms.DateTimePicker()
        CType(Me.grid_rpt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.panel_cancel.SuspendLayout()
        Me.panel_issue.SuspendLayout()
        CType(Me.grid_rpt_issue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Phone No."
        '
        'txt_phone
        '
        Me.txt_phone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_phone.Location = New System.Drawing.Point(14, 40)
        Me.txt_phone.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.Size = New System.Drawing.Size(148, 35)
        Me.txt_phone.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(183, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 29)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Name"
        '
        'cmb_name
        '
        Me.cmb_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_name.FormattingEnabled = True
        Me.cmb_name.Location = New System.Drawing.Point(186, 40)
        Me.cmb_name.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmb_name.Name = "cmb_name"
        Me.cmb_name.Size = New System.Drawing.Size(326, 34)
        Me.cmb_name.TabIndex = 3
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
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'grid_rpt
        '
        Me.grid_rpt.AllowUserToAddRows = False
        Me.grid_rpt.BackgroundColor = System.Drawing.Color.White
        Me.grid_rpt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_rpt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dm_id, Me.book_id, Me.rpt_no, Me.payee, Me.can, Me.purp, Me.amt})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grid_rpt.DefaultCellStyle = DataGridViewCellStyle4
        Me.grid_rpt.Location = New System.Drawing.Point(6, 151)
        Me.grid_rpt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grid_rpt.Name = "grid_rpt"
        Me.grid_rpt.RowHeadersWidth = 62
        DataGridViewCellStyle5.Font = New System.Drawing.Font("AnjaliOldLipi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grid_rpt.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.grid_rpt.RowTemplate.Height = 30
        Me.grid_rpt.Size = New System.Drawing.Size(855, 671)
        Me.grid_rpt.TabIndex = 4
        '
        'dm_id
        '
        Me.dm_id.HeaderText = "dm_id"
        Me.dm_id.MinimumWidth = 8
        Me.dm_id.Name = "dm_id"
        Me.dm_id.ReadOnly = True
        Me.dm_id.Visible = False
        Me.dm_id.Width = 150
        '
        'book_id
        '
        Me.book_id.HeaderText = "bookid"
        Me.book_id.MinimumWidth = 8
        Me.book_id.Name = "book_id"
        Me.book_id.ReadOnly = True
        Me.book_id.Visible = False
        Me.book_id.Width = 150
        '
        'rpt_no
        '
        Me.rpt_no.HeaderText = "Receipt"
        Me.rpt_no.MinimumWidth = 8
        Me.rpt_no.Name = "rpt_no"
        Me.rpt_no.ReadOnly = True
        Me.rpt_no.Width = 70
        '
        'payee
        '
        Me.payee.HeaderText = "Payee"
        Me.payee.MinimumWidth = 8
        Me.payee.Name = "payee"
        Me.payee.Width = 170
        '
        'can
        '
        Me.can.HeaderText = ""
        Me.can.MinimumWidth = 8
        Me.can.Name = "can"
        Me.can.Visible = False
        Me.can.Width = 150
        '
        'purp
        '
        Me.purp.HeaderText = "Purpose"
        Me.purp.MinimumWidth = 8
        Me.purp.Name = "purp"
        Me.purp.Width = 170
        '
        'amt
        '
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.amt.DefaultCellStyle = DataGridViewCellStyle6
        Me.amt.HeaderText = "Amount"
        Me.amt.MinimumWidth = 8
        Me.amt.Name = "amt"
        Me.amt.Width = 120
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(17, 20)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 52)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "SAVE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rad_cancellation)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.rad_collection)
        Me.Panel1.Controls.Add(Me.txt_t_id)
        Me.Panel1.Location = New System.Drawing.Point(50, 25)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1521, 67)
        Me.Panel1.TabIndex = 7
        '
        'rad_cancellation
        '
        Me.rad_cancellation.AutoSize = True
        Me.rad_cancellation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_cancellation.Location = New System.Drawing.Point(969, 14)
        Me.rad_cancellation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rad_cancellation.Name = "rad_cancellation"
        Me.rad_cancellation.Size = New System.Drawing.Size(171, 33)
        Me.rad_cancellation.TabIndex = 3
        Me.rad_cancellation.TabStop = True
        Me.rad_cancellation.Text = "Cancellation"
        Me.rad_cancellation.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(288, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(221, 38)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Receipt Book "
        '
        'rad_collection
        '
        Me.rad_collection.AutoSize = True
        Me.rad_collection.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_collection.Location = New System.Drawing.Point(781, 12)
        Me.rad_collection.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rad_collection.Name = "rad_collection"
        Me.rad_collection.Size = New System.Drawing.Size(158, 33)
        Me.rad_collection.TabIndex = 1
        Me.rad_collection.TabStop = True
        Me.rad_collection.Text = "Collections"
        Me.rad_collection.UseVisualStyleBackColor = True
        '
        'txt_t_id
        '
        Me.txt_t_id.Location = New System.Drawing.Point(55, 21)
        Me.txt_t_id.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_t_id.Name = "txt_t_id"
        Me.txt_t_id.ReadOnly = True
        Me.txt_t_id.Size = New System.Drawing.Size(112, 26)
        Me.txt_t_id.TabIndex = 0
        Me.txt_t_id.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmb_ac)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cmb_book_no)
        Me.Panel2.Controls.Add(Me.panel_cancel)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.dt_rpt)
        Me.Panel2.Controls.Add(Me.grid_rpt)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cmb_name)
        Me.Panel2.Controls.Add(Me.txt_phone)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.panel_issue)
        Me.Panel2.Location = New System.Drawing.Point(50, 100)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(874, 918)
        Me.Panel2.TabIndex = 8
        '
        'cmb_ac
        '
        Me.cmb_ac.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_ac.FormattingEnabled = True
        Me.cmb_ac.Location = New System.Drawing.Point(186, 90)
        Me.cmb_ac.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmb_ac.Name = "cmb_ac"
        Me.cmb_ac.Size = New System.Drawing.Size(481, 34)
        Me.cmb_ac.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 29)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Account Head"
        '
        'cmb_book_no
        '
        Me.cmb_book_no.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_book_no.FormattingEnabled = True
        Me.cmb_book_no.Location = New System.Drawing.Point(538, 36)
        Me.cmb_book_no.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmb_book_no.Name = "cmb_book_no"
        Me.cmb_book_no.Size = New System.Drawing.Size(129, 37)
        Me.cmb_book_no.TabIndex = 18
        '
        'panel_cancel
        '
        Me.panel_cancel.Controls.Add(Me.chk_select)
        Me.panel_cancel.Controls.Add(Me.Button7)
        Me.panel_cancel.Controls.Add(Me.Button8)
        Me.panel_cancel.Controls.Add(Me.Button9)
        Me.panel_cancel.Enabled = False
        Me.panel_cancel.Location = New System.Drawing.Point(48, 476)
        Me.panel_cancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panel_cancel.Name = "panel_cancel"
        Me.panel_cancel.Size = New System.Drawing.Size(792, 82)
        Me.panel_cancel.TabIndex = 17
        Me.panel_cancel.Visible = False
        '
        'chk_select
        '
        Me.chk_select.AutoSize = True
        Me.chk_select.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_select.Location = New System.Drawing.Point(565, 36)
        Me.chk_select.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chk_select.Name = "chk_select"
        Me.chk_select.Size = New System.Drawing.Size(140, 33)
        Me.chk_select.TabIndex = 15
        Me.chk_select.Text = "Select All"
        Me.chk_select.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(450, 20)
        Me.Button7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(101, 52)
        Me.Button7.TabIndex = 14
        Me.Button7.Text = "CLEAR"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(246, 20)
        Me.Button8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(200, 52)
        Me.Button8.TabIndex = 11
        Me.Button8.Text = "PERMANENT CANCEL"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(6, 20)
        Me.Button9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(237, 52)
        Me.Button9.TabIndex = 5
        Me.Button9.Text = "CANCEL FOR RE ISSUE"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(532, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 29)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Book"
        '
        'dt_rpt
        '
        Me.dt_rpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_rpt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt_rpt.Location = New System.Drawing.Point(693, 36)
        Me.dt_rpt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dt_rpt.Name = "dt_rpt"
        Me.dt_rpt.Size = New System.Drawing.Size(159, 35)
        Me.dt_rpt.TabIndex = 4
        '
        'panel_issue
        '
        Me.panel_issue.Controls.Add(Me.Button5)
        Me.panel_issue.Controls.Add(Me.Button4)
        Me.panel_issue.Controls.Add(Me.Button3)
        Me.panel_issue.Controls.Add(Me.Button1)
        Me.panel_issue.Controls.Add(Me.lbl_tot)
        Me.panel_issue.Controls.Add(Me.txt_tot)
        Me.panel_issue.Location = New System.Drawing.Point(6, 830)
        Me.panel_issue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panel_issue.Name = "panel_issue"
        Me.panel_issue.Size = New System.Drawing.Size(903, 82)
        Me.panel_issue.TabIndex = 16
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(244, 20)
        Me.Button5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(101, 52)
        Me.Button5.TabIndex = 15
        Me.Button5.Text = "DELETE"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(361, 20)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(101, 52)
        Me.Button4.TabIndex = 14
        Me.Button4.Text = "CLEAR"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(136, 20)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(101, 52)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "EDIT"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'lbl_tot
        '
        Me.lbl_tot.AutoSize = True
        Me.lbl_tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_tot.Location = New System.Drawing.Point(638, 28)
        Me.lbl_tot.Name = "lbl_tot"
        Me.lbl_tot.Size = New System.Drawing.Size(92, 29)
        Me.lbl_tot.TabIndex = 9
        Me.lbl_tot.Text = "TOTAL"
        '
        'txt_tot
        '
        Me.txt_tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tot.Location = New System.Drawing.Point(734, 24)
        Me.txt_tot.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_tot.Name = "txt_tot"
        Me.txt_tot.ReadOnly = True
        Me.txt_tot.Size = New System.Drawing.Size(162, 35)
        Me.txt_tot.TabIndex = 5
        '
        'grid_rpt_issue
        '
        Me.grid_rpt_issue.AllowUserToAddRows = False
        Me.grid_rpt_issue.BackgroundColor = System.Drawing.Color.White
        Me.grid_rpt_issue.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_rpt_issue.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.t_id, Me.dmid, Me.bookid, Me.ent_id, Me.ent_name, Me.book_no, Me.amount})
        Me.grid_rpt_issue.Location = New System.Drawing.Point(11, 81)
        Me.grid_rpt_issue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grid_rpt_issue.Name = "grid_rpt_issue"
        Me.grid_rpt_issue.RowHeadersWidth = 62
        Me.grid_rpt_issue.RowTemplate.Height = 24
        Me.grid_rpt_issue.Size = New System.Drawing.Size(632, 741)
        Me.grid_rpt_issue.TabIndex = 9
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
        'dmid
        '
        Me.dmid.HeaderText = "dmid"
        Me.dmid.MinimumWidth = 8
        Me.dmid.Name = "dmid"
        Me.dmid.ReadOnly = True
        Me.dmid.Visible = False
        Me.dmid.Width = 150
        '
        'bookid
        '
        Me.bookid.HeaderText = "bookid"
        Me.bookid.MinimumWidth = 8
        Me.bookid.Name = "bookid"
        Me.bookid.ReadOnly = True
        Me.bookid.Visible = False
        Me.bookid.Width = 150
        '
        'ent_id
        '
        Me.ent_id.HeaderText = "ent_id"
        Me.ent_id.MinimumWidth = 8
        Me.ent_id.Name = "ent_id"
        Me.ent_id.ReadOnly = True
        Me.ent_id.Visible = False
        Me.ent_id.Width = 150
        '
        'ent_name
        '
        Me.ent_name.HeaderText = "Name"
        Me.ent_name.MinimumWidth = 8
        Me.ent_name.Name = "ent_name"
        Me.ent_name.ReadOnly = True
        Me.ent_name.Width = 150
        '
        'book_no
        '
        Me.book_no.HeaderText = "Book"
        Me.book_no.MinimumWidth = 8
        Me.book_no.Name = "book_no"
        Me.book_no.ReadOnly = True
        Me.book_no.Width = 70
        '
        'amount
        '
        Me.amount.HeaderText = "Amount"
        Me.amount.MinimumWidth = 8
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        Me.amount.Width = 150
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.grid_rpt_issue)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.dt2)
        Me.Panel3.Controls.Add(Me.dt1)
        Me.Panel3.Location = New System.Drawing.Point(923, 100)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(648, 918)
        Me.Panel3.TabIndex = 10
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(417, 10)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(116, 51)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "SHOW"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(178, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 29)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = " TO"
        '
        'dt2
        '
        Me.dt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt2.Location = New System.Drawing.Point(244, 20)
        Me.dt2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dt2.Name = "dt2"
        Me.dt2.Size = New System.Drawing.Size(159, 35)
        Me.dt2.TabIndex = 6
        '
        'dt1
        '
        Me.dt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt1.Location = New System.Drawing.Point(8, 20)
        Me.dt1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dt1.Name = "dt1"
        Me.dt1.Size = New System.Drawing.Size(159, 35)
        Me.dt1.TabIndex = 5
        '
        'receipt_collection_reg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightBlue
        Me.ClientSize = New System.Drawing.Size(1583, 1036)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "receipt_collection_reg"
        Me.Text = "receipt_collection_reg"
        CType(Me.grid_rpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.panel_cancel.ResumeLayout(False)
        Me.panel_cancel.PerformLayout()
        Me.panel_issue.ResumeLayout(False)
        Me.panel_issue.PerformLayout()
        CType(Me.grid_rpt_issue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txt_phone As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_name As ComboBox
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents grid_rpt As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents dt_rpt As DateTimePicker
    Friend WithEvents lbl_tot As Label
    Friend WithEvents txt_tot As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents grid_rpt_issue As DataGridView
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents dt2 As DateTimePicker
    Friend WithEvents dt1 As DateTimePicker
    Friend WithEvents txt_t_id As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents t_id As DataGridViewTextBoxColumn
    Friend WithEvents dmid As DataGridViewTextBoxColumn
    Friend WithEvents bookid As DataGridViewTextBoxColumn
    Friend WithEvents ent_id As DataGridViewTextBoxColumn
    Friend WithEvents ent_name As DataGridViewTextBoxColumn
    Friend WithEvents book_no As DataGridViewTextBoxColumn
    Friend WithEvents amount As DataGridViewTextBoxColumn
    Friend WithEvents Button5 As Button
    Friend WithEvents rad_cancellation As RadioButton
    Friend WithEvents rad_collection As RadioButton
    Friend WithEvents panel_issue As Panel
    Friend WithEvents panel_cancel As Panel
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents chk_select As CheckBox
    Friend WithEvents cmb_book_no As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents dm_id As DataGridViewTextBoxColumn
    Friend WithEvents book_id As DataGridViewTextBoxColumn
    Friend WithEvents rpt_no As DataGridViewTextBoxColumn
    Friend WithEvents payee As DataGridViewTextBoxColumn
    Friend WithEvents can As DataGridViewCheckBoxColumn
    Friend WithEvents purp As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents cmb_ac As ComboBox
    Friend WithEvents Label4 As Label
End Class
