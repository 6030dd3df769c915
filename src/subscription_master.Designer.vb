<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class subscription_master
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
        Me.dt_sub = New System.Windows.Forms.DateTimePicker()
        Me.lbl_type = New System.Windows.Forms.Label()
        Me.cmb_sub = New System.Windows.Forms.ComboBox()
        Me.lbl_pay_type = New System.Windows.Forms.Label()
        Me.rad_year = New System.Windows.Forms.RadioButton()
        Me.rad_one = New System.Windows.Forms.RadioButton()
        Me.rad_month = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.grid_sub = New System.Windows.Forms.DataGridView()
        Me.txt_amt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.dm_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dt_from = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.del = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.grid_sub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(87, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Effective Date"
        '
        'dt_sub
        '
        Me.dt_sub.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_sub.Location = New System.Drawing.Point(286, 89)
        Me.dt_sub.Name = "dt_sub"
        Me.dt_sub.Size = New System.Drawing.Size(200, 30)
        Me.dt_sub.TabIndex = 2
        '
        'lbl_type
        '
        Me.lbl_type.AutoSize = True
        Me.lbl_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_type.Location = New System.Drawing.Point(87, 182)
        Me.lbl_type.Name = "lbl_type"
        Me.lbl_type.Size = New System.Drawing.Size(162, 25)
        Me.lbl_type.TabIndex = 3
        Me.lbl_type.Text = "Subscription Item"
        '
        'cmb_sub
        '
        Me.cmb_sub.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_sub.FormattingEnabled = True
        Me.cmb_sub.Location = New System.Drawing.Point(286, 185)
        Me.cmb_sub.Name = "cmb_sub"
        Me.cmb_sub.Size = New System.Drawing.Size(278, 33)
        Me.cmb_sub.TabIndex = 4
        '
        'lbl_pay_type
        '
        Me.lbl_pay_type.AutoSize = True
        Me.lbl_pay_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pay_type.Location = New System.Drawing.Point(75, 205)
        Me.lbl_pay_type.Name = "lbl_pay_type"
        Me.lbl_pay_type.Size = New System.Drawing.Size(139, 25)
        Me.lbl_pay_type.TabIndex = 5
        Me.lbl_pay_type.Text = "Payment Type"
        '
        'rad_year
        '
        Me.rad_year.AutoSize = True
        Me.rad_year.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_year.Location = New System.Drawing.Point(286, 279)
        Me.rad_year.Name = "rad_year"
        Me.rad_year.Size = New System.Drawing.Size(88, 29)
        Me.rad_year.TabIndex = 6
        Me.rad_year.TabStop = True
        Me.rad_year.Text = "Yearly"
        Me.rad_year.UseVisualStyleBackColor = True
        '
        'rad_one
        '
        Me.rad_one.AutoSize = True
        Me.rad_one.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_one.Location = New System.Drawing.Point(286, 389)
        Me.rad_one.Name = "rad_one"
        Me.rad_one.Size = New System.Drawing.Size(120, 29)
        Me.rad_one.TabIndex = 7
        Me.rad_one.TabStop = True
        Me.rad_one.Text = "One Time"
        Me.rad_one.UseVisualStyleBackColor = True
        '
        'rad_month
        '
        Me.rad_month.AutoSize = True
        Me.rad_month.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_month.Location = New System.Drawing.Point(286, 334)
        Me.rad_month.Name = "rad_month"
        Me.rad_month.Size = New System.Drawing.Size(102, 29)
        Me.rad_month.TabIndex = 8
        Me.rad_month.TabStop = True
        Me.rad_month.Text = "Monthly"
        Me.rad_month.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.grid_sub)
        Me.Panel1.Controls.Add(Me.txt_amt)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btn_save)
        Me.Panel1.Controls.Add(Me.lbl_pay_type)
        Me.Panel1.Location = New System.Drawing.Point(35, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1292, 545)
        Me.Panel1.TabIndex = 9
        '
        'grid_sub
        '
        Me.grid_sub.AllowUserToAddRows = False
        Me.grid_sub.BackgroundColor = System.Drawing.Color.White
        Me.grid_sub.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_sub.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dm_id, Me.dt_from, Me.item, Me.amt, Me.type, Me.del})
        Me.grid_sub.Location = New System.Drawing.Point(545, 14)
        Me.grid_sub.Name = "grid_sub"
        Me.grid_sub.RowTemplate.Height = 24
        Me.grid_sub.Size = New System.Drawing.Size(691, 465)
        Me.grid_sub.TabIndex = 12
        '
        'txt_amt
        '
        Me.txt_amt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_amt.Location = New System.Drawing.Point(251, 358)
        Me.txt_amt.Name = "txt_amt"
        Me.txt_amt.Size = New System.Drawing.Size(120, 30)
        Me.txt_amt.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(75, 355)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 25)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Amount"
        '
        'btn_save
        '
        Me.btn_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save.Location = New System.Drawing.Point(125, 451)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(120, 40)
        Me.btn_save.TabIndex = 0
        Me.btn_save.Text = "SAVE"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'dm_id
        '
        Me.dm_id.HeaderText = "dm_id"
        Me.dm_id.Name = "dm_id"
        Me.dm_id.ReadOnly = True
        Me.dm_id.Visible = False
        '
        'dt_from
        '
        Me.dt_from.HeaderText = "Date"
        Me.dt_from.Name = "dt_from"
        Me.dt_from.ReadOnly = True
        Me.dt_from.Width = 80
        '
        'item
        '
        Me.item.HeaderText = "Subscription"
        Me.item.Name = "item"
        Me.item.ReadOnly = True
        '
        'amt
        '
        Me.amt.HeaderText = "Amount"
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        Me.amt.Width = 70
        '
        'type
        '
        Me.type.HeaderText = "Type"
        Me.type.Name = "type"
        Me.type.ReadOnly = True
        Me.type.Width = 50
        '
        'del
        '
        Me.del.HeaderText = ""
        Me.del.Name = "del"
        Me.del.ReadOnly = True
        Me.del.Width = 70
        '
        'subscription_master
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1380, 631)
        Me.Controls.Add(Me.rad_month)
        Me.Controls.Add(Me.rad_one)
        Me.Controls.Add(Me.rad_year)
        Me.Controls.Add(Me.cmb_sub)
        Me.Controls.Add(Me.lbl_type)
        Me.Controls.Add(Me.dt_sub)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "subscription_master"
        Me.Text = "subscription_master"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grid_sub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents dt_sub As DateTimePicker
    Friend WithEvents lbl_type As Label
    Friend WithEvents cmb_sub As ComboBox
    Friend WithEvents lbl_pay_type As Label
    Friend WithEvents rad_year As RadioButton
    Friend WithEvents rad_one As RadioButton
    Friend WithEvents rad_month As RadioButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btn_save As Button
    Friend WithEvents txt_amt As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents grid_sub As DataGridView
    Friend WithEvents dm_id As DataGridViewTextBoxColumn
    Friend WithEvents dt_from As DataGridViewTextBoxColumn
    Friend WithEvents item As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents type As DataGridViewTextBoxColumn
    Friend WithEvents del As DataGridViewButtonColumn
End Class
