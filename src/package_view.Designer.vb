<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class package_view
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
        Me.grid_pack_veiw = New System.Windows.Forms.DataGridView()
        Me.off_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.devatha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.off_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pack_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dev_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lblpack = New System.Windows.Forms.Label()
        Me.lblid = New System.Windows.Forms.Label()
        CType(Me.grid_pack_veiw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grid_pack_veiw
        '
        Me.grid_pack_veiw.AllowUserToAddRows = False
        Me.grid_pack_veiw.BackgroundColor = System.Drawing.Color.White
        Me.grid_pack_veiw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_pack_veiw.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.off_code, Me.devatha, Me.off_name, Me.pack_id, Me.dev_code})
        Me.grid_pack_veiw.Location = New System.Drawing.Point(3, 69)
        Me.grid_pack_veiw.Name = "grid_pack_veiw"
        Me.grid_pack_veiw.RowTemplate.Height = 24
        Me.grid_pack_veiw.Size = New System.Drawing.Size(503, 460)
        Me.grid_pack_veiw.TabIndex = 0
        '
        'off_code
        '
        Me.off_code.HeaderText = "Code"
        Me.off_code.Name = "off_code"
        Me.off_code.Width = 50
        '
        'devatha
        '
        Me.devatha.HeaderText = "devatha"
        Me.devatha.Name = "devatha"
        '
        'off_name
        '
        Me.off_name.HeaderText = "Offering"
        Me.off_name.Name = "off_name"
        Me.off_name.Width = 150
        '
        'pack_id
        '
        Me.pack_id.HeaderText = ""
        Me.pack_id.Name = "pack_id"
        Me.pack_id.ReadOnly = True
        Me.pack_id.Visible = False
        '
        'dev_code
        '
        Me.dev_code.HeaderText = "dev_code"
        Me.dev_code.Name = "dev_code"
        Me.dev_code.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(98, 544)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(132, 52)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Delete"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(269, 544)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(132, 52)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lblpack
        '
        Me.lblpack.AutoSize = True
        Me.lblpack.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpack.Location = New System.Drawing.Point(186, 25)
        Me.lblpack.Name = "lblpack"
        Me.lblpack.Size = New System.Drawing.Size(114, 29)
        Me.lblpack.TabIndex = 3
        Me.lblpack.Text = "Package"
        '
        'lblid
        '
        Me.lblid.AutoSize = True
        Me.lblid.Location = New System.Drawing.Point(455, 25)
        Me.lblid.Name = "lblid"
        Me.lblid.Size = New System.Drawing.Size(51, 17)
        Me.lblid.TabIndex = 4
        Me.lblid.Text = "Label1"
        Me.lblid.Visible = False
        '
        'package_view
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(518, 630)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblid)
        Me.Controls.Add(Me.lblpack)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.grid_pack_veiw)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "package_view"
        Me.Text = "package_view"
        CType(Me.grid_pack_veiw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grid_pack_veiw As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents off_code As DataGridViewTextBoxColumn
    Friend WithEvents devatha As DataGridViewTextBoxColumn
    Friend WithEvents off_name As DataGridViewTextBoxColumn
    Friend WithEvents pack_id As DataGridViewTextBoxColumn
    Friend WithEvents dev_code As DataGridViewTextBoxColumn
    Friend WithEvents lblpack As Label
    Friend WithEvents lblid As Label
End Class
