<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ob_setup_Subaccounts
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
        Me.lbl_acc_code = New System.Windows.Forms.Label()
        Me.lbl_acc_name = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txt_qty = New System.Windows.Forms.TextBox()
        Me.lbl_qty = New System.Windows.Forms.Label()
        Me.txt_unit = New System.Windows.Forms.TextBox()
        Me.txt_item = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_asset = New System.Windows.Forms.Label()
        Me.cmb_asstet = New System.Windows.Forms.ComboBox()
        Me.txt_int = New System.Windows.Forms.TextBox()
        Me.lbl_int = New System.Windows.Forms.Label()
        Me.txt_bankac = New System.Windows.Forms.TextBox()
        Me.lbl_bankac = New System.Windows.Forms.Label()
        Me.lbl_mature = New System.Windows.Forms.Label()
        Me.dt_mature = New System.Windows.Forms.DateTimePicker()
        Me.lbl_name = New System.Windows.Forms.Label()
        Me.cmb_name = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_amt = New System.Windows.Forms.TextBox()
        Me.lbl_tdate = New System.Windows.Forms.Label()
        Me.lbl_tid = New System.Windows.Forms.Label()
        Me.lbl_is_subacc = New System.Windows.Forms.Label()
        Me.grid_sub_acc = New System.Windows.Forms.DataGridView()
        Me.tid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sub_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sub_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sub_debit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sub_credit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_rm = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.grid_sub_acc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_acc_code
        '
        Me.lbl_acc_code.AutoSize = True
        Me.lbl_acc_code.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_acc_code.Location = New System.Drawing.Point(24, 16)
        Me.lbl_acc_code.Name = "lbl_acc_code"
        Me.lbl_acc_code.Size = New System.Drawing.Size(101, 32)
        Me.lbl_acc_code.TabIndex = 0
        Me.lbl_acc_code.Text = "Label1"
        '
        'lbl_acc_name
        '
        Me.lbl_acc_name.AutoSize = True
        Me.lbl_acc_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_acc_name.Location = New System.Drawing.Point(189, 16)
        Me.lbl_acc_name.Name = "lbl_acc_name"
        Me.lbl_acc_name.Size = New System.Drawing.Size(101, 32)
        Me.lbl_acc_name.TabIndex = 1
        Me.lbl_acc_name.Text = "Label1"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(730, 730)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(129, 56)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Close"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(33, 15)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1337, 72)
        Me.Panel1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(439, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(257, 32)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Sub Account Setup"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txt_qty)
        Me.Panel2.Controls.Add(Me.lbl_qty)
        Me.Panel2.Controls.Add(Me.txt_unit)
        Me.Panel2.Controls.Add(Me.txt_item)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.lbl_asset)
        Me.Panel2.Controls.Add(Me.cmb_asstet)
        Me.Panel2.Controls.Add(Me.txt_int)
        Me.Panel2.Controls.Add(Me.lbl_int)
        Me.Panel2.Controls.Add(Me.txt_bankac)
        Me.Panel2.Controls.Add(Me.lbl_bankac)
        Me.Panel2.Controls.Add(Me.lbl_mature)
        Me.Panel2.Controls.Add(Me.dt_mature)
        Me.Panel2.Controls.Add(Me.lbl_name)
        Me.Panel2.Controls.Add(Me.cmb_name)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txt_amt)
        Me.Panel2.Controls.Add(Me.lbl_tdate)
        Me.Panel2.Controls.Add(Me.lbl_tid)
        Me.Panel2.Controls.Add(Me.lbl_is_subacc)
        Me.Panel2.Controls.Add(Me.grid_sub_acc)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.lbl_acc_code)
        Me.Panel2.Controls.Add(Me.lbl_acc_name)
        Me.Panel2.Location = New System.Drawing.Point(33, 110)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1337, 817)
        Me.Panel2.TabIndex = 5
        '
        'txt_qty
        '
        Me.txt_qty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_qty.Location = New System.Drawing.Point(873, 538)
        Me.txt_qty.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_qty.Name = "txt_qty"
        Me.txt_qty.Size = New System.Drawing.Size(129, 31)
        Me.txt_qty.TabIndex = 25
        '
        'lbl_qty
        '
        Me.lbl_qty.AutoSize = True
        Me.lbl_qty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_qty.Location = New System.Drawing.Point(820, 544)
        Me.lbl_qty.Name = "lbl_qty"
        Me.lbl_qty.Size = New System.Drawing.Size(45, 25)
        Me.lbl_qty.TabIndex = 24
        Me.lbl_qty.Text = "Qty"
        Me.lbl_qty.Visible = False
        '
        'txt_unit
        '
        Me.txt_unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_unit.Location = New System.Drawing.Point(711, 544)
        Me.txt_unit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_unit.Name = "txt_unit"
        Me.txt_unit.Size = New System.Drawing.Size(90, 31)
        Me.txt_unit.TabIndex = 23
        Me.txt_unit.Visible = False
        '
        'txt_item
        '
        Me.txt_item.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_item.Location = New System.Drawing.Point(179, 599)
        Me.txt_item.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_item.Name = "txt_item"
        Me.txt_item.Size = New System.Drawing.Size(593, 31)
        Me.txt_item.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(66, 588)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 25)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Name"
        Me.Label3.Visible = False
        '
        'lbl_asset
        '
        Me.lbl_asset.AutoSize = True
        Me.lbl_asset.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_asset.Location = New System.Drawing.Point(33, 552)
        Me.lbl_asset.Name = "lbl_asset"
        Me.lbl_asset.Size = New System.Drawing.Size(128, 25)
        Me.lbl_asset.TabIndex = 20
        Me.lbl_asset.Text = "Asset Name"
        Me.lbl_asset.Visible = False
        '
        'cmb_asstet
        '
        Me.cmb_asstet.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_asstet.FormattingEnabled = True
        Me.cmb_asstet.Location = New System.Drawing.Point(181, 544)
        Me.cmb_asstet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmb_asstet.Name = "cmb_asstet"
        Me.cmb_asstet.Size = New System.Drawing.Size(515, 33)
        Me.cmb_asstet.TabIndex = 19
        Me.cmb_asstet.Visible = False
        '
        'txt_int
        '
        Me.txt_int.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_int.Location = New System.Drawing.Point(162, 679)
        Me.txt_int.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_int.Name = "txt_int"
        Me.txt_int.Size = New System.Drawing.Size(61, 31)
        Me.txt_int.TabIndex = 18
        Me.txt_int.Visible = False
        '
        'lbl_int
        '
        Me.lbl_int.AutoSize = True
        Me.lbl_int.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_int.Location = New System.Drawing.Point(0, 685)
        Me.lbl_int.Name = "lbl_int"
        Me.lbl_int.Size = New System.Drawing.Size(134, 25)
        Me.lbl_int.TabIndex = 17
        Me.lbl_int.Text = "Interest Rate"
        Me.lbl_int.Visible = False
        '
        'txt_bankac
        '
        Me.txt_bankac.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_bankac.Location = New System.Drawing.Point(162, 638)
        Me.txt_bankac.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_bankac.Name = "txt_bankac"
        Me.txt_bankac.Size = New System.Drawing.Size(258, 31)
        Me.txt_bankac.TabIndex = 16
        '
        'lbl_bankac
        '
        Me.lbl_bankac.AutoSize = True
        Me.lbl_bankac.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bankac.Location = New System.Drawing.Point(0, 644)
        Me.lbl_bankac.Name = "lbl_bankac"
        Me.lbl_bankac.Size = New System.Drawing.Size(129, 25)
        Me.lbl_bankac.TabIndex = 15
        Me.lbl_bankac.Text = "Account No."
        Me.lbl_bankac.Visible = False
        '
        'lbl_mature
        '
        Me.lbl_mature.AutoSize = True
        Me.lbl_mature.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mature.Location = New System.Drawing.Point(440, 645)
        Me.lbl_mature.Name = "lbl_mature"
        Me.lbl_mature.Size = New System.Drawing.Size(89, 25)
        Me.lbl_mature.TabIndex = 14
        Me.lbl_mature.Text = "Maturity"
        Me.lbl_mature.Visible = False
        '
        'dt_mature
        '
        Me.dt_mature.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt_mature.Location = New System.Drawing.Point(530, 641)
        Me.dt_mature.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.dt_mature.Name = "dt_mature"
        Me.dt_mature.Size = New System.Drawing.Size(203, 31)
        Me.dt_mature.TabIndex = 13
        Me.dt_mature.Visible = False
        '
        'lbl_name
        '
        Me.lbl_name.AutoSize = True
        Me.lbl_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_name.Location = New System.Drawing.Point(33, 602)
        Me.lbl_name.Name = "lbl_name"
        Me.lbl_name.Size = New System.Drawing.Size(68, 25)
        Me.lbl_name.TabIndex = 12
        Me.lbl_name.Text = "Name"
        Me.lbl_name.Visible = False
        '
        'cmb_name
        '
        Me.cmb_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_name.FormattingEnabled = True
        Me.cmb_name.Location = New System.Drawing.Point(162, 585)
        Me.cmb_name.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmb_name.Name = "cmb_name"
        Me.cmb_name.Size = New System.Drawing.Size(697, 33)
        Me.cmb_name.TabIndex = 11
        Me.cmb_name.Visible = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(490, 730)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(129, 56)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Add"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(750, 639)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 32)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Amount"
        '
        'txt_amt
        '
        Me.txt_amt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_amt.Location = New System.Drawing.Point(873, 638)
        Me.txt_amt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_amt.Name = "txt_amt"
        Me.txt_amt.Size = New System.Drawing.Size(129, 31)
        Me.txt_amt.TabIndex = 8
        '
        'lbl_tdate
        '
        Me.lbl_tdate.AutoSize = True
        Me.lbl_tdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_tdate.Location = New System.Drawing.Point(749, 16)
        Me.lbl_tdate.Name = "lbl_tdate"
        Me.lbl_tdate.Size = New System.Drawing.Size(78, 32)
        Me.lbl_tdate.TabIndex = 6
        Me.lbl_tdate.Text = "tdate"
        Me.lbl_tdate.Visible = False
        '
        'lbl_tid
        '
        Me.lbl_tid.AutoSize = True
        Me.lbl_tid.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_tid.Location = New System.Drawing.Point(660, 16)
        Me.lbl_tid.Name = "lbl_tid"
        Me.lbl_tid.Size = New System.Drawing.Size(45, 32)
        Me.lbl_tid.TabIndex = 5
        Me.lbl_tid.Text = "tid"
        '
        'lbl_is_subacc
        '
        Me.lbl_is_subacc.AutoSize = True
        Me.lbl_is_subacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_is_subacc.Location = New System.Drawing.Point(503, 16)
        Me.lbl_is_subacc.Name = "lbl_is_subacc"
        Me.lbl_is_subacc.Size = New System.Drawing.Size(101, 32)
        Me.lbl_is_subacc.TabIndex = 3
        Me.lbl_is_subacc.Text = "Label3"
        '
        'grid_sub_acc
        '
        Me.grid_sub_acc.AllowUserToAddRows = False
        Me.grid_sub_acc.BackgroundColor = System.Drawing.Color.White
        Me.grid_sub_acc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_sub_acc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tid, Me.sub_code, Me.sub_name, Me.sub_debit, Me.sub_credit, Me.btn_rm})
        Me.grid_sub_acc.Location = New System.Drawing.Point(29, 56)
        Me.grid_sub_acc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grid_sub_acc.Name = "grid_sub_acc"
        Me.grid_sub_acc.RowHeadersWidth = 62
        Me.grid_sub_acc.RowTemplate.Height = 24
        Me.grid_sub_acc.Size = New System.Drawing.Size(1290, 470)
        Me.grid_sub_acc.TabIndex = 2
        '
        'tid
        '
        Me.tid.HeaderText = "tid"
        Me.tid.MinimumWidth = 8
        Me.tid.Name = "tid"
        Me.tid.ReadOnly = True
        Me.tid.Width = 150
        '
        'sub_code
        '
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sub_code.DefaultCellStyle = DataGridViewCellStyle1
        Me.sub_code.HeaderText = "Sub Code"
        Me.sub_code.MinimumWidth = 8
        Me.sub_code.Name = "sub_code"
        Me.sub_code.ReadOnly = True
        Me.sub_code.Width = 150
        '
        'sub_name
        '
        Me.sub_name.HeaderText = "Name"
        Me.sub_name.MinimumWidth = 8
        Me.sub_name.Name = "sub_name"
        Me.sub_name.ReadOnly = True
        Me.sub_name.Width = 150
        '
        'sub_debit
        '
        Me.sub_debit.HeaderText = "Debit"
        Me.sub_debit.MinimumWidth = 8
        Me.sub_debit.Name = "sub_debit"
        Me.sub_debit.Width = 150
        '
        'sub_credit
        '
        Me.sub_credit.HeaderText = "Credit"
        Me.sub_credit.MinimumWidth = 8
        Me.sub_credit.Name = "sub_credit"
        Me.sub_credit.Width = 150
        '
        'btn_rm
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle2.NullValue = "X"
        Me.btn_rm.DefaultCellStyle = DataGridViewCellStyle2
        Me.btn_rm.HeaderText = "X"
        Me.btn_rm.MinimumWidth = 8
        Me.btn_rm.Name = "btn_rm"
        Me.btn_rm.ReadOnly = True
        Me.btn_rm.Text = "X"
        Me.btn_rm.Width = 25
        '
        'Ob_setup_Subaccounts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1426, 1054)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "Ob_setup_Subaccounts"
        Me.Text = "OB Sub Acc"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.grid_sub_acc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_acc_code As Label
    Friend WithEvents lbl_acc_name As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents grid_sub_acc As DataGridView
    Friend WithEvents lbl_is_subacc As Label
    Friend WithEvents lbl_tid As Label
    Friend WithEvents lbl_tdate As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_amt As TextBox
    Friend WithEvents lbl_name As Label
    Friend WithEvents cmb_name As ComboBox
    Friend WithEvents lbl_mature As Label
    Friend WithEvents dt_mature As DateTimePicker
    Friend WithEvents txt_bankac As TextBox
    Friend WithEvents lbl_bankac As Label
    Friend WithEvents txt_int As TextBox
    Friend WithEvents lbl_int As Label
    Friend WithEvents tid As DataGridViewTextBoxColumn
    Friend WithEvents sub_code As DataGridViewTextBoxColumn
    Friend WithEvents sub_name As DataGridViewTextBoxColumn
    Friend WithEvents sub_debit As DataGridViewTextBoxColumn
    Friend WithEvents sub_credit As DataGridViewTextBoxColumn
    Friend WithEvents btn_rm As DataGridViewButtonColumn
    Friend WithEvents lbl_asset As Label
    Friend WithEvents cmb_asstet As ComboBox
    Friend WithEvents txt_item As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_qty As TextBox
    Friend WithEvents lbl_qty As Label
    Friend WithEvents txt_unit As TextBox
End Class
