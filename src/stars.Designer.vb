<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class stars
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
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        grid_stars = New DataGridView()
        star_id = New DataGridViewTextBoxColumn()
        star_names = New DataGridViewTextBoxColumn()
        Button1 = New Button()
        CType(grid_stars, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' grid_stars
        ' 
        grid_stars.AllowUserToAddRows = False
        grid_stars.AllowUserToDeleteRows = False
        grid_stars.BackgroundColor = Color.White
        grid_stars.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        grid_stars.Columns.AddRange(New DataGridViewColumn() {star_id, star_names})
        grid_stars.Location = New Point(12, 37)
        grid_stars.MultiSelect = False
        grid_stars.Name = "grid_stars"
        grid_stars.ReadOnly = True
        grid_stars.RowTemplate.Height = 24
        grid_stars.Size = New Size(739, 542)
        grid_stars.TabIndex = 0
        ' 
        ' star_id
        ' 
        star_id.HeaderText = "ID"
        star_id.Name = "star_id"
        star_id.ReadOnly = True
        star_id.Width = 30
        ' 
        ' star_names
        ' 
        DataGridViewCellStyle1.Font = New Font("ML-TTKarthika", 12F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        star_names.DefaultCellStyle = DataGridViewCellStyle1
        star_names.HeaderText = "Star Names"
        star_names.Name = "star_names"
        star_names.ReadOnly = True
        star_names.Width = 400
        ' 
        ' Button1
        ' 
        Button1.Font = New Font("Microsoft Sans Serif", 10.8F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Button1.Location = New Point(299, 599)
        Button1.Name = "Button1"
        Button1.Size = New Size(127, 45)
        Button1.TabIndex = 1
        Button1.Text = "Close"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' stars
        ' 
        AutoScaleDimensions = New SizeF(8F, 16F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.LightGray
        ClientSize = New Size(763, 679)
        ControlBox = False
        Controls.Add(Button1)
        Controls.Add(grid_stars)
        FormBorderStyle = FormBorderStyle.FixedSingle
        Name = "stars"
        Text = "star"
        CType(grid_stars, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents grid_stars As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents star_id As DataGridViewTextBoxColumn
    Friend WithEvents star_names As DataGridViewTextBoxColumn
End Class
