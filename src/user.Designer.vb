<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class user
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
        Me.cmb_employee = New System.Windows.Forms.ComboBox()
        Me.label_user = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.panel_user_name = New System.Windows.Forms.Panel()
        Me.cmb_cmt = New System.Windows.Forms.ComboBox()
        Me.txt_password = New System.Windows.Forms.TextBox()
        Me.label_pass = New System.Windows.Forms.Label()
        Me.txt_user_name = New System.Windows.Forms.TextBox()
        Me.label_user_name = New System.Windows.Forms.Label()
        Me.menu_grid = New System.Windows.Forms.DataGridView()
        Me.mnu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.main_menu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sub_menu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.selection = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rad_user = New System.Windows.Forms.RadioButton()
        Me.rad_menu = New System.Windows.Forms.RadioButton()
        Me.tb_old_dm_id = New System.Windows.Forms.TextBox()
        Me.rad_pass = New System.Windows.Forms.RadioButton()
        Me.rad_com = New System.Windows.Forms.RadioButton()
        Me.grid_cmt = New System.Windows.Forms.DataGridView()
        Me.dm_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.user_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmt_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmt_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ent_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panel_user_name.SuspendLayout()
        CType(Me.menu_grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_cmt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmb_employee
        '
        Me.cmb_employee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_employee.Font = New System.Drawing.Font("AnjaliOldLipi", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_employee.FormattingEnabled = True
        Me.cmb_employee.Location = New System.Drawing.Point(189, 55)
        Me.cmb_employee.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmb_employee.Name = "cmb_employee"
        Me.cmb_employee.Size = New System.Drawing.Size(393, 34)
        Me.cmb_employee.TabIndex = 0
        '
        'label_user
        '
        Me.label_user.AutoSize = True
        Me.label_user.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_user.Location = New System.Drawing.Point(12, 65)
        Me.label_user.Name = "label_user"
        Me.label_user.Size = New System.Drawing.Size(159, 25)
        Me.label_user.TabIndex = 1
        Me.label_user.Text = "Select Employee"
        Me.label_user.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(238, 244)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 46)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Add"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'panel_user_name
        '
        Me.panel_user_name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_user_name.Controls.Add(Me.cmb_cmt)
        Me.panel_user_name.Controls.Add(Me.txt_password)
        Me.panel_user_name.Controls.Add(Me.label_pass)
        Me.panel_user_name.Controls.Add(Me.txt_user_name)
        Me.panel_user_name.Controls.Add(Me.label_user_name)
        Me.panel_user_name.Controls.Add(Me.label_user)
        Me.panel_user_name.Controls.Add(Me.cmb_employee)
        Me.panel_user_name.Controls.Add(Me.Button1)
        Me.panel_user_name.Location = New System.Drawing.Point(12, 116)
        Me.panel_user_name.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.panel_user_name.Name = "panel_user_name"
        Me.panel_user_name.Size = New System.Drawing.Size(658, 304)
        Me.panel_user_name.TabIndex = 3
        '
        'cmb_cmt
        '
        Me.cmb_cmt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_cmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_cmt.FormattingEnabled = True
        Me.cmb_cmt.Location = New System.Drawing.Point(189, 132)
        Me.cmb_cmt.Name = "cmb_cmt"
        Me.cmb_cmt.Size = New System.Drawing.Size(376, 28)
        Me.cmb_cmt.TabIndex = 4
        Me.cmb_cmt.Visible = False
        '
        'txt_password
        '
        Me.txt_password.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_password.Location = New System.Drawing.Point(189, 198)
        Me.txt_password.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_password.Name = "txt_password"
        Me.txt_password.Size = New System.Drawing.Size(273, 30)
        Me.txt_password.TabIndex = 3
        '
        'label_pass
        '
        Me.label_pass.AutoSize = True
        Me.label_pass.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_pass.Location = New System.Drawing.Point(51, 207)
        Me.label_pass.Name = "label_pass"
        Me.label_pass.Size = New System.Drawing.Size(98, 25)
        Me.label_pass.TabIndex = 2
        Me.label_pass.Text = "Password"
        Me.label_pass.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_user_name
        '
        Me.txt_user_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_user_name.Location = New System.Drawing.Point(189, 122)
        Me.txt_user_name.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_user_name.Name = "txt_user_name"
        Me.txt_user_name.Size = New System.Drawing.Size(273, 30)
        Me.txt_user_name.TabIndex = 1
        '
        'label_user_name
        '
        Me.label_user_name.AutoSize = True
        Me.label_user_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_user_name.Location = New System.Drawing.Point(51, 132)
        Me.label_user_name.Name = "label_user_name"
        Me.label_user_name.Size = New System.Drawing.Size(110, 25)
        Me.label_user_name.TabIndex = 0
        Me.label_user_name.Text = "User Name"
        Me.label_user_name.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'menu_grid
        '
        Me.menu_grid.AllowUserToAddRows = False
        Me.menu_grid.BackgroundColor = System.Drawing.Color.White
        Me.menu_grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.menu_grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.mnu_id, Me.main_menu, Me.sub_menu, Me.selection})
        Me.menu_grid.Location = New System.Drawing.Point(689, 36)
        Me.menu_grid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.menu_grid.Name = "menu_grid"
        Me.menu_grid.RowTemplate.Height = 24
        Me.menu_grid.Size = New System.Drawing.Size(638, 717)
        Me.menu_grid.TabIndex = 4
        Me.menu_grid.Visible = False
        '
        'mnu_id
        '
        Me.mnu_id.HeaderText = "id"
        Me.mnu_id.Name = "mnu_id"
        Me.mnu_id.ReadOnly = True
        Me.mnu_id.Visible = False
        '
        'main_menu
        '
        Me.main_menu.HeaderText = "Main Menu"
        Me.main_menu.Name = "main_menu"
        Me.main_menu.ReadOnly = True
        Me.main_menu.Width = 150
        '
        'sub_menu
        '
        Me.sub_menu.HeaderText = "Sub Menu"
        Me.sub_menu.Name = "sub_menu"
        Me.sub_menu.ReadOnly = True
        Me.sub_menu.Width = 150
        '
        'selection
        '
        Me.selection.HeaderText = ""
        Me.selection.Name = "selection"
        Me.selection.Width = 25
        '
        'rad_user
        '
        Me.rad_user.AutoSize = True
        Me.rad_user.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_user.Location = New System.Drawing.Point(17, 28)
        Me.rad_user.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rad_user.Name = "rad_user"
        Me.rad_user.Size = New System.Drawing.Size(145, 28)
        Me.rad_user.TabIndex = 5
        Me.rad_user.TabStop = True
        Me.rad_user.Text = "User Creation"
        Me.rad_user.UseVisualStyleBackColor = True
        '
        'rad_menu
        '
        Me.rad_menu.AutoSize = True
        Me.rad_menu.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_menu.Location = New System.Drawing.Point(299, 28)
        Me.rad_menu.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rad_menu.Name = "rad_menu"
        Me.rad_menu.Size = New System.Drawing.Size(167, 28)
        Me.rad_menu.TabIndex = 6
        Me.rad_menu.TabStop = True
        Me.rad_menu.Text = "Menu Allocation"
        Me.rad_menu.UseVisualStyleBackColor = True
        '
        'tb_old_dm_id
        '
        Me.tb_old_dm_id.Location = New System.Drawing.Point(512, 434)
        Me.tb_old_dm_id.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tb_old_dm_id.Name = "tb_old_dm_id"
        Me.tb_old_dm_id.Size = New System.Drawing.Size(100, 22)
        Me.tb_old_dm_id.TabIndex = 7
        Me.tb_old_dm_id.Visible = False
        '
        'rad_pass
        '
        Me.rad_pass.AutoSize = True
        Me.rad_pass.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_pass.Location = New System.Drawing.Point(299, 71)
        Me.rad_pass.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rad_pass.Name = "rad_pass"
        Me.rad_pass.Size = New System.Drawing.Size(166, 28)
        Me.rad_pass.TabIndex = 8
        Me.rad_pass.TabStop = True
        Me.rad_pass.Text = "Password Reset"
        Me.rad_pass.UseVisualStyleBackColor = True
        '
        'rad_com
        '
        Me.rad_com.AutoSize = True
        Me.rad_com.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_com.Location = New System.Drawing.Point(17, 71)
        Me.rad_com.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rad_com.Name = "rad_com"
        Me.rad_com.Size = New System.Drawing.Size(208, 28)
        Me.rad_com.TabIndex = 9
        Me.rad_com.TabStop = True
        Me.rad_com.Text = "Committee Allocation"
        Me.rad_com.UseVisualStyleBackColor = True
        '
        'grid_cmt
        '
        Me.grid_cmt.AllowUserToAddRows = False
        Me.grid_cmt.BackgroundColor = System.Drawing.Color.White
        Me.grid_cmt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_cmt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dm_id, Me.user_name, Me.cmt_name, Me.cmt_id, Me.ent_id})
        Me.grid_cmt.Location = New System.Drawing.Point(749, 57)
        Me.grid_cmt.Name = "grid_cmt"
        Me.grid_cmt.RowTemplate.Height = 24
        Me.grid_cmt.Size = New System.Drawing.Size(518, 667)
        Me.grid_cmt.TabIndex = 10
        Me.grid_cmt.Visible = False
        '
        'dm_id
        '
        Me.dm_id.HeaderText = "dm_id"
        Me.dm_id.Name = "dm_id"
        Me.dm_id.ReadOnly = True
        Me.dm_id.Visible = False
        '
        'user_name
        '
        Me.user_name.HeaderText = "Name"
        Me.user_name.Name = "user_name"
        Me.user_name.ReadOnly = True
        Me.user_name.Width = 150
        '
        'cmt_name
        '
        Me.cmt_name.HeaderText = "Committee"
        Me.cmt_name.Name = "cmt_name"
        Me.cmt_name.ReadOnly = True
        Me.cmt_name.Width = 150
        '
        'cmt_id
        '
        Me.cmt_id.HeaderText = "cmt_id"
        Me.cmt_id.Name = "cmt_id"
        Me.cmt_id.ReadOnly = True
        '
        'ent_id
        '
        Me.ent_id.HeaderText = "ent_id"
        Me.ent_id.Name = "ent_id"
        Me.ent_id.ReadOnly = True
        Me.ent_id.Visible = False
        '
        'user
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1373, 784)
        Me.ControlBox = False
        Me.Controls.Add(Me.grid_cmt)
        Me.Controls.Add(Me.rad_com)
        Me.Controls.Add(Me.rad_pass)
        Me.Controls.Add(Me.tb_old_dm_id)
        Me.Controls.Add(Me.menu_grid)
        Me.Controls.Add(Me.rad_menu)
        Me.Controls.Add(Me.rad_user)
        Me.Controls.Add(Me.panel_user_name)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "user"
        Me.panel_user_name.ResumeLayout(False)
        Me.panel_user_name.PerformLayout()
        CType(Me.menu_grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_cmt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents menu_grid As DataGridView
    Friend WithEvents label_user_name As Label
    Friend WithEvents cmb_employee As ComboBox
    Friend WithEvents label_user As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents panel_user_name As Panel
    Friend WithEvents txt_password As TextBox
    Friend WithEvents label_pass As Label
    Friend WithEvents txt_user_name As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents rad_user As RadioButton
    Friend WithEvents rad_menu As RadioButton
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents tb_old_dm_id As TextBox
    Friend WithEvents rad_pass As RadioButton
    Friend WithEvents rad_com As RadioButton
    Friend WithEvents cmb_cmt As ComboBox
    Friend WithEvents mnu_id As DataGridViewTextBoxColumn
    Friend WithEvents main_menu As DataGridViewTextBoxColumn
    Friend WithEvents sub_menu As DataGridViewTextBoxColumn
    Friend WithEvents selection As DataGridViewCheckBoxColumn
    Friend WithEvents grid_cmt As DataGridView
    Friend WithEvents dm_id As DataGridViewTextBoxColumn
    Friend WithEvents user_name As DataGridViewTextBoxColumn
    Friend WithEvents cmt_name As DataGridViewTextBoxColumn
    Friend WithEvents cmt_id As DataGridViewTextBoxColumn
    Friend WithEvents ent_id As DataGridViewTextBoxColumn
End Class
