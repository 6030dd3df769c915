<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Assets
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grid_main_assets = New System.Windows.Forms.DataGridView()
        Me.acc_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asset_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_asset = New System.Windows.Forms.TextBox()
        Me.txt_code = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grid_asset = New System.Windows.Forms.DataGridView()
        Me.code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.main_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.asset = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grid_sub_assets = New System.Windows.Forms.DataGridView()
        Me.sub_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sub_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt_acc_name = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txt_main_code = New System.Windows.Forms.TextBox()
        Me.lbl_name = New System.Windows.Forms.Label()
        Me.lbl_acc = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.lbl_asset_name = New System.Windows.Forms.Label()
        Me.lbl_asset_code = New System.Windows.Forms.Label()
        Me.txt_asset_id = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.cmb_unit = New System.Windows.Forms.ComboBox()
        Me.txt_sub_asset = New System.Windows.Forms.TextBox()
        CType(Me.grid_main_assets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.grid_asset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_sub_assets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'grid_main_assets
        '
        Me.grid_main_assets.AllowUserToAddRows = False
        Me.grid_main_assets.BackgroundColor = System.Drawing.Color.White
        Me.grid_main_assets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_main_assets.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.acc_code, Me.asset_name})
        Me.grid_main_assets.Location = New System.Drawing.Point(12, 131)
        Me.grid_main_assets.Name = "grid_main_assets"
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grid_main_assets.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grid_main_assets.RowTemplate.Height = 24
        Me.grid_main_assets.Size = New System.Drawing.Size(392, 569)
        Me.grid_main_assets.TabIndex = 0
        '
        'acc_code
        '
        Me.acc_code.HeaderText = "Code"
        Me.acc_code.Name = "acc_code"
        Me.acc_code.ReadOnly = True
        Me.acc_code.Width = 50
        '
        'asset_name
        '
        Me.asset_name.HeaderText = "Asset Group"
        Me.asset_name.Name = "asset_name"
        Me.asset_name.ReadOnly = True
        Me.asset_name.Width = 200
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1262, 53)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(451, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(257, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ADD - EDIT Fixed Assets"
        '
        'txt_asset
        '
        Me.txt_asset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_asset.Location = New System.Drawing.Point(12, 710)
        Me.txt_asset.Name = "txt_asset"
        Me.txt_asset.Size = New System.Drawing.Size(392, 30)
        Me.txt_asset.TabIndex = 2
        '
        'txt_code
        '
        Me.txt_code.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_code.Location = New System.Drawing.Point(266, 95)
        Me.txt_code.Name = "txt_code"
        Me.txt_code.Size = New System.Drawing.Size(138, 30)
        Me.txt_code.TabIndex = 3
        Me.txt_code.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(12, 752)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 44)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Add"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(147, 752)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(111, 44)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Edit"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(291, 752)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(111, 44)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Clear"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 25)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Asset Group"
        '
        'grid_asset
        '
        Me.grid_asset.AllowUserToAddRows = False
        Me.grid_asset.BackgroundColor = System.Drawing.Color.White
        Me.grid_asset.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_asset.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.code, Me.main_code, Me.asset})
        Me.grid_asset.Location = New System.Drawing.Point(6, 49)
        Me.grid_asset.Name = "grid_asset"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grid_asset.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.grid_asset.RowTemplate.Height = 24
        Me.grid_asset.Size = New System.Drawing.Size(392, 569)
        Me.grid_asset.TabIndex = 8
        '
        'code
        '
        Me.code.HeaderText = "Code"
        Me.code.Name = "code"
        Me.code.ReadOnly = True
        Me.code.Width = 70
        '
        'main_code
        '
        Me.main_code.HeaderText = "maincode"
        Me.main_code.Name = "main_code"
        Me.main_code.ReadOnly = True
        Me.main_code.Visible = False
        '
        'asset
        '
        Me.asset.HeaderText = "Asset Type"
        Me.asset.Name = "asset"
        Me.asset.ReadOnly = True
        Me.asset.Width = 150
        '
        'grid_sub_assets
        '
        Me.grid_sub_assets.AllowUserToAddRows = False
        Me.grid_sub_assets.BackgroundColor = System.Drawing.Color.White
        Me.grid_sub_assets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_sub_assets.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sub_code, Me.sub_name, Me.unit})
        Me.grid_sub_assets.Location = New System.Drawing.Point(8, 50)
        Me.grid_sub_assets.Name = "grid_sub_assets"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grid_sub_assets.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.grid_sub_assets.RowTemplate.Height = 24
        Me.grid_sub_assets.Size = New System.Drawing.Size(432, 569)
        Me.grid_sub_assets.TabIndex = 9
        '
        'sub_code
        '
        Me.sub_code.HeaderText = "Code"
        Me.sub_code.Name = "sub_code"
        Me.sub_code.ReadOnly = True
        Me.sub_code.Width = 50
        '
        'sub_name
        '
        Me.sub_name.HeaderText = "Asset Name"
        Me.sub_name.Name = "sub_name"
        Me.sub_name.ReadOnly = True
        Me.sub_name.Width = 150
        '
        'unit
        '
        Me.unit.HeaderText = "Unit"
        Me.unit.Name = "unit"
        Me.unit.ReadOnly = True
        Me.unit.Width = 70
        '
        'txt_acc_name
        '
        Me.txt_acc_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_acc_name.Location = New System.Drawing.Point(422, 710)
        Me.txt_acc_name.Name = "txt_acc_name"
        Me.txt_acc_name.Size = New System.Drawing.Size(392, 30)
        Me.txt_acc_name.TabIndex = 10
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(422, 752)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(111, 44)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "Add"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(561, 752)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(111, 44)
        Me.Button5.TabIndex = 12
        Me.Button5.Text = "Edit"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(703, 752)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(111, 44)
        Me.Button6.TabIndex = 13
        Me.Button6.Text = "Clear"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(8, 81)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(404, 727)
        Me.Panel2.TabIndex = 14
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txt_main_code)
        Me.Panel3.Controls.Add(Me.lbl_name)
        Me.Panel3.Controls.Add(Me.lbl_acc)
        Me.Panel3.Controls.Add(Me.grid_asset)
        Me.Panel3.Location = New System.Drawing.Point(415, 81)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(404, 727)
        Me.Panel3.TabIndex = 15
        '
        'txt_main_code
        '
        Me.txt_main_code.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_main_code.Location = New System.Drawing.Point(260, 13)
        Me.txt_main_code.Name = "txt_main_code"
        Me.txt_main_code.ReadOnly = True
        Me.txt_main_code.Size = New System.Drawing.Size(138, 30)
        Me.txt_main_code.TabIndex = 16
        Me.txt_main_code.Visible = False
        '
        'lbl_name
        '
        Me.lbl_name.AutoSize = True
        Me.lbl_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_name.Location = New System.Drawing.Point(86, 15)
        Me.lbl_name.Name = "lbl_name"
        Me.lbl_name.Size = New System.Drawing.Size(143, 29)
        Me.lbl_name.TabIndex = 10
        Me.lbl_name.Text = "Asset Type"
        '
        'lbl_acc
        '
        Me.lbl_acc.AutoSize = True
        Me.lbl_acc.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_acc.Location = New System.Drawing.Point(12, 15)
        Me.lbl_acc.Name = "lbl_acc"
        Me.lbl_acc.Size = New System.Drawing.Size(76, 29)
        Me.lbl_acc.TabIndex = 9
        Me.lbl_acc.Text = "Code"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Button9)
        Me.Panel4.Controls.Add(Me.Button8)
        Me.Panel4.Controls.Add(Me.lbl_asset_name)
        Me.Panel4.Controls.Add(Me.lbl_asset_code)
        Me.Panel4.Controls.Add(Me.txt_asset_id)
        Me.Panel4.Controls.Add(Me.Button7)
        Me.Panel4.Controls.Add(Me.cmb_unit)
        Me.Panel4.Controls.Add(Me.txt_sub_asset)
        Me.Panel4.Controls.Add(Me.grid_sub_assets)
        Me.Panel4.Location = New System.Drawing.Point(823, 81)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(451, 727)
        Me.Panel4.TabIndex = 15
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(162, 670)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(111, 44)
        Me.Button9.TabIndex = 16
        Me.Button9.Text = "Edit"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(329, 670)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(111, 44)
        Me.Button8.TabIndex = 16
        Me.Button8.Text = "Clear"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'lbl_asset_name
        '
        Me.lbl_asset_name.AutoSize = True
        Me.lbl_asset_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_asset_name.Location = New System.Drawing.Point(180, 20)
        Me.lbl_asset_name.Name = "lbl_asset_name"
        Me.lbl_asset_name.Size = New System.Drawing.Size(28, 25)
        Me.lbl_asset_name.TabIndex = 21
        Me.lbl_asset_name.Text = "--"
        '
        'lbl_asset_code
        '
        Me.lbl_asset_code.AutoSize = True
        Me.lbl_asset_code.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_asset_code.Location = New System.Drawing.Point(5, 20)
        Me.lbl_asset_code.Name = "lbl_asset_code"
        Me.lbl_asset_code.Size = New System.Drawing.Size(20, 25)
        Me.lbl_asset_code.TabIndex = 20
        Me.lbl_asset_code.Text = "-"
        '
        'txt_asset_id
        '
        Me.txt_asset_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_asset_id.Location = New System.Drawing.Point(280, 8)
        Me.txt_asset_id.Name = "txt_asset_id"
        Me.txt_asset_id.ReadOnly = True
        Me.txt_asset_id.Size = New System.Drawing.Size(138, 30)
        Me.txt_asset_id.TabIndex = 19
        Me.txt_asset_id.Visible = False
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(8, 670)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(111, 44)
        Me.Button7.TabIndex = 18
        Me.Button7.Text = "Add"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'cmb_unit
        '
        Me.cmb_unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_unit.FormattingEnabled = True
        Me.cmb_unit.Location = New System.Drawing.Point(319, 628)
        Me.cmb_unit.Name = "cmb_unit"
        Me.cmb_unit.Size = New System.Drawing.Size(121, 30)
        Me.cmb_unit.TabIndex = 17
        '
        'txt_sub_asset
        '
        Me.txt_sub_asset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_sub_asset.Location = New System.Drawing.Point(8, 628)
        Me.txt_sub_asset.Name = "txt_sub_asset"
        Me.txt_sub_asset.Size = New System.Drawing.Size(292, 30)
        Me.txt_sub_asset.TabIndex = 16
        '
        'Assets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1301, 800)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.txt_acc_name)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txt_code)
        Me.Controls.Add(Me.txt_asset)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grid_main_assets)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Assets"
        Me.Text = "Assets"
        CType(Me.grid_main_assets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grid_asset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_sub_assets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grid_main_assets As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_asset As TextBox
    Friend WithEvents txt_code As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents grid_asset As DataGridView
    Friend WithEvents code As DataGridViewTextBoxColumn
    Friend WithEvents main_code As DataGridViewTextBoxColumn
    Friend WithEvents asset As DataGridViewTextBoxColumn
    Friend WithEvents grid_sub_assets As DataGridView
    Friend WithEvents txt_acc_name As TextBox
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents lbl_name As Label
    Friend WithEvents lbl_acc As Label
    Friend WithEvents txt_main_code As TextBox
    Friend WithEvents acc_code As DataGridViewTextBoxColumn
    Friend WithEvents asset_name As DataGridViewTextBoxColumn
    Friend WithEvents cmb_unit As ComboBox
    Friend WithEvents txt_sub_asset As TextBox
    Friend WithEvents sub_code As DataGridViewTextBoxColumn
    Friend WithEvents sub_name As DataGridViewTextBoxColumn
    Friend WithEvents unit As DataGridViewTextBoxColumn
    Friend WithEvents Button7 As Button
    Friend WithEvents txt_asset_id As TextBox
    Friend WithEvents lbl_asset_name As Label
    Friend WithEvents lbl_asset_code As Label
    Friend WithEvents Button9 As Button
    Friend WithEvents Button8 As Button
End Class
