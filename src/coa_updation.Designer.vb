<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class coa_updation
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rad_asset = New System.Windows.Forms.RadioButton()
        Me.rad_income = New System.Windows.Forms.RadioButton()
        Me.rad_expense = New System.Windows.Forms.RadioButton()
        Me.grid_mainHeads = New System.Windows.Forms.DataGridView()
        Me.main_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.main_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grid_acc = New System.Windows.Forms.DataGridView()
        Me.acc_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.acc_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblmaname = New System.Windows.Forms.Label()
        Me.txtacc = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lblcode = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_del = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.grid_mainHeads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_acc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rad_asset)
        Me.Panel1.Controls.Add(Me.rad_income)
        Me.Panel1.Controls.Add(Me.rad_expense)
        Me.Panel1.Location = New System.Drawing.Point(25, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(478, 66)
        Me.Panel1.TabIndex = 0
        '
        'rad_asset
        '
        Me.rad_asset.AutoSize = True
        Me.rad_asset.Enabled = False
        Me.rad_asset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_asset.Location = New System.Drawing.Point(373, 18)
        Me.rad_asset.Name = "rad_asset"
        Me.rad_asset.Size = New System.Drawing.Size(88, 29)
        Me.rad_asset.TabIndex = 2
        Me.rad_asset.TabStop = True
        Me.rad_asset.Text = "Asset"
        Me.rad_asset.UseVisualStyleBackColor = True
        Me.rad_asset.Visible = False
        '
        'rad_income
        '
        Me.rad_income.AutoSize = True
        Me.rad_income.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_income.Location = New System.Drawing.Point(198, 18)
        Me.rad_income.Name = "rad_income"
        Me.rad_income.Size = New System.Drawing.Size(103, 29)
        Me.rad_income.TabIndex = 1
        Me.rad_income.TabStop = True
        Me.rad_income.Text = "Income"
        Me.rad_income.UseVisualStyleBackColor = True
        '
        'rad_expense
        '
        Me.rad_expense.AutoSize = True
        Me.rad_expense.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_expense.Location = New System.Drawing.Point(17, 18)
        Me.rad_expense.Name = "rad_expense"
        Me.rad_expense.Size = New System.Drawing.Size(117, 29)
        Me.rad_expense.TabIndex = 0
        Me.rad_expense.TabStop = True
        Me.rad_expense.Text = "Expense"
        Me.rad_expense.UseVisualStyleBackColor = True
        '
        'grid_mainHeads
        '
        Me.grid_mainHeads.AllowUserToAddRows = False
        Me.grid_mainHeads.BackgroundColor = System.Drawing.Color.White
        Me.grid_mainHeads.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_mainHeads.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.main_code, Me.main_name})
        Me.grid_mainHeads.Location = New System.Drawing.Point(25, 125)
        Me.grid_mainHeads.Name = "grid_mainHeads"
        Me.grid_mainHeads.RowTemplate.Height = 24
        Me.grid_mainHeads.Size = New System.Drawing.Size(478, 530)
        Me.grid_mainHeads.TabIndex = 1
        '
        'main_code
        '
        Me.main_code.HeaderText = "Code"
        Me.main_code.Name = "main_code"
        Me.main_code.ReadOnly = True
        '
        'main_name
        '
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.main_name.DefaultCellStyle = DataGridViewCellStyle7
        Me.main_name.HeaderText = "Main Head"
        Me.main_name.Name = "main_name"
        Me.main_name.ReadOnly = True
        Me.main_name.Width = 200
        '
        'grid_acc
        '
        Me.grid_acc.AllowUserToAddRows = False
        Me.grid_acc.BackgroundColor = System.Drawing.Color.White
        Me.grid_acc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_acc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.acc_code, Me.acc_name})
        Me.grid_acc.Location = New System.Drawing.Point(534, 180)
        Me.grid_acc.Name = "grid_acc"
        Me.grid_acc.RowTemplate.Height = 24
        Me.grid_acc.Size = New System.Drawing.Size(480, 419)
        Me.grid_acc.TabIndex = 2
        '
        'acc_code
        '
        Me.acc_code.HeaderText = "Code"
        Me.acc_code.Name = "acc_code"
        Me.acc_code.ReadOnly = True
        '
        'acc_name
        '
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.acc_name.DefaultCellStyle = DataGridViewCellStyle8
        Me.acc_name.HeaderText = "Account Name"
        Me.acc_name.Name = "acc_name"
        Me.acc_name.ReadOnly = True
        Me.acc_name.Width = 200
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 25)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Main Heads"
        '
        'lblmaname
        '
        Me.lblmaname.AutoSize = True
        Me.lblmaname.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmaname.Location = New System.Drawing.Point(529, 33)
        Me.lblmaname.Name = "lblmaname"
        Me.lblmaname.Size = New System.Drawing.Size(124, 25)
        Me.lblmaname.TabIndex = 4
        Me.lblmaname.Text = "Main_name"
        '
        'txtacc
        '
        Me.txtacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtacc.Location = New System.Drawing.Point(536, 125)
        Me.txtacc.Name = "txtacc"
        Me.txtacc.Size = New System.Drawing.Size(478, 30)
        Me.txtacc.TabIndex = 5
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(536, 620)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(95, 35)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "ADD"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lblcode
        '
        Me.lblcode.AutoSize = True
        Me.lblcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcode.Location = New System.Drawing.Point(322, 686)
        Me.lblcode.Name = "lblcode"
        Me.lblcode.Size = New System.Drawing.Size(118, 25)
        Me.lblcode.TabIndex = 7
        Me.lblcode.Text = "Main_code"
        Me.lblcode.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(912, 620)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 35)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "CLEAR"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(531, 686)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(389, 25)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "To Edit Please Click On Account Name"
        '
        'btn_del
        '
        Me.btn_del.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_del.Location = New System.Drawing.Point(697, 620)
        Me.btn_del.Name = "btn_del"
        Me.btn_del.Size = New System.Drawing.Size(134, 35)
        Me.btn_del.TabIndex = 10
        Me.btn_del.Text = "DELETE"
        Me.btn_del.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(531, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 25)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Sub Name"
        '
        'coa_updation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1400, 807)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btn_del)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblcode)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.txtacc)
        Me.Controls.Add(Me.lblmaname)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grid_acc)
        Me.Controls.Add(Me.grid_mainHeads)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "coa_updation"
        Me.Text = "coa_updation"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grid_mainHeads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_acc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents rad_asset As RadioButton
    Friend WithEvents rad_income As RadioButton
    Friend WithEvents rad_expense As RadioButton
    Friend WithEvents grid_mainHeads As DataGridView
    Friend WithEvents main_code As DataGridViewTextBoxColumn
    Friend WithEvents main_name As DataGridViewTextBoxColumn
    Friend WithEvents grid_acc As DataGridView
    Friend WithEvents acc_code As DataGridViewTextBoxColumn
    Friend WithEvents acc_name As DataGridViewTextBoxColumn
    Friend WithEvents Label1 As Label
    Friend WithEvents lblmaname As Label
    Friend WithEvents txtacc As TextBox
    Friend WithEvents btnAdd As Button
    Friend WithEvents lblcode As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents btn_del As Button
    Friend WithEvents Label3 As Label
End Class
