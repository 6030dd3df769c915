<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Report_Offerings_new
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Report_Offerings_new))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dt_from = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chk_elnemex = New System.Windows.Forms.CheckBox()
        Me.chk_all = New System.Windows.Forms.CheckBox()
        Me.grid_off = New System.Windows.Forms.DataGridView()
        Me.chk = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dev_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.off_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.grid_det = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.offering = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.devotee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.star = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.grid_off, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_det, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dt_from
        '
        Me.dt_from.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_from.Location = New System.Drawing.Point(59, 76)
        Me.dt_from.Name = "dt_from"
        Me.dt_from.Size = New System.Drawing.Size(148, 30)
        Me.dt_from.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(493, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(114, 32)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "LIST"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chk_elnemex)
        Me.Panel1.Controls.Add(Me.chk_all)
        Me.Panel1.Controls.Add(Me.grid_off)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(48, 64)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(621, 679)
        Me.Panel1.TabIndex = 4
        '
        'chk_elnemex
        '
        Me.chk_elnemex.AutoSize = True
        Me.chk_elnemex.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_elnemex.Location = New System.Drawing.Point(225, 12)
        Me.chk_elnemex.Name = "chk_elnemex"
        Me.chk_elnemex.Size = New System.Drawing.Size(192, 29)
        Me.chk_elnemex.TabIndex = 4
        Me.chk_elnemex.Text = "ആരതി റിപ്പോർട്ട്"
        Me.chk_elnemex.UseVisualStyleBackColor = True
        '
        'chk_all
        '
        Me.chk_all.AutoSize = True
        Me.chk_all.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_all.Location = New System.Drawing.Point(10, 58)
        Me.chk_all.Name = "chk_all"
        Me.chk_all.Size = New System.Drawing.Size(112, 24)
        Me.chk_all.TabIndex = 1
        Me.chk_all.Text = "Select All"
        Me.chk_all.UseVisualStyleBackColor = True
        '
        'grid_off
        '
        Me.grid_off.AllowUserToAddRows = False
        Me.grid_off.BackgroundColor = System.Drawing.Color.White
        Me.grid_off.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_off.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chk, Me.code, Me.dev_id, Me.off_name, Me.qty})
        Me.grid_off.Location = New System.Drawing.Point(10, 85)
        Me.grid_off.Name = "grid_off"
        Me.grid_off.RowHeadersWidth = 51
        Me.grid_off.RowTemplate.Height = 24
        Me.grid_off.Size = New System.Drawing.Size(597, 575)
        Me.grid_off.TabIndex = 0
        '
        'chk
        '
        Me.chk.HeaderText = ""
        Me.chk.MinimumWidth = 6
        Me.chk.Name = "chk"
        Me.chk.Width = 30
        '
        'code
        '
        Me.code.HeaderText = "കോഡ്"
        Me.code.MinimumWidth = 6
        Me.code.Name = "code"
        Me.code.ReadOnly = True
        Me.code.Visible = False
        Me.code.Width = 50
        '
        'dev_id
        '
        Me.dev_id.HeaderText = "dev_id"
        Me.dev_id.MinimumWidth = 6
        Me.dev_id.Name = "dev_id"
        Me.dev_id.Visible = False
        Me.dev_id.Width = 125
        '
        'off_name
        '
        Me.off_name.HeaderText = "വഴിപാട്"
        Me.off_name.MinimumWidth = 6
        Me.off_name.Name = "off_name"
        Me.off_name.ReadOnly = True
        Me.off_name.Width = 300
        '
        'qty
        '
        Me.qty.HeaderText = "എണ്ണം"
        Me.qty.MinimumWidth = 6
        Me.qty.Name = "qty"
        Me.qty.ReadOnly = True
        Me.qty.Width = 50
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(396, 749)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(260, 42)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "SHOW DETAILS"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'grid_det
        '
        Me.grid_det.AllowUserToAddRows = False
        Me.grid_det.BackgroundColor = System.Drawing.Color.White
        Me.grid_det.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_det.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.offering, Me.devotee, Me.star, Me.nos})
        Me.grid_det.Location = New System.Drawing.Point(675, 64)
        Me.grid_det.Name = "grid_det"
        Me.grid_det.RowHeadersWidth = 51
        Me.grid_det.RowTemplate.Height = 24
        Me.grid_det.Size = New System.Drawing.Size(711, 679)
        Me.grid_det.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(524, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 32)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "വഴിപാട്    റിപ്പോർട്ട്"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(1102, 749)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(260, 42)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "PRINT"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PrintDocument1
        '
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(59, 749)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(260, 42)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "PRINT"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'offering
        '
        Me.offering.HeaderText = "വഴിപാട്"
        Me.offering.MinimumWidth = 6
        Me.offering.Name = "offering"
        Me.offering.ReadOnly = True
        Me.offering.Width = 150
        '
        'devotee
        '
        Me.devotee.HeaderText = "പേര്"
        Me.devotee.MinimumWidth = 6
        Me.devotee.Name = "devotee"
        Me.devotee.Width = 150
        '
        'star
        '
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.star.DefaultCellStyle = DataGridViewCellStyle1
        Me.star.HeaderText = "നക്ഷത്രം"
        Me.star.MinimumWidth = 6
        Me.star.Name = "star"
        Me.star.Width = 125
        '
        'nos
        '
        Me.nos.HeaderText = "എണ്ണം"
        Me.nos.MinimumWidth = 6
        Me.nos.Name = "nos"
        Me.nos.Width = 50
        '
        'Report_Offerings_new
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1485, 803)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grid_det)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.dt_from)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Report_Offerings_new"
        Me.Text = "Report_Offerings_new"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grid_off, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_det, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dt_from As DateTimePicker
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents grid_off As DataGridView
    Friend WithEvents chk_all As CheckBox
    Friend WithEvents chk As DataGridViewCheckBoxColumn
    Friend WithEvents code As DataGridViewTextBoxColumn
    Friend WithEvents dev_id As DataGridViewTextBoxColumn
    Friend WithEvents off_name As DataGridViewTextBoxColumn
    Friend WithEvents qty As DataGridViewTextBoxColumn
    Friend WithEvents Button2 As Button
    Friend WithEvents grid_det As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents Button4 As Button
    Friend WithEvents chk_elnemex As CheckBox
    Friend WithEvents offering As DataGridViewTextBoxColumn
    Friend WithEvents devotee As DataGridViewTextBoxColumn
    Friend WithEvents star As DataGridViewTextBoxColumn
    Friend WithEvents nos As DataGridViewTextBoxColumn
End Class
