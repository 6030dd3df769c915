<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Date_form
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
        Me.grid_dt = New System.Windows.Forms.DataGridView()
        Me.cmb_dt = New System.Windows.Forms.DateTimePicker()
        Me.txt_num = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lblDay = New System.Windows.Forms.Label()
        Me.dt_mark = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.day = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.grid_dt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grid_dt
        '
        Me.grid_dt.AllowUserToAddRows = False
        Me.grid_dt.BackgroundColor = System.Drawing.Color.White
        Me.grid_dt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grid_dt.ColumnHeadersVisible = False
        Me.grid_dt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dt_mark, Me.dt, Me.day})
        Me.grid_dt.Location = New System.Drawing.Point(12, 107)
        Me.grid_dt.Name = "grid_dt"
        Me.grid_dt.RowHeadersVisible = False
        Me.grid_dt.RowTemplate.Height = 24
        Me.grid_dt.Size = New System.Drawing.Size(410, 468)
        Me.grid_dt.TabIndex = 0
        '
        'cmb_dt
        '
        Me.cmb_dt.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_dt.CustomFormat = ""
        Me.cmb_dt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_dt.Location = New System.Drawing.Point(12, 24)
        Me.cmb_dt.Name = "cmb_dt"
        Me.cmb_dt.Size = New System.Drawing.Size(161, 30)
        Me.cmb_dt.TabIndex = 1
        '
        'txt_num
        '
        Me.txt_num.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_num.Location = New System.Drawing.Point(203, 24)
        Me.txt_num.Name = "txt_num"
        Me.txt_num.Size = New System.Drawing.Size(62, 30)
        Me.txt_num.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(298, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 30)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "SHOW"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(12, 590)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(162, 52)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "CLOSE"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(260, 594)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(162, 52)
        Me.Button3.TabIndex = 5
        Me.Button3.Text = "SELECT"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'lblDay
        '
        Me.lblDay.AutoSize = True
        Me.lblDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDay.Location = New System.Drawing.Point(12, 75)
        Me.lblDay.Name = "lblDay"
        Me.lblDay.Size = New System.Drawing.Size(59, 20)
        Me.lblDay.TabIndex = 6
        Me.lblDay.Text = "Label1"
        '
        'dt_mark
        '
        Me.dt_mark.HeaderText = ""
        Me.dt_mark.Name = "dt_mark"
        Me.dt_mark.Width = 50
        '
        'dt
        '
        Me.dt.HeaderText = "Dates"
        Me.dt.Name = "dt"
        Me.dt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'day
        '
        Me.day.HeaderText = "Column1"
        Me.day.Name = "day"
        Me.day.ReadOnly = True
        '
        'Date_form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 668)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDay)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txt_num)
        Me.Controls.Add(Me.cmb_dt)
        Me.Controls.Add(Me.grid_dt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Date_form"
        CType(Me.grid_dt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grid_dt As DataGridView
    Friend WithEvents cmb_dt As DateTimePicker
    Friend WithEvents txt_num As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents lblDay As Label
    Friend WithEvents dt_mark As DataGridViewCheckBoxColumn
    Friend WithEvents dt As DataGridViewTextBoxColumn
    Friend WithEvents day As DataGridViewTextBoxColumn
End Class
