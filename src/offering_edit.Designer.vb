<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class offering_edit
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_search = New System.Windows.Forms.Button()
        Me.txt_rpt_no = New System.Windows.Forms.TextBox()
        Me.lblrpt = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_id = New System.Windows.Forms.Label()
        Me.gridoffdetails = New System.Windows.Forms.DataGridView()
        Me.off_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.devotee_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.star = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.offering = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.off_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.edit = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.devotee2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.off_date2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.gridoffdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.btn_search)
        Me.Panel1.Controls.Add(Me.txt_rpt_no)
        Me.Panel1.Controls.Add(Me.lblrpt)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbl_id)
        Me.Panel1.Controls.Add(Me.gridoffdetails)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1091, 680)
        Me.Panel1.TabIndex = 0
        '
        'btn_search
        '
        Me.btn_search.Location = New System.Drawing.Point(400, 28)
        Me.btn_search.Name = "btn_search"
        Me.btn_search.Size = New System.Drawing.Size(104, 41)
        Me.btn_search.TabIndex = 6
        Me.btn_search.Text = "SEARCH"
        Me.btn_search.UseVisualStyleBackColor = True
        '
        'txt_rpt_no
        '
        Me.txt_rpt_no.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_rpt_no.Location = New System.Drawing.Point(208, 39)
        Me.txt_rpt_no.Name = "txt_rpt_no"
        Me.txt_rpt_no.Size = New System.Drawing.Size(157, 30)
        Me.txt_rpt_no.TabIndex = 5
        '
        'lblrpt
        '
        Me.lblrpt.AutoSize = True
        Me.lblrpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrpt.Location = New System.Drawing.Point(138, 43)
        Me.lblrpt.Name = "lblrpt"
        Me.lblrpt.Size = New System.Drawing.Size(26, 25)
        Me.lblrpt.TabIndex = 4
        Me.lblrpt.Text = "R"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 25)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Receipt No"
        '
        'lbl_id
        '
        Me.lbl_id.AutoSize = True
        Me.lbl_id.Location = New System.Drawing.Point(967, 28)
        Me.lbl_id.Name = "lbl_id"
        Me.lbl_id.Size = New System.Drawing.Size(51, 17)
        Me.lbl_id.TabIndex = 1
        Me.lbl_id.Text = "Label1"
        '
        'gridoffdetails
        '
        Me.gridoffdetails.AllowUserToAddRows = False
        Me.gridoffdetails.BackgroundColor = System.Drawing.Color.White
        Me.gridoffdetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridoffdetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.off_id, Me.devotee_name, Me.star, Me.offering, Me.off_date, Me.edit, Me.devotee2, Me.off_date2})
        Me.gridoffdetails.Location = New System.Drawing.Point(18, 88)
        Me.gridoffdetails.Name = "gridoffdetails"
        Me.gridoffdetails.RowTemplate.Height = 24
        Me.gridoffdetails.Size = New System.Drawing.Size(1053, 364)
        Me.gridoffdetails.TabIndex = 0
        '
        'off_id
        '
        Me.off_id.HeaderText = "Id"
        Me.off_id.Name = "off_id"
        Me.off_id.ReadOnly = True
        Me.off_id.Visible = False
        '
        'devotee_name
        '
        Me.devotee_name.HeaderText = "Devotee"
        Me.devotee_name.Name = "devotee_name"
        Me.devotee_name.Width = 250
        '
        'star
        '
        Me.star.HeaderText = "Star"
        Me.star.Name = "star"
        Me.star.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.star.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.star.Width = 150
        '
        'offering
        '
        Me.offering.HeaderText = "Offering"
        Me.offering.Name = "offering"
        Me.offering.ReadOnly = True
        Me.offering.Width = 150
        '
        'off_date
        '
        Me.off_date.HeaderText = "Offering_date"
        Me.off_date.Name = "off_date"
        '
        'edit
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.NullValue = "EDIT"
        Me.edit.DefaultCellStyle = DataGridViewCellStyle1
        Me.edit.HeaderText = "Edit"
        Me.edit.Name = "edit"
        Me.edit.ReadOnly = True
        Me.edit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.edit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.edit.Width = 70
        '
        'devotee2
        '
        Me.devotee2.HeaderText = "div1"
        Me.devotee2.Name = "devotee2"
        Me.devotee2.ReadOnly = True
        Me.devotee2.Visible = False
        '
        'off_date2
        '
        Me.off_date2.HeaderText = "off_date2"
        Me.off_date2.Name = "off_date2"
        Me.off_date2.ReadOnly = True
        Me.off_date2.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(419, 527)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(158, 59)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "CLOSE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'offering_edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1133, 704)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "offering_edit"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gridoffdetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents gridoffdetails As DataGridView
    Friend WithEvents lbl_id As Label
    Friend WithEvents off_id As DataGridViewTextBoxColumn
    Friend WithEvents devotee_name As DataGridViewTextBoxColumn
    Friend WithEvents star As DataGridViewComboBoxColumn
    Friend WithEvents offering As DataGridViewTextBoxColumn
    Friend WithEvents off_date As DataGridViewTextBoxColumn
    Friend WithEvents edit As DataGridViewButtonColumn
    Friend WithEvents devotee2 As DataGridViewTextBoxColumn
    Friend WithEvents off_date2 As DataGridViewTextBoxColumn
    Friend WithEvents lblrpt As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_rpt_no As TextBox
    Friend WithEvents btn_search As Button
    Friend WithEvents Button1 As Button
End Class
