<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report_ledger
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Report_ledger))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grid_ledger = New System.Windows.Forms.DataGridView()
        Me.acc_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.acc_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_show = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btn_sub = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.dtfrom = New System.Windows.Forms.DateTimePicker()
        Me.dtto = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grid_sub = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sub_acc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sub_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_sub_show = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.grid_ledger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_sub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grid_ledger
        '
        Me.grid_ledger.AllowUserToAddRows = False
        Me.grid_ledger.BackgroundColor = System.Drawing.Color.White
        Me.grid_ledger.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_ledger.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.acc_code, Me.acc_name, Me.btn_show, Me.btn_sub})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grid_ledger.DefaultCellStyle = DataGridViewCellStyle7
        Me.grid_ledger.Location = New System.Drawing.Point(32, 142)
        Me.grid_ledger.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grid_ledger.Name = "grid_ledger"
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grid_ledger.RowsDefaultCellStyle = DataGridViewCellStyle13
        Me.grid_ledger.RowTemplate.Height = 24
        Me.grid_ledger.Size = New System.Drawing.Size(682, 633)
        Me.grid_ledger.TabIndex = 0
        '
        'acc_code
        '
        Me.acc_code.HeaderText = "AccCode"
        Me.acc_code.Name = "acc_code"
        Me.acc_code.ReadOnly = True
        Me.acc_code.Width = 70
        '
        'acc_name
        '
        Me.acc_name.HeaderText = "Account Name"
        Me.acc_name.Name = "acc_name"
        Me.acc_name.ReadOnly = True
        Me.acc_name.Width = 200
        '
        'btn_show
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.NullValue = "SHOW"
        Me.btn_show.DefaultCellStyle = DataGridViewCellStyle8
        Me.btn_show.HeaderText = ""
        Me.btn_show.Name = "btn_show"
        Me.btn_show.ReadOnly = True
        Me.btn_show.Width = 70
        '
        'btn_sub
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.NullValue = "Subsidiary"
        Me.btn_sub.DefaultCellStyle = DataGridViewCellStyle14
        Me.btn_sub.HeaderText = ""
        Me.btn_sub.Name = "btn_sub"
        Me.btn_sub.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.btn_sub.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.btn_sub.Width = 70
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(483, 81)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(231, 39)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Get Ledger Heads"
        Me.Button1.UseVisualStyleBackColor = True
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
        'dtfrom
        '
        Me.dtfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtfrom.Location = New System.Drawing.Point(37, 80)
        Me.dtfrom.Name = "dtfrom"
        Me.dtfrom.Size = New System.Drawing.Size(163, 30)
        Me.dtfrom.TabIndex = 3
        '
        'dtto
        '
        Me.dtto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtto.Location = New System.Drawing.Point(294, 83)
        Me.dtto.Name = "dtto"
        Me.dtto.Size = New System.Drawing.Size(162, 30)
        Me.dtto.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(226, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 25)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "To"
        '
        'grid_sub
        '
        Me.grid_sub.AllowUserToAddRows = False
        Me.grid_sub.BackgroundColor = System.Drawing.Color.White
        Me.grid_sub.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_sub.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ac, Me.sub_acc, Me.sub_name, Me.btn_sub_show})
        Me.grid_sub.Location = New System.Drawing.Point(739, 142)
        Me.grid_sub.Name = "grid_sub"
        Me.grid_sub.RowTemplate.Height = 24
        Me.grid_sub.Size = New System.Drawing.Size(529, 632)
        Me.grid_sub.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1008, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(232, 25)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "SUBSIDIARY LEDGER"
        '
        'ac
        '
        Me.ac.HeaderText = "a_code"
        Me.ac.Name = "ac"
        Me.ac.ReadOnly = True
        Me.ac.Visible = False
        '
        'sub_acc
        '
        Me.sub_acc.HeaderText = "Code"
        Me.sub_acc.Name = "sub_acc"
        Me.sub_acc.Width = 70
        '
        'sub_name
        '
        Me.sub_name.HeaderText = "Name"
        Me.sub_name.Name = "sub_name"
        Me.sub_name.Width = 200
        '
        'btn_sub_show
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.NullValue = "Show"
        Me.btn_sub_show.DefaultCellStyle = DataGridViewCellStyle5
        Me.btn_sub_show.HeaderText = ""
        Me.btn_sub_show.Name = "btn_sub_show"
        Me.btn_sub_show.Width = 70
        '
        'Report_ledger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1316, 786)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grid_sub)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtto)
        Me.Controls.Add(Me.dtfrom)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.grid_ledger)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Report_ledger"
        Me.Text = "Ledger"
        CType(Me.grid_ledger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_sub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grid_ledger As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents PrintDocument1 As Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents dtfrom As DateTimePicker
    Friend WithEvents dtto As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents acc_code As DataGridViewTextBoxColumn
    Friend WithEvents acc_name As DataGridViewTextBoxColumn
    Friend WithEvents btn_show As DataGridViewButtonColumn
    Friend WithEvents btn_sub As DataGridViewButtonColumn
    Friend WithEvents grid_sub As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents ac As DataGridViewTextBoxColumn
    Friend WithEvents sub_acc As DataGridViewTextBoxColumn
    Friend WithEvents sub_name As DataGridViewTextBoxColumn
    Friend WithEvents btn_sub_show As DataGridViewButtonColumn
End Class
