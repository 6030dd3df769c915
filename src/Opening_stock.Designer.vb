<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Opening_stock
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
        Me.lbl_dt = New System.Windows.Forms.Label()
        Me.grid_cl_stock = New System.Windows.Forms.DataGridView()
        Me.txt_t_id = New System.Windows.Forms.TextBox()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mat_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mat_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grid_cl_stock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(162, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Stock as on :"
        '
        'lbl_dt
        '
        Me.lbl_dt.AutoSize = True
        Me.lbl_dt.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_dt.Location = New System.Drawing.Point(217, 48)
        Me.lbl_dt.Name = "lbl_dt"
        Me.lbl_dt.Size = New System.Drawing.Size(162, 29)
        Me.lbl_dt.TabIndex = 1
        Me.lbl_dt.Text = "Stock as on :"
        '
        'grid_cl_stock
        '
        Me.grid_cl_stock.AllowUserToAddRows = False
        Me.grid_cl_stock.BackgroundColor = System.Drawing.Color.White
        Me.grid_cl_stock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_cl_stock.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.mat_id, Me.mat_name, Me.unit, Me.qty})
        Me.grid_cl_stock.Location = New System.Drawing.Point(55, 106)
        Me.grid_cl_stock.Name = "grid_cl_stock"
        Me.grid_cl_stock.RowTemplate.Height = 24
        Me.grid_cl_stock.Size = New System.Drawing.Size(709, 555)
        Me.grid_cl_stock.TabIndex = 2
        '
        'txt_t_id
        '
        Me.txt_t_id.Location = New System.Drawing.Point(550, 52)
        Me.txt_t_id.Name = "txt_t_id"
        Me.txt_t_id.ReadOnly = True
        Me.txt_t_id.Size = New System.Drawing.Size(100, 22)
        Me.txt_t_id.TabIndex = 3
        Me.txt_t_id.Visible = False
        '
        'btn_save
        '
        Me.btn_save.Location = New System.Drawing.Point(789, 195)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(127, 56)
        Me.btn_save.TabIndex = 4
        Me.btn_save.Text = "SAVE"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'sl
        '
        Me.sl.HeaderText = "Sl"
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Width = 50
        '
        'mat_id
        '
        Me.mat_id.HeaderText = "Mat ID"
        Me.mat_id.Name = "mat_id"
        Me.mat_id.ReadOnly = True
        Me.mat_id.Visible = False
        '
        'mat_name
        '
        Me.mat_name.HeaderText = "Item"
        Me.mat_name.Name = "mat_name"
        Me.mat_name.ReadOnly = True
        Me.mat_name.Width = 200
        '
        'unit
        '
        Me.unit.HeaderText = "Unit"
        Me.unit.Name = "unit"
        Me.unit.ReadOnly = True
        Me.unit.Width = 70
        '
        'qty
        '
        Me.qty.HeaderText = "Quantity"
        Me.qty.Name = "qty"
        '
        'Opening_stock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(928, 695)
        Me.Controls.Add(Me.btn_save)
        Me.Controls.Add(Me.txt_t_id)
        Me.Controls.Add(Me.grid_cl_stock)
        Me.Controls.Add(Me.lbl_dt)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Opening_stock"
        Me.Text = "Closing_stock"
        CType(Me.grid_cl_stock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents lbl_dt As Label
    Friend WithEvents grid_cl_stock As DataGridView
    Friend WithEvents txt_t_id As TextBox
    Friend WithEvents btn_save As Button
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents mat_id As DataGridViewTextBoxColumn
    Friend WithEvents mat_name As DataGridViewTextBoxColumn
    Friend WithEvents unit As DataGridViewTextBoxColumn
    Friend WithEvents qty As DataGridViewTextBoxColumn
End Class
