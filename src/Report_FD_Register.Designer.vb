<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report_FD_Register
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Report_FD_Register))
        Me.dtfd = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.grid_fd = New System.Windows.Forms.DataGridView()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.int = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maturity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmb_fd_banks = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        CType(Me.grid_fd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtfd
        '
        Me.dtfd.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtfd.Location = New System.Drawing.Point(88, 32)
        Me.dtfd.Name = "dtfd"
        Me.dtfd.Size = New System.Drawing.Size(181, 32)
        Me.dtfd.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(475, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(323, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Fixed Deposit Register"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1142, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(107, 55)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Show"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'grid_fd
        '
        Me.grid_fd.AllowUserToAddRows = False
        Me.grid_fd.BackgroundColor = System.Drawing.Color.White
        Me.grid_fd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_fd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.dt, Me.bank, Me.fd_no, Me.amt, Me.int, Me.maturity})
        Me.grid_fd.Location = New System.Drawing.Point(14, 114)
        Me.grid_fd.Name = "grid_fd"
        Me.grid_fd.RowHeadersWidth = 62
        Me.grid_fd.RowTemplate.Height = 28
        Me.grid_fd.Size = New System.Drawing.Size(1245, 510)
        Me.grid_fd.TabIndex = 3
        '
        'sl
        '
        Me.sl.HeaderText = "Sl"
        Me.sl.MinimumWidth = 8
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Width = 50
        '
        'dt
        '
        Me.dt.HeaderText = "Date"
        Me.dt.MinimumWidth = 8
        Me.dt.Name = "dt"
        Me.dt.ReadOnly = True
        Me.dt.Width = 80
        '
        'bank
        '
        Me.bank.HeaderText = "Bank"
        Me.bank.MinimumWidth = 8
        Me.bank.Name = "bank"
        Me.bank.ReadOnly = True
        Me.bank.Visible = False
        Me.bank.Width = 250
        '
        'fd_no
        '
        Me.fd_no.HeaderText = "FD Number"
        Me.fd_no.MinimumWidth = 8
        Me.fd_no.Name = "fd_no"
        Me.fd_no.ReadOnly = True
        Me.fd_no.Width = 125
        '
        'amt
        '
        Me.amt.HeaderText = "Amount"
        Me.amt.MinimumWidth = 8
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        Me.amt.Width = 150
        '
        'int
        '
        Me.int.HeaderText = "Interest"
        Me.int.MinimumWidth = 8
        Me.int.Name = "int"
        Me.int.ReadOnly = True
        Me.int.Width = 50
        '
        'maturity
        '
        Me.maturity.HeaderText = "Maturity"
        Me.maturity.MinimumWidth = 8
        Me.maturity.Name = "maturity"
        Me.maturity.ReadOnly = True
        Me.maturity.Width = 80
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 26)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Date"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.cmb_fd_banks)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.dtfd)
        Me.Panel1.Controls.Add(Me.grid_fd)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(86, 87)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1298, 709)
        Me.Panel1.TabIndex = 5
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(561, 640)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(172, 46)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "PRINT"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmb_fd_banks
        '
        Me.cmb_fd_banks.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_fd_banks.FormattingEnabled = True
        Me.cmb_fd_banks.Location = New System.Drawing.Point(378, 31)
        Me.cmb_fd_banks.Name = "cmb_fd_banks"
        Me.cmb_fd_banks.Size = New System.Drawing.Size(748, 34)
        Me.cmb_fd_banks.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(305, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 26)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Bank"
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
        'Report_FD_Register
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1358, 826)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Report_FD_Register"
        Me.Text = "Report_FD_Register"
        CType(Me.grid_fd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dtfd As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents grid_fd As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmb_fd_banks As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents dt As DataGridViewTextBoxColumn
    Friend WithEvents bank As DataGridViewTextBoxColumn
    Friend WithEvents fd_no As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents int As DataGridViewTextBoxColumn
    Friend WithEvents maturity As DataGridViewTextBoxColumn
    Friend WithEvents Button2 As Button
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDialog1 As PrintDialog
End Class
