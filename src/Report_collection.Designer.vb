<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report_collection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Report_collection))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtcollfrom = New System.Windows.Forms.DateTimePicker()
        Me.dtcollto = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.btcoll = New System.Windows.Forms.Button()
        Me.printCashwiseDocument = New System.Drawing.Printing.PrintDocument()
        Me.printCashwiseDialog = New System.Windows.Forms.PrintPreviewDialog()
        Me.btnhundi = New System.Windows.Forms.Button()
        Me.lblcash = New System.Windows.Forms.Label()
        Me.cbcashier = New System.Windows.Forms.ComboBox()
        Me.btshow = New System.Windows.Forms.Button()
        Me.gvhundi = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.hundi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnldis = New System.Windows.Forms.Panel()
        Me.prntHundiDoc = New System.Drawing.Printing.PrintDocument()
        Me.prntHundiDilog = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.btn_income = New System.Windows.Forms.Button()
        Me.btn_donation = New System.Windows.Forms.Button()
        Me.btnAll = New System.Windows.Forms.Button()
        Me.chk_elnemex = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.gvhundi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnldis.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(262, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(265, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Collection Reports"
        '
        'dtcollfrom
        '
        Me.dtcollfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtcollfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtcollfrom.Location = New System.Drawing.Point(144, 135)
        Me.dtcollfrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtcollfrom.Name = "dtcollfrom"
        Me.dtcollfrom.Size = New System.Drawing.Size(211, 35)
        Me.dtcollfrom.TabIndex = 1
        '
        'dtcollto
        '
        Me.dtcollto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtcollto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtcollto.Location = New System.Drawing.Point(494, 135)
        Me.dtcollto.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtcollto.Name = "dtcollto"
        Me.dtcollto.Size = New System.Drawing.Size(190, 35)
        Me.dtcollto.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(382, 135)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 29)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "To"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(35, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 29)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "From"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(21, 89)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(690, 124)
        Me.Panel1.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(28, 478)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(213, 62)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "From Offerings"
        Me.Button1.UseVisualStyleBackColor = True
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
        'btcoll
        '
        Me.btcoll.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btcoll.Location = New System.Drawing.Point(264, 478)
        Me.btcoll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btcoll.Name = "btcoll"
        Me.btcoll.Size = New System.Drawing.Size(199, 62)
        Me.btcoll.TabIndex = 7
        Me.btcoll.Text = "Cashier Wise"
        Me.btcoll.UseVisualStyleBackColor = True
        '
        'printCashwiseDialog
        '
        Me.printCashwiseDialog.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.printCashwiseDialog.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.printCashwiseDialog.ClientSize = New System.Drawing.Size(400, 300)
        Me.printCashwiseDialog.Enabled = True
        Me.printCashwiseDialog.Icon = CType(resources.GetObject("printCashwiseDialog.Icon"), System.Drawing.Icon)
        Me.printCashwiseDialog.Name = "printCashwiseDialog"
        Me.printCashwiseDialog.Visible = False
        '
        'btnhundi
        '
        Me.btnhundi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnhundi.Location = New System.Drawing.Point(518, 478)
        Me.btnhundi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnhundi.Name = "btnhundi"
        Me.btnhundi.Size = New System.Drawing.Size(194, 62)
        Me.btnhundi.TabIndex = 12
        Me.btnhundi.Text = "Hundika"
        Me.btnhundi.UseVisualStyleBackColor = True
        '
        'lblcash
        '
        Me.lblcash.AutoSize = True
        Me.lblcash.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcash.Location = New System.Drawing.Point(22, 22)
        Me.lblcash.Name = "lblcash"
        Me.lblcash.Size = New System.Drawing.Size(168, 26)
        Me.lblcash.TabIndex = 9
        Me.lblcash.Text = "Select Cashier"
        Me.lblcash.Visible = False
        '
        'cbcashier
        '
        Me.cbcashier.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbcashier.FormattingEnabled = True
        Me.cbcashier.Location = New System.Drawing.Point(210, 22)
        Me.cbcashier.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbcashier.Name = "cbcashier"
        Me.cbcashier.Size = New System.Drawing.Size(363, 37)
        Me.cbcashier.TabIndex = 8
        Me.cbcashier.Visible = False
        '
        'btshow
        '
        Me.btshow.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btshow.Location = New System.Drawing.Point(273, 759)
        Me.btshow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btshow.Name = "btshow"
        Me.btshow.Size = New System.Drawing.Size(108, 49)
        Me.btshow.TabIndex = 10
        Me.btshow.Text = "Show"
        Me.btshow.UseVisualStyleBackColor = True
        Me.btshow.Visible = False
        '
        'gvhundi
        '
        Me.gvhundi.AllowUserToAddRows = False
        Me.gvhundi.BackgroundColor = System.Drawing.Color.White
        Me.gvhundi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvhundi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.hundi, Me.dt, Me.amt, Me.tid})
        Me.gvhundi.GridColor = System.Drawing.SystemColors.Control
        Me.gvhundi.Location = New System.Drawing.Point(27, 69)
        Me.gvhundi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gvhundi.Name = "gvhundi"
        Me.gvhundi.RowHeadersWidth = 51
        Me.gvhundi.RowTemplate.Height = 24
        Me.gvhundi.Size = New System.Drawing.Size(227, 96)
        Me.gvhundi.TabIndex = 11
        Me.gvhundi.Visible = False
        '
        'id
        '
        Me.id.HeaderText = ""
        Me.id.MinimumWidth = 6
        Me.id.Name = "id"
        Me.id.Width = 50
        '
        'hundi
        '
        Me.hundi.HeaderText = "Hundika"
        Me.hundi.MinimumWidth = 6
        Me.hundi.Name = "hundi"
        Me.hundi.ReadOnly = True
        Me.hundi.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.hundi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.hundi.Width = 120
        '
        'dt
        '
        Me.dt.HeaderText = "Date"
        Me.dt.MinimumWidth = 6
        Me.dt.Name = "dt"
        Me.dt.ReadOnly = True
        Me.dt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dt.Width = 80
        '
        'amt
        '
        Me.amt.HeaderText = "Amount"
        Me.amt.MinimumWidth = 6
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        Me.amt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.amt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.amt.Width = 125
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
        'pnldis
        '
        Me.pnldis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnldis.Controls.Add(Me.gvhundi)
        Me.pnldis.Controls.Add(Me.btshow)
        Me.pnldis.Controls.Add(Me.cbcashier)
        Me.pnldis.Controls.Add(Me.lblcash)
        Me.pnldis.Location = New System.Drawing.Point(730, 92)
        Me.pnldis.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnldis.Name = "pnldis"
        Me.pnldis.Size = New System.Drawing.Size(620, 824)
        Me.pnldis.TabIndex = 13
        '
        'prntHundiDilog
        '
        Me.prntHundiDilog.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.prntHundiDilog.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.prntHundiDilog.ClientSize = New System.Drawing.Size(400, 300)
        Me.prntHundiDilog.Enabled = True
        Me.prntHundiDilog.Icon = CType(resources.GetObject("prntHundiDilog.Icon"), System.Drawing.Icon)
        Me.prntHundiDilog.Name = "prntHundiDilog"
        Me.prntHundiDilog.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'btn_income
        '
        Me.btn_income.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_income.Location = New System.Drawing.Point(28, 565)
        Me.btn_income.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btn_income.Name = "btn_income"
        Me.btn_income.Size = New System.Drawing.Size(213, 62)
        Me.btn_income.TabIndex = 14
        Me.btn_income.Text = "Other Income"
        Me.btn_income.UseVisualStyleBackColor = True
        '
        'btn_donation
        '
        Me.btn_donation.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_donation.Location = New System.Drawing.Point(264, 565)
        Me.btn_donation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btn_donation.Name = "btn_donation"
        Me.btn_donation.Size = New System.Drawing.Size(213, 62)
        Me.btn_donation.TabIndex = 15
        Me.btn_donation.Text = "Donation"
        Me.btn_donation.UseVisualStyleBackColor = True
        '
        'btnAll
        '
        Me.btnAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAll.Location = New System.Drawing.Point(518, 565)
        Me.btnAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnAll.Name = "btnAll"
        Me.btnAll.Size = New System.Drawing.Size(194, 62)
        Me.btnAll.TabIndex = 16
        Me.btnAll.Text = "All"
        Me.btnAll.UseVisualStyleBackColor = True
        '
        'chk_elnemex
        '
        Me.chk_elnemex.AutoSize = True
        Me.chk_elnemex.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_elnemex.Location = New System.Drawing.Point(21, 275)
        Me.chk_elnemex.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chk_elnemex.Name = "chk_elnemex"
        Me.chk_elnemex.Size = New System.Drawing.Size(237, 33)
        Me.chk_elnemex.TabIndex = 17
        Me.chk_elnemex.Text = "ആരതി റിപ്പോർട്ട്"
        Me.chk_elnemex.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(28, 651)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(336, 62)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "Offerings Receipt Wise"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(370, 651)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(341, 62)
        Me.Button3.TabIndex = 19
        Me.Button3.Text = "Deleted Offerings"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(28, 722)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(336, 62)
        Me.Button4.TabIndex = 20
        Me.Button4.Text = "Group Wise  Collection"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Report_collection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1480, 985)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.chk_elnemex)
        Me.Controls.Add(Me.btnAll)
        Me.Controls.Add(Me.btn_donation)
        Me.Controls.Add(Me.btn_income)
        Me.Controls.Add(Me.btnhundi)
        Me.Controls.Add(Me.btcoll)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtcollto)
        Me.Controls.Add(Me.dtcollfrom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnldis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Report_collection"
        Me.Text = "Report_collection"
        CType(Me.gvhundi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnldis.ResumeLayout(False)
        Me.pnldis.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents dtcollfrom As DateTimePicker
    Friend WithEvents dtcollto As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents btcoll As Button
    Friend WithEvents printCashwiseDocument As Printing.PrintDocument
    Friend WithEvents printCashwiseDialog As PrintPreviewDialog
    Friend WithEvents btnhundi As Button
    Friend WithEvents lblcash As Label
    Friend WithEvents cbcashier As ComboBox
    Friend WithEvents btshow As Button
    Friend WithEvents gvhundi As DataGridView
    Friend WithEvents pnldis As Panel
    Friend WithEvents prntHundiDoc As Printing.PrintDocument
    Friend WithEvents prntHundiDilog As PrintPreviewDialog
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents btn_income As Button
    Friend WithEvents btn_donation As Button
    Friend WithEvents btnAll As Button
    Friend WithEvents chk_elnemex As CheckBox
    Friend WithEvents id As DataGridViewCheckBoxColumn
    Friend WithEvents hundi As DataGridViewTextBoxColumn
    Friend WithEvents dt As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents tid As DataGridViewTextBoxColumn
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker

    Private dis As Double
    Private tot As Double
    Private half As Integer
    Private vtot As Integer
    Private cashtot As Double
    Private banktot As Double
    Private chequetot As Double
    Private cashier As Integer
End Class
