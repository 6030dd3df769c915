<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Stock_reg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Stock_reg))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.mat_grid = New System.Windows.Forms.DataGridView()
        Me.dt1 = New System.Windows.Forms.DateTimePicker()
        Me.dt2 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mat_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mat_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.receipt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.issue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.balance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.shows = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.mat_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mat_grid
        '
        Me.mat_grid.AllowUserToAddRows = False
        Me.mat_grid.BackgroundColor = System.Drawing.Color.White
        Me.mat_grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.mat_grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.mat_id, Me.mat_name, Me.ob, Me.receipt, Me.issue, Me.balance, Me.shows})
        Me.mat_grid.Location = New System.Drawing.Point(40, 125)
        Me.mat_grid.Name = "mat_grid"
        Me.mat_grid.RowTemplate.Height = 24
        Me.mat_grid.Size = New System.Drawing.Size(930, 581)
        Me.mat_grid.TabIndex = 0
        '
        'dt1
        '
        Me.dt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt1.Location = New System.Drawing.Point(40, 67)
        Me.dt1.Name = "dt1"
        Me.dt1.Size = New System.Drawing.Size(175, 30)
        Me.dt1.TabIndex = 1
        '
        'dt2
        '
        Me.dt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt2.Location = New System.Drawing.Point(329, 67)
        Me.dt2.Name = "dt2"
        Me.dt2.Size = New System.Drawing.Size(175, 30)
        Me.dt2.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(247, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 29)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "TO"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(611, 70)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(169, 37)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "DISPLAY"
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
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'sl
        '
        Me.sl.HeaderText = "SL"
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Width = 30
        '
        'mat_id
        '
        Me.mat_id.HeaderText = "mat_id"
        Me.mat_id.Name = "mat_id"
        Me.mat_id.ReadOnly = True
        Me.mat_id.Visible = False
        '
        'mat_name
        '
        Me.mat_name.HeaderText = "Item"
        Me.mat_name.Name = "mat_name"
        Me.mat_name.ReadOnly = True
        Me.mat_name.Width = 150
        '
        'ob
        '
        Me.ob.HeaderText = "OB"
        Me.ob.Name = "ob"
        Me.ob.ReadOnly = True
        Me.ob.Width = 80
        '
        'receipt
        '
        Me.receipt.HeaderText = "Receipt"
        Me.receipt.Name = "receipt"
        Me.receipt.ReadOnly = True
        Me.receipt.Width = 80
        '
        'issue
        '
        Me.issue.HeaderText = "Issue"
        Me.issue.Name = "issue"
        Me.issue.ReadOnly = True
        Me.issue.Width = 80
        '
        'balance
        '
        Me.balance.HeaderText = "Balance"
        Me.balance.Name = "balance"
        Me.balance.ReadOnly = True
        Me.balance.Width = 80
        '
        'shows
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.NullValue = "SHOW"
        Me.shows.DefaultCellStyle = DataGridViewCellStyle3
        Me.shows.HeaderText = ""
        Me.shows.Name = "shows"
        Me.shows.ReadOnly = True
        '
        'Stock_reg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1113, 762)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dt2)
        Me.Controls.Add(Me.dt1)
        Me.Controls.Add(Me.mat_grid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Stock_reg"
        Me.Text = "Stock_reg"
        CType(Me.mat_grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents mat_grid As DataGridView
    Friend WithEvents dt1 As DateTimePicker
    Friend WithEvents dt2 As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents mat_id As DataGridViewTextBoxColumn
    Friend WithEvents mat_name As DataGridViewTextBoxColumn
    Friend WithEvents ob As DataGridViewTextBoxColumn
    Friend WithEvents receipt As DataGridViewTextBoxColumn
    Friend WithEvents issue As DataGridViewTextBoxColumn
    Friend WithEvents balance As DataGridViewTextBoxColumn
    Friend WithEvents shows As DataGridViewButtonColumn
End Class
