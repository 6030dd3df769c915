<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Hundika_allot
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grid_hundi_allot = New System.Windows.Forms.DataGridView()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.lbl_name = New System.Windows.Forms.Label()
        Me.txt_phone = New System.Windows.Forms.TextBox()
        Me.lbl_mob = New System.Windows.Forms.Label()
        Me.lbl_num = New System.Windows.Forms.Label()
        Me.txt_address = New System.Windows.Forms.TextBox()
        Me.lbl_address = New System.Windows.Forms.Label()
        Me.cmb_state = New System.Windows.Forms.ComboBox()
        Me.cmb_dist = New System.Windows.Forms.ComboBox()
        Me.lbl_state = New System.Windows.Forms.Label()
        Me.lbl_dist = New System.Windows.Forms.Label()
        Me.txt_post = New System.Windows.Forms.TextBox()
        Me.txt_pin = New System.Windows.Forms.TextBox()
        Me.txt_email = New System.Windows.Forms.TextBox()
        Me.lbl_post = New System.Windows.Forms.Label()
        Me.lbl_pin = New System.Windows.Forms.Label()
        Me.lbl_email = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmb_name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dt_allot = New System.Windows.Forms.DateTimePicker()
        Me.txt_code = New System.Windows.Forms.Label()
        Me.txt_dmid = New System.Windows.Forms.TextBox()
        Me.txt_old_name = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ent_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hundi_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dm_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt_old_ent_id = New System.Windows.Forms.TextBox()
        CType(Me.grid_hundi_allot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grid_hundi_allot
        '
        Me.grid_hundi_allot.AllowUserToAddRows = False
        Me.grid_hundi_allot.BackgroundColor = System.Drawing.Color.White
        Me.grid_hundi_allot.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_hundi_allot.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.ent_name, Me.mob, Me.hundi_code, Me.dm_id})
        Me.grid_hundi_allot.Location = New System.Drawing.Point(498, 104)
        Me.grid_hundi_allot.Name = "grid_hundi_allot"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grid_hundi_allot.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grid_hundi_allot.RowTemplate.Height = 24
        Me.grid_hundi_allot.Size = New System.Drawing.Size(735, 649)
        Me.grid_hundi_allot.TabIndex = 0
        '
        'btn_save
        '
        Me.btn_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save.Location = New System.Drawing.Point(14, 625)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(119, 40)
        Me.btn_save.TabIndex = 1
        Me.btn_save.Text = "SAVE"
        Me.btn_save.UseVisualStyleBackColor = True
        '
        'lbl_name
        '
        Me.lbl_name.AutoSize = True
        Me.lbl_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_name.Location = New System.Drawing.Point(155, 268)
        Me.lbl_name.Name = "lbl_name"
        Me.lbl_name.Size = New System.Drawing.Size(61, 24)
        Me.lbl_name.TabIndex = 2
        Me.lbl_name.Text = "Name"
        '
        'txt_phone
        '
        Me.txt_phone.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_phone.Location = New System.Drawing.Point(8, 293)
        Me.txt_phone.Name = "txt_phone"
        Me.txt_phone.Size = New System.Drawing.Size(145, 30)
        Me.txt_phone.TabIndex = 4
        '
        'lbl_mob
        '
        Me.lbl_mob.AutoSize = True
        Me.lbl_mob.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mob.Location = New System.Drawing.Point(8, 266)
        Me.lbl_mob.Name = "lbl_mob"
        Me.lbl_mob.Size = New System.Drawing.Size(66, 24)
        Me.lbl_mob.TabIndex = 5
        Me.lbl_mob.Text = "Phone"
        '
        'lbl_num
        '
        Me.lbl_num.AutoSize = True
        Me.lbl_num.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_num.Location = New System.Drawing.Point(8, 122)
        Me.lbl_num.Name = "lbl_num"
        Me.lbl_num.Size = New System.Drawing.Size(135, 24)
        Me.lbl_num.TabIndex = 7
        Me.lbl_num.Text = "Hundi Number"
        '
        'txt_address
        '
        Me.txt_address.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_address.Location = New System.Drawing.Point(12, 356)
        Me.txt_address.Multiline = True
        Me.txt_address.Name = "txt_address"
        Me.txt_address.Size = New System.Drawing.Size(461, 71)
        Me.txt_address.TabIndex = 31
        '
        'lbl_address
        '
        Me.lbl_address.AutoSize = True
        Me.lbl_address.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_address.Location = New System.Drawing.Point(8, 329)
        Me.lbl_address.Name = "lbl_address"
        Me.lbl_address.Size = New System.Drawing.Size(80, 24)
        Me.lbl_address.TabIndex = 32
        Me.lbl_address.Text = "Address"
        '
        'cmb_state
        '
        Me.cmb_state.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_state.FormattingEnabled = True
        Me.cmb_state.Location = New System.Drawing.Point(12, 460)
        Me.cmb_state.Name = "cmb_state"
        Me.cmb_state.Size = New System.Drawing.Size(211, 30)
        Me.cmb_state.TabIndex = 33
        '
        'cmb_dist
        '
        Me.cmb_dist.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_dist.FormattingEnabled = True
        Me.cmb_dist.Location = New System.Drawing.Point(229, 460)
        Me.cmb_dist.Name = "cmb_dist"
        Me.cmb_dist.Size = New System.Drawing.Size(244, 30)
        Me.cmb_dist.TabIndex = 34
        '
        'lbl_state
        '
        Me.lbl_state.AutoSize = True
        Me.lbl_state.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_state.Location = New System.Drawing.Point(8, 433)
        Me.lbl_state.Name = "lbl_state"
        Me.lbl_state.Size = New System.Drawing.Size(51, 24)
        Me.lbl_state.TabIndex = 35
        Me.lbl_state.Text = "State"
        '
        'lbl_dist
        '
        Me.lbl_dist.AutoSize = True
        Me.lbl_dist.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_dist.Location = New System.Drawing.Point(230, 433)
        Me.lbl_dist.Name = "lbl_dist"
        Me.lbl_dist.Size = New System.Drawing.Size(64, 24)
        Me.lbl_dist.TabIndex = 36
        Me.lbl_dist.Text = "District"
        '
        'txt_post
        '
        Me.txt_post.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_post.Location = New System.Drawing.Point(11, 521)
        Me.txt_post.Name = "txt_post"
        Me.txt_post.Size = New System.Drawing.Size(318, 30)
        Me.txt_post.TabIndex = 37
        '
        'txt_pin
        '
        Me.txt_pin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_pin.Location = New System.Drawing.Point(335, 522)
        Me.txt_pin.Name = "txt_pin"
        Me.txt_pin.Size = New System.Drawing.Size(134, 30)
        Me.txt_pin.TabIndex = 38
        '
        'txt_email
        '
        Me.txt_email.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_email.Location = New System.Drawing.Point(11, 583)
        Me.txt_email.Name = "txt_email"
        Me.txt_email.Size = New System.Drawing.Size(458, 30)
        Me.txt_email.TabIndex = 39
        '
        'lbl_post
        '
        Me.lbl_post.AutoSize = True
        Me.lbl_post.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_post.Location = New System.Drawing.Point(8, 494)
        Me.lbl_post.Name = "lbl_post"
        Me.lbl_post.Size = New System.Drawing.Size(46, 24)
        Me.lbl_post.TabIndex = 40
        Me.lbl_post.Text = "Post"
        '
        'lbl_pin
        '
        Me.lbl_pin.AutoSize = True
        Me.lbl_pin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pin.Location = New System.Drawing.Point(331, 496)
        Me.lbl_pin.Name = "lbl_pin"
        Me.lbl_pin.Size = New System.Drawing.Size(37, 24)
        Me.lbl_pin.TabIndex = 41
        Me.lbl_pin.Text = "Pin"
        '
        'lbl_email
        '
        Me.lbl_email.AutoSize = True
        Me.lbl_email.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_email.Location = New System.Drawing.Point(8, 554)
        Me.lbl_email.Name = "lbl_email"
        Me.lbl_email.Size = New System.Drawing.Size(63, 24)
        Me.lbl_email.TabIndex = 42
        Me.lbl_email.Text = "E-mail"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(3, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1234, 65)
        Me.Panel1.TabIndex = 43
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(369, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(388, 32)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "External Hundika Box Issue"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txt_old_ent_id)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.txt_old_name)
        Me.Panel2.Controls.Add(Me.txt_dmid)
        Me.Panel2.Controls.Add(Me.cmb_name)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.dt_allot)
        Me.Panel2.Controls.Add(Me.txt_code)
        Me.Panel2.Controls.Add(Me.lbl_email)
        Me.Panel2.Controls.Add(Me.btn_save)
        Me.Panel2.Controls.Add(Me.lbl_pin)
        Me.Panel2.Controls.Add(Me.txt_phone)
        Me.Panel2.Controls.Add(Me.lbl_post)
        Me.Panel2.Controls.Add(Me.lbl_mob)
        Me.Panel2.Controls.Add(Me.txt_email)
        Me.Panel2.Controls.Add(Me.txt_pin)
        Me.Panel2.Controls.Add(Me.lbl_num)
        Me.Panel2.Controls.Add(Me.txt_post)
        Me.Panel2.Controls.Add(Me.lbl_name)
        Me.Panel2.Controls.Add(Me.lbl_dist)
        Me.Panel2.Controls.Add(Me.lbl_state)
        Me.Panel2.Controls.Add(Me.txt_address)
        Me.Panel2.Controls.Add(Me.cmb_dist)
        Me.Panel2.Controls.Add(Me.lbl_address)
        Me.Panel2.Controls.Add(Me.cmb_state)
        Me.Panel2.Location = New System.Drawing.Point(3, 79)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1234, 695)
        Me.Panel2.TabIndex = 44
        '
        'cmb_name
        '
        Me.cmb_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_name.Location = New System.Drawing.Point(160, 293)
        Me.cmb_name.Name = "cmb_name"
        Me.cmb_name.Size = New System.Drawing.Size(313, 30)
        Me.cmb_name.TabIndex = 45
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 24)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Date"
        '
        'dt_allot
        '
        Me.dt_allot.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_allot.Location = New System.Drawing.Point(206, 41)
        Me.dt_allot.Name = "dt_allot"
        Me.dt_allot.Size = New System.Drawing.Size(200, 34)
        Me.dt_allot.TabIndex = 43
        '
        'txt_code
        '
        Me.txt_code.AutoSize = False
        Me.txt_code.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_code.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_code.ForeColor = System.Drawing.Color.Navy
        Me.txt_code.Location = New System.Drawing.Point(12, 146)
        Me.txt_code.Name = "txt_code"
        Me.txt_code.Size = New System.Drawing.Size(410, 93)
        Me.txt_code.TabIndex = 8
        '
        'txt_dmid
        '
        Me.txt_dmid.Location = New System.Drawing.Point(42, 4)
        Me.txt_dmid.Name = "txt_dmid"
        Me.txt_dmid.ReadOnly = True
        Me.txt_dmid.Size = New System.Drawing.Size(100, 22)
        Me.txt_dmid.TabIndex = 46
        Me.txt_dmid.Visible = False
        '
        'txt_old_name
        '
        Me.txt_old_name.Location = New System.Drawing.Point(194, 4)
        Me.txt_old_name.Name = "txt_old_name"
        Me.txt_old_name.ReadOnly = True
        Me.txt_old_name.Size = New System.Drawing.Size(100, 22)
        Me.txt_old_name.TabIndex = 47
        Me.txt_old_name.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(154, 625)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(119, 40)
        Me.Button1.TabIndex = 48
        Me.Button1.Text = "EDIT"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(349, 626)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(119, 40)
        Me.Button2.TabIndex = 49
        Me.Button2.Text = "CLEAR"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'sl
        '
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sl.DefaultCellStyle = DataGridViewCellStyle2
        Me.sl.HeaderText = "Sl"
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Width = 30
        '
        'ent_name
        '
        Me.ent_name.HeaderText = "Name"
        Me.ent_name.Name = "ent_name"
        Me.ent_name.ReadOnly = True
        Me.ent_name.Width = 175
        '
        'mob
        '
        Me.mob.HeaderText = "Phone"
        Me.mob.Name = "mob"
        Me.mob.ReadOnly = True
        '
        'hundi_code
        '
        Me.hundi_code.HeaderText = "Hundi Code"
        Me.hundi_code.Name = "hundi_code"
        Me.hundi_code.ReadOnly = True
        '
        'dm_id
        '
        Me.dm_id.HeaderText = "dm_id"
        Me.dm_id.Name = "dm_id"
        Me.dm_id.ReadOnly = True
        Me.dm_id.Visible = False
        '
        'txt_old_ent_id
        '
        Me.txt_old_ent_id.Location = New System.Drawing.Point(376, 6)
        Me.txt_old_ent_id.Name = "txt_old_ent_id"
        Me.txt_old_ent_id.ReadOnly = True
        Me.txt_old_ent_id.Size = New System.Drawing.Size(100, 22)
        Me.txt_old_ent_id.TabIndex = 50
        Me.txt_old_ent_id.Visible = False
        '
        'Hundika_allot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1540, 853)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grid_hundi_allot)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Hundika_allot"
        Me.Text = "Hundika_allot"
        CType(Me.grid_hundi_allot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grid_hundi_allot As DataGridView
    Friend WithEvents btn_save As Button
    Friend WithEvents lbl_name As Label
    Friend WithEvents txt_phone As TextBox
    Friend WithEvents lbl_mob As Label
    Friend WithEvents lbl_num As Label
    Friend WithEvents txt_address As TextBox
    Friend WithEvents lbl_address As Label
    Friend WithEvents cmb_state As ComboBox
    Friend WithEvents cmb_dist As ComboBox
    Friend WithEvents lbl_state As Label
    Friend WithEvents lbl_dist As Label
    Friend WithEvents txt_post As TextBox
    Friend WithEvents txt_pin As TextBox
    Friend WithEvents txt_email As TextBox
    Friend WithEvents lbl_post As Label
    Friend WithEvents lbl_pin As Label
    Friend WithEvents lbl_email As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents txt_code As Label
    Friend WithEvents dt_allot As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_name As TextBox
    Friend WithEvents txt_old_name As TextBox
    Friend WithEvents txt_dmid As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents ent_name As DataGridViewTextBoxColumn
    Friend WithEvents mob As DataGridViewTextBoxColumn
    Friend WithEvents hundi_code As DataGridViewTextBoxColumn
    Friend WithEvents dm_id As DataGridViewTextBoxColumn
    Friend WithEvents txt_old_ent_id As TextBox
End Class
