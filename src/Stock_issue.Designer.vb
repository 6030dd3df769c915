<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Stock_issue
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
        stock_dt = New DateTimePicker()
        stock_grid = New DataGridView()
        txt_tid = New TextBox()
        btn_save = New Button()
        Label1 = New Label()
        Button1 = New Button()
        sl = New DataGridViewTextBoxColumn()
        mat_id = New DataGridViewTextBoxColumn()
        mat_name = New DataGridViewTextBoxColumn()
        unit = New DataGridViewTextBoxColumn()
        ob = New DataGridViewTextBoxColumn()
        issue = New DataGridViewTextBoxColumn()
        CType(stock_grid, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' stock_dt
        ' 
        stock_dt.CalendarFont = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        stock_dt.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        stock_dt.Location = New Point(32, 118)
        stock_dt.Margin = New Padding(3, 4, 3, 4)
        stock_dt.Name = "stock_dt"
        stock_dt.Size = New Size(231, 35)
        stock_dt.TabIndex = 0
        ' 
        ' stock_grid
        ' 
        stock_grid.AllowUserToAddRows = False
        stock_grid.BackgroundColor = Color.White
        stock_grid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        stock_grid.Columns.AddRange(New DataGridViewColumn() {sl, mat_id, mat_name, unit, ob, issue})
        stock_grid.Location = New Point(32, 188)
        stock_grid.Margin = New Padding(3, 4, 3, 4)
        stock_grid.Name = "stock_grid"
        stock_grid.RowHeadersWidth = 62
        stock_grid.RowTemplate.Height = 24
        stock_grid.Size = New Size(1223, 631)
        stock_grid.TabIndex = 1
        ' 
        ' txt_tid
        ' 
        txt_tid.Location = New Point(756, 76)
        txt_tid.Margin = New Padding(3, 4, 3, 4)
        txt_tid.Name = "txt_tid"
        txt_tid.ReadOnly = True
        txt_tid.Size = New Size(112, 26)
        txt_tid.TabIndex = 2
        txt_tid.Visible = False
        ' 
        ' btn_save
        ' 
        btn_save.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        btn_save.Location = New Point(749, 826)
        btn_save.Margin = New Padding(3, 4, 3, 4)
        btn_save.Name = "btn_save"
        btn_save.Size = New Size(140, 50)
        btn_save.TabIndex = 3
        btn_save.Text = "SAVE"
        btn_save.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Microsoft Sans Serif", 16.2F, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New Point(323, 52)
        Label1.Name = "Label1"
        Label1.Size = New Size(249, 38)
        Label1.TabIndex = 4
        Label1.Text = "STOCK ISSUE"
        ' 
        ' Button1
        ' 
        Button1.Location = New Point(269, 116)
        Button1.Name = "Button1"
        Button1.Size = New Size(129, 40)
        Button1.TabIndex = 5
        Button1.Text = "VIEW"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' sl
        ' 
        sl.HeaderText = "SL"
        sl.MinimumWidth = 8
        sl.Name = "sl"
        sl.ReadOnly = True
        sl.Width = 50
        ' 
        ' mat_id
        ' 
        mat_id.HeaderText = "Mat ID"
        mat_id.MinimumWidth = 8
        mat_id.Name = "mat_id"
        mat_id.ReadOnly = True
        mat_id.Visible = False
        mat_id.Width = 150
        ' 
        ' mat_name
        ' 
        mat_name.HeaderText = "Name"
        mat_name.MinimumWidth = 8
        mat_name.Name = "mat_name"
        mat_name.ReadOnly = True
        mat_name.Width = 200
        ' 
        ' unit
        ' 
        unit.HeaderText = "Unit"
        unit.MinimumWidth = 8
        unit.Name = "unit"
        unit.ReadOnly = True
        unit.Width = 70
        ' 
        ' ob
        ' 
        ob.HeaderText = "OB"
        ob.MinimumWidth = 8
        ob.Name = "ob"
        ob.ReadOnly = True
        ob.Width = 150
        ' 
        ' issue
        ' 
        issue.HeaderText = "Issue"
        issue.MinimumWidth = 8
        issue.Name = "issue"
        issue.Width = 150
        ' 
        ' Stock_issue
        ' 
        AutoScaleDimensions = New SizeF(9F, 20F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.PowderBlue
        ClientSize = New Size(1284, 891)
        Controls.Add(Button1)
        Controls.Add(Label1)
        Controls.Add(btn_save)
        Controls.Add(txt_tid)
        Controls.Add(stock_grid)
        Controls.Add(stock_dt)
        ForeColor = Color.Black
        FormBorderStyle = FormBorderStyle.None
        Margin = New Padding(3, 4, 3, 4)
        Name = "Stock_issue"
        Text = "Stock_issue"
        CType(stock_grid, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents stock_dt As DateTimePicker
    Friend WithEvents stock_grid As DataGridView
    Friend WithEvents txt_tid As TextBox
    Friend WithEvents btn_save As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents mat_id As DataGridViewTextBoxColumn
    Friend WithEvents mat_name As DataGridViewTextBoxColumn
    Friend WithEvents unit As DataGridViewTextBoxColumn
    Friend WithEvents ob As DataGridViewTextBoxColumn
    Friend WithEvents issue As DataGridViewTextBoxColumn
End Class
