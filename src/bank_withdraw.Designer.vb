<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class bank_withdraw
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtwithdraw = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbbank = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbrec = New System.Windows.Forms.RadioButton()
        Me.rbsavings = New System.Windows.Forms.RadioButton()
        Me.rbfixed = New System.Windows.Forms.RadioButton()
        Me.tbtid = New System.Windows.Forms.TextBox()
        Me.tbamount = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbdescri = New System.Windows.Forms.TextBox()
        Me.panel_sb = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_chk_no = New System.Windows.Forms.TextBox()
        Me.btsave = New System.Windows.Forms.Button()
        Me.btclear = New System.Windows.Forms.Button()
        Me.btdelete = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnshow = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtdepoto = New System.Windows.Forms.DateTimePicker()
        Me.dtdepfrom = New System.Windows.Forms.DateTimePicker()
        Me.gvwithdrw = New System.Windows.Forms.DataGridView()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.del = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.panel_fd = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_tds = New System.Windows.Forms.TextBox()
        Me.txt_tot = New System.Windows.Forms.TextBox()
        Me.txt_int = New System.Windows.Forms.TextBox()
        Me.txt_principal = New System.Windows.Forms.TextBox()
        Me.txt_fd_no = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.grid_fd = New System.Windows.Forms.DataGridView()
        Me.sl_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ac_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.t_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maturity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panel_descri = New System.Windows.Forms.Panel()
        Me.panel_btn_sb = New System.Windows.Forms.Panel()
        Me.panel_btn_fd = New System.Windows.Forms.Panel()
        Me.btn_renew_interest = New System.Windows.Forms.Button()
        Me.btn_renew = New System.Windows.Forms.Button()
        Me.btn_withdraw = New System.Windows.Forms.Button()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.panel_sb.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.gvwithdrw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_fd.SuspendLayout()
        CType(Me.grid_fd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_descri.SuspendLayout()
        Me.panel_btn_sb.SuspendLayout()
        Me.panel_btn_fd.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(504, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(295, 38)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Bank Withdrawals"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Location = New System.Drawing.Point(17, 30)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1413, 57)
        Me.Panel5.TabIndex = 24
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.dtwithdraw)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cbbank)
        Me.Panel1.Location = New System.Drawing.Point(17, 92)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(731, 82)
        Me.Panel1.TabIndex = 25
        '
        'dtwithdraw
        '
        Me.dtwithdraw.CustomFormat = "dd-MM-yyyy"
        Me.dtwithdraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtwithdraw.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtwithdraw.Location = New System.Drawing.Point(494, 15)
        Me.dtwithdraw.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtwithdraw.Name = "dtwithdraw"
        Me.dtwithdraw.Size = New System.Drawing.Size(169, 32)
        Me.dtwithdraw.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(19, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 29)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Bank"
        '
        'cbbank
        '
        Me.cbbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbbank.FormattingEnabled = True
        Me.cbbank.Location = New System.Drawing.Point(114, 12)
        Me.cbbank.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbbank.Name = "cbbank"
        Me.cbbank.Size = New System.Drawing.Size(364, 34)
        Me.cbbank.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.rbrec)
        Me.Panel2.Controls.Add(Me.rbsavings)
        Me.Panel2.Controls.Add(Me.rbfixed)
        Me.Panel2.Controls.Add(Me.tbtid)
        Me.Panel2.Location = New System.Drawing.Point(17, 184)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(731, 70)
        Me.Panel2.TabIndex = 26
        '
        'rbrec
        '
        Me.rbrec.AutoSize = True
        Me.rbrec.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbrec.Location = New System.Drawing.Point(406, 19)
        Me.rbrec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbrec.Name = "rbrec"
        Me.rbrec.Size = New System.Drawing.Size(140, 30)
        Me.rbrec.TabIndex = 2
        Me.rbrec.Text = "Recurring"
        Me.rbrec.UseVisualStyleBackColor = True
        '
        'rbsavings
        '
        Me.rbsavings.AutoSize = True
        Me.rbsavings.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbsavings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbsavings.Location = New System.Drawing.Point(20, 19)
        Me.rbsavings.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbsavings.Name = "rbsavings"
        Me.rbsavings.Size = New System.Drawing.Size(208, 30)
        Me.rbsavings.TabIndex = 0
        Me.rbsavings.Text = "Current/Savings"
        Me.rbsavings.UseVisualStyleBackColor = True
        '
        'rbfixed
        '
        Me.rbfixed.AutoSize = True
        Me.rbfixed.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbfixed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbfixed.Location = New System.Drawing.Point(269, 19)
        Me.rbfixed.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbfixed.Name = "rbfixed"
        Me.rbfixed.Size = New System.Drawing.Size(95, 30)
        Me.rbfixed.TabIndex = 1
        Me.rbfixed.Text = "Fixed"
        Me.rbfixed.UseVisualStyleBackColor = True
        '
        'tbtid
        '
        Me.tbtid.Location = New System.Drawing.Point(598, 19)
        Me.tbtid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbtid.Name = "tbtid"
        Me.tbtid.Size = New System.Drawing.Size(112, 26)
        Me.tbtid.TabIndex = 34
        Me.tbtid.Visible = False
        '
        'tbamount
        '
        Me.tbamount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbamount.Location = New System.Drawing.Point(269, 248)
        Me.tbamount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbamount.Name = "tbamount"
        Me.tbamount.Size = New System.Drawing.Size(181, 32)
        Me.tbamount.TabIndex = 27
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(148, 248)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 26)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Amount"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 26)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Description"
        '
        'tbdescri
        '
        Me.tbdescri.Location = New System.Drawing.Point(6, 46)
        Me.tbdescri.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbdescri.Multiline = True
        Me.tbdescri.Name = "tbdescri"
        Me.tbdescri.Size = New System.Drawing.Size(720, 69)
        Me.tbdescri.TabIndex = 29
        '
        'panel_sb
        '
        Me.panel_sb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_sb.Controls.Add(Me.Label6)
        Me.panel_sb.Controls.Add(Me.txt_chk_no)
        Me.panel_sb.Controls.Add(Me.tbamount)
        Me.panel_sb.Controls.Add(Me.Label3)
        Me.panel_sb.Enabled = False
        Me.panel_sb.Location = New System.Drawing.Point(17, 260)
        Me.panel_sb.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panel_sb.Name = "panel_sb"
        Me.panel_sb.Size = New System.Drawing.Size(732, 574)
        Me.panel_sb.TabIndex = 31
        Me.panel_sb.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(114, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 26)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Cheque No."
        '
        'txt_chk_no
        '
        Me.txt_chk_no.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_chk_no.Location = New System.Drawing.Point(269, 111)
        Me.txt_chk_no.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_chk_no.Name = "txt_chk_no"
        Me.txt_chk_no.Size = New System.Drawing.Size(181, 32)
        Me.txt_chk_no.TabIndex = 35
        '
        'btsave
        '
        Me.btsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btsave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btsave.Location = New System.Drawing.Point(6, 2)
        Me.btsave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btsave.Name = "btsave"
        Me.btsave.Size = New System.Drawing.Size(162, 69)
        Me.btsave.TabIndex = 31
        Me.btsave.Text = "SAVE"
        Me.btsave.UseVisualStyleBackColor = True
        '
        'btclear
        '
        Me.btclear.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btclear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btclear.Location = New System.Drawing.Point(520, 2)
        Me.btclear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btclear.Name = "btclear"
        Me.btclear.Size = New System.Drawing.Size(162, 69)
        Me.btclear.TabIndex = 33
        Me.btclear.Text = "CLEAR"
        Me.btclear.UseVisualStyleBackColor = True
        '
        'btdelete
        '
        Me.btdelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btdelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btdelete.Location = New System.Drawing.Point(255, 5)
        Me.btdelete.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btdelete.Name = "btdelete"
        Me.btdelete.Size = New System.Drawing.Size(162, 69)
        Me.btdelete.TabIndex = 32
        Me.btdelete.Text = "DELETE"
        Me.btdelete.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.btnshow)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.dtdepoto)
        Me.Panel4.Controls.Add(Me.dtdepfrom)
        Me.Panel4.Location = New System.Drawing.Point(771, 94)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(659, 82)
        Me.Panel4.TabIndex = 32
        '
        'btnshow
        '
        Me.btnshow.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnshow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnshow.Location = New System.Drawing.Point(440, 11)
        Me.btnshow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnshow.Name = "btnshow"
        Me.btnshow.Size = New System.Drawing.Size(116, 54)
        Me.btnshow.TabIndex = 9
        Me.btnshow.Text = "SHOW"
        Me.btnshow.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(192, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 29)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "TO"
        '
        'dtdepoto
        '
        Me.dtdepoto.CustomFormat = "dd-MM-yyyy"
        Me.dtdepoto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtdepoto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtdepoto.Location = New System.Drawing.Point(256, 19)
        Me.dtdepoto.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtdepoto.Name = "dtdepoto"
        Me.dtdepoto.Size = New System.Drawing.Size(169, 35)
        Me.dtdepoto.TabIndex = 7
        '
        'dtdepfrom
        '
        Me.dtdepfrom.CustomFormat = "dd-MM-yyyy"
        Me.dtdepfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtdepfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtdepfrom.Location = New System.Drawing.Point(17, 19)
        Me.dtdepfrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtdepfrom.Name = "dtdepfrom"
        Me.dtdepfrom.Size = New System.Drawing.Size(169, 35)
        Me.dtdepfrom.TabIndex = 6
        '
        'gvwithdrw
        '
        Me.gvwithdrw.AllowUserToAddRows = False
        Me.gvwithdrw.BackgroundColor = System.Drawing.Color.White
        Me.gvwithdrw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvwithdrw.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.tid, Me.amount, Me.type, Me.bank, Me.del})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvwithdrw.DefaultCellStyle = DataGridViewCellStyle4
        Me.gvwithdrw.Location = New System.Drawing.Point(771, 181)
        Me.gvwithdrw.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gvwithdrw.Name = "gvwithdrw"
        Me.gvwithdrw.RowHeadersWidth = 62
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.gvwithdrw.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvwithdrw.RowTemplate.Height = 24
        Me.gvwithdrw.Size = New System.Drawing.Size(659, 861)
        Me.gvwithdrw.TabIndex = 33
        '
        'sl
        '
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sl.DefaultCellStyle = DataGridViewCellStyle2
        Me.sl.HeaderText = "Sl"
        Me.sl.MinimumWidth = 8
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Width = 30
        '
        'tid
        '
        Me.tid.HeaderText = "tid"
        Me.tid.MinimumWidth = 8
        Me.tid.Name = "tid"
        Me.tid.ReadOnly = True
        Me.tid.Visible = False
        Me.tid.Width = 150
        '
        'amount
        '
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.amount.DefaultCellStyle = DataGridViewCellStyle3
        Me.amount.HeaderText = "Amount"
        Me.amount.MinimumWidth = 8
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        Me.amount.Width = 150
        '
        'type
        '
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.type.DefaultCellStyle = DataGridViewCellStyle8
        Me.type.HeaderText = "Type"
        Me.type.MinimumWidth = 8
        Me.type.Name = "type"
        Me.type.ReadOnly = True
        Me.type.Width = 50
        '
        'bank
        '
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.bank.DefaultCellStyle = DataGridViewCellStyle5
        Me.bank.HeaderText = "Bank"
        Me.bank.MinimumWidth = 8
        Me.bank.Name = "bank"
        Me.bank.ReadOnly = True
        Me.bank.Width = 150
        '
        'del
        '
        Me.del.HeaderText = ""
        Me.del.MinimumWidth = 8
        Me.del.Name = "del"
        Me.del.ReadOnly = True
        Me.del.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.del.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.del.Width = 70
        '
        'panel_fd
        '
        Me.panel_fd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_fd.Controls.Add(Me.Label11)
        Me.panel_fd.Controls.Add(Me.txt_tds)
        Me.panel_fd.Controls.Add(Me.txt_tot)
        Me.panel_fd.Controls.Add(Me.txt_int)
        Me.panel_fd.Controls.Add(Me.txt_principal)
        Me.panel_fd.Controls.Add(Me.txt_fd_no)
        Me.panel_fd.Controls.Add(Me.Label10)
        Me.panel_fd.Controls.Add(Me.Label9)
        Me.panel_fd.Controls.Add(Me.Label8)
        Me.panel_fd.Controls.Add(Me.Label7)
        Me.panel_fd.Controls.Add(Me.grid_fd)
        Me.panel_fd.Enabled = False
        Me.panel_fd.Location = New System.Drawing.Point(18, 258)
        Me.panel_fd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panel_fd.Name = "panel_fd"
        Me.panel_fd.Size = New System.Drawing.Size(731, 704)
        Me.panel_fd.TabIndex = 36
        Me.panel_fd.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(484, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 29)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "TDS"
        '
        'txt_tds
        '
        Me.txt_tds.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tds.Location = New System.Drawing.Point(489, 49)
        Me.txt_tds.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_tds.Name = "txt_tds"
        Me.txt_tds.Size = New System.Drawing.Size(105, 35)
        Me.txt_tds.TabIndex = 9
        '
        'txt_tot
        '
        Me.txt_tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tot.Location = New System.Drawing.Point(601, 49)
        Me.txt_tot.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_tot.Name = "txt_tot"
        Me.txt_tot.Size = New System.Drawing.Size(122, 35)
        Me.txt_tot.TabIndex = 8
        '
        'txt_int
        '
        Me.txt_int.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_int.Location = New System.Drawing.Point(376, 49)
        Me.txt_int.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_int.Name = "txt_int"
        Me.txt_int.Size = New System.Drawing.Size(105, 35)
        Me.txt_int.TabIndex = 7
        '
        'txt_principal
        '
        Me.txt_principal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_principal.Location = New System.Drawing.Point(213, 49)
        Me.txt_principal.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_principal.Name = "txt_principal"
        Me.txt_principal.ReadOnly = True
        Me.txt_principal.Size = New System.Drawing.Size(159, 35)
        Me.txt_principal.TabIndex = 6
        '
        'txt_fd_no
        '
        Me.txt_fd_no.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_fd_no.Location = New System.Drawing.Point(4, 49)
        Me.txt_fd_no.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_fd_no.Name = "txt_fd_no"
        Me.txt_fd_no.ReadOnly = True
        Me.txt_fd_no.Size = New System.Drawing.Size(201, 35)
        Me.txt_fd_no.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(586, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 29)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Total"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(369, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 29)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Interest"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(214, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 29)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Principal"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(1, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 29)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Account No."
        '
        'grid_fd
        '
        Me.grid_fd.AllowUserToAddRows = False
        Me.grid_fd.BackgroundColor = System.Drawing.Color.White
        Me.grid_fd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_fd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl_no, Me.ac_no, Me.amt, Me.t_id, Me.maturity})
        Me.grid_fd.Location = New System.Drawing.Point(3, 106)
        Me.grid_fd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grid_fd.Name = "grid_fd"
        Me.grid_fd.RowHeadersWidth = 62
        Me.grid_fd.RowTemplate.Height = 24
        Me.grid_fd.Size = New System.Drawing.Size(722, 592)
        Me.grid_fd.TabIndex = 0
        '
        'sl_no
        '
        Me.sl_no.HeaderText = "Sl"
        Me.sl_no.MinimumWidth = 8
        Me.sl_no.Name = "sl_no"
        Me.sl_no.ReadOnly = True
        Me.sl_no.Width = 50
        '
        'ac_no
        '
        Me.ac_no.HeaderText = "Accout No."
        Me.ac_no.MinimumWidth = 8
        Me.ac_no.Name = "ac_no"
        Me.ac_no.ReadOnly = True
        Me.ac_no.Width = 150
        '
        'amt
        '
        Me.amt.HeaderText = "Amount"
        Me.amt.MinimumWidth = 8
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        Me.amt.Width = 150
        '
        't_id
        '
        Me.t_id.HeaderText = "t_id"
        Me.t_id.MinimumWidth = 8
        Me.t_id.Name = "t_id"
        Me.t_id.ReadOnly = True
        Me.t_id.Visible = False
        Me.t_id.Width = 150
        '
        'maturity
        '
        Me.maturity.HeaderText = "Maturity"
        Me.maturity.MinimumWidth = 8
        Me.maturity.Name = "maturity"
        Me.maturity.ReadOnly = True
        Me.maturity.Width = 150
        '
        'panel_descri
        '
        Me.panel_descri.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_descri.Controls.Add(Me.tbdescri)
        Me.panel_descri.Controls.Add(Me.Label4)
        Me.panel_descri.Location = New System.Drawing.Point(756, 756)
        Me.panel_descri.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panel_descri.Name = "panel_descri"
        Me.panel_descri.Size = New System.Drawing.Size(731, 121)
        Me.panel_descri.TabIndex = 35
        '
        'panel_btn_sb
        '
        Me.panel_btn_sb.Controls.Add(Me.btsave)
        Me.panel_btn_sb.Controls.Add(Me.btdelete)
        Me.panel_btn_sb.Controls.Add(Me.btclear)
        Me.panel_btn_sb.Location = New System.Drawing.Point(17, 970)
        Me.panel_btn_sb.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panel_btn_sb.Name = "panel_btn_sb"
        Me.panel_btn_sb.Size = New System.Drawing.Size(730, 98)
        Me.panel_btn_sb.TabIndex = 37
        Me.panel_btn_sb.Visible = False
        '
        'panel_btn_fd
        '
        Me.panel_btn_fd.Controls.Add(Me.btn_renew_interest)
        Me.panel_btn_fd.Controls.Add(Me.btn_renew)
        Me.panel_btn_fd.Controls.Add(Me.btn_withdraw)
        Me.panel_btn_fd.Location = New System.Drawing.Point(778, 931)
        Me.panel_btn_fd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.panel_btn_fd.Name = "panel_btn_fd"
        Me.panel_btn_fd.Size = New System.Drawing.Size(732, 112)
        Me.panel_btn_fd.TabIndex = 38
        '
        'btn_renew_interest
        '
        Me.btn_renew_interest.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_renew_interest.Location = New System.Drawing.Point(151, 5)
        Me.btn_renew_interest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_renew_interest.Name = "btn_renew_interest"
        Me.btn_renew_interest.Size = New System.Drawing.Size(253, 71)
        Me.btn_renew_interest.TabIndex = 2
        Me.btn_renew_interest.Text = "Renew with Interest"
        Me.btn_renew_interest.UseVisualStyleBackColor = True
        '
        'btn_renew
        '
        Me.btn_renew.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_renew.Location = New System.Drawing.Point(411, 4)
        Me.btn_renew.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_renew.Name = "btn_renew"
        Me.btn_renew.Size = New System.Drawing.Size(313, 70)
        Me.btn_renew.TabIndex = 1
        Me.btn_renew.Text = "Renew without  Interest"
        Me.btn_renew.UseVisualStyleBackColor = True
        '
        'btn_withdraw
        '
        Me.btn_withdraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_withdraw.Location = New System.Drawing.Point(11, 5)
        Me.btn_withdraw.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_withdraw.Name = "btn_withdraw"
        Me.btn_withdraw.Size = New System.Drawing.Size(134, 71)
        Me.btn_withdraw.TabIndex = 0
        Me.btn_withdraw.Text = "Withdraw"
        Me.btn_withdraw.UseVisualStyleBackColor = True
        '
        'bank_withdraw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1558, 1085)
        Me.ControlBox = False
        Me.Controls.Add(Me.panel_descri)
        Me.Controls.Add(Me.panel_btn_fd)
        Me.Controls.Add(Me.panel_btn_sb)
        Me.Controls.Add(Me.panel_fd)
        Me.Controls.Add(Me.gvwithdrw)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.panel_sb)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "bank_withdraw"
        Me.Text = "bank_withdraw"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.panel_sb.ResumeLayout(False)
        Me.panel_sb.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.gvwithdrw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_fd.ResumeLayout(False)
        Me.panel_fd.PerformLayout()
        CType(Me.grid_fd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_descri.ResumeLayout(False)
        Me.panel_descri.PerformLayout()
        Me.panel_btn_sb.ResumeLayout(False)
        Me.panel_btn_fd.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents dtwithdraw As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents cbbank As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents rbrec As RadioButton
    Friend WithEvents rbsavings As RadioButton
    Friend WithEvents rbfixed As RadioButton
    Friend WithEvents tbamount As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents tbdescri As TextBox
    Friend WithEvents panel_sb As Panel
    Friend WithEvents btsave As Button
    Friend WithEvents btclear As Button
    Friend WithEvents btdelete As Button
    Friend WithEvents tbtid As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnshow As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents dtdepoto As DateTimePicker
    Friend WithEvents dtdepfrom As DateTimePicker
    Friend WithEvents gvwithdrw As DataGridView
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_chk_no As TextBox
    Friend WithEvents panel_fd As Panel
    Friend WithEvents txt_tot As TextBox
    Friend WithEvents txt_int As TextBox
    Friend WithEvents txt_principal As TextBox
    Friend WithEvents txt_fd_no As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents grid_fd As DataGridView
    Friend WithEvents panel_descri As Panel
    Friend WithEvents sl_no As DataGridViewTextBoxColumn
    Friend WithEvents ac_no As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents t_id As DataGridViewTextBoxColumn
    Friend WithEvents maturity As DataGridViewTextBoxColumn
    Friend WithEvents panel_btn_sb As Panel
    Friend WithEvents panel_btn_fd As Panel
    Friend WithEvents btn_renew_interest As Button
    Friend WithEvents btn_renew As Button
    Friend WithEvents btn_withdraw As Button
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents tid As DataGridViewTextBoxColumn
    Friend WithEvents amount As DataGridViewTextBoxColumn
    Friend WithEvents type As DataGridViewTextBoxColumn
    Friend WithEvents bank As DataGridViewTextBoxColumn
    Friend WithEvents del As DataGridViewButtonColumn
    Friend WithEvents Label11 As Label
    Friend WithEvents txt_tds As TextBox
End Class
