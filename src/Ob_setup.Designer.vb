<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ob_setup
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
        Me.grid_ob = New System.Windows.Forms.DataGridView()
        Me.acc_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.is_subacc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.acc_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.credit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_ob_date = New System.Windows.Forms.Label()
        Me.lbl_tid = New System.Windows.Forms.Label()
        Me.lbl_tdate = New System.Windows.Forms.Label()
        CType(Me.grid_ob, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grid_ob
        '
        Me.grid_ob.BackgroundColor = System.Drawing.Color.White
        Me.grid_ob.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_ob.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.acc_code, Me.is_subacc, Me.acc_name, Me.debit, Me.credit})
        Me.grid_ob.Location = New System.Drawing.Point(36, 166)
        Me.grid_ob.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grid_ob.Name = "grid_ob"
        Me.grid_ob.RowHeadersWidth = 62
        Me.grid_ob.RowTemplate.Height = 24
        Me.grid_ob.Size = New System.Drawing.Size(1313, 629)
        Me.grid_ob.TabIndex = 0
        '
        'acc_code
        '
        Me.acc_code.HeaderText = "Account Code"
        Me.acc_code.MinimumWidth = 8
        Me.acc_code.Name = "acc_code"
        Me.acc_code.ReadOnly = True
        Me.acc_code.Width = 150
        '
        'is_subacc
        '
        Me.is_subacc.HeaderText = "sub_acc"
        Me.is_subacc.MinimumWidth = 8
        Me.is_subacc.Name = "is_subacc"
        Me.is_subacc.ReadOnly = True
        Me.is_subacc.Visible = False
        Me.is_subacc.Width = 150
        '
        'acc_name
        '
        Me.acc_name.HeaderText = "Account Name"
        Me.acc_name.MinimumWidth = 8
        Me.acc_name.Name = "acc_name"
        Me.acc_name.ReadOnly = True
        Me.acc_name.Width = 300
        '
        'debit
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.debit.DefaultCellStyle = DataGridViewCellStyle1
        Me.debit.HeaderText = "Debit"
        Me.debit.MinimumWidth = 8
        Me.debit.Name = "debit"
        Me.debit.ReadOnly = True
        Me.debit.Width = 150
        '
        'credit
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.credit.DefaultCellStyle = DataGridViewCellStyle2
        Me.credit.HeaderText = "Credit"
        Me.credit.MinimumWidth = 8
        Me.credit.Name = "credit"
        Me.credit.ReadOnly = True
        Me.credit.Width = 150
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(36, 15)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1313, 72)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(537, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(320, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Openig Balance Setup"
        '
        'lbl_ob_date
        '
        Me.lbl_ob_date.AutoSize = True
        Me.lbl_ob_date.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ob_date.ForeColor = System.Drawing.Color.Red
        Me.lbl_ob_date.Location = New System.Drawing.Point(43, 114)
        Me.lbl_ob_date.Name = "lbl_ob_date"
        Me.lbl_ob_date.Size = New System.Drawing.Size(107, 32)
        Me.lbl_ob_date.TabIndex = 2
        Me.lbl_ob_date.Text = "Label2"
        '
        'lbl_tid
        '
        Me.lbl_tid.AutoSize = True
        Me.lbl_tid.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_tid.ForeColor = System.Drawing.Color.Red
        Me.lbl_tid.Location = New System.Drawing.Point(716, 114)
        Me.lbl_tid.Name = "lbl_tid"
        Me.lbl_tid.Size = New System.Drawing.Size(107, 32)
        Me.lbl_tid.TabIndex = 3
        Me.lbl_tid.Text = "Label2"
        '
        'lbl_tdate
        '
        Me.lbl_tdate.AutoSize = True
        Me.lbl_tdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_tdate.ForeColor = System.Drawing.Color.Red
        Me.lbl_tdate.Location = New System.Drawing.Point(925, 114)
        Me.lbl_tdate.Name = "lbl_tdate"
        Me.lbl_tdate.Size = New System.Drawing.Size(83, 32)
        Me.lbl_tdate.TabIndex = 4
        Me.lbl_tdate.Text = "tdate"
        '
        'Ob_setup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1393, 895)
        Me.Controls.Add(Me.lbl_tdate)
        Me.Controls.Add(Me.lbl_tid)
        Me.Controls.Add(Me.lbl_ob_date)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grid_ob)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "Ob_setup"
        Me.Text = "Ob_setup"
        CType(Me.grid_ob, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grid_ob As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents lbl_ob_date As Label
    Friend WithEvents lbl_tid As Label
    Friend WithEvents lbl_tdate As Label
    Friend WithEvents acc_code As DataGridViewTextBoxColumn
    Friend WithEvents is_subacc As DataGridViewTextBoxColumn
    Friend WithEvents acc_name As DataGridViewTextBoxColumn
    Friend WithEvents debit As DataGridViewTextBoxColumn
    Friend WithEvents credit As DataGridViewTextBoxColumn
End Class
