<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pack_select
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
        Me.grid_pack = New System.Windows.Forms.DataGridView()
        Me.pack_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pack_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pack_rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.grid_pack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grid_pack
        '
        Me.grid_pack.AllowUserToAddRows = False
        Me.grid_pack.BackgroundColor = System.Drawing.Color.White
        Me.grid_pack.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_pack.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.pack_id, Me.pack_name, Me.pack_rate})
        Me.grid_pack.Location = New System.Drawing.Point(1, 19)
        Me.grid_pack.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grid_pack.Name = "grid_pack"
        Me.grid_pack.RowTemplate.Height = 24
        Me.grid_pack.Size = New System.Drawing.Size(412, 479)
        Me.grid_pack.TabIndex = 4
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
        Me.pack_name.Width = 200
        '
        'pack_rate
        '
        Me.pack_rate.HeaderText = "Rate"
        Me.pack_rate.Name = "pack_rate"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(130, 519)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(166, 35)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'pack_select
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(416, 578)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.grid_pack)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "pack_select"
        Me.Text = "pack_select"
        CType(Me.grid_pack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grid_pack As DataGridView
    Friend WithEvents pack_id As DataGridViewTextBoxColumn
    Friend WithEvents pack_name As DataGridViewTextBoxColumn
    Friend WithEvents pack_rate As DataGridViewTextBoxColumn
    Friend WithEvents Button1 As Button
End Class
