<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bill_payment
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmb_payee = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grid_billpay = New System.Windows.Forms.DataGridView()
        Me.t_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bill_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bill_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bill_amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.paid_amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.balance_topay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.balance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Texttotal = New System.Windows.Forms.TextBox()
        Me.dt_billpay = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbcash = New System.Windows.Forms.RadioButton()
        Me.rbcheck = New System.Windows.Forms.RadioButton()
        Me.btn_save_billpay = New System.Windows.Forms.Button()
        Me.txtdescri = New System.Windows.Forms.RichTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.rbonline = New System.Windows.Forms.RadioButton()
        Me.pay_label = New System.Windows.Forms.Label()
        Me.check_ref_no = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_clear = New System.Windows.Forms.Button()
        Me.btn_del = New System.Windows.Forms.Button()
        Me.btn_edit = New System.Windows.Forms.Button()
        Me.txt_tid = New System.Windows.Forms.TextBox()
        Me.lblbank = New System.Windows.Forms.Label()
        Me.cbexpbank = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.gridbill = New System.Windows.Forms.DataGridView()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vrno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.suplier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtto = New System.Windows.Forms.DateTimePicker()
        Me.dtfrom = New System.Windows.Forms.DateTimePicker()
        CType(Me.grid_billpay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.gridbill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmb_payee
        '
        Me.cmb_payee.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_payee.FormattingEnabled = True
        Me.cmb_payee.Location = New System.Drawing.Point(262, 6)
        Me.cmb_payee.Name = "cmb_payee"
        Me.cmb_payee.Size = New System.Drawing.Size(277, 25)
        Me.cmb_payee.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(216, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "പേര് "
        '
        'grid_billpay
        '
        Me.grid_billpay.AllowUserToAddRows = False
        Me.grid_billpay.BackgroundColor = System.Drawing.Color.White
        Me.grid_billpay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_billpay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.t_id, Me.bill_no, Me.bill_date, Me.bill_amt, Me.paid_amt, Me.balance_topay, Me.balance})
        Me.grid_billpay.GridColor = System.Drawing.SystemColors.Control
        Me.grid_billpay.Location = New System.Drawing.Point(7, 35)
        Me.grid_billpay.Margin = New System.Windows.Forms.Padding(2)
        Me.grid_billpay.Name = "grid_billpay"
        Me.grid_billpay.Size = New System.Drawing.Size(528, 161)
        Me.grid_billpay.TabIndex = 2
        '
        't_id
        '
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.t_id.DefaultCellStyle = DataGridViewCellStyle1
        Me.t_id.HeaderText = "t_id"
        Me.t_id.Name = "t_id"
        Me.t_id.ReadOnly = True
        Me.t_id.Visible = False
        '
        'bill_no
        '
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bill_no.DefaultCellStyle = DataGridViewCellStyle2
        Me.bill_no.HeaderText = "Bill Number"
        Me.bill_no.Name = "bill_no"
        Me.bill_no.ReadOnly = True
        Me.bill_no.Width = 75
        '
        'bill_date
        '
        Me.bill_date.HeaderText = "Bill Date"
        Me.bill_date.Name = "bill_date"
        Me.bill_date.ReadOnly = True
        Me.bill_date.Width = 75
        '
        'bill_amt
        '
        Me.bill_amt.HeaderText = "Bill Amount"
        Me.bill_amt.Name = "bill_amt"
        Me.bill_amt.ReadOnly = True
        Me.bill_amt.Width = 75
        '
        'paid_amt
        '
        Me.paid_amt.HeaderText = "Already Paid"
        Me.paid_amt.Name = "paid_amt"
        Me.paid_amt.ReadOnly = True
        Me.paid_amt.Width = 75
        '
        'balance_topay
        '
        Me.balance_topay.HeaderText = "Balance To Pay"
        Me.balance_topay.Name = "balance_topay"
        Me.balance_topay.ReadOnly = True
        '
        'balance
        '
        Me.balance.HeaderText = "Paying"
        Me.balance.Name = "balance"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.PowderBlue
        Me.Label2.Location = New System.Drawing.Point(338, 210)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "ആകെ "
        '
        'Texttotal
        '
        Me.Texttotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Texttotal.Location = New System.Drawing.Point(403, 206)
        Me.Texttotal.Margin = New System.Windows.Forms.Padding(2)
        Me.Texttotal.Name = "Texttotal"
        Me.Texttotal.Size = New System.Drawing.Size(114, 23)
        Me.Texttotal.TabIndex = 4
        '
        'dt_billpay
        '
        Me.dt_billpay.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_billpay.Location = New System.Drawing.Point(94, 8)
        Me.dt_billpay.Margin = New System.Windows.Forms.Padding(2)
        Me.dt_billpay.Name = "dt_billpay"
        Me.dt_billpay.Size = New System.Drawing.Size(117, 23)
        Me.dt_billpay.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 10)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "തീയ്യതി "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Indigo
        Me.Label4.Location = New System.Drawing.Point(154, 10)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(225, 29)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "ബിൽ പെയ്മെന്റ് "
        '
        'rbcash
        '
        Me.rbcash.AutoSize = True
        Me.rbcash.Location = New System.Drawing.Point(7, 210)
        Me.rbcash.Margin = New System.Windows.Forms.Padding(2)
        Me.rbcash.Name = "rbcash"
        Me.rbcash.Size = New System.Drawing.Size(68, 17)
        Me.rbcash.TabIndex = 9
        Me.rbcash.TabStop = True
        Me.rbcash.Text = "ക്യാഷ് "
        Me.rbcash.UseVisualStyleBackColor = True
        '
        'rbcheck
        '
        Me.rbcheck.AutoSize = True
        Me.rbcheck.Location = New System.Drawing.Point(79, 210)
        Me.rbcheck.Margin = New System.Windows.Forms.Padding(2)
        Me.rbcheck.Name = "rbcheck"
        Me.rbcheck.Size = New System.Drawing.Size(66, 17)
        Me.rbcheck.TabIndex = 10
        Me.rbcheck.TabStop = True
        Me.rbcheck.Text = "ചെക്ക് "
        Me.rbcheck.UseVisualStyleBackColor = True
        '
        'btn_save_billpay
        '
        Me.btn_save_billpay.BackColor = System.Drawing.Color.Turquoise
        Me.btn_save_billpay.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save_billpay.ForeColor = System.Drawing.Color.Indigo
        Me.btn_save_billpay.Location = New System.Drawing.Point(29, 427)
        Me.btn_save_billpay.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_save_billpay.Name = "btn_save_billpay"
        Me.btn_save_billpay.Size = New System.Drawing.Size(94, 40)
        Me.btn_save_billpay.TabIndex = 11
        Me.btn_save_billpay.Text = "SAVE"
        Me.btn_save_billpay.UseVisualStyleBackColor = False
        '
        'txtdescri
        '
        Me.txtdescri.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdescri.Location = New System.Drawing.Point(111, 358)
        Me.txtdescri.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdescri.Name = "txtdescri"
        Me.txtdescri.Size = New System.Drawing.Size(399, 52)
        Me.txtdescri.TabIndex = 12
        Me.txtdescri.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 384)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "ഡിസ്ക്രിപ്ഷൻ "
        '
        'rbonline
        '
        Me.rbonline.AutoSize = True
        Me.rbonline.Location = New System.Drawing.Point(149, 210)
        Me.rbonline.Margin = New System.Windows.Forms.Padding(2)
        Me.rbonline.Name = "rbonline"
        Me.rbonline.Size = New System.Drawing.Size(161, 17)
        Me.rbonline.TabIndex = 14
        Me.rbonline.TabStop = True
        Me.rbonline.Text = "ഓൺലൈൻ ബാങ്കിങ്  "
        Me.rbonline.UseVisualStyleBackColor = True
        '
        'pay_label
        '
        Me.pay_label.AutoSize = True
        Me.pay_label.Enabled = False
        Me.pay_label.Location = New System.Drawing.Point(26, 306)
        Me.pay_label.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.pay_label.Name = "pay_label"
        Me.pay_label.Size = New System.Drawing.Size(39, 13)
        Me.pay_label.TabIndex = 15
        Me.pay_label.Text = "Label7"
        Me.pay_label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pay_label.Visible = False
        '
        'check_ref_no
        '
        Me.check_ref_no.Enabled = False
        Me.check_ref_no.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_ref_no.Location = New System.Drawing.Point(74, 300)
        Me.check_ref_no.Margin = New System.Windows.Forms.Padding(2)
        Me.check_ref_no.Name = "check_ref_no"
        Me.check_ref_no.Size = New System.Drawing.Size(185, 23)
        Me.check_ref_no.TabIndex = 16
        Me.check_ref_no.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btn_clear)
        Me.Panel1.Controls.Add(Me.btn_del)
        Me.Panel1.Controls.Add(Me.btn_edit)
        Me.Panel1.Controls.Add(Me.txt_tid)
        Me.Panel1.Controls.Add(Me.lblbank)
        Me.Panel1.Controls.Add(Me.cbexpbank)
        Me.Panel1.Controls.Add(Me.grid_billpay)
        Me.Panel1.Controls.Add(Me.check_ref_no)
        Me.Panel1.Controls.Add(Me.Texttotal)
        Me.Panel1.Controls.Add(Me.cmb_payee)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.pay_label)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.rbonline)
        Me.Panel1.Controls.Add(Me.dt_billpay)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtdescri)
        Me.Panel1.Controls.Add(Me.btn_save_billpay)
        Me.Panel1.Controls.Add(Me.rbcash)
        Me.Panel1.Controls.Add(Me.rbcheck)
        Me.Panel1.Location = New System.Drawing.Point(16, 74)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(571, 530)
        Me.Panel1.TabIndex = 17
        '
        'btn_clear
        '
        Me.btn_clear.BackColor = System.Drawing.Color.Turquoise
        Me.btn_clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_clear.ForeColor = System.Drawing.Color.Indigo
        Me.btn_clear.Location = New System.Drawing.Point(326, 427)
        Me.btn_clear.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_clear.Name = "btn_clear"
        Me.btn_clear.Size = New System.Drawing.Size(102, 40)
        Me.btn_clear.TabIndex = 32
        Me.btn_clear.Text = "CLEAR"
        Me.btn_clear.UseVisualStyleBackColor = False
        '
        'btn_del
        '
        Me.btn_del.BackColor = System.Drawing.Color.Turquoise
        Me.btn_del.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_del.ForeColor = System.Drawing.Color.Indigo
        Me.btn_del.Location = New System.Drawing.Point(220, 427)
        Me.btn_del.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_del.Name = "btn_del"
        Me.btn_del.Size = New System.Drawing.Size(102, 40)
        Me.btn_del.TabIndex = 31
        Me.btn_del.Text = "DELETE"
        Me.btn_del.UseVisualStyleBackColor = False
        '
        'btn_edit
        '
        Me.btn_edit.BackColor = System.Drawing.Color.Turquoise
        Me.btn_edit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_edit.ForeColor = System.Drawing.Color.Indigo
        Me.btn_edit.Location = New System.Drawing.Point(131, 427)
        Me.btn_edit.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_edit.Name = "btn_edit"
        Me.btn_edit.Size = New System.Drawing.Size(85, 40)
        Me.btn_edit.TabIndex = 30
        Me.btn_edit.Text = "EDIT"
        Me.btn_edit.UseVisualStyleBackColor = False
        '
        'txt_tid
        '
        Me.txt_tid.Location = New System.Drawing.Point(394, 300)
        Me.txt_tid.Name = "txt_tid"
        Me.txt_tid.Size = New System.Drawing.Size(100, 19)
        Me.txt_tid.TabIndex = 29
        '
        'lblbank
        '
        Me.lblbank.AutoSize = True
        Me.lblbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbank.Location = New System.Drawing.Point(26, 249)
        Me.lblbank.Name = "lblbank"
        Me.lblbank.Size = New System.Drawing.Size(42, 18)
        Me.lblbank.TabIndex = 28
        Me.lblbank.Text = "Bank"
        Me.lblbank.Visible = False
        '
        'cbexpbank
        '
        Me.cbexpbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbexpbank.FormattingEnabled = True
        Me.cbexpbank.Location = New System.Drawing.Point(74, 249)
        Me.cbexpbank.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbexpbank.Name = "cbexpbank"
        Me.cbexpbank.Size = New System.Drawing.Size(279, 25)
        Me.cbexpbank.TabIndex = 23
        Me.cbexpbank.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(16, 15)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(571, 51)
        Me.Panel2.TabIndex = 18
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.gridbill)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.dtto)
        Me.Panel3.Controls.Add(Me.dtfrom)
        Me.Panel3.Location = New System.Drawing.Point(608, 12)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(448, 588)
        Me.Panel3.TabIndex = 19
        '
        'gridbill
        '
        Me.gridbill.AllowUserToAddRows = False
        Me.gridbill.BackgroundColor = System.Drawing.Color.White
        Me.gridbill.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridbill.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.vrno, Me.suplier, Me.amt, Me.tid})
        Me.gridbill.Location = New System.Drawing.Point(21, 57)
        Me.gridbill.Name = "gridbill"
        Me.gridbill.RowTemplate.Height = 24
        Me.gridbill.Size = New System.Drawing.Size(400, 502)
        Me.gridbill.TabIndex = 4
        '
        'sl
        '
        Me.sl.HeaderText = "SL"
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Width = 50
        '
        'vrno
        '
        Me.vrno.HeaderText = "Voucher"
        Me.vrno.Name = "vrno"
        Me.vrno.ReadOnly = True
        Me.vrno.Width = 75
        '
        'suplier
        '
        Me.suplier.HeaderText = "Name"
        Me.suplier.Name = "suplier"
        Me.suplier.ReadOnly = True
        Me.suplier.Width = 150
        '
        'amt
        '
        Me.amt.HeaderText = "amount"
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        Me.amt.Width = 75
        '
        'tid
        '
        Me.tid.HeaderText = "tid"
        Me.tid.Name = "tid"
        Me.tid.ReadOnly = True
        Me.tid.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(292, 15)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 27)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "VIEW"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(149, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "TO"
        '
        'dtto
        '
        Me.dtto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtto.Location = New System.Drawing.Point(185, 15)
        Me.dtto.Name = "dtto"
        Me.dtto.Size = New System.Drawing.Size(101, 26)
        Me.dtto.TabIndex = 1
        '
        'dtfrom
        '
        Me.dtfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtfrom.Location = New System.Drawing.Point(21, 13)
        Me.dtfrom.Name = "dtfrom"
        Me.dtfrom.Size = New System.Drawing.Size(122, 26)
        Me.dtfrom.TabIndex = 0
        '
        'Bill_payment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1126, 547)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Bill_payment"
        Me.Text = "Bill_payment"
        CType(Me.grid_billpay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.gridbill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmb_payee As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents grid_billpay As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents Texttotal As TextBox
    Friend WithEvents dt_billpay As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents rbcash As RadioButton
    Friend WithEvents rbcheck As RadioButton
    Friend WithEvents btn_save_billpay As Button
    Friend WithEvents txtdescri As RichTextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents rbonline As RadioButton
    Friend WithEvents pay_label As Label
    Friend WithEvents check_ref_no As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents cbexpbank As ComboBox
    Friend WithEvents lblbank As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents gridbill As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents dtto As DateTimePicker
    Friend WithEvents dtfrom As DateTimePicker
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents vrno As DataGridViewTextBoxColumn
    Friend WithEvents suplier As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents tid As DataGridViewTextBoxColumn
    Friend WithEvents txt_tid As TextBox
    Friend WithEvents btn_clear As Button
    Friend WithEvents btn_del As Button
    Friend WithEvents btn_edit As Button
    Friend WithEvents t_id As DataGridViewTextBoxColumn
    Friend WithEvents bill_no As DataGridViewTextBoxColumn
    Friend WithEvents bill_date As DataGridViewTextBoxColumn
    Friend WithEvents bill_amt As DataGridViewTextBoxColumn
    Friend WithEvents paid_amt As DataGridViewTextBoxColumn
    Friend WithEvents balance_topay As DataGridViewTextBoxColumn
    Friend WithEvents balance As DataGridViewTextBoxColumn
End Class
