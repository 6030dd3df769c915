<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Devatha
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
        grid_devatha = New DataGridView()
        devatha_id = New DataGridViewTextBoxColumn()
        devatha_names = New DataGridViewTextBoxColumn()
        Button1 = New Button()
        CType(grid_devatha, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' grid_devatha
        ' 
        grid_devatha.AllowUserToAddRows = False
        grid_devatha.AllowUserToDeleteRows = False
        grid_devatha.BackgroundColor = Color.White
        grid_devatha.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        grid_devatha.Columns.AddRange(New DataGridViewColumn() {devatha_id, devatha_names})
        grid_devatha.Location = New Point(12, 37)
        grid_devatha.MultiSelect = False
        grid_devatha.Name = "grid_devatha"
        grid_devatha.ReadOnly = True
        grid_devatha.RowTemplate.Height = 24
        grid_devatha.Size = New Size(739, 542)
        grid_devatha.TabIndex = 0
        ' 
        ' devatha_id
        ' 
        devatha_id.HeaderText = "ID"
        devatha_id.Name = "devatha_id"
        devatha_id.ReadOnly = True
        devatha_id.Width = 30
        ' 
        ' devatha_names
        ' 
        DataGridViewCellStyle1.Font = New Font("ML-TTKarthika", 12F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        devatha_names.DefaultCellStyle = DataGridViewCellStyle1
        devatha_names.HeaderText = "Devatha"
        devatha_names.Name = "devatha_names"
        devatha_names.ReadOnly = True
        devatha_names.Width = 400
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
        ' Devatha
        ' 
        AutoScaleDimensions = New SizeF(8F, 16F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.LightGray
        ClientSize = New Size(763, 679)
        ControlBox = False
        Controls.Add(Button1)
        Controls.Add(grid_devatha)
        FormBorderStyle = FormBorderStyle.FixedSingle
        Name = "Devatha"
        Text = "Devatha"
        CType(grid_devatha, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents grid_devatha As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents devatha_id As DataGridViewTextBoxColumn
    Friend WithEvents devatha_names As DataGridViewTextBoxColumn
End Class
