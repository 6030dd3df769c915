<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vazhipadu_creation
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.grid_devatha = New System.Windows.Forms.DataGridView()
        Me.lbl_vazhi = New System.Windows.Forms.Label()
        Me.txt_offering_name = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.offering_effect_date = New System.Windows.Forms.DateTimePicker()
        Me.grid_offerings = New System.Windows.Forms.DataGridView()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.off_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt_dm_id = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.grid_category = New System.Windows.Forms.DataGridView()
        Me.cat_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cat_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.com_rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CLEAR = New System.Windows.Forms.Button()
        Me.txt_off_id = New System.Windows.Forms.TextBox()
        Me.dev_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dev_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prasadam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grid_devatha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_offerings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grid_category, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(60, 655)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(145, 46)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "ADD"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'grid_devatha
        '
        Me.grid_devatha.AllowUserToAddRows = False
        Me.grid_devatha.AllowUserToDeleteRows = False
        Me.grid_devatha.BackgroundColor = System.Drawing.Color.White
        Me.grid_devatha.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_devatha.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dev_name, Me.dev_id, Me.rate, Me.prasadam})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grid_devatha.DefaultCellStyle = DataGridViewCellStyle1
        Me.grid_devatha.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.grid_devatha.Location = New System.Drawing.Point(13, 91)
        Me.grid_devatha.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grid_devatha.MultiSelect = False
        Me.grid_devatha.Name = "grid_devatha"
        Me.grid_devatha.RowHeadersWidth = 51
        Me.grid_devatha.RowTemplate.Height = 24
        Me.grid_devatha.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grid_devatha.Size = New System.Drawing.Size(537, 430)
        Me.grid_devatha.TabIndex = 2
        '
        'lbl_vazhi
        '
        Me.lbl_vazhi.AutoSize = True
        Me.lbl_vazhi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_vazhi.Location = New System.Drawing.Point(17, 18)
        Me.lbl_vazhi.Name = "lbl_vazhi"
        Me.lbl_vazhi.Size = New System.Drawing.Size(163, 25)
        Me.lbl_vazhi.TabIndex = 2
        Me.lbl_vazhi.Text = "Vazhipadu Name"
        '
        'txt_offering_name
        '
        Me.txt_offering_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_offering_name.Location = New System.Drawing.Point(13, 46)
        Me.txt_offering_name.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_offering_name.Name = "txt_offering_name"
        Me.txt_offering_name.Size = New System.Drawing.Size(375, 30)
        Me.txt_offering_name.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(399, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 25)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Date From..."
        '
        'offering_effect_date
        '
        Me.offering_effect_date.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.offering_effect_date.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.offering_effect_date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.offering_effect_date.Location = New System.Drawing.Point(408, 46)
        Me.offering_effect_date.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.offering_effect_date.Name = "offering_effect_date"
        Me.offering_effect_date.Size = New System.Drawing.Size(140, 30)
        Me.offering_effect_date.TabIndex = 6
        '
        'grid_offerings
        '
        Me.grid_offerings.AllowUserToAddRows = False
        Me.grid_offerings.AllowUserToDeleteRows = False
        Me.grid_offerings.BackgroundColor = System.Drawing.Color.White
        Me.grid_offerings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_offerings.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.code, Me.off_name})
        Me.grid_offerings.Location = New System.Drawing.Point(949, 1)
        Me.grid_offerings.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grid_offerings.MultiSelect = False
        Me.grid_offerings.Name = "grid_offerings"
        Me.grid_offerings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grid_offerings.RowHeadersWidth = 51
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Me.grid_offerings.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.grid_offerings.RowTemplate.Height = 24
        Me.grid_offerings.Size = New System.Drawing.Size(538, 771)
        Me.grid_offerings.TabIndex = 7
        '
        'sl
        '
        Me.sl.HeaderText = "Sl_no"
        Me.sl.MinimumWidth = 6
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Width = 50
        '
        'code
        '
        Me.code.HeaderText = "Code"
        Me.code.MinimumWidth = 6
        Me.code.Name = "code"
        Me.code.ReadOnly = True
        Me.code.Width = 50
        '
        'off_name
        '
        Me.off_name.HeaderText = "Offering"
        Me.off_name.MinimumWidth = 6
        Me.off_name.Name = "off_name"
        Me.off_name.ReadOnly = True
        Me.off_name.Width = 200
        '
        'txt_dm_id
        '
        Me.txt_dm_id.Location = New System.Drawing.Point(205, 527)
        Me.txt_dm_id.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_dm_id.Name = "txt_dm_id"
        Me.txt_dm_id.Size = New System.Drawing.Size(100, 22)
        Me.txt_dm_id.TabIndex = 8
        Me.txt_dm_id.Visible = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(229, 655)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(145, 46)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "EDIT"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'grid_category
        '
        Me.grid_category.AllowUserToAddRows = False
        Me.grid_category.AllowUserToDeleteRows = False
        Me.grid_category.BackgroundColor = System.Drawing.Color.White
        Me.grid_category.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_category.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cat_id, Me.cat_name, Me.com_rate})
        Me.grid_category.Location = New System.Drawing.Point(559, 91)
        Me.grid_category.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grid_category.Name = "grid_category"
        Me.grid_category.RowHeadersWidth = 51
        Me.grid_category.RowTemplate.Height = 24
        Me.grid_category.Size = New System.Drawing.Size(379, 430)
        Me.grid_category.TabIndex = 3
        '
        'cat_id
        '
        Me.cat_id.HeaderText = "cat_id"
        Me.cat_id.MinimumWidth = 6
        Me.cat_id.Name = "cat_id"
        Me.cat_id.ReadOnly = True
        Me.cat_id.Visible = False
        Me.cat_id.Width = 125
        '
        'cat_name
        '
        Me.cat_name.HeaderText = "Designation"
        Me.cat_name.MinimumWidth = 6
        Me.cat_name.Name = "cat_name"
        Me.cat_name.ReadOnly = True
        Me.cat_name.Width = 150
        '
        'com_rate
        '
        Me.com_rate.HeaderText = "Rate"
        Me.com_rate.MinimumWidth = 6
        Me.com_rate.Name = "com_rate"
        Me.com_rate.Width = 75
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(576, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 25)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Commissin Rates"
        '
        'CLEAR
        '
        Me.CLEAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLEAR.Location = New System.Drawing.Point(397, 655)
        Me.CLEAR.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CLEAR.Name = "CLEAR"
        Me.CLEAR.Size = New System.Drawing.Size(145, 46)
        Me.CLEAR.TabIndex = 12
        Me.CLEAR.Text = "CLEAR"
        Me.CLEAR.UseVisualStyleBackColor = True
        '
        'txt_off_id
        '
        Me.txt_off_id.Location = New System.Drawing.Point(333, 527)
        Me.txt_off_id.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_off_id.Name = "txt_off_id"
        Me.txt_off_id.Size = New System.Drawing.Size(100, 22)
        Me.txt_off_id.TabIndex = 13
        Me.txt_off_id.Visible = False
        '
        'dev_name
        '
        Me.dev_name.HeaderText = "Devatha"
        Me.dev_name.MinimumWidth = 6
        Me.dev_name.Name = "dev_name"
        Me.dev_name.ReadOnly = True
        Me.dev_name.Width = 200
        '
        'dev_id
        '
        Me.dev_id.HeaderText = "id"
        Me.dev_id.MinimumWidth = 6
        Me.dev_id.Name = "dev_id"
        Me.dev_id.ReadOnly = True
        Me.dev_id.Visible = False
        Me.dev_id.Width = 125
        '
        'rate
        '
        Me.rate.HeaderText = "Rate"
        Me.rate.MinimumWidth = 6
        Me.rate.Name = "rate"
        Me.rate.Width = 70
        '
        'prasadam
        '
        Me.prasadam.HeaderText = "Counter"
        Me.prasadam.MinimumWidth = 6
        Me.prasadam.Name = "prasadam"
        Me.prasadam.Width = 50
        '
        'vazhipadu_creation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1380, 683)
        Me.ControlBox = False
        Me.Controls.Add(Me.txt_off_id)
        Me.Controls.Add(Me.CLEAR)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grid_category)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txt_dm_id)
        Me.Controls.Add(Me.grid_offerings)
        Me.Controls.Add(Me.offering_effect_date)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_offering_name)
        Me.Controls.Add(Me.lbl_vazhi)
        Me.Controls.Add(Me.grid_devatha)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "vazhipadu_creation"
        CType(Me.grid_devatha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_offerings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grid_category, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As Button
    Friend WithEvents grid_devatha As DataGridView
    Friend WithEvents lbl_vazhi As Label
    Friend WithEvents txt_offering_name As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents offering_effect_date As DateTimePicker
    Friend WithEvents grid_offerings As DataGridView
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents code As DataGridViewTextBoxColumn
    Friend WithEvents off_name As DataGridViewTextBoxColumn
    Friend WithEvents txt_dm_id As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents grid_category As DataGridView
    Friend WithEvents cat_id As DataGridViewTextBoxColumn
    Friend WithEvents cat_name As DataGridViewTextBoxColumn
    Friend WithEvents com_rate As DataGridViewTextBoxColumn
    Friend WithEvents Label2 As Label
    Friend WithEvents CLEAR As Button
    Friend WithEvents txt_off_id As TextBox
    Friend WithEvents dev_name As DataGridViewTextBoxColumn
    Friend WithEvents dev_id As DataGridViewTextBoxColumn
    Friend WithEvents rate As DataGridViewTextBoxColumn
    Friend WithEvents prasadam As DataGridViewTextBoxColumn
End Class
