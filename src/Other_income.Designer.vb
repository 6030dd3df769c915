<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Other_income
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Other_income))
        Me.cbincome = New System.Windows.Forms.ComboBox()
        Me.dtincome = New System.Windows.Forms.DateTimePicker()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.lblitem = New System.Windows.Forms.Label()
        Me.rbcash = New System.Windows.Forms.RadioButton()
        Me.rbbank = New System.Windows.Forms.RadioButton()
        Me.rbcard = New System.Windows.Forms.RadioButton()
        Me.rbonline = New System.Windows.Forms.RadioButton()
        Me.rbupi = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbcheque = New System.Windows.Forms.RadioButton()
        Me.lblname = New System.Windows.Forms.Label()
        Me.tbname = New System.Windows.Forms.TextBox()
        Me.tbamt = New System.Windows.Forms.TextBox()
        Me.lblamt = New System.Windows.Forms.Label()
        Me.lblx = New System.Windows.Forms.Label()
        Me.tbtype = New System.Windows.Forms.TextBox()
        Me.cbbank = New System.Windows.Forms.ComboBox()
        Me.lbbank = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmb_payee = New System.Windows.Forms.ComboBox()
        Me.btn_payee = New System.Windows.Forms.Button()
        Me.btnprnt = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblrpt = New System.Windows.Forms.Label()
        Me.lbltid = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbmainac = New System.Windows.Forms.ComboBox()
        Me.btnclear = New System.Windows.Forms.Button()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbdescri = New System.Windows.Forms.TextBox()
        Me.gridOtherIncome = New System.Windows.Forms.DataGridView()
        Me.dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rpt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ent_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtfrom = New System.Windows.Forms.DateTimePicker()
        Me.dtto = New System.Windows.Forms.DateTimePicker()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.gridOtherIncome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbincome
        '
        Me.cbincome.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbincome.FormattingEnabled = True
        Me.cbincome.Location = New System.Drawing.Point(15, 232)
        Me.cbincome.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbincome.Name = "cbincome"
        Me.cbincome.Size = New System.Drawing.Size(302, 34)
        Me.cbincome.TabIndex = 4
        '
        'dtincome
        '
        Me.dtincome.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtincome.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtincome.CustomFormat = "dd-MM-yyyy"
        Me.dtincome.Location = New System.Drawing.Point(120, 125)
        Me.dtincome.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtincome.Name = "dtincome"
        Me.dtincome.Size = New System.Drawing.Size(169, 32)
        Me.dtincome.TabIndex = 1
        '
        'lbldate
        '
        Me.lbldate.AutoSize = True
        Me.lbldate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldate.Location = New System.Drawing.Point(21, 129)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(58, 26)
        Me.lbldate.TabIndex = 30
        Me.lbldate.Text = "Date"
        '
        'lblitem
        '
        Me.lblitem.AutoSize = True
        Me.lblitem.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblitem.Location = New System.Drawing.Point(24, 358)
        Me.lblitem.Name = "lblitem"
        Me.lblitem.Size = New System.Drawing.Size(59, 26)
        Me.lblitem.TabIndex = 25
        Me.lblitem.Text = "Type"
        '
        'rbcash
        '
        Me.rbcash.Checked = True
        Me.rbcash.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcash.Location = New System.Drawing.Point(15, 11)
        Me.rbcash.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcash.Name = "rbcash"
        Me.rbcash.Size = New System.Drawing.Size(105, 35)
        Me.rbcash.TabIndex = 31
        Me.rbcash.TabStop = True
        Me.rbcash.Text = "Cash"
        Me.rbcash.UseVisualStyleBackColor = True
        '
        'rbbank
        '
        Me.rbbank.AutoSize = True
        Me.rbbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbbank.Location = New System.Drawing.Point(242, 12)
        Me.rbbank.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbbank.Name = "rbbank"
        Me.rbbank.Size = New System.Drawing.Size(91, 30)
        Me.rbbank.TabIndex = 33
        Me.rbbank.Text = "Bank"
        Me.rbbank.UseVisualStyleBackColor = True
        '
        'rbcard
        '
        Me.rbcard.AutoSize = True
        Me.rbcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcard.Location = New System.Drawing.Point(343, 12)
        Me.rbcard.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcard.Name = "rbcard"
        Me.rbcard.Size = New System.Drawing.Size(88, 30)
        Me.rbcard.TabIndex = 34
        Me.rbcard.Text = "Card"
        Me.rbcard.UseVisualStyleBackColor = True
        '
        'rbonline
        '
        Me.rbonline.AutoSize = True
        Me.rbonline.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbonline.Location = New System.Drawing.Point(444, 12)
        Me.rbonline.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbonline.Name = "rbonline"
        Me.rbonline.Size = New System.Drawing.Size(106, 30)
        Me.rbonline.TabIndex = 35
        Me.rbonline.Text = "Online"
        Me.rbonline.UseVisualStyleBackColor = True
        '
        'rbupi
        '
        Me.rbupi.AutoSize = True
        Me.rbupi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbupi.Location = New System.Drawing.Point(570, 12)
        Me.rbupi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbupi.Name = "rbupi"
        Me.rbupi.Size = New System.Drawing.Size(73, 30)
        Me.rbupi.TabIndex = 36
        Me.rbupi.Text = "Upi"
        Me.rbupi.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rbcheque)
        Me.Panel1.Controls.Add(Me.rbonline)
        Me.Panel1.Controls.Add(Me.rbbank)
        Me.Panel1.Controls.Add(Me.rbcash)
        Me.Panel1.Controls.Add(Me.rbupi)
        Me.Panel1.Controls.Add(Me.rbcard)
        Me.Panel1.Location = New System.Drawing.Point(14, 168)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(689, 70)
        Me.Panel1.TabIndex = 9
        '
        'rbcheque
        '
        Me.rbcheque.AutoSize = True
        Me.rbcheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcheque.Location = New System.Drawing.Point(111, 12)
        Me.rbcheque.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcheque.Name = "rbcheque"
        Me.rbcheque.Size = New System.Drawing.Size(119, 30)
        Me.rbcheque.TabIndex = 32
        Me.rbcheque.Text = "Cheque"
        Me.rbcheque.UseVisualStyleBackColor = True
        '
        'lblname
        '
        Me.lblname.AutoSize = True
        Me.lblname.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblname.Location = New System.Drawing.Point(26, 271)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(71, 26)
        Me.lblname.TabIndex = 26
        Me.lblname.Text = "Name"
        '
        'tbname
        '
        Me.tbname.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbname.Location = New System.Drawing.Point(15, 55)
        Me.tbname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbname.Name = "tbname"
        Me.tbname.Size = New System.Drawing.Size(302, 32)
        Me.tbname.TabIndex = 1
        '
        'tbamt
        '
        Me.tbamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbamt.Location = New System.Drawing.Point(30, 566)
        Me.tbamt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbamt.Name = "tbamt"
        Me.tbamt.Size = New System.Drawing.Size(139, 32)
        Me.tbamt.TabIndex = 5
        '
        'lblamt
        '
        Me.lblamt.AutoSize = True
        Me.lblamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblamt.Location = New System.Drawing.Point(30, 538)
        Me.lblamt.Name = "lblamt"
        Me.lblamt.Size = New System.Drawing.Size(88, 26)
        Me.lblamt.TabIndex = 14
        Me.lblamt.Text = "Amount"
        '
        'lblx
        '
        Me.lblx.AutoSize = True
        Me.lblx.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblx.Location = New System.Drawing.Point(620, 118)
        Me.lblx.Name = "lblx"
        Me.lblx.Size = New System.Drawing.Size(27, 26)
        Me.lblx.TabIndex = 15
        Me.lblx.Text = "X"
        Me.lblx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblx.Visible = False
        '
        'tbtype
        '
        Me.tbtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbtype.Location = New System.Drawing.Point(369, 146)
        Me.tbtype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbtype.Name = "tbtype"
        Me.tbtype.Size = New System.Drawing.Size(226, 32)
        Me.tbtype.TabIndex = 16
        Me.tbtype.Visible = False
        '
        'cbbank
        '
        Me.cbbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbbank.FormattingEnabled = True
        Me.cbbank.Location = New System.Drawing.Point(369, 101)
        Me.cbbank.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbbank.Name = "cbbank"
        Me.cbbank.Size = New System.Drawing.Size(226, 34)
        Me.cbbank.TabIndex = 17
        Me.cbbank.Visible = False
        '
        'lbbank
        '
        Me.lbbank.AutoSize = True
        Me.lbbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbbank.Location = New System.Drawing.Point(374, 71)
        Me.lbbank.Name = "lbbank"
        Me.lbbank.Size = New System.Drawing.Size(62, 26)
        Me.lbbank.TabIndex = 18
        Me.lbbank.Text = "Bank"
        Me.lbbank.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbbank.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmb_payee)
        Me.Panel2.Controls.Add(Me.btn_payee)
        Me.Panel2.Controls.Add(Me.btnprnt)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.lblrpt)
        Me.Panel2.Controls.Add(Me.lbltid)
        Me.Panel2.Controls.Add(Me.cbbank)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cbmainac)
        Me.Panel2.Controls.Add(Me.lbbank)
        Me.Panel2.Controls.Add(Me.tbname)
        Me.Panel2.Controls.Add(Me.tbtype)
        Me.Panel2.Controls.Add(Me.btnclear)
        Me.Panel2.Controls.Add(Me.lblx)
        Me.Panel2.Controls.Add(Me.btndelete)
        Me.Panel2.Controls.Add(Me.btnsave)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.tbdescri)
        Me.Panel2.Controls.Add(Me.cbincome)
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(14, 246)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(689, 611)
        Me.Panel2.TabIndex = 19
        '
        'cmb_payee
        '
        Me.cmb_payee.Enabled = False
        Me.cmb_payee.FormattingEnabled = True
        Me.cmb_payee.Location = New System.Drawing.Point(10, 42)
        Me.cmb_payee.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmb_payee.Name = "cmb_payee"
        Me.cmb_payee.Size = New System.Drawing.Size(340, 33)
        Me.cmb_payee.TabIndex = 0
        Me.cmb_payee.Visible = False
        '
        'btn_payee
        '
        Me.btn_payee.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_payee.Location = New System.Drawing.Point(111, 2)
        Me.btn_payee.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btn_payee.Name = "btn_payee"
        Me.btn_payee.Size = New System.Drawing.Size(186, 38)
        Me.btn_payee.TabIndex = 29
        Me.btn_payee.Text = "Select From List"
        Me.btn_payee.UseVisualStyleBackColor = True
        '
        'btnprnt
        '
        Me.btnprnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprnt.Location = New System.Drawing.Point(157, 525)
        Me.btnprnt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnprnt.Name = "btnprnt"
        Me.btnprnt.Size = New System.Drawing.Size(174, 59)
        Me.btnprnt.TabIndex = 8
        Me.btnprnt.Text = "DUPLICATE"
        Me.btnprnt.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(14, 481)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(190, 29)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Last Receipt No."
        '
        'lblrpt
        '
        Me.lblrpt.AutoSize = True
        Me.lblrpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrpt.ForeColor = System.Drawing.Color.Red
        Me.lblrpt.Location = New System.Drawing.Point(212, 482)
        Me.lblrpt.Name = "lblrpt"
        Me.lblrpt.Size = New System.Drawing.Size(86, 29)
        Me.lblrpt.TabIndex = 26
        Me.lblrpt.Text = "Label4"
        Me.lblrpt.Visible = False
        '
        'lbltid
        '
        Me.lbltid.AutoSize = True
        Me.lbltid.Location = New System.Drawing.Point(621, 488)
        Me.lbltid.Name = "lbltid"
        Me.lbltid.Size = New System.Drawing.Size(26, 25)
        Me.lbltid.TabIndex = 25
        Me.lbltid.Text = "X"
        Me.lbltid.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 200)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 26)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Item"
        '
        'cbmainac
        '
        Me.cbmainac.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbmainac.FormattingEnabled = True
        Me.cbmainac.Location = New System.Drawing.Point(15, 146)
        Me.cbmainac.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbmainac.Name = "cbmainac"
        Me.cbmainac.Size = New System.Drawing.Size(302, 34)
        Me.cbmainac.TabIndex = 3
        '
        'btnclear
        '
        Me.btnclear.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclear.Location = New System.Drawing.Point(486, 525)
        Me.btnclear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnclear.Name = "btnclear"
        Me.btnclear.Size = New System.Drawing.Size(129, 59)
        Me.btnclear.TabIndex = 10
        Me.btnclear.Text = "CLEAR"
        Me.btnclear.UseVisualStyleBackColor = True
        '
        'btndelete
        '
        Me.btndelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndelete.Location = New System.Drawing.Point(344, 525)
        Me.btndelete.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(129, 59)
        Me.btndelete.TabIndex = 9
        Me.btndelete.Text = "DELETE"
        Me.btndelete.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Location = New System.Drawing.Point(15, 525)
        Me.btnsave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(129, 59)
        Me.btnsave.TabIndex = 7
        Me.btnsave.Text = "SAVE"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 362)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 26)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Description"
        '
        'tbdescri
        '
        Me.tbdescri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbdescri.Location = New System.Drawing.Point(15, 398)
        Me.tbdescri.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbdescri.Multiline = True
        Me.tbdescri.Name = "tbdescri"
        Me.tbdescri.Size = New System.Drawing.Size(608, 79)
        Me.tbdescri.TabIndex = 6
        '
        'gridOtherIncome
        '
        Me.gridOtherIncome.AllowUserToAddRows = False
        Me.gridOtherIncome.BackgroundColor = System.Drawing.Color.White
        Me.gridOtherIncome.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridOtherIncome.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dt, Me.rpt, Me.ent_name, Me.amt, Me.tid})
        Me.gridOtherIncome.Location = New System.Drawing.Point(732, 72)
        Me.gridOtherIncome.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gridOtherIncome.Name = "gridOtherIncome"
        Me.gridOtherIncome.RowHeadersWidth = 51
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridOtherIncome.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridOtherIncome.RowTemplate.Height = 24
        Me.gridOtherIncome.Size = New System.Drawing.Size(663, 682)
        Me.gridOtherIncome.TabIndex = 20
        '
        'dt
        '
        Me.dt.HeaderText = "Date"
        Me.dt.MinimumWidth = 6
        Me.dt.Name = "dt"
        Me.dt.ReadOnly = True
        Me.dt.Width = 125
        '
        'rpt
        '
        Me.rpt.HeaderText = "Receipt"
        Me.rpt.MinimumWidth = 6
        Me.rpt.Name = "rpt"
        Me.rpt.ReadOnly = True
        Me.rpt.Width = 75
        '
        'ent_name
        '
        Me.ent_name.FillWeight = 150.0!
        Me.ent_name.HeaderText = "Name"
        Me.ent_name.MinimumWidth = 6
        Me.ent_name.Name = "ent_name"
        Me.ent_name.ReadOnly = True
        Me.ent_name.Width = 125
        '
        'amt
        '
        Me.amt.HeaderText = "Amount"
        Me.amt.MinimumWidth = 6
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        Me.amt.Width = 75
        '
        'tid
        '
        Me.tid.HeaderText = "tid"
        Me.tid.MinimumWidth = 6
        Me.tid.Name = "tid"
        Me.tid.ReadOnly = True
        Me.tid.Visible = False
        Me.tid.Width = 125
        '
        'dtfrom
        '
        Me.dtfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtfrom.CustomFormat = "dd-MM-yyyy"
        Me.dtfrom.Location = New System.Drawing.Point(756, 14)
        Me.dtfrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtfrom.Name = "dtfrom"
        Me.dtfrom.Size = New System.Drawing.Size(169, 32)
        Me.dtfrom.TabIndex = 21
        '
        'dtto
        '
        Me.dtto.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtto.CustomFormat = "dd-MM-yyyy"
        Me.dtto.Location = New System.Drawing.Point(1034, 14)
        Me.dtto.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtto.Name = "dtto"
        Me.dtto.Size = New System.Drawing.Size(169, 32)
        Me.dtto.TabIndex = 22
        '
        'btnShow
        '
        Me.btnShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShow.Location = New System.Drawing.Point(1238, 14)
        Me.btnShow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(129, 39)
        Me.btnShow.TabIndex = 28
        Me.btnShow.Text = "SHOW"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(968, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 29)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "To"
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
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New System.Drawing.Point(14, 15)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1436, 87)
        Me.Panel3.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(608, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(226, 38)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Other Income"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.gridOtherIncome)
        Me.Panel4.Controls.Add(Me.btnShow)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.dtto)
        Me.Panel4.Controls.Add(Me.dtfrom)
        Me.Panel4.Location = New System.Drawing.Point(14, 111)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1436, 764)
        Me.Panel4.TabIndex = 4
        '
        'Other_income
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1493, 989)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.lblamt)
        Me.Controls.Add(Me.tbamt)
        Me.Controls.Add(Me.lblname)
        Me.Controls.Add(Me.lblitem)
        Me.Controls.Add(Me.lbldate)
        Me.Controls.Add(Me.dtincome)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Other_income"
        Me.Text = "Other_income"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.gridOtherIncome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cbincome As ComboBox
    Friend WithEvents dtincome As DateTimePicker
    Friend WithEvents lbldate As Label
    Friend WithEvents lblitem As Label
    Friend WithEvents rbcash As RadioButton
    Friend WithEvents rbbank As RadioButton
    Friend WithEvents rbcard As RadioButton
    Friend WithEvents rbonline As RadioButton
    Friend WithEvents rbupi As RadioButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblname As Label
    Friend WithEvents rbcheque As RadioButton
    Friend WithEvents tbname As TextBox
    Friend WithEvents tbamt As TextBox
    Friend WithEvents lblamt As Label
    Friend WithEvents lblx As Label
    Friend WithEvents tbtype As TextBox
    Friend WithEvents cbbank As ComboBox
    Friend WithEvents lbbank As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents tbdescri As TextBox
    Friend WithEvents btnclear As Button
    Friend WithEvents btndelete As Button
    Friend WithEvents btnsave As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents cbmainac As ComboBox
    Friend WithEvents lbltid As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblrpt As Label
    Friend WithEvents gridOtherIncome As DataGridView
    Friend WithEvents dtfrom As DateTimePicker
    Friend WithEvents dtto As DateTimePicker
    Friend WithEvents btnShow As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents btnprnt As Button
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btn_payee As Button
    Friend WithEvents cmb_payee As ComboBox
    Friend WithEvents dt As DataGridViewTextBoxColumn
    Friend WithEvents rpt As DataGridViewTextBoxColumn
    Friend WithEvents ent_name As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents tid As DataGridViewTextBoxColumn
End Class
