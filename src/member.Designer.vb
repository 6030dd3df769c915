<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class member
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
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rad_not_memb = New System.Windows.Forms.RadioButton()
        Me.rad_memb = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btn_delete = New System.Windows.Forms.Button()
        Me.txt_membid = New System.Windows.Forms.TextBox()
        Me.txt_entid = New System.Windows.Forms.TextBox()
        Me.btn_clear = New System.Windows.Forms.Button()
        Me.btn_edit = New System.Windows.Forms.Button()
        Me.ordinary = New System.Windows.Forms.RadioButton()
        Me.txt_dmid = New System.Windows.Forms.TextBox()
        Me.dt = New System.Windows.Forms.DateTimePicker()
        Me.dt_label = New System.Windows.Forms.Label()
        Me.lifetime = New System.Windows.Forms.RadioButton()
        Me.status = New System.Windows.Forms.Label()
        Me.cmb_dist = New System.Windows.Forms.ComboBox()
        Me.memb_name = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.mobile = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.memb_save = New System.Windows.Forms.Button()
        Me.address = New System.Windows.Forms.TextBox()
        Me.witness_name = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.age = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.house_no = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fathr_name = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.sur_name = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grid_member = New System.Windows.Forms.DataGridView()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.m_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.m_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.m_phone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dm_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_select = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.txt_tid = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.grid_member, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txt_tid)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.btn_delete)
        Me.Panel1.Controls.Add(Me.txt_membid)
        Me.Panel1.Controls.Add(Me.txt_entid)
        Me.Panel1.Controls.Add(Me.btn_clear)
        Me.Panel1.Controls.Add(Me.btn_edit)
        Me.Panel1.Controls.Add(Me.ordinary)
        Me.Panel1.Controls.Add(Me.txt_dmid)
        Me.Panel1.Controls.Add(Me.dt)
        Me.Panel1.Controls.Add(Me.dt_label)
        Me.Panel1.Controls.Add(Me.lifetime)
        Me.Panel1.Controls.Add(Me.status)
        Me.Panel1.Controls.Add(Me.cmb_dist)
        Me.Panel1.Controls.Add(Me.memb_name)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.mobile)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.memb_save)
        Me.Panel1.Controls.Add(Me.address)
        Me.Panel1.Controls.Add(Me.witness_name)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.age)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.house_no)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.fathr_name)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.sur_name)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(16, 15)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(695, 814)
        Me.Panel1.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.rad_not_memb)
        Me.Panel4.Controls.Add(Me.rad_memb)
        Me.Panel4.Location = New System.Drawing.Point(21, 624)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(647, 50)
        Me.Panel4.TabIndex = 39
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(117, 20)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(141, 17)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "പ്രീ സിസ്റ്റം മെമ്പർ"
        '
        'rad_not_memb
        '
        Me.rad_not_memb.AutoSize = True
        Me.rad_not_memb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_not_memb.Location = New System.Drawing.Point(435, 17)
        Me.rad_not_memb.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rad_not_memb.Name = "rad_not_memb"
        Me.rad_not_memb.Size = New System.Drawing.Size(63, 21)
        Me.rad_not_memb.TabIndex = 38
        Me.rad_not_memb.TabStop = True
        Me.rad_not_memb.Text = "അല്ല"
        Me.rad_not_memb.UseVisualStyleBackColor = True
        '
        'rad_memb
        '
        Me.rad_memb.AutoSize = True
        Me.rad_memb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_memb.Location = New System.Drawing.Point(323, 17)
        Me.rad_memb.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rad_memb.Name = "rad_memb"
        Me.rad_memb.Size = New System.Drawing.Size(76, 21)
        Me.rad_memb.TabIndex = 36
        Me.rad_memb.TabStop = True
        Me.rad_memb.Text = "അതെ"
        Me.rad_memb.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Location = New System.Drawing.Point(23, 2)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(645, 49)
        Me.Panel3.TabIndex = 34
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Indigo
        Me.Label10.Location = New System.Drawing.Point(247, 14)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 31)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "മെമ്പർ"
        '
        'btn_delete
        '
        Me.btn_delete.AutoEllipsis = True
        Me.btn_delete.BackColor = System.Drawing.Color.CadetBlue
        Me.btn_delete.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_delete.Location = New System.Drawing.Point(363, 745)
        Me.btn_delete.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_delete.Name = "btn_delete"
        Me.btn_delete.Size = New System.Drawing.Size(88, 38)
        Me.btn_delete.TabIndex = 32
        Me.btn_delete.Text = "Delete"
        Me.btn_delete.UseVisualStyleBackColor = False
        '
        'txt_membid
        '
        Me.txt_membid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_membid.Location = New System.Drawing.Point(23, 178)
        Me.txt_membid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_membid.Name = "txt_membid"
        Me.txt_membid.ReadOnly = True
        Me.txt_membid.Size = New System.Drawing.Size(121, 30)
        Me.txt_membid.TabIndex = 31
        Me.txt_membid.Visible = False
        '
        'txt_entid
        '
        Me.txt_entid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_entid.Location = New System.Drawing.Point(23, 139)
        Me.txt_entid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_entid.Name = "txt_entid"
        Me.txt_entid.ReadOnly = True
        Me.txt_entid.Size = New System.Drawing.Size(121, 30)
        Me.txt_entid.TabIndex = 30
        Me.txt_entid.Visible = False
        '
        'btn_clear
        '
        Me.btn_clear.AutoEllipsis = True
        Me.btn_clear.BackColor = System.Drawing.Color.CadetBlue
        Me.btn_clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_clear.Location = New System.Drawing.Point(477, 745)
        Me.btn_clear.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_clear.Name = "btn_clear"
        Me.btn_clear.Size = New System.Drawing.Size(88, 38)
        Me.btn_clear.TabIndex = 29
        Me.btn_clear.Text = "Clear"
        Me.btn_clear.UseVisualStyleBackColor = False
        '
        'btn_edit
        '
        Me.btn_edit.AutoEllipsis = True
        Me.btn_edit.BackColor = System.Drawing.Color.CadetBlue
        Me.btn_edit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_edit.Location = New System.Drawing.Point(235, 745)
        Me.btn_edit.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btn_edit.Name = "btn_edit"
        Me.btn_edit.Size = New System.Drawing.Size(88, 38)
        Me.btn_edit.TabIndex = 28
        Me.btn_edit.Text = "Edit"
        Me.btn_edit.UseVisualStyleBackColor = False
        '
        'ordinary
        '
        Me.ordinary.AutoSize = True
        Me.ordinary.Checked = True
        Me.ordinary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ordinary.Location = New System.Drawing.Point(345, 593)
        Me.ordinary.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ordinary.Name = "ordinary"
        Me.ordinary.Size = New System.Drawing.Size(116, 22)
        Me.ordinary.TabIndex = 27
        Me.ordinary.TabStop = True
        Me.ordinary.Text = "സാധാരണ"
        Me.ordinary.UseVisualStyleBackColor = True
        '
        'txt_dmid
        '
        Me.txt_dmid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_dmid.Location = New System.Drawing.Point(23, 89)
        Me.txt_dmid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txt_dmid.Name = "txt_dmid"
        Me.txt_dmid.ReadOnly = True
        Me.txt_dmid.Size = New System.Drawing.Size(121, 30)
        Me.txt_dmid.TabIndex = 26
        Me.txt_dmid.Visible = False
        '
        'dt
        '
        Me.dt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt.Location = New System.Drawing.Point(345, 683)
        Me.dt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dt.Name = "dt"
        Me.dt.Size = New System.Drawing.Size(201, 30)
        Me.dt.TabIndex = 25
        Me.dt.Visible = False
        '
        'dt_label
        '
        Me.dt_label.AutoSize = True
        Me.dt_label.Enabled = False
        Me.dt_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_label.Location = New System.Drawing.Point(19, 695)
        Me.dt_label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.dt_label.Name = "dt_label"
        Me.dt_label.Size = New System.Drawing.Size(258, 17)
        Me.dt_label.TabIndex = 24
        Me.dt_label.Text = "വരിസംഖ്യ  എത്രവരെ അടച്ചിട്ടുണ്ട്"
        Me.dt_label.Visible = False
        '
        'lifetime
        '
        Me.lifetime.AutoSize = True
        Me.lifetime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lifetime.Location = New System.Drawing.Point(492, 593)
        Me.lifetime.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lifetime.Name = "lifetime"
        Me.lifetime.Size = New System.Drawing.Size(147, 22)
        Me.lifetime.TabIndex = 23
        Me.lifetime.Text = "ആജീവനാന്തം"
        Me.lifetime.UseVisualStyleBackColor = True
        '
        'status
        '
        Me.status.AutoSize = True
        Me.status.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.status.Location = New System.Drawing.Point(180, 593)
        Me.status.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(107, 17)
        Me.status.TabIndex = 21
        Me.status.Text = "അംഗത്വ തരം"
        '
        'cmb_dist
        '
        Me.cmb_dist.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_dist.FormattingEnabled = True
        Me.cmb_dist.Location = New System.Drawing.Point(345, 345)
        Me.cmb_dist.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmb_dist.Name = "cmb_dist"
        Me.cmb_dist.Size = New System.Drawing.Size(284, 33)
        Me.cmb_dist.TabIndex = 20
        '
        'memb_name
        '
        Me.memb_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.memb_name.Location = New System.Drawing.Point(345, 59)
        Me.memb_name.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.memb_name.Name = "memb_name"
        Me.memb_name.Size = New System.Drawing.Size(284, 30)
        Me.memb_name.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(272, 69)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 17)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "പേര്"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(272, 354)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 17)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "ജില്ല"
        '
        'mobile
        '
        Me.mobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mobile.Location = New System.Drawing.Point(345, 399)
        Me.mobile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mobile.Name = "mobile"
        Me.mobile.Size = New System.Drawing.Size(284, 30)
        Me.mobile.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(183, 409)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 17)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "ഫോൺ നമ്പർ"
        '
        'memb_save
        '
        Me.memb_save.AutoEllipsis = True
        Me.memb_save.BackColor = System.Drawing.Color.CadetBlue
        Me.memb_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.memb_save.Location = New System.Drawing.Point(97, 745)
        Me.memb_save.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.memb_save.Name = "memb_save"
        Me.memb_save.Size = New System.Drawing.Size(88, 38)
        Me.memb_save.TabIndex = 13
        Me.memb_save.Text = "Save"
        Me.memb_save.UseVisualStyleBackColor = False
        '
        'address
        '
        Me.address.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.address.Location = New System.Drawing.Point(345, 258)
        Me.address.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.address.Multiline = True
        Me.address.Name = "address"
        Me.address.Size = New System.Drawing.Size(284, 66)
        Me.address.TabIndex = 12
        '
        'witness_name
        '
        Me.witness_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.witness_name.Location = New System.Drawing.Point(345, 532)
        Me.witness_name.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.witness_name.Name = "witness_name"
        Me.witness_name.Size = New System.Drawing.Size(284, 30)
        Me.witness_name.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(77, 542)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(198, 17)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "അറിവ് സാക്ഷിയുടെ പേര്"
        '
        'age
        '
        Me.age.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.age.Location = New System.Drawing.Point(345, 469)
        Me.age.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.age.Name = "age"
        Me.age.Size = New System.Drawing.Size(284, 30)
        Me.age.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(249, 469)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "വയസ്സ്"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(173, 281)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "മേൽവിലാസം"
        '
        'house_no
        '
        Me.house_no.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.house_no.Location = New System.Drawing.Point(345, 206)
        Me.house_no.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.house_no.Name = "house_no"
        Me.house_no.Size = New System.Drawing.Size(284, 30)
        Me.house_no.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 215)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(243, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "അംശം,വാർഡ് നമ്പർ,വീട് നമ്പർ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'fathr_name
        '
        Me.fathr_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fathr_name.Location = New System.Drawing.Point(345, 154)
        Me.fathr_name.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fathr_name.Name = "fathr_name"
        Me.fathr_name.Size = New System.Drawing.Size(284, 30)
        Me.fathr_name.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(173, 164)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "അച്ഛന്റെ പേര് "
        '
        'sur_name
        '
        Me.sur_name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sur_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sur_name.Location = New System.Drawing.Point(345, 102)
        Me.sur_name.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sur_name.Name = "sur_name"
        Me.sur_name.Size = New System.Drawing.Size(285, 30)
        Me.sur_name.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(189, 111)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "തറവാട്ട് പേര് "
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.grid_member)
        Me.Panel2.Location = New System.Drawing.Point(713, 15)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(671, 726)
        Me.Panel2.TabIndex = 1
        '
        'grid_member
        '
        Me.grid_member.AllowUserToAddRows = False
        Me.grid_member.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_member.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.m_id, Me.m_name, Me.m_phone, Me.dm_id, Me.btn_select})
        Me.grid_member.GridColor = System.Drawing.Color.White
        Me.grid_member.Location = New System.Drawing.Point(7, 4)
        Me.grid_member.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grid_member.Name = "grid_member"
        Me.grid_member.Size = New System.Drawing.Size(648, 684)
        Me.grid_member.TabIndex = 0
        '
        'sl
        '
        Me.sl.HeaderText = "Sl"
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Width = 25
        '
        'm_id
        '
        Me.m_id.HeaderText = "Member ID"
        Me.m_id.Name = "m_id"
        Me.m_id.ReadOnly = True
        Me.m_id.Width = 60
        '
        'm_name
        '
        Me.m_name.HeaderText = "Name"
        Me.m_name.Name = "m_name"
        Me.m_name.ReadOnly = True
        Me.m_name.Width = 170
        '
        'm_phone
        '
        Me.m_phone.HeaderText = "Phone"
        Me.m_phone.Name = "m_phone"
        Me.m_phone.ReadOnly = True
        '
        'dm_id
        '
        Me.dm_id.HeaderText = "dm_id"
        Me.dm_id.Name = "dm_id"
        Me.dm_id.ReadOnly = True
        Me.dm_id.Visible = False
        '
        'btn_select
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.NullValue = "Select"
        Me.btn_select.DefaultCellStyle = DataGridViewCellStyle17
        Me.btn_select.HeaderText = ""
        Me.btn_select.Name = "btn_select"
        Me.btn_select.ReadOnly = True
        Me.btn_select.Width = 70
        '
        'txt_tid
        '
        Me.txt_tid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tid.Location = New System.Drawing.Point(27, 272)
        Me.txt_tid.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_tid.Name = "txt_tid"
        Me.txt_tid.ReadOnly = True
        Me.txt_tid.Size = New System.Drawing.Size(121, 30)
        Me.txt_tid.TabIndex = 40
        Me.txt_tid.Visible = False
        '
        'member
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1379, 833)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "member"
        Me.Text = "member"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.grid_member, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents sur_name As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents fathr_name As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents house_no As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents age As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents witness_name As TextBox
    Friend WithEvents address As TextBox
    Friend WithEvents memb_save As Button
    Friend WithEvents mobile As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents memb_name As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents cmb_dist As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents grid_member As DataGridView
    Friend WithEvents lifetime As RadioButton
    Friend WithEvents status As Label
    Friend WithEvents dt As DateTimePicker
    Friend WithEvents dt_label As Label
    Friend WithEvents txt_dmid As TextBox
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents m_id As DataGridViewTextBoxColumn
    Friend WithEvents m_name As DataGridViewTextBoxColumn
    Friend WithEvents m_phone As DataGridViewTextBoxColumn
    Friend WithEvents dm_id As DataGridViewTextBoxColumn
    Friend WithEvents btn_select As DataGridViewButtonColumn
    Friend WithEvents ordinary As RadioButton
    Friend WithEvents btn_edit As Button
    Friend WithEvents btn_clear As Button
    Friend WithEvents txt_entid As TextBox
    Friend WithEvents txt_membid As TextBox
    Friend WithEvents btn_delete As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents rad_not_memb As RadioButton
    Friend WithEvents Label11 As Label
    Friend WithEvents rad_memb As RadioButton
    Friend WithEvents Panel4 As Panel
    Friend WithEvents txt_tid As TextBox
End Class
