<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report_hundika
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Report_hundika))
        Me.dt_hundi_from = New System.Windows.Forms.DateTimePicker()
        Me.dt_hundi_to = New System.Windows.Forms.DateTimePicker()
        Me.btn_hundi_holders = New System.Windows.Forms.Button()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_hundi_return = New System.Windows.Forms.Button()
        Me.btn_hundi_count = New System.Windows.Forms.Button()
        Me.grid_hundi_count = New System.Windows.Forms.DataGridView()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ent_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hundi_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rpt = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.print = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.booked_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_tot = New System.Windows.Forms.Label()
        Me.btn_hundilist = New System.Windows.Forms.Button()
        Me.shortprint = New System.Windows.Forms.Button()
        CType(Me.grid_hundi_count, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dt_hundi_from
        '
        Me.dt_hundi_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_hundi_from.Location = New System.Drawing.Point(38, 192)
        Me.dt_hundi_from.Name = "dt_hundi_from"
        Me.dt_hundi_from.Size = New System.Drawing.Size(162, 30)
        Me.dt_hundi_from.TabIndex = 0
        '
        'dt_hundi_to
        '
        Me.dt_hundi_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_hundi_to.Location = New System.Drawing.Point(258, 192)
        Me.dt_hundi_to.Name = "dt_hundi_to"
        Me.dt_hundi_to.Size = New System.Drawing.Size(162, 30)
        Me.dt_hundi_to.TabIndex = 1
        '
        'btn_hundi_holders
        '
        Me.btn_hundi_holders.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_hundi_holders.Location = New System.Drawing.Point(33, 259)
        Me.btn_hundi_holders.Name = "btn_hundi_holders"
        Me.btn_hundi_holders.Size = New System.Drawing.Size(387, 47)
        Me.btn_hundi_holders.TabIndex = 2
        Me.btn_hundi_holders.Text = "Hundika Issued List"
        Me.btn_hundi_holders.UseVisualStyleBackColor = True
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(213, 196)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 25)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "To"
        '
        'btn_hundi_return
        '
        Me.btn_hundi_return.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_hundi_return.Location = New System.Drawing.Point(33, 333)
        Me.btn_hundi_return.Name = "btn_hundi_return"
        Me.btn_hundi_return.Size = New System.Drawing.Size(387, 47)
        Me.btn_hundi_return.TabIndex = 5
        Me.btn_hundi_return.Text = "Hundika Returned List"
        Me.btn_hundi_return.UseVisualStyleBackColor = True
        '
        'btn_hundi_count
        '
        Me.btn_hundi_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_hundi_count.Location = New System.Drawing.Point(33, 416)
        Me.btn_hundi_count.Name = "btn_hundi_count"
        Me.btn_hundi_count.Size = New System.Drawing.Size(387, 47)
        Me.btn_hundi_count.TabIndex = 6
        Me.btn_hundi_count.Text = "Hundika Counted List"
        Me.btn_hundi_count.UseVisualStyleBackColor = True
        '
        'grid_hundi_count
        '
        Me.grid_hundi_count.AllowUserToAddRows = False
        Me.grid_hundi_count.BackgroundColor = System.Drawing.Color.White
        Me.grid_hundi_count.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_hundi_count.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.ent_name, Me.hundi_no, Me.amt, Me.rpt, Me.print, Me.booked_id})
        Me.grid_hundi_count.Location = New System.Drawing.Point(435, 100)
        Me.grid_hundi_count.Name = "grid_hundi_count"
        Me.grid_hundi_count.RowTemplate.Height = 24
        Me.grid_hundi_count.Size = New System.Drawing.Size(811, 599)
        Me.grid_hundi_count.TabIndex = 7
        Me.grid_hundi_count.Visible = False
        '
        'sl
        '
        Me.sl.HeaderText = "Sl"
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Width = 50
        '
        'ent_name
        '
        Me.ent_name.HeaderText = "Name"
        Me.ent_name.Name = "ent_name"
        Me.ent_name.ReadOnly = True
        Me.ent_name.Width = 225
        '
        'hundi_no
        '
        Me.hundi_no.HeaderText = "Hundika"
        Me.hundi_no.Name = "hundi_no"
        Me.hundi_no.ReadOnly = True
        Me.hundi_no.Width = 70
        '
        'amt
        '
        Me.amt.HeaderText = "Amount"
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        Me.amt.Width = 75
        '
        'rpt
        '
        Me.rpt.HeaderText = ""
        Me.rpt.Name = "rpt"
        Me.rpt.Width = 70
        '
        'print
        '
        Me.print.HeaderText = ""
        Me.print.Name = "print"
        Me.print.ReadOnly = True
        Me.print.Visible = False
        Me.print.Width = 70
        '
        'booked_id
        '
        Me.booked_id.HeaderText = "booked_id"
        Me.booked_id.Name = "booked_id"
        Me.booked_id.ReadOnly = True
        Me.booked_id.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(369, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(417, 32)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "HOME HUNDIKA COLLECTION"
        '
        'lbl_tot
        '
        Me.lbl_tot.AutoSize = True
        Me.lbl_tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_tot.Location = New System.Drawing.Point(1056, 716)
        Me.lbl_tot.Name = "lbl_tot"
        Me.lbl_tot.Size = New System.Drawing.Size(21, 29)
        Me.lbl_tot.TabIndex = 9
        Me.lbl_tot.Text = "-"
        Me.lbl_tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_hundilist
        '
        Me.btn_hundilist.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_hundilist.Location = New System.Drawing.Point(435, 716)
        Me.btn_hundilist.Name = "btn_hundilist"
        Me.btn_hundilist.Size = New System.Drawing.Size(240, 59)
        Me.btn_hundilist.TabIndex = 10
        Me.btn_hundilist.Text = "DETAILED PRINT"
        Me.btn_hundilist.UseVisualStyleBackColor = True
        Me.btn_hundilist.Visible = False
        '
        'shortprint
        '
        Me.shortprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shortprint.Location = New System.Drawing.Point(705, 716)
        Me.shortprint.Name = "shortprint"
        Me.shortprint.Size = New System.Drawing.Size(165, 59)
        Me.shortprint.TabIndex = 11
        Me.shortprint.Text = "PRINT"
        Me.shortprint.UseVisualStyleBackColor = True
        Me.shortprint.Visible = False
        '
        'Report_hundika
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1315, 787)
        Me.Controls.Add(Me.shortprint)
        Me.Controls.Add(Me.btn_hundilist)
        Me.Controls.Add(Me.lbl_tot)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grid_hundi_count)
        Me.Controls.Add(Me.btn_hundi_count)
        Me.Controls.Add(Me.btn_hundi_return)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btn_hundi_holders)
        Me.Controls.Add(Me.dt_hundi_to)
        Me.Controls.Add(Me.dt_hundi_from)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Report_hundika"
        Me.Text = "Report_hundika"
        CType(Me.grid_hundi_count, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dt_hundi_from As DateTimePicker
    Friend WithEvents dt_hundi_to As DateTimePicker
    Friend WithEvents btn_hundi_holders As Button
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents Label2 As Label
    Friend WithEvents btn_hundi_return As Button
    Friend WithEvents btn_hundi_count As Button
    Friend WithEvents grid_hundi_count As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents lbl_tot As Label
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents ent_name As DataGridViewTextBoxColumn
    Friend WithEvents hundi_no As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents rpt As DataGridViewButtonColumn
    Friend WithEvents print As DataGridViewButtonColumn
    Friend WithEvents booked_id As DataGridViewTextBoxColumn
    Friend WithEvents btn_hundilist As Button
    Friend WithEvents shortprint As Button
End Class
