<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Loan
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim fnt As New Font("Microsoft Sans Serif", 10.8!)
        lbl_head = New Label()
        Panel1 = New Panel()
        rbloan = New RadioButton()
        rbrepay = New RadioButton()
        lbldate = New Label()
        dt_loan = New DateTimePicker()
        lblname = New Label()
        cmb_ent = New ComboBox()
        lblamt = New Label()
        txt_amt = New TextBox()
        lbldescri = New Label()
        txt_descri = New TextBox()
        Panel2 = New Panel()
        rbcash = New RadioButton()
        rbbank = New RadioButton()
        lbl_bank = New Label()
        cbbank = New ComboBox()
        lbl_ref = New Label()
        txt_ref = New TextBox()
        btn_save = New Button()
        Button2 = New Button()
        btn_delete = New Button()
        btn_print = New Button()
        lbl_tid = New Label()
        dtfrom = New DateTimePicker()
        dtto = New DateTimePicker()
        Button4 = New Button()
        grid_loan = New DataGridView()
        dt = New DataGridViewTextBoxColumn()
        ent_name = New DataGridViewTextBoxColumn()
        amt = New DataGridViewTextBoxColumn()
        bank = New DataGridViewTextBoxColumn()
        tid = New DataGridViewTextBoxColumn()
        PrintDocument1 = New Printing.PrintDocument()
        Panel1.SuspendLayout()
        Panel2.SuspendLayout()
        CType(grid_loan, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' lbl_head
        ' 
        lbl_head.Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold)
        lbl_head.Location = New Point(20, 10)
        lbl_head.Size = New Size(400, 30)
        lbl_head.Text = "LOAN"
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(rbloan)
        Panel1.Controls.Add(rbrepay)
        Panel1.Location = New Point(150, 45)
        Panel1.Size = New Size(300, 35)
        rbloan.Checked = True
        rbloan.Font = fnt
        rbloan.Location = New Point(0, 5)
        rbloan.Size = New Size(100, 25)
        rbloan.Text = "Loan"
        rbrepay.Font = fnt
        rbrepay.Location = New Point(110, 5)
        rbrepay.Size = New Size(150, 25)
        rbrepay.Text = "Repayment"
        ' 
        ' date, name, amount, description
        ' 
        lbldate.Font = fnt
        lbldate.Location = New Point(20, 90)
        lbldate.Size = New Size(120, 25)
        lbldate.Text = "Date"
        dt_loan.Font = fnt
        dt_loan.Format = DateTimePickerFormat.Custom
        dt_loan.CustomFormat = "dd-MM-yyyy"
        dt_loan.Location = New Point(150, 88)
        dt_loan.Size = New Size(150, 28)
        dt_loan.TabIndex = 0
        lblname.Font = fnt
        lblname.Location = New Point(20, 130)
        lblname.Size = New Size(120, 25)
        lblname.Text = "Name"
        cmb_ent.DropDownStyle = ComboBoxStyle.DropDownList
        cmb_ent.Font = fnt
        cmb_ent.Location = New Point(150, 128)
        cmb_ent.Size = New Size(300, 28)
        cmb_ent.TabIndex = 1
        lblamt.Font = fnt
        lblamt.Location = New Point(20, 170)
        lblamt.Size = New Size(120, 25)
        lblamt.Text = "Amount"
        txt_amt.Font = fnt
        txt_amt.Location = New Point(150, 168)
        txt_amt.Size = New Size(150, 28)
        txt_amt.TabIndex = 2
        lbldescri.Font = fnt
        lbldescri.Location = New Point(20, 210)
        lbldescri.Size = New Size(120, 25)
        lbldescri.Text = "Description"
        txt_descri.Font = fnt
        txt_descri.Location = New Point(150, 208)
        txt_descri.Multiline = True
        txt_descri.Size = New Size(300, 60)
        txt_descri.TabIndex = 3
        ' 
        ' Panel2: cash or bank
        ' 
        Panel2.Controls.Add(rbcash)
        Panel2.Controls.Add(rbbank)
        Panel2.Location = New Point(150, 275)
        Panel2.Size = New Size(300, 35)
        rbcash.Checked = True
        rbcash.Font = New Font("Microsoft Sans Serif", 10.8!, FontStyle.Bold)
        rbcash.Location = New Point(0, 5)
        rbcash.Size = New Size(100, 25)
        rbcash.Text = "Cash"
        rbbank.Font = New Font("Microsoft Sans Serif", 10.8!, FontStyle.Bold)
        rbbank.Location = New Point(110, 5)
        rbbank.Size = New Size(100, 25)
        rbbank.Text = "Bank"
        lbl_bank.Font = fnt
        lbl_bank.Location = New Point(20, 320)
        lbl_bank.Size = New Size(120, 25)
        lbl_bank.Text = "Bank"
        lbl_bank.Visible = False
        cbbank.DropDownStyle = ComboBoxStyle.DropDownList
        cbbank.Font = fnt
        cbbank.Location = New Point(150, 318)
        cbbank.Size = New Size(300, 28)
        cbbank.Visible = False
        lbl_ref.Font = fnt
        lbl_ref.Location = New Point(20, 360)
        lbl_ref.Size = New Size(130, 25)
        lbl_ref.Text = "Cheque/Ref No."
        lbl_ref.Visible = False
        txt_ref.Font = fnt
        txt_ref.Location = New Point(150, 358)
        txt_ref.Size = New Size(150, 28)
        txt_ref.Visible = False
        ' 
        ' buttons
        ' 
        btn_save.Font = fnt
        btn_save.Location = New Point(20, 410)
        btn_save.Size = New Size(100, 35)
        btn_save.Text = "SAVE"
        btn_save.UseVisualStyleBackColor = True
        Button2.Font = fnt
        Button2.Location = New Point(130, 410)
        Button2.Size = New Size(100, 35)
        Button2.Text = "CLEAR"
        Button2.UseVisualStyleBackColor = True
        btn_delete.Font = fnt
        btn_delete.Location = New Point(240, 410)
        btn_delete.Size = New Size(100, 35)
        btn_delete.Text = "DELETE"
        btn_delete.UseVisualStyleBackColor = True
        btn_print.Font = fnt
        btn_print.Location = New Point(350, 410)
        btn_print.Size = New Size(100, 35)
        btn_print.Text = "PRINT"
        btn_print.UseVisualStyleBackColor = True
        lbl_tid.Location = New Point(20, 460)
        lbl_tid.Size = New Size(100, 20)
        lbl_tid.Visible = False
        ' 
        ' list of loans
        ' 
        dtfrom.Font = fnt
        dtfrom.Format = DateTimePickerFormat.Custom
        dtfrom.CustomFormat = "dd-MM-yyyy"
        dtfrom.Location = New Point(490, 50)
        dtfrom.Size = New Size(140, 28)
        dtto.Font = fnt
        dtto.Format = DateTimePickerFormat.Custom
        dtto.CustomFormat = "dd-MM-yyyy"
        dtto.Location = New Point(640, 50)
        dtto.Size = New Size(140, 28)
        Button4.Font = fnt
        Button4.Location = New Point(790, 47)
        Button4.Size = New Size(100, 35)
        Button4.Text = "SHOW"
        Button4.UseVisualStyleBackColor = True
        grid_loan.AllowUserToAddRows = False
        grid_loan.AllowUserToDeleteRows = False
        grid_loan.Columns.AddRange(New DataGridViewColumn() {dt, ent_name, amt, bank, tid})
        grid_loan.Location = New Point(490, 90)
        grid_loan.ReadOnly = True
        grid_loan.RowHeadersVisible = False
        grid_loan.Size = New Size(480, 450)
        dt.HeaderText = "Date"
        dt.Name = "dt"
        dt.Width = 90
        ent_name.HeaderText = "Name"
        ent_name.Name = "ent_name"
        ent_name.Width = 160
        amt.HeaderText = "Amount"
        amt.Name = "amt"
        amt.Width = 90
        bank.HeaderText = "Bank"
        bank.Name = "bank"
        bank.Width = 120
        tid.HeaderText = "tid"
        tid.Name = "tid"
        tid.Visible = False
        ' 
        ' Loan
        ' 
        AutoScaleDimensions = New SizeF(8.0!, 16.0!)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1000, 600)
        Controls.AddRange(New Control() {lbl_head, Panel1, lbldate, dt_loan, lblname, cmb_ent, lblamt, txt_amt, lbldescri, txt_descri, Panel2, lbl_bank, cbbank, lbl_ref, txt_ref, btn_save, Button2, btn_delete, btn_print, lbl_tid, dtfrom, dtto, Button4, grid_loan})
        FormBorderStyle = FormBorderStyle.None
        Name = "Loan"
        Text = "Loan"
        Panel1.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        CType(grid_loan, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents lbl_head As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents rbloan As RadioButton
    Friend WithEvents rbrepay As RadioButton
    Friend WithEvents lbldate As Label
    Friend WithEvents dt_loan As DateTimePicker
    Friend WithEvents lblname As Label
    Friend WithEvents cmb_ent As ComboBox
    Friend WithEvents lblamt As Label
    Friend WithEvents txt_amt As TextBox
    Friend WithEvents lbldescri As Label
    Friend WithEvents txt_descri As TextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents rbcash As RadioButton
    Friend WithEvents rbbank As RadioButton
    Friend WithEvents lbl_bank As Label
    Friend WithEvents cbbank As ComboBox
    Friend WithEvents lbl_ref As Label
    Friend WithEvents txt_ref As TextBox
    Friend WithEvents btn_save As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents btn_delete As Button
    Friend WithEvents btn_print As Button
    Friend WithEvents lbl_tid As Label
    Friend WithEvents dtfrom As DateTimePicker
    Friend WithEvents dtto As DateTimePicker
    Friend WithEvents Button4 As Button
    Friend WithEvents grid_loan As DataGridView
    Friend WithEvents dt As DataGridViewTextBoxColumn
    Friend WithEvents ent_name As DataGridViewTextBoxColumn
    Friend WithEvents amt As DataGridViewTextBoxColumn
    Friend WithEvents bank As DataGridViewTextBoxColumn
    Friend WithEvents tid As DataGridViewTextBoxColumn
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
End Class
