<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class package_creation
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
        Me.components = New System.ComponentModel.Container()
        Me.txt_pack = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grid_offerings = New System.Windows.Forms.DataGridView()
        Me.off_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.offering = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.devatha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.devatha_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.select_box = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.grid_pack = New System.Windows.Forms.DataGridView()
        Me.pack_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pack_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pack_rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_add = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_rate = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.grid_offerings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_pack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_pack
        '
        Me.txt_pack.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_pack.Location = New System.Drawing.Point(203, 15)
        Me.txt_pack.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_pack.Name = "txt_pack"
        Me.txt_pack.Size = New System.Drawing.Size(260, 28)
        Me.txt_pack.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Package Name"
        '
        'grid_offerings
        '
        Me.grid_offerings.BackgroundColor = System.Drawing.Color.White
        Me.grid_offerings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_offerings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.off_code, Me.offering, Me.devatha, Me.devatha_id, Me.select_box})
        Me.grid_offerings.Location = New System.Drawing.Point(31, 58)
        Me.grid_offerings.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grid_offerings.Name = "grid_offerings"
        Me.grid_offerings.RowTemplate.Height = 24
        Me.grid_offerings.Size = New System.Drawing.Size(672, 554)
        Me.grid_offerings.TabIndex = 2
        '
        'off_code
        '
        Me.off_code.HeaderText = "Code"
        Me.off_code.Name = "off_code"
        Me.off_code.ReadOnly = True
        Me.off_code.Width = 50
        '
        'offering
        '
        Me.offering.HeaderText = "Offering Name"
        Me.offering.Name = "offering"
        Me.offering.ReadOnly = True
        Me.offering.Width = 200
        '
        'devatha
        '
        Me.devatha.HeaderText = "Devatha"
        Me.devatha.Name = "devatha"
        Me.devatha.ReadOnly = True
        Me.devatha.Width = 150
        '
        'devatha_id
        '
        Me.devatha_id.HeaderText = "devatha_id"
        Me.devatha_id.Name = "devatha_id"
        Me.devatha_id.ReadOnly = True
        Me.devatha_id.Visible = False
        '
        'select_box
        '
        Me.select_box.HeaderText = ""
        Me.select_box.Name = "select_box"
        Me.select_box.Width = 50
        '
        'grid_pack
        '
        Me.grid_pack.AllowUserToAddRows = False
        Me.grid_pack.BackgroundColor = System.Drawing.Color.White
        Me.grid_pack.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_pack.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.pack_id, Me.pack_name, Me.pack_rate})
        Me.grid_pack.Location = New System.Drawing.Point(863, 58)
        Me.grid_pack.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grid_pack.Name = "grid_pack"
        Me.grid_pack.RowTemplate.Height = 24
        Me.grid_pack.Size = New System.Drawing.Size(503, 566)
        Me.grid_pack.TabIndex = 3
        '
        'pack_id
        '
        Me.pack_id.HeaderText = "ID"
        Me.pack_id.Name = "pack_id"
        Me.pack_id.ReadOnly = True
        Me.pack_id.Width = 50
        '
        'pack_name
        '
        Me.pack_name.HeaderText = "Package Name"
        Me.pack_name.Name = "pack_name"
        Me.pack_name.ReadOnly = True
        Me.pack_name.Width = 150
        '
        'pack_rate
        '
        Me.pack_rate.HeaderText = "Rate"
        Me.pack_rate.Name = "pack_rate"
        '
        'btn_add
        '
        Me.btn_add.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_add.Location = New System.Drawing.Point(709, 116)
        Me.btn_add.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btn_add.Name = "btn_add"
        Me.btn_add.Size = New System.Drawing.Size(144, 46)
        Me.btn_add.TabIndex = 4
        Me.btn_add.Text = "Add"
        Me.btn_add.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(492, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 24)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Rate"
        '
        'txt_rate
        '
        Me.txt_rate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_rate.Location = New System.Drawing.Point(555, 15)
        Me.txt_rate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_rate.Name = "txt_rate"
        Me.txt_rate.Size = New System.Drawing.Size(124, 28)
        Me.txt_rate.TabIndex = 5
        '
        'Timer1
        '
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(860, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 29)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Label3"
        '
        'package_creation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1380, 711)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_rate)
        Me.Controls.Add(Me.btn_add)
        Me.Controls.Add(Me.grid_pack)
        Me.Controls.Add(Me.grid_offerings)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_pack)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "package_creation"
        Me.Text = "package_creation"
        CType(Me.grid_offerings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_pack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_pack As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents grid_offerings As DataGridView
    Friend WithEvents grid_pack As DataGridView
    Friend WithEvents btn_add As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_rate As TextBox
    Friend WithEvents off_code As DataGridViewTextBoxColumn
    Friend WithEvents offering As DataGridViewTextBoxColumn
    Friend WithEvents devatha As DataGridViewTextBoxColumn
    Friend WithEvents devatha_id As DataGridViewTextBoxColumn
    Friend WithEvents select_box As DataGridViewCheckBoxColumn
    Friend WithEvents pack_id As DataGridViewTextBoxColumn
    Friend WithEvents pack_name As DataGridViewTextBoxColumn
    Friend WithEvents pack_rate As DataGridViewTextBoxColumn
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label3 As Label
End Class
