<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Entity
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
        Me.txt_ent_name = New System.Windows.Forms.TextBox()
        Me.txt_mob = New System.Windows.Forms.TextBox()
        Me.txt_address = New System.Windows.Forms.TextBox()
        Me.entity_type_grid = New System.Windows.Forms.DataGridView()
        Me.sl = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_entity_add = New System.Windows.Forms.Button()
        Me.entity_display_grid = New System.Windows.Forms.DataGridView()
        Me.txt_dm_id = New System.Windows.Forms.TextBox()
        Me.btn_edit = New System.Windows.Forms.Button()
        Me.btn_clear = New System.Windows.Forms.Button()
        Me.txt_ent_id = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_mail = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmb_state = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmb_dist = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_po = New System.Windows.Forms.TextBox()
        Me.txt_pin = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbl_entities = New System.Windows.Forms.Label()
        Me.ent_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dm_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ent_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.address = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.e_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.entity_type_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.entity_display_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_ent_name
        '
        Me.txt_ent_name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ent_name.Font = New System.Drawing.Font("AnjaliOldLipi", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ent_name.Location = New System.Drawing.Point(5, 78)
        Me.txt_ent_name.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_ent_name.Name = "txt_ent_name"
        Me.txt_ent_name.Size = New System.Drawing.Size(283, 31)
        Me.txt_ent_name.TabIndex = 0
        '
        'txt_mob
        '
        Me.txt_mob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_mob.Font = New System.Drawing.Font("AnjaliOldLipi", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_mob.Location = New System.Drawing.Point(299, 78)
        Me.txt_mob.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_mob.Name = "txt_mob"
        Me.txt_mob.Size = New System.Drawing.Size(173, 31)
        Me.txt_mob.TabIndex = 2
        '
        'txt_address
        '
        Me.txt_address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_address.Font = New System.Drawing.Font("AnjaliOldLipi", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_address.Location = New System.Drawing.Point(5, 141)
        Me.txt_address.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_address.Multiline = True
        Me.txt_address.Name = "txt_address"
        Me.txt_address.Size = New System.Drawing.Size(467, 68)
        Me.txt_address.TabIndex = 3
        '
        'entity_type_grid
        '
        Me.entity_type_grid.AllowUserToAddRows = False
        Me.entity_type_grid.AllowUserToDeleteRows = False
        Me.entity_type_grid.BackgroundColor = System.Drawing.Color.White
        Me.entity_type_grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.entity_type_grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.id, Me.type})
        Me.entity_type_grid.Location = New System.Drawing.Point(5, 396)
        Me.entity_type_grid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.entity_type_grid.Name = "entity_type_grid"
        Me.entity_type_grid.RowTemplate.Height = 24
        Me.entity_type_grid.Size = New System.Drawing.Size(467, 341)
        Me.entity_type_grid.TabIndex = 4
        '
        'sl
        '
        Me.sl.HeaderText = ""
        Me.sl.Name = "sl"
        Me.sl.Width = 40
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        Me.id.Width = 5
        '
        'type
        '
        Me.type.HeaderText = "Entity Type"
        Me.type.Name = "type"
        Me.type.ReadOnly = True
        Me.type.Width = 150
        '
        'btn_entity_add
        '
        Me.btn_entity_add.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_entity_add.Location = New System.Drawing.Point(5, 742)
        Me.btn_entity_add.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btn_entity_add.Name = "btn_entity_add"
        Me.btn_entity_add.Size = New System.Drawing.Size(113, 46)
        Me.btn_entity_add.TabIndex = 5
        Me.btn_entity_add.Text = "Add"
        Me.btn_entity_add.UseVisualStyleBackColor = True
        '
        'entity_display_grid
        '
        Me.entity_display_grid.AllowUserToAddRows = False
        Me.entity_display_grid.AllowUserToDeleteRows = False
        Me.entity_display_grid.BackgroundColor = System.Drawing.Color.White
        Me.entity_display_grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.entity_display_grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ent_name, Me.dm_id, Me.mob, Me.ent_id, Me.address, Me.e_type, Me.status})
        Me.entity_display_grid.Location = New System.Drawing.Point(487, 58)
        Me.entity_display_grid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.entity_display_grid.Name = "entity_display_grid"
        Me.entity_display_grid.RowTemplate.Height = 24
        Me.entity_display_grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.entity_display_grid.Size = New System.Drawing.Size(727, 739)
        Me.entity_display_grid.TabIndex = 6
        '
        'txt_dm_id
        '
        Me.txt_dm_id.Location = New System.Drawing.Point(1016, 555)
        Me.txt_dm_id.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_dm_id.Name = "txt_dm_id"
        Me.txt_dm_id.Size = New System.Drawing.Size(100, 22)
        Me.txt_dm_id.TabIndex = 7
        Me.txt_dm_id.Visible = False
        '
        'btn_edit
        '
        Me.btn_edit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_edit.Location = New System.Drawing.Point(121, 742)
        Me.btn_edit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btn_edit.Name = "btn_edit"
        Me.btn_edit.Size = New System.Drawing.Size(113, 46)
        Me.btn_edit.TabIndex = 8
        Me.btn_edit.Text = "Edit"
        Me.btn_edit.UseVisualStyleBackColor = True
        '
        'btn_clear
        '
        Me.btn_clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_clear.Location = New System.Drawing.Point(358, 742)
        Me.btn_clear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btn_clear.Name = "btn_clear"
        Me.btn_clear.Size = New System.Drawing.Size(113, 46)
        Me.btn_clear.TabIndex = 9
        Me.btn_clear.Text = "Clear"
        Me.btn_clear.UseVisualStyleBackColor = True
        '
        'txt_ent_id
        '
        Me.txt_ent_id.Location = New System.Drawing.Point(872, 554)
        Me.txt_ent_id.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_ent_id.Name = "txt_ent_id"
        Me.txt_ent_id.Size = New System.Drawing.Size(100, 22)
        Me.txt_ent_id.TabIndex = 10
        Me.txt_ent_id.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(238, 742)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(113, 46)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Delete"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 58)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(300, 58)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Phone"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 120)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Address"
        '
        'txt_mail
        '
        Me.txt_mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_mail.Font = New System.Drawing.Font("AnjaliOldLipi", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_mail.Location = New System.Drawing.Point(5, 359)
        Me.txt_mail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_mail.Name = "txt_mail"
        Me.txt_mail.Size = New System.Drawing.Size(467, 31)
        Me.txt_mail.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 340)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Email"
        '
        'cmb_state
        '
        Me.cmb_state.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_state.FormattingEnabled = True
        Me.cmb_state.Location = New System.Drawing.Point(5, 244)
        Me.cmb_state.Name = "cmb_state"
        Me.cmb_state.Size = New System.Drawing.Size(227, 30)
        Me.cmb_state.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 222)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 17)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "State"
        '
        'cmb_dist
        '
        Me.cmb_dist.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_dist.FormattingEnabled = True
        Me.cmb_dist.Location = New System.Drawing.Point(242, 244)
        Me.cmb_dist.Name = "cmb_dist"
        Me.cmb_dist.Size = New System.Drawing.Size(230, 30)
        Me.cmb_dist.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(248, 222)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 17)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "District"
        '
        'txt_po
        '
        Me.txt_po.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_po.Font = New System.Drawing.Font("AnjaliOldLipi", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_po.Location = New System.Drawing.Point(5, 298)
        Me.txt_po.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_po.Name = "txt_po"
        Me.txt_po.Size = New System.Drawing.Size(227, 31)
        Me.txt_po.TabIndex = 21
        '
        'txt_pin
        '
        Me.txt_pin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_pin.Font = New System.Drawing.Font("AnjaliOldLipi", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_pin.Location = New System.Drawing.Point(245, 298)
        Me.txt_pin.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_pin.Name = "txt_pin"
        Me.txt_pin.Size = New System.Drawing.Size(227, 31)
        Me.txt_pin.TabIndex = 22
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 279)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 17)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "PO"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(242, 279)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 17)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "PIN Code"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(-3, 51)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(484, 749)
        Me.Panel1.TabIndex = 25
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(487, 51)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(736, 749)
        Me.Panel2.TabIndex = 26
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lbl_entities)
        Me.Panel3.Location = New System.Drawing.Point(1, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1218, 41)
        Me.Panel3.TabIndex = 27
        '
        'lbl_entities
        '
        Me.lbl_entities.AutoSize = True
        Me.lbl_entities.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_entities.Location = New System.Drawing.Point(494, 5)
        Me.lbl_entities.Name = "lbl_entities"
        Me.lbl_entities.Size = New System.Drawing.Size(118, 32)
        Me.lbl_entities.TabIndex = 0
        Me.lbl_entities.Text = "Entities"
        '
        'ent_name
        '
        Me.ent_name.HeaderText = "Name"
        Me.ent_name.Name = "ent_name"
        Me.ent_name.ReadOnly = True
        Me.ent_name.Width = 150
        '
        'dm_id
        '
        Me.dm_id.HeaderText = "dm_id"
        Me.dm_id.Name = "dm_id"
        Me.dm_id.ReadOnly = True
        Me.dm_id.Visible = False
        '
        'mob
        '
        Me.mob.HeaderText = "Mobile"
        Me.mob.Name = "mob"
        Me.mob.ReadOnly = True
        Me.mob.Width = 70
        '
        'ent_id
        '
        Me.ent_id.HeaderText = "ent_id"
        Me.ent_id.Name = "ent_id"
        Me.ent_id.ReadOnly = True
        Me.ent_id.Visible = False
        '
        'address
        '
        Me.address.HeaderText = "Address"
        Me.address.Name = "address"
        Me.address.ReadOnly = True
        Me.address.Width = 200
        '
        'e_type
        '
        Me.e_type.HeaderText = "Type"
        Me.e_type.Name = "e_type"
        '
        'status
        '
        Me.status.HeaderText = "Status"
        Me.status.Name = "status"
        Me.status.ReadOnly = True
        Me.status.Visible = False
        '
        'Entity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1225, 796)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt_pin)
        Me.Controls.Add(Me.txt_po)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmb_dist)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmb_state)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_mail)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txt_ent_id)
        Me.Controls.Add(Me.btn_clear)
        Me.Controls.Add(Me.btn_edit)
        Me.Controls.Add(Me.txt_dm_id)
        Me.Controls.Add(Me.entity_display_grid)
        Me.Controls.Add(Me.btn_entity_add)
        Me.Controls.Add(Me.entity_type_grid)
        Me.Controls.Add(Me.txt_address)
        Me.Controls.Add(Me.txt_mob)
        Me.Controls.Add(Me.txt_ent_name)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Entity"
        CType(Me.entity_type_grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.entity_display_grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txt_ent_name As TextBox
    Friend WithEvents txt_mob As TextBox
    Friend WithEvents txt_address As TextBox
    Friend WithEvents entity_type_grid As DataGridView
    Friend WithEvents sl As DataGridViewCheckBoxColumn
    Friend WithEvents id As DataGridViewTextBoxColumn
    Friend WithEvents type As DataGridViewTextBoxColumn
    Friend WithEvents btn_entity_add As Button
    Friend WithEvents entity_display_grid As DataGridView
    Friend WithEvents txt_dm_id As TextBox
    Friend WithEvents btn_edit As Button
    Friend WithEvents btn_clear As Button
    Friend WithEvents txt_ent_id As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_mail As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cmb_state As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cmb_dist As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_po As TextBox
    Friend WithEvents txt_pin As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents lbl_entities As Label
    Friend WithEvents ent_name As DataGridViewTextBoxColumn
    Friend WithEvents dm_id As DataGridViewTextBoxColumn
    Friend WithEvents mob As DataGridViewTextBoxColumn
    Friend WithEvents ent_id As DataGridViewTextBoxColumn
    Friend WithEvents address As DataGridViewTextBoxColumn
    Friend WithEvents e_type As DataGridViewTextBoxColumn
    Friend WithEvents status As DataGridViewTextBoxColumn
End Class
