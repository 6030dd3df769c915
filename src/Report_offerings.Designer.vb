<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report_offerings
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Report_offerings))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtrptofferfrom = New System.Windows.Forms.DateTimePicker()
        Me.dtrptoffto = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnpack = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.grid_display = New System.Windows.Forms.DataGridView()
        Me.sl_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.divotee_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.b_month = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.star_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.f_day = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.l_day = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.t_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtphone = New System.Windows.Forms.TextBox()
        Me.btnsearch = New System.Windows.Forms.Button()
        Me.gridAllOff = New System.Windows.Forms.DataGridView()
        Me.rpt_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rpt_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.devatha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.offering = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.devotee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.star = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.devotee2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edit = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btn_allOffPrint = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.grid_display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridAllOff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(608, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Offerings"
        '
        'dtrptofferfrom
        '
        Me.dtrptofferfrom.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtrptofferfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtrptofferfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtrptofferfrom.Location = New System.Drawing.Point(80, 145)
        Me.dtrptofferfrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtrptofferfrom.Name = "dtrptofferfrom"
        Me.dtrptofferfrom.Size = New System.Drawing.Size(133, 30)
        Me.dtrptofferfrom.TabIndex = 1
        '
        'dtrptoffto
        '
        Me.dtrptoffto.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtrptoffto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtrptoffto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtrptoffto.Location = New System.Drawing.Point(264, 147)
        Me.dtrptoffto.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtrptoffto.Name = "dtrptoffto"
        Me.dtrptoffto.Size = New System.Drawing.Size(141, 30)
        Me.dtrptoffto.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(225, 148)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 25)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "To"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 25)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "From"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(4, 83)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(409, 113)
        Me.Panel1.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Location = New System.Drawing.Point(3, 219)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(410, 507)
        Me.Panel2.TabIndex = 6
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(26, 249)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(354, 53)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Package Search"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(26, 182)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(354, 53)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Package Offerings"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(26, 115)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(354, 53)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Package booked"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(26, 48)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(354, 53)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "All Offerings"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnpack
        '
        Me.btnpack.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnpack.Location = New System.Drawing.Point(519, 686)
        Me.btnpack.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnpack.Name = "btnpack"
        Me.btnpack.Size = New System.Drawing.Size(149, 40)
        Me.btnpack.TabIndex = 1
        Me.btnpack.Text = "Print"
        Me.btnpack.UseVisualStyleBackColor = True
        Me.btnpack.Visible = False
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
        'grid_display
        '
        Me.grid_display.AllowUserToAddRows = False
        Me.grid_display.BackgroundColor = System.Drawing.Color.White
        Me.grid_display.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_display.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl_no, Me.divotee_name, Me.mob, Me.b_month, Me.star_name, Me.f_day, Me.l_day, Me.t_id})
        Me.grid_display.Location = New System.Drawing.Point(419, 83)
        Me.grid_display.MultiSelect = False
        Me.grid_display.Name = "grid_display"
        Me.grid_display.RowTemplate.Height = 24
        Me.grid_display.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_display.Size = New System.Drawing.Size(972, 584)
        Me.grid_display.TabIndex = 7
        Me.grid_display.Visible = False
        '
        'sl_no
        '
        Me.sl_no.HeaderText = "Sl"
        Me.sl_no.Name = "sl_no"
        Me.sl_no.ReadOnly = True
        Me.sl_no.Width = 50
        '
        'divotee_name
        '
        Me.divotee_name.HeaderText = "Name"
        Me.divotee_name.Name = "divotee_name"
        Me.divotee_name.ReadOnly = True
        Me.divotee_name.Width = 150
        '
        'mob
        '
        Me.mob.HeaderText = "Mobile"
        Me.mob.Name = "mob"
        Me.mob.ReadOnly = True
        Me.mob.Width = 70
        '
        'b_month
        '
        Me.b_month.HeaderText = "Birth Month"
        Me.b_month.Name = "b_month"
        Me.b_month.ReadOnly = True
        '
        'star_name
        '
        Me.star_name.HeaderText = "Star"
        Me.star_name.Name = "star_name"
        Me.star_name.ReadOnly = True
        '
        'f_day
        '
        Me.f_day.HeaderText = "First Date"
        Me.f_day.Name = "f_day"
        Me.f_day.ReadOnly = True
        '
        'l_day
        '
        Me.l_day.HeaderText = "Last Date"
        Me.l_day.Name = "l_day"
        Me.l_day.ReadOnly = True
        '
        't_id
        '
        Me.t_id.HeaderText = "tid"
        Me.t_id.Name = "t_id"
        Me.t_id.ReadOnly = True
        Me.t_id.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.Green
        Me.ToolTip1.ForeColor = System.Drawing.Color.Red
        Me.ToolTip1.InitialDelay = 50
        Me.ToolTip1.ReshowDelay = 100
        '
        'txtphone
        '
        Me.txtphone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtphone.Location = New System.Drawing.Point(1007, 694)
        Me.txtphone.Name = "txtphone"
        Me.txtphone.Size = New System.Drawing.Size(198, 30)
        Me.txtphone.TabIndex = 8
        Me.txtphone.Visible = False
        '
        'btnsearch
        '
        Me.btnsearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsearch.Location = New System.Drawing.Point(1232, 687)
        Me.btnsearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnsearch.Name = "btnsearch"
        Me.btnsearch.Size = New System.Drawing.Size(123, 39)
        Me.btnsearch.TabIndex = 9
        Me.btnsearch.Text = "Search"
        Me.btnsearch.UseVisualStyleBackColor = True
        Me.btnsearch.Visible = False
        '
        'gridAllOff
        '
        Me.gridAllOff.AllowUserToAddRows = False
        Me.gridAllOff.BackgroundColor = System.Drawing.Color.White
        Me.gridAllOff.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridAllOff.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.rpt_no, Me.rpt_date, Me.tid, Me.devatha, Me.offering, Me.devotee, Me.star, Me.qty, Me.id, Me.devotee2, Me.edit})
        Me.gridAllOff.Location = New System.Drawing.Point(419, 83)
        Me.gridAllOff.Name = "gridAllOff"
        Me.gridAllOff.RowTemplate.Height = 24
        Me.gridAllOff.Size = New System.Drawing.Size(944, 584)
        Me.gridAllOff.TabIndex = 10
        Me.gridAllOff.Visible = False
        '
        'rpt_no
        '
        Me.rpt_no.HeaderText = "Rpt No"
        Me.rpt_no.Name = "rpt_no"
        Me.rpt_no.ReadOnly = True
        Me.rpt_no.Width = 50
        '
        'rpt_date
        '
        Me.rpt_date.HeaderText = "Rpt Date"
        Me.rpt_date.Name = "rpt_date"
        Me.rpt_date.ReadOnly = True
        Me.rpt_date.Width = 70
        '
        'tid
        '
        Me.tid.HeaderText = "tid"
        Me.tid.Name = "tid"
        Me.tid.ReadOnly = True
        Me.tid.Visible = False
        '
        'devatha
        '
        Me.devatha.HeaderText = "Devatha"
        Me.devatha.Name = "devatha"
        Me.devatha.ReadOnly = True
        '
        'offering
        '
        Me.offering.HeaderText = "Vazhipadu"
        Me.offering.Name = "offering"
        Me.offering.ReadOnly = True
        '
        'devotee
        '
        Me.devotee.HeaderText = "Name"
        Me.devotee.Name = "devotee"
        Me.devotee.Width = 150
        '
        'star
        '
        Me.star.HeaderText = "Star"
        Me.star.Name = "star"
        Me.star.ReadOnly = True
        '
        'qty
        '
        Me.qty.HeaderText = "Qty"
        Me.qty.Name = "qty"
        Me.qty.ReadOnly = True
        Me.qty.Width = 25
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'devotee2
        '
        Me.devotee2.HeaderText = "divotee2"
        Me.devotee2.Name = "devotee2"
        Me.devotee2.ReadOnly = True
        Me.devotee2.Visible = False
        '
        'edit
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = "SHOW"
        Me.edit.DefaultCellStyle = DataGridViewCellStyle2
        Me.edit.HeaderText = "SHOW"
        Me.edit.Name = "edit"
        Me.edit.Width = 50
        '
        'btn_allOffPrint
        '
        Me.btn_allOffPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_allOffPrint.Location = New System.Drawing.Point(419, 686)
        Me.btn_allOffPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btn_allOffPrint.Name = "btn_allOffPrint"
        Me.btn_allOffPrint.Size = New System.Drawing.Size(149, 40)
        Me.btn_allOffPrint.TabIndex = 11
        Me.btn_allOffPrint.Text = "Print"
        Me.btn_allOffPrint.UseVisualStyleBackColor = True
        Me.btn_allOffPrint.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(145, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 25)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Offering Date"
        '
        'Report_offerings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1627, 759)
        Me.Controls.Add(Me.btn_allOffPrint)
        Me.Controls.Add(Me.gridAllOff)
        Me.Controls.Add(Me.btnsearch)
        Me.Controls.Add(Me.txtphone)
        Me.Controls.Add(Me.grid_display)
        Me.Controls.Add(Me.btnpack)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtrptoffto)
        Me.Controls.Add(Me.dtrptofferfrom)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Report_offerings"
        Me.Text = "Report_offerings"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.grid_display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridAllOff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents dtrptofferfrom As DateTimePicker
    Friend WithEvents dtrptoffto As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents btnpack As Button
    Friend WithEvents grid_display As DataGridView
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents txtphone As TextBox
    Friend WithEvents btnsearch As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents sl_no As DataGridViewTextBoxColumn
    Friend WithEvents divotee_name As DataGridViewTextBoxColumn
    Friend WithEvents mob As DataGridViewTextBoxColumn
    Friend WithEvents b_month As DataGridViewTextBoxColumn
    Friend WithEvents star_name As DataGridViewTextBoxColumn
    Friend WithEvents f_day As DataGridViewTextBoxColumn
    Friend WithEvents l_day As DataGridViewTextBoxColumn
    Friend WithEvents t_id As DataGridViewTextBoxColumn
    Friend WithEvents gridAllOff As DataGridView
    Friend WithEvents btn_allOffPrint As Button
    Friend WithEvents rpt_no As DataGridViewTextBoxColumn
    Friend WithEvents rpt_date As DataGridViewTextBoxColumn
    Friend WithEvents tid As DataGridViewTextBoxColumn
    Friend WithEvents devatha As DataGridViewTextBoxColumn
    Friend WithEvents offering As DataGridViewTextBoxColumn
    Friend WithEvents devotee As DataGridViewTextBoxColumn
    Friend WithEvents star As DataGridViewTextBoxColumn
    Friend WithEvents qty As DataGridViewTextBoxColumn
    Friend WithEvents id As DataGridViewTextBoxColumn
    Friend WithEvents devotee2 As DataGridViewTextBoxColumn
    Friend WithEvents edit As DataGridViewButtonColumn
    Friend WithEvents Label4 As Label
End Class
