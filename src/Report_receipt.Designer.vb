<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report_receipt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Report_receipt))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panel_main = New System.Windows.Forms.Panel()
        Me.grid_purp = New System.Windows.Forms.DataGridView()
        Me.sl_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.purpose = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.purp_amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.det = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btn_purpose = New System.Windows.Forms.Button()
        Me.btn_bookwise = New System.Windows.Forms.Button()
        Me.lbl_tot = New System.Windows.Forms.Label()
        Me.grid_entitywise = New System.Windows.Forms.DataGridView()
        Me.ent_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.t_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.t_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.book_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.book_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ent_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.addrss = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.detail = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btn_coll = New System.Windows.Forms.Button()
        Me.btn_rpt_holders = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dt_to = New System.Windows.Forms.DateTimePicker()
        Me.dt_from = New System.Windows.Forms.DateTimePicker()
        Me.lbl_date = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.panel_main.SuspendLayout()
        CType(Me.grid_purp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_entitywise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(135, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(464, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "External Receipt Collection Reports"
        '
        'panel_main
        '
        Me.panel_main.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_main.Controls.Add(Me.Button1)
        Me.panel_main.Controls.Add(Me.grid_purp)
        Me.panel_main.Controls.Add(Me.btn_purpose)
        Me.panel_main.Controls.Add(Me.btn_bookwise)
        Me.panel_main.Controls.Add(Me.lbl_tot)
        Me.panel_main.Controls.Add(Me.grid_entitywise)
        Me.panel_main.Controls.Add(Me.btn_coll)
        Me.panel_main.Controls.Add(Me.btn_rpt_holders)
        Me.panel_main.Controls.Add(Me.Label2)
        Me.panel_main.Controls.Add(Me.dt_to)
        Me.panel_main.Controls.Add(Me.dt_from)
        Me.panel_main.Controls.Add(Me.lbl_date)
        Me.panel_main.Location = New System.Drawing.Point(61, 98)
        Me.panel_main.Name = "panel_main"
        Me.panel_main.Size = New System.Drawing.Size(1246, 633)
        Me.panel_main.TabIndex = 1
        '
        'grid_purp
        '
        Me.grid_purp.AllowUserToAddRows = False
        Me.grid_purp.BackgroundColor = System.Drawing.Color.White
        Me.grid_purp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_purp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl_no, Me.purpose, Me.purp_amt, Me.det})
        Me.grid_purp.Location = New System.Drawing.Point(368, 55)
        Me.grid_purp.Name = "grid_purp"
        Me.grid_purp.RowTemplate.Height = 24
        Me.grid_purp.Size = New System.Drawing.Size(788, 491)
        Me.grid_purp.TabIndex = 10
        Me.grid_purp.Visible = False
        '
        'sl_no
        '
        Me.sl_no.HeaderText = "SL No."
        Me.sl_no.Name = "sl_no"
        Me.sl_no.ReadOnly = True
        Me.sl_no.Width = 50
        '
        'purpose
        '
        Me.purpose.HeaderText = "Purpose"
        Me.purpose.Name = "purpose"
        Me.purpose.ReadOnly = True
        Me.purpose.Width = 300
        '
        'purp_amt
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.purp_amt.DefaultCellStyle = DataGridViewCellStyle1
        Me.purp_amt.HeaderText = "Amount"
        Me.purp_amt.Name = "purp_amt"
        Me.purp_amt.ReadOnly = True
        Me.purp_amt.Width = 70
        '
        'det
        '
        Me.det.HeaderText = ""
        Me.det.Name = "det"
        Me.det.ReadOnly = True
        '
        'btn_purpose
        '
        Me.btn_purpose.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_purpose.Location = New System.Drawing.Point(17, 318)
        Me.btn_purpose.Name = "btn_purpose"
        Me.btn_purpose.Size = New System.Drawing.Size(333, 43)
        Me.btn_purpose.TabIndex = 9
        Me.btn_purpose.Text = "Purposewise Collection"
        Me.btn_purpose.UseVisualStyleBackColor = True
        '
        'btn_bookwise
        '
        Me.btn_bookwise.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_bookwise.Location = New System.Drawing.Point(17, 249)
        Me.btn_bookwise.Name = "btn_bookwise"
        Me.btn_bookwise.Size = New System.Drawing.Size(333, 43)
        Me.btn_bookwise.TabIndex = 8
        Me.btn_bookwise.Text = "Bookwise Collection"
        Me.btn_bookwise.UseVisualStyleBackColor = True
        '
        'lbl_tot
        '
        Me.lbl_tot.AutoSize = True
        Me.lbl_tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_tot.Location = New System.Drawing.Point(362, 561)
        Me.lbl_tot.Name = "lbl_tot"
        Me.lbl_tot.Size = New System.Drawing.Size(79, 25)
        Me.lbl_tot.TabIndex = 7
        Me.lbl_tot.Text = "TOTAL"
        '
        'grid_entitywise
        '
        Me.grid_entitywise.AllowUserToAddRows = False
        Me.grid_entitywise.BackgroundColor = System.Drawing.Color.White
        Me.grid_entitywise.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_entitywise.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ent_id, Me.t_id, Me.t_date, Me.book_id, Me.book_no, Me.ent_name, Me.addrss, Me.amt, Me.detail})
        Me.grid_entitywise.Location = New System.Drawing.Point(367, 55)
        Me.grid_entitywise.Name = "grid_entitywise"
        Me.grid_entitywise.RowTemplate.Height = 24
        Me.grid_entitywise.Size = New System.Drawing.Size(859, 491)
        Me.grid_entitywise.TabIndex = 6
        '
        'ent_id
        '
        Me.ent_id.HeaderText = "ent_id"
        Me.ent_id.Name = "ent_id"
        Me.ent_id.ReadOnly = True
        Me.ent_id.Visible = False
        '
        't_id
        '
        Me.t_id.HeaderText = "t_id"
        Me.t_id.Name = "t_id"
        Me.t_id.Visible = False
        '
        't_date
        '
        Me.t_date.HeaderText = "Date"
        Me.t_date.Name = "t_date"
        Me.t_date.ReadOnly = True
        Me.t_date.Width = 70
        '
        'book_id
        '
        Me.book_id.HeaderText = "book_id"
        Me.book_id.Name = "book_id"
        Me.book_id.ReadOnly = True
        Me.book_id.Visible = False
        '
        'book_no
        '
        Me.book_no.HeaderText = "Book No."
        Me.book_no.Name = "book_no"
        Me.book_no.ReadOnly = True
        Me.book_no.Width = 50
        '
        'ent_name
        '
        Me.ent_name.HeaderText = "Name"
        Me.ent_name.Name = "ent_name"
        Me.ent_name.ReadOnly = True
        Me.ent_name.Width = 150
        '
        'addrss
        '
        Me.addrss.HeaderText = "Address"
        Me.addrss.Name = "addrss"
        Me.addrss.ReadOnly = True
        Me.addrss.Width = 150
        '
        'amt
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.amt.DefaultCellStyle = DataGridViewCellStyle2
        Me.amt.HeaderText = "Amount"
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        Me.amt.Width = 80
        '
        'detail
        '
        Me.detail.HeaderText = ""
        Me.detail.Name = "detail"
        Me.detail.ReadOnly = True
        Me.detail.Width = 70
        '
        'btn_coll
        '
        Me.btn_coll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_coll.Location = New System.Drawing.Point(17, 174)
        Me.btn_coll.Name = "btn_coll"
        Me.btn_coll.Size = New System.Drawing.Size(333, 43)
        Me.btn_coll.TabIndex = 5
        Me.btn_coll.Text = "Datewise Collection"
        Me.btn_coll.UseVisualStyleBackColor = True
        '
        'btn_rpt_holders
        '
        Me.btn_rpt_holders.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_rpt_holders.Location = New System.Drawing.Point(17, 109)
        Me.btn_rpt_holders.Name = "btn_rpt_holders"
        Me.btn_rpt_holders.Size = New System.Drawing.Size(333, 43)
        Me.btn_rpt_holders.TabIndex = 4
        Me.btn_rpt_holders.Text = "Receipt Book Holders"
        Me.btn_rpt_holders.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(163, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 25)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "TO"
        '
        'dt_to
        '
        Me.dt_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_to.Location = New System.Drawing.Point(210, 55)
        Me.dt_to.Name = "dt_to"
        Me.dt_to.Size = New System.Drawing.Size(140, 30)
        Me.dt_to.TabIndex = 2
        '
        'dt_from
        '
        Me.dt_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_from.Location = New System.Drawing.Point(17, 55)
        Me.dt_from.Name = "dt_from"
        Me.dt_from.Size = New System.Drawing.Size(140, 30)
        Me.dt_from.TabIndex = 1
        '
        'lbl_date
        '
        Me.lbl_date.AutoSize = True
        Me.lbl_date.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_date.Location = New System.Drawing.Point(12, 20)
        Me.lbl_date.Name = "lbl_date"
        Me.lbl_date.Size = New System.Drawing.Size(58, 25)
        Me.lbl_date.TabIndex = 0
        Me.lbl_date.Text = "Date "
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
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(17, 390)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(333, 43)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Receiptwise Collection"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Report_receipt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1344, 733)
        Me.Controls.Add(Me.panel_main)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Report_receipt"
        Me.Text = "Report_receipt"
        Me.panel_main.ResumeLayout(False)
        Me.panel_main.PerformLayout()
        CType(Me.grid_purp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_entitywise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents panel_main As Panel
    Friend WithEvents dt_from As DateTimePicker
    Friend WithEvents lbl_date As Label
    Friend WithEvents dt_to As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents btn_rpt_holders As Button
    Friend WithEvents grid_entitywise As DataGridView
    Friend WithEvents btn_coll As Button
    Friend WithEvents lbl_tot As Label
    Friend WithEvents ent_id As DataGridViewTextBoxColumn
    Friend WithEvents t_id As DataGridViewTextBoxColumn
    Friend WithEvents t_date As DataGridViewTextBoxColumn
    Friend WithEvents book_id As DataGridViewTextBoxColumn
    Friend WithEvents book_no As DataGridViewTextBoxColumn
    Friend WithEvents ent_name As DataGridViewTextBoxColumn
    Friend WithEvents addrss As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents detail As DataGridViewButtonColumn
    Friend WithEvents btn_bookwise As Button
    Friend WithEvents btn_purpose As Button
    Friend WithEvents grid_purp As DataGridView
    Friend WithEvents sl_no As DataGridViewTextBoxColumn
    Friend WithEvents purpose As DataGridViewTextBoxColumn
    Friend WithEvents purp_amt As DataGridViewTextBoxColumn
    Friend WithEvents det As DataGridViewButtonColumn
    Friend WithEvents Button1 As Button
End Class
