<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class template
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
        Me.grid_template = New System.Windows.Forms.DataGridView()
        Me.tid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sl_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.temp_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grid_template, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grid_template
        '
        Me.grid_template.AllowUserToAddRows = False
        Me.grid_template.AllowUserToDeleteRows = False
        Me.grid_template.BackgroundColor = System.Drawing.Color.White
        Me.grid_template.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_template.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tid, Me.sl_no, Me.temp_name})
        Me.grid_template.Location = New System.Drawing.Point(3, 12)
        Me.grid_template.Name = "grid_template"
        Me.grid_template.RowTemplate.Height = 24
        Me.grid_template.Size = New System.Drawing.Size(407, 374)
        Me.grid_template.TabIndex = 0
        '
        'tid
        '
        Me.tid.HeaderText = "tid"
        Me.tid.Name = "tid"
        Me.tid.ReadOnly = True
        Me.tid.Visible = False
        '
        'sl_no
        '
        Me.sl_no.HeaderText = "Sl.No."
        Me.sl_no.Name = "sl_no"
        Me.sl_no.ReadOnly = True
        Me.sl_no.Width = 50
        '
        'temp_name
        '
        Me.temp_name.HeaderText = "Templates"
        Me.temp_name.Name = "temp_name"
        Me.temp_name.ReadOnly = True
        Me.temp_name.Width = 300
        '
        'template
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 398)
        Me.Controls.Add(Me.grid_template)
        Me.Name = "template"
        Me.Text = "Saved Offerings"
        CType(Me.grid_template, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grid_template As DataGridView
    Friend WithEvents tid As DataGridViewTextBoxColumn
    Friend WithEvents sl_no As DataGridViewTextBoxColumn
    Friend WithEvents temp_name As DataGridViewTextBoxColumn
End Class
