<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fund_transfer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fund_transfer))
        Me.cmb_committee = New System.Windows.Forms.ComboBox()
        Me.panel_out = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tb_descri = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tb_amt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbcash = New System.Windows.Forms.RadioButton()
        Me.rbbank = New System.Windows.Forms.RadioButton()
        Me.rbupi = New System.Windows.Forms.RadioButton()
        Me.rbcheque = New System.Windows.Forms.RadioButton()
        Me.rbcard = New System.Windows.Forms.RadioButton()
        Me.rbonline = New System.Windows.Forms.RadioButton()
        Me.lbl_bank = New System.Windows.Forms.Label()
        Me.cmb_bank = New System.Windows.Forms.ComboBox()
        Me.txt_ref = New System.Windows.Forms.TextBox()
        Me.panel_mode = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lbl_ref = New System.Windows.Forms.Label()
        Me.panel_type = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dt = New System.Windows.Forms.DateTimePicker()
        Me.rad_transfer_in = New System.Windows.Forms.RadioButton()
        Me.rad_transfer_out = New System.Windows.Forms.RadioButton()
        Me.tb_payee = New System.Windows.Forms.TextBox()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.tb_tid = New System.Windows.Forms.TextBox()
        Me.panel_out.SuspendLayout()
        Me.panel_mode.SuspendLayout()
        Me.panel_type.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmb_committee
        '
        Me.cmb_committee.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_committee.FormattingEnabled = True
        Me.cmb_committee.Location = New System.Drawing.Point(209, 29)
        Me.cmb_committee.Name = "cmb_committee"
        Me.cmb_committee.Size = New System.Drawing.Size(274, 30)
        Me.cmb_committee.TabIndex = 0
        '
        'panel_out
        '
        Me.panel_out.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_out.Controls.Add(Me.tb_tid)
        Me.panel_out.Controls.Add(Me.tb_payee)
        Me.panel_out.Controls.Add(Me.Label5)
        Me.panel_out.Controls.Add(Me.Label3)
        Me.panel_out.Controls.Add(Me.tb_descri)
        Me.panel_out.Controls.Add(Me.Label2)
        Me.panel_out.Controls.Add(Me.tb_amt)
        Me.panel_out.Controls.Add(Me.Label1)
        Me.panel_out.Controls.Add(Me.cmb_committee)
        Me.panel_out.Location = New System.Drawing.Point(75, 150)
        Me.panel_out.Name = "panel_out"
        Me.panel_out.Size = New System.Drawing.Size(635, 378)
        Me.panel_out.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(28, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 24)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Payee"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 198)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Description"
        '
        'tb_descri
        '
        Me.tb_descri.Location = New System.Drawing.Point(22, 237)
        Me.tb_descri.Multiline = True
        Me.tb_descri.Name = "tb_descri"
        Me.tb_descri.Size = New System.Drawing.Size(589, 93)
        Me.tb_descri.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(28, 147)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Amount"
        '
        'tb_amt
        '
        Me.tb_amt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_amt.Location = New System.Drawing.Point(209, 141)
        Me.tb_amt.Name = "tb_amt"
        Me.tb_amt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tb_amt.Size = New System.Drawing.Size(172, 30)
        Me.tb_amt.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Transfered To:"
        '
        'rbcash
        '
        Me.rbcash.AutoSize = True
        Me.rbcash.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcash.Location = New System.Drawing.Point(17, 13)
        Me.rbcash.Margin = New System.Windows.Forms.Padding(4)
        Me.rbcash.Name = "rbcash"
        Me.rbcash.Size = New System.Drawing.Size(74, 28)
        Me.rbcash.TabIndex = 32
        Me.rbcash.TabStop = True
        Me.rbcash.Text = "Cash"
        Me.rbcash.UseVisualStyleBackColor = True
        '
        'rbbank
        '
        Me.rbbank.AutoSize = True
        Me.rbbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbbank.Location = New System.Drawing.Point(244, 13)
        Me.rbbank.Margin = New System.Windows.Forms.Padding(4)
        Me.rbbank.Name = "rbbank"
        Me.rbbank.Size = New System.Drawing.Size(73, 28)
        Me.rbbank.TabIndex = 26
        Me.rbbank.TabStop = True
        Me.rbbank.Text = "Bank"
        Me.rbbank.UseVisualStyleBackColor = True
        '
        'rbupi
        '
        Me.rbupi.AutoSize = True
        Me.rbupi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbupi.Location = New System.Drawing.Point(562, 13)
        Me.rbupi.Margin = New System.Windows.Forms.Padding(4)
        Me.rbupi.Name = "rbupi"
        Me.rbupi.Size = New System.Drawing.Size(60, 28)
        Me.rbupi.TabIndex = 31
        Me.rbupi.TabStop = True
        Me.rbupi.Text = "UPI"
        Me.rbupi.UseVisualStyleBackColor = True
        '
        'rbcheque
        '
        Me.rbcheque.AutoSize = True
        Me.rbcheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcheque.Location = New System.Drawing.Point(116, 13)
        Me.rbcheque.Margin = New System.Windows.Forms.Padding(4)
        Me.rbcheque.Name = "rbcheque"
        Me.rbcheque.Size = New System.Drawing.Size(99, 28)
        Me.rbcheque.TabIndex = 30
        Me.rbcheque.TabStop = True
        Me.rbcheque.Text = "Cheque"
        Me.rbcheque.UseVisualStyleBackColor = True
        '
        'rbcard
        '
        Me.rbcard.AutoSize = True
        Me.rbcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcard.Location = New System.Drawing.Point(342, 13)
        Me.rbcard.Margin = New System.Windows.Forms.Padding(4)
        Me.rbcard.Name = "rbcard"
        Me.rbcard.Size = New System.Drawing.Size(71, 28)
        Me.rbcard.TabIndex = 29
        Me.rbcard.TabStop = True
        Me.rbcard.Text = "Card"
        Me.rbcard.UseVisualStyleBackColor = True
        '
        'rbonline
        '
        Me.rbonline.AutoSize = True
        Me.rbonline.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbonline.Location = New System.Drawing.Point(450, 13)
        Me.rbonline.Margin = New System.Windows.Forms.Padding(4)
        Me.rbonline.Name = "rbonline"
        Me.rbonline.Size = New System.Drawing.Size(87, 28)
        Me.rbonline.TabIndex = 28
        Me.rbonline.TabStop = True
        Me.rbonline.Text = "Online"
        Me.rbonline.UseVisualStyleBackColor = True
        '
        'lbl_bank
        '
        Me.lbl_bank.AutoSize = True
        Me.lbl_bank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bank.Location = New System.Drawing.Point(14, 64)
        Me.lbl_bank.Name = "lbl_bank"
        Me.lbl_bank.Size = New System.Drawing.Size(52, 24)
        Me.lbl_bank.TabIndex = 34
        Me.lbl_bank.Text = "Bank"
        Me.lbl_bank.Visible = False
        '
        'cmb_bank
        '
        Me.cmb_bank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_bank.FormattingEnabled = True
        Me.cmb_bank.Location = New System.Drawing.Point(17, 90)
        Me.cmb_bank.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmb_bank.Name = "cmb_bank"
        Me.cmb_bank.Size = New System.Drawing.Size(287, 30)
        Me.cmb_bank.TabIndex = 33
        Me.cmb_bank.Visible = False
        '
        'txt_ref
        '
        Me.txt_ref.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ref.Location = New System.Drawing.Point(374, 92)
        Me.txt_ref.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_ref.Name = "txt_ref"
        Me.txt_ref.Size = New System.Drawing.Size(208, 28)
        Me.txt_ref.TabIndex = 35
        Me.txt_ref.Visible = False
        '
        'panel_mode
        '
        Me.panel_mode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_mode.Controls.Add(Me.rbcash)
        Me.panel_mode.Controls.Add(Me.Button1)
        Me.panel_mode.Controls.Add(Me.lbl_ref)
        Me.panel_mode.Controls.Add(Me.rbupi)
        Me.panel_mode.Controls.Add(Me.rbonline)
        Me.panel_mode.Controls.Add(Me.txt_ref)
        Me.panel_mode.Controls.Add(Me.lbl_bank)
        Me.panel_mode.Controls.Add(Me.cmb_bank)
        Me.panel_mode.Controls.Add(Me.rbcard)
        Me.panel_mode.Controls.Add(Me.rbcheque)
        Me.panel_mode.Controls.Add(Me.rbbank)
        Me.panel_mode.Location = New System.Drawing.Point(75, 534)
        Me.panel_mode.Name = "panel_mode"
        Me.panel_mode.Size = New System.Drawing.Size(635, 203)
        Me.panel_mode.TabIndex = 36
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(209, 147)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 40)
        Me.Button1.TabIndex = 37
        Me.Button1.Text = "SAVE"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lbl_ref
        '
        Me.lbl_ref.AutoSize = True
        Me.lbl_ref.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ref.Location = New System.Drawing.Point(370, 65)
        Me.lbl_ref.Name = "lbl_ref"
        Me.lbl_ref.Size = New System.Drawing.Size(38, 24)
        Me.lbl_ref.TabIndex = 36
        Me.lbl_ref.Text = "Ref"
        Me.lbl_ref.Visible = False
        '
        'panel_type
        '
        Me.panel_type.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_type.Controls.Add(Me.Label4)
        Me.panel_type.Controls.Add(Me.dt)
        Me.panel_type.Controls.Add(Me.rad_transfer_in)
        Me.panel_type.Controls.Add(Me.rad_transfer_out)
        Me.panel_type.Location = New System.Drawing.Point(75, 62)
        Me.panel_type.Name = "panel_type"
        Me.panel_type.Size = New System.Drawing.Size(635, 82)
        Me.panel_type.TabIndex = 37
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(417, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 24)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Date"
        '
        'dt
        '
        Me.dt.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt.Location = New System.Drawing.Point(474, 29)
        Me.dt.Name = "dt"
        Me.dt.Size = New System.Drawing.Size(137, 28)
        Me.dt.TabIndex = 42
        '
        'rad_transfer_in
        '
        Me.rad_transfer_in.AutoSize = True
        Me.rad_transfer_in.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_transfer_in.Location = New System.Drawing.Point(16, 26)
        Me.rad_transfer_in.Name = "rad_transfer_in"
        Me.rad_transfer_in.Size = New System.Drawing.Size(131, 28)
        Me.rad_transfer_in.TabIndex = 41
        Me.rad_transfer_in.TabStop = True
        Me.rad_transfer_in.Text = "Transfer In"
        Me.rad_transfer_in.UseVisualStyleBackColor = True
        '
        'rad_transfer_out
        '
        Me.rad_transfer_out.AutoSize = True
        Me.rad_transfer_out.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rad_transfer_out.Location = New System.Drawing.Point(200, 26)
        Me.rad_transfer_out.Name = "rad_transfer_out"
        Me.rad_transfer_out.Size = New System.Drawing.Size(147, 28)
        Me.rad_transfer_out.TabIndex = 40
        Me.rad_transfer_out.TabStop = True
        Me.rad_transfer_out.Text = "Transfer Out"
        Me.rad_transfer_out.UseVisualStyleBackColor = True
        '
        'tb_payee
        '
        Me.tb_payee.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_payee.Location = New System.Drawing.Point(209, 93)
        Me.tb_payee.Name = "tb_payee"
        Me.tb_payee.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tb_payee.Size = New System.Drawing.Size(402, 30)
        Me.tb_payee.TabIndex = 8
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
        'tb_tid
        '
        Me.tb_tid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_tid.Location = New System.Drawing.Point(421, 142)
        Me.tb_tid.Name = "tb_tid"
        Me.tb_tid.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tb_tid.Size = New System.Drawing.Size(172, 30)
        Me.tb_tid.TabIndex = 9
        Me.tb_tid.Visible = False
        '
        'fund_transfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1314, 738)
        Me.ControlBox = False
        Me.Controls.Add(Me.panel_out)
        Me.Controls.Add(Me.panel_mode)
        Me.Controls.Add(Me.panel_type)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "fund_transfer"
        Me.Text = "fund_transfer"
        Me.panel_out.ResumeLayout(False)
        Me.panel_out.PerformLayout()
        Me.panel_mode.ResumeLayout(False)
        Me.panel_mode.PerformLayout()
        Me.panel_type.ResumeLayout(False)
        Me.panel_type.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmb_committee As ComboBox
    Friend WithEvents panel_out As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents rbcash As RadioButton
    Friend WithEvents rbbank As RadioButton
    Friend WithEvents rbupi As RadioButton
    Friend WithEvents rbcheque As RadioButton
    Friend WithEvents rbcard As RadioButton
    Friend WithEvents rbonline As RadioButton
    Friend WithEvents lbl_bank As Label
    Friend WithEvents cmb_bank As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents tb_amt As TextBox
    Friend WithEvents txt_ref As TextBox
    Friend WithEvents panel_mode As Panel
    Friend WithEvents lbl_ref As Label
    Friend WithEvents panel_type As Panel
    Friend WithEvents rad_transfer_in As RadioButton
    Friend WithEvents rad_transfer_out As RadioButton
    Friend WithEvents Button1 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents tb_descri As TextBox
    Friend WithEvents dt As DateTimePicker
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents tb_payee As TextBox
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents tb_tid As TextBox
End Class
