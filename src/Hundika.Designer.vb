<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Hundika
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmbhundi = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dthundi = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gvdenominations = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbtot = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btndelete = New System.Windows.Forms.Button()
        Me.btnclear = New System.Windows.Forms.Button()
        Me.btnedit = New System.Windows.Forms.Button()
        Me.tbtid = New System.Windows.Forms.TextBox()
        Me.gvhundi = New System.Windows.Forms.DataGridView()
        Me.sl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hundi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dthundifrom = New System.Windows.Forms.DateTimePicker()
        Me.dthundito = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnshow = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tboldrpt = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        CType(Me.gvdenominations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.gvhundi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbhundi
        '
        Me.cmbhundi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbhundi.FormattingEnabled = True
        Me.cmbhundi.Location = New System.Drawing.Point(147, 117)
        Me.cmbhundi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbhundi.Name = "cmbhundi"
        Me.cmbhundi.Size = New System.Drawing.Size(175, 33)
        Me.cmbhundi.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(36, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 25)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Hundika"
        '
        'dthundi
        '
        Me.dthundi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dthundi.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dthundi.CustomFormat = "dd-MM-yyyy"
        Me.dthundi.Location = New System.Drawing.Point(387, 14)
        Me.dthundi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dthundi.Name = "dthundi"
        Me.dthundi.Size = New System.Drawing.Size(152, 30)
        Me.dthundi.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(323, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 25)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Date"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.dthundi)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(28, 100)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(716, 56)
        Me.Panel1.TabIndex = 4
        '
        'gvdenominations
        '
        Me.gvdenominations.AllowUserToAddRows = False
        Me.gvdenominations.BackgroundColor = System.Drawing.Color.White
        Me.gvdenominations.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvdenominations.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.value, Me.deno, Me.cnt, Me.amount})
        Me.gvdenominations.Location = New System.Drawing.Point(3, 11)
        Me.gvdenominations.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gvdenominations.Name = "gvdenominations"
        Me.gvdenominations.RowTemplate.Height = 24
        Me.gvdenominations.Size = New System.Drawing.Size(548, 606)
        Me.gvdenominations.TabIndex = 5
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'value
        '
        Me.value.HeaderText = "value"
        Me.value.Name = "value"
        Me.value.ReadOnly = True
        Me.value.Visible = False
        '
        'deno
        '
        Me.deno.HeaderText = "Denominations"
        Me.deno.Name = "deno"
        Me.deno.ReadOnly = True
        Me.deno.Width = 150
        '
        'cnt
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Format = "N0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.cnt.DefaultCellStyle = DataGridViewCellStyle1
        Me.cnt.HeaderText = "Count"
        Me.cnt.Name = "cnt"
        Me.cnt.Width = 75
        '
        'amount
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.amount.DefaultCellStyle = DataGridViewCellStyle2
        Me.amount.HeaderText = "Amount"
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(557, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 25)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "TOTAL"
        '
        'tbtot
        '
        Me.tbtot.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbtot.Location = New System.Drawing.Point(562, 50)
        Me.tbtot.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbtot.Name = "tbtot"
        Me.tbtot.ReadOnly = True
        Me.tbtot.Size = New System.Drawing.Size(112, 30)
        Me.tbtot.TabIndex = 8
        Me.tbtot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(570, 419)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(125, 36)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "SAVE"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.tboldrpt)
        Me.Panel2.Controls.Add(Me.btndelete)
        Me.Panel2.Controls.Add(Me.btnclear)
        Me.Panel2.Controls.Add(Me.btnedit)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.tbtid)
        Me.Panel2.Controls.Add(Me.tbtot)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.gvdenominations)
        Me.Panel2.Location = New System.Drawing.Point(29, 165)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(715, 628)
        Me.Panel2.TabIndex = 11
        '
        'btndelete
        '
        Me.btndelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndelete.Location = New System.Drawing.Point(570, 527)
        Me.btndelete.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(125, 36)
        Me.btndelete.TabIndex = 20
        Me.btndelete.Text = "DELETE"
        Me.btndelete.UseVisualStyleBackColor = True
        '
        'btnclear
        '
        Me.btnclear.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclear.Location = New System.Drawing.Point(570, 581)
        Me.btnclear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnclear.Name = "btnclear"
        Me.btnclear.Size = New System.Drawing.Size(125, 36)
        Me.btnclear.TabIndex = 19
        Me.btnclear.Text = "CLEAR"
        Me.btnclear.UseVisualStyleBackColor = True
        '
        'btnedit
        '
        Me.btnedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnedit.Location = New System.Drawing.Point(570, 476)
        Me.btnedit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(125, 36)
        Me.btnedit.TabIndex = 18
        Me.btnedit.Text = "EDIT"
        Me.btnedit.UseVisualStyleBackColor = True
        '
        'tbtid
        '
        Me.tbtid.Location = New System.Drawing.Point(562, 339)
        Me.tbtid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbtid.Name = "tbtid"
        Me.tbtid.Size = New System.Drawing.Size(100, 22)
        Me.tbtid.TabIndex = 1
        Me.tbtid.Visible = False
        '
        'gvhundi
        '
        Me.gvhundi.AllowUserToAddRows = False
        Me.gvhundi.BackgroundColor = System.Drawing.Color.White
        Me.gvhundi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvhundi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sl, Me.dt, Me.hundi, Me.amt, Me.tid})
        Me.gvhundi.Location = New System.Drawing.Point(750, 165)
        Me.gvhundi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gvhundi.Name = "gvhundi"
        Me.gvhundi.RowTemplate.Height = 24
        Me.gvhundi.Size = New System.Drawing.Size(512, 628)
        Me.gvhundi.TabIndex = 12
        '
        'sl
        '
        Me.sl.HeaderText = "Sl"
        Me.sl.Name = "sl"
        Me.sl.ReadOnly = True
        Me.sl.Width = 30
        '
        'dt
        '
        Me.dt.HeaderText = "Date"
        Me.dt.Name = "dt"
        '
        'hundi
        '
        Me.hundi.HeaderText = "Hundika"
        Me.hundi.Name = "hundi"
        Me.hundi.ReadOnly = True
        '
        'amt
        '
        Me.amt.HeaderText = "Amount"
        Me.amt.Name = "amt"
        Me.amt.ReadOnly = True
        '
        'tid
        '
        Me.tid.HeaderText = "tid"
        Me.tid.Name = "tid"
        Me.tid.ReadOnly = True
        Me.tid.Visible = False
        '
        'dthundifrom
        '
        Me.dthundifrom.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dthundifrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dthundifrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dthundifrom.CustomFormat = "dd-MM-yyyy"
        Me.dthundifrom.Location = New System.Drawing.Point(14, 10)
        Me.dthundifrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dthundifrom.Name = "dthundifrom"
        Me.dthundifrom.Size = New System.Drawing.Size(137, 30)
        Me.dthundifrom.TabIndex = 13
        '
        'dthundito
        '
        Me.dthundito.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dthundito.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dthundito.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dthundito.CustomFormat = "dd-MM-yyyy"
        Me.dthundito.Location = New System.Drawing.Point(229, 10)
        Me.dthundito.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dthundito.Name = "dthundito"
        Me.dthundito.Size = New System.Drawing.Size(137, 30)
        Me.dthundito.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(173, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 25)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "To"
        '
        'btnshow
        '
        Me.btnshow.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnshow.Location = New System.Drawing.Point(397, 10)
        Me.btnshow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnshow.Name = "btnshow"
        Me.btnshow.Size = New System.Drawing.Size(100, 34)
        Me.btnshow.TabIndex = 16
        Me.btnshow.Text = "SHOW"
        Me.btnshow.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnshow)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.dthundito)
        Me.Panel3.Controls.Add(Me.dthundifrom)
        Me.Panel3.Location = New System.Drawing.Point(750, 101)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(512, 55)
        Me.Panel3.TabIndex = 17
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Location = New System.Drawing.Point(29, 8)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1233, 77)
        Me.Panel4.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(465, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(233, 29)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Hundika Collection"
        '
        'tboldrpt
        '
        Me.tboldrpt.Location = New System.Drawing.Point(562, 277)
        Me.tboldrpt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tboldrpt.Name = "tboldrpt"
        Me.tboldrpt.Size = New System.Drawing.Size(100, 22)
        Me.tboldrpt.TabIndex = 21
        Me.tboldrpt.Visible = False
        '
        'Hundika
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1282, 801)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.gvhundi)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbhundi)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Hundika"
        Me.Text = "Hundika"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gvdenominations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.gvhundi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbhundi As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dthundi As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents gvdenominations As DataGridView
    Friend WithEvents Label4 As Label
    Friend WithEvents tbtot As TextBox
    Friend WithEvents btnSave As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents gvhundi As DataGridView
    Friend WithEvents dthundifrom As DateTimePicker
    Friend WithEvents dthundito As DateTimePicker
    Friend WithEvents Label6 As Label
    Friend WithEvents btnshow As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents id As DataGridViewTextBoxColumn
    Friend WithEvents value As DataGridViewTextBoxColumn
    Friend WithEvents deno As DataGridViewTextBoxColumn
    Friend WithEvents cnt As DataGridViewTextBoxColumn
    Friend WithEvents amount As DataGridViewTextBoxColumn
    Friend WithEvents tbtid As TextBox
    Friend WithEvents btndelete As Button
    Friend WithEvents btnclear As Button
    Friend WithEvents btnedit As Button
    Friend WithEvents sl As DataGridViewTextBoxColumn
    Friend WithEvents dt As DataGridViewTextBoxColumn
    Friend WithEvents hundi As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents tid As DataGridViewTextBoxColumn
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents tboldrpt As TextBox
End Class
