<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Offerings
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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grid_offer = New System.Windows.Forms.DataGridView()
        Me.off_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.off_mark = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.off_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.off_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.grid_offer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grid_offer
        '
        Me.grid_offer.AllowUserToAddRows = False
        Me.grid_offer.AllowUserToDeleteRows = False
        Me.grid_offer.BackgroundColor = System.Drawing.Color.White
        Me.grid_offer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_offer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.off_id, Me.off_mark, Me.off_code, Me.off_name, Me.rate})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grid_offer.DefaultCellStyle = DataGridViewCellStyle14
        Me.grid_offer.Location = New System.Drawing.Point(0, 7)
        Me.grid_offer.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.grid_offer.Name = "grid_offer"
        Me.grid_offer.RowTemplate.Height = 24
        Me.grid_offer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_offer.Size = New System.Drawing.Size(1008, 476)
        Me.grid_offer.TabIndex = 0
        '
        'off_id
        '
        Me.off_id.HeaderText = "off_id"
        Me.off_id.Name = "off_id"
        Me.off_id.ReadOnly = True
        Me.off_id.Visible = False
        Me.off_id.Width = 50
        '
        'off_mark
        '
        Me.off_mark.HeaderText = ""
        Me.off_mark.Name = "off_mark"
        '
        'off_code
        '
        Me.off_code.HeaderText = "Code"
        Me.off_code.Name = "off_code"
        Me.off_code.ReadOnly = True
        Me.off_code.Width = 75
        '
        'off_name
        '
        Me.off_name.HeaderText = "Offerings"
        Me.off_name.Name = "off_name"
        Me.off_name.ReadOnly = True
        Me.off_name.Width = 200
        '
        'rate
        '
        Me.rate.HeaderText = "Rate"
        Me.rate.Name = "rate"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(0, 496)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 32)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "CLOSE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(326, 496)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 32)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "SELECT"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Offerings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CadetBlue
        Me.ClientSize = New System.Drawing.Size(1033, 538)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.grid_offer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "Offerings"
        Me.Text = "Offerings"
        CType(Me.grid_offer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grid_offer As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents off_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents off_mark As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents off_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents off_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rate As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
