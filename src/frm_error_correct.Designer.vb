<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_error_correct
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
        Me.error_grid = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_msg = New System.Windows.Forms.Label()
        Me.tid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.error_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'error_grid
        '
        Me.error_grid.AllowUserToAddRows = False
        Me.error_grid.BackgroundColor = System.Drawing.Color.White
        Me.error_grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.error_grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tid, Me.dt, Me.amt, Me.btn})
        Me.error_grid.Location = New System.Drawing.Point(96, 119)
        Me.error_grid.Name = "error_grid"
        Me.error_grid.RowHeadersWidth = 62
        Me.error_grid.RowTemplate.Height = 28
        Me.error_grid.Size = New System.Drawing.Size(795, 284)
        Me.error_grid.TabIndex = 0
        Me.error_grid.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(390, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Error Correction"
        '
        'lbl_msg
        '
        Me.lbl_msg.AutoSize = True
        Me.lbl_msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_msg.ForeColor = System.Drawing.Color.Green
        Me.lbl_msg.Location = New System.Drawing.Point(346, 248)
        Me.lbl_msg.Name = "lbl_msg"
        Me.lbl_msg.Size = New System.Drawing.Size(27, 37)
        Me.lbl_msg.TabIndex = 2
        Me.lbl_msg.Text = "-"
        Me.lbl_msg.Visible = False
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
        'dt
        '
        Me.dt.HeaderText = "Date"
        Me.dt.MinimumWidth = 8
        Me.dt.Name = "dt"
        Me.dt.ReadOnly = True
        Me.dt.Width = 150
        '
        'amt
        '
        Me.amt.HeaderText = "Amount"
        Me.amt.MinimumWidth = 8
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        Me.amt.Width = 150
        '
        'btn
        '
        Me.btn.HeaderText = ""
        Me.btn.MinimumWidth = 8
        Me.btn.Name = "btn"
        Me.btn.ReadOnly = True
        Me.btn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.btn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.btn.Width = 150
        '
        'frm_error_correct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1030, 547)
        Me.Controls.Add(Me.lbl_msg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.error_grid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_error_correct"
        Me.Text = "frm_error_correct"
        CType(Me.error_grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents error_grid As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents lbl_msg As Label
    Friend WithEvents tid As DataGridViewTextBoxColumn
    Friend WithEvents dt As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents btn As DataGridViewButtonColumn
End Class
