<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class coupon_collection_reg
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.panel_head = New System.Windows.Forms.Panel()
        Me.rad_cancellation = New System.Windows.Forms.RadioButton()
        Me.rad_coll = New System.Windows.Forms.RadioButton()
        Me.lbl_head = New System.Windows.Forms.Label()
        Me.panel_coll = New System.Windows.Forms.Panel()
        Me.txt_value = New System.Windows.Forms.TextBox()
        Me.txt_tot = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dt_coll = New System.Windows.Forms.DateTimePicker()
        Me.grid_coll = New System.Windows.Forms.DataGridView()
        Me.cmb_book_no = New System.Windows.Forms.ComboBox()
        Me.lbl_book = New System.Windows.Forms.Label()
        Me.lbl_name = New System.Windows.Forms.Label()
        Me.cmb_name = New System.Windows.Forms.ComboBox()
        Me.lbl_mob = New System.Windows.Forms.Label()
        Me.txt_mob = New System.Windows.Forms.TextBox()
        Me.dm_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.book_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coupon_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.payee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.can = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.panel_head.SuspendLayout()
        Me.panel_coll.SuspendLayout()
        CType(Me.grid_coll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panel_head
        '
        Me.panel_head.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_head.Controls.Add(Me.rad_cancellation)
        Me.panel_head.Controls.Add(Me.rad_coll)
        Me.panel_head.Controls.Add(Me.lbl_head)
        Me.panel_head.Location = New System.Drawing.Point(12, 12)
        Me.panel_head.Name = "panel_head"
        Me.panel_head.Size = New System.Drawing.Size(1410, 70)
        Me.panel_head.TabIndex = 0
        '
        'rad_cancellation
        '
        Me.rad_cancellation.AutoSize = True
        Me.rad_cancellation.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_cancellation.Location = New System.Drawing.Point(784, 26)
        Me.rad_cancellation.Name = "rad_cancellation"
        Me.rad_cancellation.Size = New System.Drawing.Size(141, 29)
        Me.rad_cancellation.TabIndex = 2
        Me.rad_cancellation.TabStop = True
        Me.rad_cancellation.Tag = "5550100100"
        Me.rad_cancellation.Text = "Cancellation"
        Me.rad_cancellation.UseVisualStyleBackColor = True
        '
        'rad_coll
        '
        Me.rad_coll.AutoSize = True
        Me.rad_coll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_coll.Location = New System.Drawing.Point(548, 26)
        Me.rad_coll.Name = "rad_coll"
        Me.rad_coll.Size = New System.Drawing.Size(119, 29)
        Me.rad_coll.TabIndex = 1
        Me.rad_coll.TabStop = True
        Me.rad_coll.Tag = "5550100100"
        Me.rad_coll.Text = "Collection"
        Me.rad_coll.UseVisualStyleBackColor = True
        '
        'lbl_head
        '
        Me.lbl_head.AutoSize = True
        Me.lbl_head.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_head.Location = New System.Drawing.Point(104, 15)
        Me.lbl_head.Name = "lbl_head"
        Me.lbl_head.Size = New System.Drawing.Size(145, 32)
        Me.lbl_head.TabIndex = 0
        Me.lbl_head.Text = "COUPON "
        '
        'panel_coll
        '
        Me.panel_coll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_coll.Controls.Add(Me.btn_save)
        Me.panel_coll.Controls.Add(Me.txt_value)
        Me.panel_coll.Controls.Add(Me.txt_tot)
        Me.panel_coll.Controls.Add(Me.Label1)
        Me.panel_coll.Controls.Add(Me.dt_coll)
        Me.panel_coll.Controls.Add(Me.grid_coll)
        Me.panel_coll.Controls.Add(Me.cmb_book_no)
        Me.panel_coll.Controls.Add(Me.lbl_book)
        Me.panel_coll.Controls.Add(Me.lbl_name)
        Me.panel_coll.Controls.Add(Me.cmb_name)
        Me.panel_coll.Controls.Add(Me.lbl_mob)
        Me.panel_coll.Controls.Add(Me.txt_mob)
        Me.panel_coll.Location = New System.Drawing.Point(12, 88)
        Me.panel_coll.Name = "panel_coll"
        Me.panel_coll.Size = New System.Drawing.Size(1410, 722)
        Me.panel_coll.TabIndex = 1
        '
        'txt_value
        '
        Me.txt_value.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_value.Location = New System.Drawing.Point(495, 676)
        Me.txt_value.MaxLength = 10
        Me.txt_value.Name = "txt_value"
        Me.txt_value.Size = New System.Drawing.Size(148, 30)
        Me.txt_value.TabIndex = 10
        Me.txt_value.Visible = False
        '
        'txt_tot
        '
        Me.txt_tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tot.Location = New System.Drawing.Point(678, 676)
        Me.txt_tot.MaxLength = 10
        Me.txt_tot.Name = "txt_tot"
        Me.txt_tot.Size = New System.Drawing.Size(148, 30)
        Me.txt_tot.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(623, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 25)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Date"
        '
        'dt_coll
        '
        Me.dt_coll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_coll.Location = New System.Drawing.Point(628, 37)
        Me.dt_coll.Name = "dt_coll"
        Me.dt_coll.Size = New System.Drawing.Size(198, 30)
        Me.dt_coll.TabIndex = 7
        '
        'grid_coll
        '
        Me.grid_coll.AllowUserToAddRows = False
        Me.grid_coll.BackgroundColor = System.Drawing.Color.White
        Me.grid_coll.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_coll.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dm_id, Me.book_id, Me.coupon_no, Me.payee, Me.can})
        Me.grid_coll.Location = New System.Drawing.Point(23, 76)
        Me.grid_coll.Name = "grid_coll"
        Me.grid_coll.RowTemplate.Height = 24
        Me.grid_coll.Size = New System.Drawing.Size(803, 594)
        Me.grid_coll.TabIndex = 6
        '
        'cmb_book_no
        '
        Me.cmb_book_no.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_book_no.FormattingEnabled = True
        Me.cmb_book_no.Location = New System.Drawing.Point(429, 34)
        Me.cmb_book_no.Name = "cmb_book_no"
        Me.cmb_book_no.Size = New System.Drawing.Size(191, 33)
        Me.cmb_book_no.TabIndex = 5
        '
        'lbl_book
        '
        Me.lbl_book.AutoSize = True
        Me.lbl_book.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_book.Location = New System.Drawing.Point(424, 6)
        Me.lbl_book.Name = "lbl_book"
        Me.lbl_book.Size = New System.Drawing.Size(57, 25)
        Me.lbl_book.TabIndex = 4
        Me.lbl_book.Text = "Book"
        '
        'lbl_name
        '
        Me.lbl_name.AutoSize = True
        Me.lbl_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_name.Location = New System.Drawing.Point(171, 6)
        Me.lbl_name.Name = "lbl_name"
        Me.lbl_name.Size = New System.Drawing.Size(64, 25)
        Me.lbl_name.TabIndex = 3
        Me.lbl_name.Text = "Name"
        '
        'cmb_name
        '
        Me.cmb_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_name.FormattingEnabled = True
        Me.cmb_name.Location = New System.Drawing.Point(176, 37)
        Me.cmb_name.Name = "cmb_name"
        Me.cmb_name.Size = New System.Drawing.Size(246, 33)
        Me.cmb_name.TabIndex = 2
        '
        'lbl_mob
        '
        Me.lbl_mob.AutoSize = True
        Me.lbl_mob.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mob.Location = New System.Drawing.Point(18, 9)
        Me.lbl_mob.Name = "lbl_mob"
        Me.lbl_mob.Size = New System.Drawing.Size(69, 25)
        Me.lbl_mob.TabIndex = 1
        Me.lbl_mob.Text = "Phone"
        '
        'txt_mob
        '
        Me.txt_mob.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_mob.Location = New System.Drawing.Point(23, 37)
        Me.txt_mob.MaxLength = 10
        Me.txt_mob.Name = "txt_mob"
        Me.txt_mob.Size = New System.Drawing.Size(148, 30)
        Me.txt_mob.TabIndex = 0
        '
        'dm_id
        '
        Me.dm_id.HeaderText = "dm_id"
        Me.dm_id.Name = "dm_id"
        Me.dm_id.ReadOnly = True
        Me.dm_id.Visible = False
        '
        'book_id
        '
        Me.book_id.HeaderText = "book_id"
        Me.book_id.Name = "book_id"
        Me.book_id.ReadOnly = True
        Me.book_id.Visible = False
        '
        'coupon_no
        '
        Me.coupon_no.HeaderText = "Coupon"
        Me.coupon_no.Name = "coupon_no"
        Me.coupon_no.ReadOnly = True
        '
        'payee
        '
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.payee.DefaultCellStyle = DataGridViewCellStyle4
        Me.payee.HeaderText = "Name"
        Me.payee.Name = "payee"
        Me.payee.Width = 200
        '
        'can
        '
        Me.can.HeaderText = ""
        Me.can.Name = "can"
        Me.can.ReadOnly = True
        '
        'btn_save
        '
        Me.btn_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save.Location = New System.Drawing.Point(23, 676)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(102, 34)
        Me.btn_save.TabIndex = 11
        Me.btn_save.Text = "SAVE"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'coupon_collection_reg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1467, 822)
        Me.Controls.Add(Me.panel_coll)
        Me.Controls.Add(Me.panel_head)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "coupon_collection_reg"
        Me.Text = "coupon_collection_reg"
        Me.panel_head.ResumeLayout(False)
        Me.panel_head.PerformLayout()
        Me.panel_coll.ResumeLayout(False)
        Me.panel_coll.PerformLayout()
        CType(Me.grid_coll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents panel_head As Panel
    Friend WithEvents rad_cancellation As RadioButton
    Friend WithEvents rad_coll As RadioButton
    Friend WithEvents lbl_head As Label
    Friend WithEvents panel_coll As Panel
    Friend WithEvents grid_coll As DataGridView
    Friend WithEvents cmb_book_no As ComboBox
    Friend WithEvents lbl_book As Label
    Friend WithEvents lbl_name As Label
    Friend WithEvents cmb_name As ComboBox
    Friend WithEvents lbl_mob As Label
    Friend WithEvents txt_mob As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dt_coll As DateTimePicker
    Friend WithEvents txt_value As TextBox
    Friend WithEvents txt_tot As TextBox
    Friend WithEvents btn_save As Button
    Friend WithEvents dm_id As DataGridViewTextBoxColumn
    Friend WithEvents book_id As DataGridViewTextBoxColumn
    Friend WithEvents coupon_no As DataGridViewTextBoxColumn
    Friend WithEvents payee As DataGridViewTextBoxColumn
    Friend WithEvents can As DataGridViewCheckBoxColumn
End Class
