<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class works_creation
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
        Me.lbl_work_name = New System.Windows.Forms.Label()
        Me.txt_work_name = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_main_head = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_acc = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmb_assets = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb_work_type = New System.Windows.Forms.ComboBox()
        Me.panel_entry = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dt_work_reg = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.txt_amt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmb_contractor = New System.Windows.Forms.ComboBox()
        Me.lbl_contractor = New System.Windows.Forms.Label()
        Me.grid_works = New System.Windows.Forms.DataGridView()
        Me.dt_from = New System.Windows.Forms.DateTimePicker()
        Me.dt_to = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.dm_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.work_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.work_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.contractor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.del = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.panel_entry.SuspendLayout()
        CType(Me.grid_works, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_work_name
        '
        Me.lbl_work_name.AutoSize = True
        Me.lbl_work_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_work_name.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_work_name.Location = New System.Drawing.Point(18, 261)
        Me.lbl_work_name.Name = "lbl_work_name"
        Me.lbl_work_name.Size = New System.Drawing.Size(131, 25)
        Me.lbl_work_name.TabIndex = 0
        Me.lbl_work_name.Text = "Name of work"
        '
        'txt_work_name
        '
        Me.txt_work_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_work_name.Location = New System.Drawing.Point(18, 289)
        Me.txt_work_name.Multiline = True
        Me.txt_work_name.Name = "txt_work_name"
        Me.txt_work_name.Size = New System.Drawing.Size(429, 62)
        Me.txt_work_name.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(18, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 25)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Main Head"
        '
        'cmb_main_head
        '
        Me.cmb_main_head.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_main_head.FormattingEnabled = True
        Me.cmb_main_head.Location = New System.Drawing.Point(18, 91)
        Me.cmb_main_head.Name = "cmb_main_head"
        Me.cmb_main_head.Size = New System.Drawing.Size(253, 33)
        Me.cmb_main_head.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(18, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 25)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Account Head"
        '
        'cmb_acc
        '
        Me.cmb_acc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_acc.FormattingEnabled = True
        Me.cmb_acc.Location = New System.Drawing.Point(18, 161)
        Me.cmb_acc.Name = "cmb_acc"
        Me.cmb_acc.Size = New System.Drawing.Size(429, 33)
        Me.cmb_acc.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(18, 197)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 25)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Asset Name"
        '
        'cmb_assets
        '
        Me.cmb_assets.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_assets.FormattingEnabled = True
        Me.cmb_assets.Location = New System.Drawing.Point(18, 225)
        Me.cmb_assets.Name = "cmb_assets"
        Me.cmb_assets.Size = New System.Drawing.Size(429, 33)
        Me.cmb_assets.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(18, 354)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 25)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Type of work"
        '
        'cmb_work_type
        '
        Me.cmb_work_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_work_type.FormattingEnabled = True
        Me.cmb_work_type.Location = New System.Drawing.Point(18, 382)
        Me.cmb_work_type.Name = "cmb_work_type"
        Me.cmb_work_type.Size = New System.Drawing.Size(429, 33)
        Me.cmb_work_type.TabIndex = 9
        '
        'panel_entry
        '
        Me.panel_entry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_entry.Controls.Add(Me.Button1)
        Me.panel_entry.Controls.Add(Me.dt_work_reg)
        Me.panel_entry.Controls.Add(Me.Label6)
        Me.panel_entry.Controls.Add(Me.btn_save)
        Me.panel_entry.Controls.Add(Me.txt_amt)
        Me.panel_entry.Controls.Add(Me.Label5)
        Me.panel_entry.Controls.Add(Me.cmb_contractor)
        Me.panel_entry.Controls.Add(Me.lbl_contractor)
        Me.panel_entry.Controls.Add(Me.cmb_work_type)
        Me.panel_entry.Controls.Add(Me.lbl_work_name)
        Me.panel_entry.Controls.Add(Me.Label4)
        Me.panel_entry.Controls.Add(Me.txt_work_name)
        Me.panel_entry.Controls.Add(Me.cmb_assets)
        Me.panel_entry.Controls.Add(Me.Label1)
        Me.panel_entry.Controls.Add(Me.Label3)
        Me.panel_entry.Controls.Add(Me.cmb_main_head)
        Me.panel_entry.Controls.Add(Me.cmb_acc)
        Me.panel_entry.Controls.Add(Me.Label2)
        Me.panel_entry.Location = New System.Drawing.Point(12, 78)
        Me.panel_entry.Name = "panel_entry"
        Me.panel_entry.Size = New System.Drawing.Size(1184, 642)
        Me.panel_entry.TabIndex = 10
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(236, 584)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(123, 53)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "CLEAR"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dt_work_reg
        '
        Me.dt_work_reg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_work_reg.Location = New System.Drawing.Point(113, 10)
        Me.dt_work_reg.Name = "dt_work_reg"
        Me.dt_work_reg.Size = New System.Drawing.Size(183, 30)
        Me.dt_work_reg.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(18, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 25)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Date"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_save
        '
        Me.btn_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save.Location = New System.Drawing.Point(62, 584)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(123, 53)
        Me.btn_save.TabIndex = 14
        Me.btn_save.Text = "SAVE"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'txt_amt
        '
        Me.txt_amt.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_amt.Location = New System.Drawing.Point(281, 487)
        Me.txt_amt.Name = "txt_amt"
        Me.txt_amt.Size = New System.Drawing.Size(166, 34)
        Me.txt_amt.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(18, 487)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(245, 25)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Estimate/Contract  Amount"
        '
        'cmb_contractor
        '
        Me.cmb_contractor.Enabled = False
        Me.cmb_contractor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_contractor.FormattingEnabled = True
        Me.cmb_contractor.Location = New System.Drawing.Point(18, 446)
        Me.cmb_contractor.Name = "cmb_contractor"
        Me.cmb_contractor.Size = New System.Drawing.Size(429, 33)
        Me.cmb_contractor.TabIndex = 11
        '
        'lbl_contractor
        '
        Me.lbl_contractor.AutoSize = True
        Me.lbl_contractor.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_contractor.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_contractor.Location = New System.Drawing.Point(18, 418)
        Me.lbl_contractor.Name = "lbl_contractor"
        Me.lbl_contractor.Size = New System.Drawing.Size(103, 25)
        Me.lbl_contractor.TabIndex = 10
        Me.lbl_contractor.Text = "Contractor"
        '
        'grid_works
        '
        Me.grid_works.AllowUserToAddRows = False
        Me.grid_works.BackgroundColor = System.Drawing.Color.White
        Me.grid_works.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_works.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dm_id, Me.work_id, Me.work_name, Me.contractor, Me.amt, Me.del})
        Me.grid_works.Location = New System.Drawing.Point(483, 131)
        Me.grid_works.Name = "grid_works"
        Me.grid_works.RowTemplate.Height = 24
        Me.grid_works.Size = New System.Drawing.Size(695, 589)
        Me.grid_works.TabIndex = 11
        '
        'dt_from
        '
        Me.dt_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_from.Location = New System.Drawing.Point(510, 84)
        Me.dt_from.Name = "dt_from"
        Me.dt_from.Size = New System.Drawing.Size(183, 30)
        Me.dt_from.TabIndex = 18
        '
        'dt_to
        '
        Me.dt_to.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_to.Location = New System.Drawing.Point(797, 84)
        Me.dt_to.Name = "dt_to"
        Me.dt_to.Size = New System.Drawing.Size(183, 30)
        Me.dt_to.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(716, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 25)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "TO"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(1055, 83)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(123, 41)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "SHOW"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'dm_id
        '
        Me.dm_id.HeaderText = "dm_id"
        Me.dm_id.Name = "dm_id"
        Me.dm_id.ReadOnly = True
        Me.dm_id.Visible = False
        '
        'work_id
        '
        Me.work_id.HeaderText = "Work ID"
        Me.work_id.Name = "work_id"
        Me.work_id.ReadOnly = True
        Me.work_id.Visible = False
        '
        'work_name
        '
        Me.work_name.HeaderText = "Work Name"
        Me.work_name.Name = "work_name"
        Me.work_name.ReadOnly = True
        Me.work_name.Width = 150
        '
        'contractor
        '
        Me.contractor.HeaderText = "Contractor"
        Me.contractor.Name = "contractor"
        Me.contractor.ReadOnly = True
        Me.contractor.Width = 150
        '
        'amt
        '
        Me.amt.HeaderText = "Estimate"
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        Me.amt.Width = 70
        '
        'del
        '
        Me.del.HeaderText = ""
        Me.del.Name = "del"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Location = New System.Drawing.Point(12, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1184, 74)
        Me.Panel1.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(447, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(193, 32)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Work Register"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'works_creation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1392, 793)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dt_to)
        Me.Controls.Add(Me.dt_from)
        Me.Controls.Add(Me.grid_works)
        Me.Controls.Add(Me.panel_entry)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "works_creation"
        Me.Text = "works_creation"
        Me.panel_entry.ResumeLayout(False)
        Me.panel_entry.PerformLayout()
        CType(Me.grid_works, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_work_name As Label
    Friend WithEvents txt_work_name As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmb_main_head As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_acc As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmb_assets As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cmb_work_type As ComboBox
    Friend WithEvents panel_entry As Panel
    Friend WithEvents cmb_contractor As ComboBox
    Friend WithEvents lbl_contractor As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents btn_save As Button
    Friend WithEvents txt_amt As TextBox
    Friend WithEvents dt_work_reg As DateTimePicker
    Friend WithEvents Label6 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents grid_works As DataGridView
    Friend WithEvents dt_from As DateTimePicker
    Friend WithEvents dt_to As DateTimePicker
    Friend WithEvents Label7 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents dm_id As DataGridViewTextBoxColumn
    Friend WithEvents work_id As DataGridViewTextBoxColumn
    Friend WithEvents work_name As DataGridViewTextBoxColumn
    Friend WithEvents contractor As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents del As DataGridViewButtonColumn
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label8 As Label
End Class
