<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class External_hundi_receipt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(External_hundi_receipt))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_rpt_mob = New System.Windows.Forms.TextBox()
        Me.cmb_rpt_hundiNo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.grid_rpt_hundi = New System.Windows.Forms.DataGridView()
        Me.txt_t_id = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_num = New System.Windows.Forms.TextBox()
        Me.cmb_yr = New System.Windows.Forms.ComboBox()
        Me.lbl_b2 = New System.Windows.Forms.Label()
        Me.lbl_b1 = New System.Windows.Forms.Label()
        Me.lbl_tot = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_address = New System.Windows.Forms.TextBox()
        Me.cmb_hundi_receipt = New System.Windows.Forms.ComboBox()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hundirptname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hundinum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.temprpt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.t_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.print = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.del = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.grid_rpt_hundi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 25)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Mobile"
        '
        'txt_rpt_mob
        '
        Me.txt_rpt_mob.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_rpt_mob.Location = New System.Drawing.Point(91, 8)
        Me.txt_rpt_mob.Name = "txt_rpt_mob"
        Me.txt_rpt_mob.Size = New System.Drawing.Size(127, 30)
        Me.txt_rpt_mob.TabIndex = 2
        '
        'cmb_rpt_hundiNo
        '
        Me.cmb_rpt_hundiNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_rpt_hundiNo.FormattingEnabled = True
        Me.cmb_rpt_hundiNo.Location = New System.Drawing.Point(126, 73)
        Me.cmb_rpt_hundiNo.Name = "cmb_rpt_hundiNo"
        Me.cmb_rpt_hundiNo.Size = New System.Drawing.Size(150, 30)
        Me.cmb_rpt_hundiNo.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 25)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Hundi ID."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(227, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 25)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Name"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(892, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(138, 57)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "RECEIVE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'grid_rpt_hundi
        '
        Me.grid_rpt_hundi.AllowUserToAddRows = False
        Me.grid_rpt_hundi.BackgroundColor = System.Drawing.Color.White
        Me.grid_rpt_hundi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_rpt_hundi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.hundirptname, Me.hundinum, Me.temprpt, Me.dt, Me.t_id, Me.print, Me.del})
        Me.grid_rpt_hundi.Location = New System.Drawing.Point(3, 132)
        Me.grid_rpt_hundi.Name = "grid_rpt_hundi"
        Me.grid_rpt_hundi.RowTemplate.Height = 24
        Me.grid_rpt_hundi.Size = New System.Drawing.Size(1161, 583)
        Me.grid_rpt_hundi.TabIndex = 7
        '
        'txt_t_id
        '
        Me.txt_t_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_t_id.Location = New System.Drawing.Point(1032, 8)
        Me.txt_t_id.Name = "txt_t_id"
        Me.txt_t_id.ReadOnly = True
        Me.txt_t_id.Size = New System.Drawing.Size(91, 30)
        Me.txt_t_id.TabIndex = 8
        Me.txt_t_id.Visible = False
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(1038, 60)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(121, 57)
        Me.Button3.TabIndex = 10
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
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1184, 56)
        Me.Panel1.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(351, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(453, 32)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "External Hundika Box Collection"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txt_num)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.cmb_yr)
        Me.Panel2.Controls.Add(Me.lbl_b2)
        Me.Panel2.Controls.Add(Me.lbl_b1)
        Me.Panel2.Controls.Add(Me.lbl_tot)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txt_address)
        Me.Panel2.Controls.Add(Me.grid_rpt_hundi)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.txt_t_id)
        Me.Panel2.Controls.Add(Me.cmb_hundi_receipt)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txt_rpt_mob)
        Me.Panel2.Controls.Add(Me.cmb_rpt_hundiNo)
        Me.Panel2.Location = New System.Drawing.Point(12, 74)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1184, 774)
        Me.Panel2.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(601, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 25)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Hundi No."
        '
        'txt_num
        '
        Me.txt_num.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_num.Location = New System.Drawing.Point(826, 4)
        Me.txt_num.Name = "txt_num"
        Me.txt_num.Size = New System.Drawing.Size(73, 38)
        Me.txt_num.TabIndex = 21
        '
        'cmb_yr
        '
        Me.cmb_yr.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_yr.FormattingEnabled = True
        Me.cmb_yr.Location = New System.Drawing.Point(726, 5)
        Me.cmb_yr.Name = "cmb_yr"
        Me.cmb_yr.Size = New System.Drawing.Size(94, 37)
        Me.cmb_yr.TabIndex = 20
        '
        'lbl_b2
        '
        Me.lbl_b2.AutoSize = True
        Me.lbl_b2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_b2.Location = New System.Drawing.Point(1075, 730)
        Me.lbl_b2.Name = "lbl_b2"
        Me.lbl_b2.Size = New System.Drawing.Size(89, 25)
        Me.lbl_b2.TabIndex = 19
        Me.lbl_b2.Text = "Label11"
        '
        'lbl_b1
        '
        Me.lbl_b1.AutoSize = True
        Me.lbl_b1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_b1.Location = New System.Drawing.Point(664, 726)
        Me.lbl_b1.Name = "lbl_b1"
        Me.lbl_b1.Size = New System.Drawing.Size(89, 25)
        Me.lbl_b1.TabIndex = 18
        Me.lbl_b1.Text = "Label10"
        '
        'lbl_tot
        '
        Me.lbl_tot.AutoSize = True
        Me.lbl_tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_tot.Location = New System.Drawing.Point(257, 726)
        Me.lbl_tot.Name = "lbl_tot"
        Me.lbl_tot.Size = New System.Drawing.Size(70, 25)
        Me.lbl_tot.TabIndex = 17
        Me.lbl_tot.Text = "lbl_tot"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(752, 730)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(261, 20)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Yet to be received in this year"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(326, 731)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(276, 20)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Yet to be received in past years"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(3, 731)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(201, 20)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Boxes issued this year"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(905, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(121, 38)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "SEARCH"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(286, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 25)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Address"
        '
        'txt_address
        '
        Me.txt_address.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_address.Location = New System.Drawing.Point(397, 55)
        Me.txt_address.Multiline = True
        Me.txt_address.Name = "txt_address"
        Me.txt_address.Size = New System.Drawing.Size(478, 66)
        Me.txt_address.TabIndex = 11
        '
        'cmb_hundi_receipt
        '
        Me.cmb_hundi_receipt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_hundi_receipt.FormattingEnabled = True
        Me.cmb_hundi_receipt.Location = New System.Drawing.Point(301, 8)
        Me.cmb_hundi_receipt.Name = "cmb_hundi_receipt"
        Me.cmb_hundi_receipt.Size = New System.Drawing.Size(300, 30)
        Me.cmb_hundi_receipt.TabIndex = 0
        '
        'sl
        '
        Me.sl.HeaderText = "SL"
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Width = 50
        '
        'hundirptname
        '
        Me.hundirptname.HeaderText = "Name"
        Me.hundirptname.Name = "hundirptname"
        Me.hundirptname.ReadOnly = True
        Me.hundirptname.Width = 350
        '
        'hundinum
        '
        Me.hundinum.HeaderText = "Hundi No."
        Me.hundinum.Name = "hundinum"
        Me.hundinum.ReadOnly = True
        Me.hundinum.Width = 70
        '
        'temprpt
        '
        Me.temprpt.HeaderText = "Temp. Rpt No."
        Me.temprpt.Name = "temprpt"
        Me.temprpt.ReadOnly = True
        Me.temprpt.Width = 70
        '
        'dt
        '
        Me.dt.HeaderText = "Date"
        Me.dt.Name = "dt"
        Me.dt.ReadOnly = True
        Me.dt.Width = 70
        '
        't_id
        '
        Me.t_id.HeaderText = "t_id"
        Me.t_id.Name = "t_id"
        Me.t_id.ReadOnly = True
        Me.t_id.Visible = False
        '
        'print
        '
        Me.print.HeaderText = ""
        Me.print.Name = "print"
        Me.print.ReadOnly = True
        Me.print.Width = 70
        '
        'del
        '
        Me.del.HeaderText = ""
        Me.del.Name = "del"
        Me.del.ReadOnly = True
        '
        'External_hundi_receipt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1505, 846)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "External_hundi_receipt"
        Me.Text = "External_hundi_receipt"
        CType(Me.grid_rpt_hundi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_rpt_mob As TextBox
    Friend WithEvents cmb_rpt_hundiNo As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents grid_rpt_hundi As DataGridView
    Friend WithEvents txt_t_id As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_address As TextBox
    Friend WithEvents Button4 As Button
    Friend WithEvents lbl_b2 As Label
    Friend WithEvents lbl_b1 As Label
    Friend WithEvents lbl_tot As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents cmb_hundi_receipt As ComboBox
    Friend WithEvents cmb_yr As ComboBox
    Friend WithEvents txt_num As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents hundirptname As DataGridViewTextBoxColumn
    Friend WithEvents hundinum As DataGridViewTextBoxColumn
    Friend WithEvents temprpt As DataGridViewTextBoxColumn
    Friend WithEvents dt As DataGridViewTextBoxColumn
    Friend WithEvents t_id As DataGridViewTextBoxColumn
    Friend WithEvents print As DataGridViewButtonColumn
    Friend WithEvents del As DataGridViewButtonColumn
End Class
