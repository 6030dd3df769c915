Imports System.Drawing.Printing
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class annual_acc
    Inherits System.Windows.Forms.Form

    Dim out2 As DataTable = New DataTable()
    Dim out1 As DataTable = New DataTable()
    Dim obSurplus As Double
    Dim currSurplus As Double
    ''' <summary>
    ''' prnt supplies the PaperSize that Button1_Click assigns to PrintDocument1 from a size name,
    ''' so the paper dimensions come from that call rather than from a PaperSize built on this form.
    ''' </summary>
    Dim prnt As New printClass()
    Dim dt1 As Date
    Dim dt2 As Date
    Dim dt3 As String
    ''' <summary>
    ''' Fields declared without As, such as pageCount, drtot and tot, are typed Object, because type
    ''' inference applies only to locals, so arithmetic on them is late-bound. As form fields they
    ''' also keep their values from one preview to the next.
    ''' </summary>
    Dim pageCount = 0
    Dim cashob = 0
    ''' <summary>
    ''' bankob and cbt are declared As Double, so unlike cashob their arithmetic is early-bound and
    ''' they start at 0.0 rather than as a boxed Integer.
    ''' </summary>
    Dim bankob As Double = 0
    Dim cbt As Double = 0
    Dim lastRow = 0
    Dim rowCount = 0
    Dim page = 1
    Dim rptrowcount = 0
    Dim bankrowcount = 0
    Dim dis As Double
    Dim drtot = 0
    Dim crtot = 0
    Dim rpt = ""
    Dim icount = 0
    Dim ofdate = ""
    Dim tot = 0
    Dim vtot = 0
    Dim half As Integer
    Dim Orpt1 As New class_collection_reports()
    Dim noprint = False
    Dim chequeno = 0
    Dim mainname = ""
    Dim debit = 1

    ''' <summary>
    ''' InitializeComponent must run first because it creates every control, and assigning each
    ''' WithEvents field is what attaches its Handles methods, such as Button1_Click; before that
    ''' the fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' disposing is False when this is reached from a finalizer, and then the managed
            ' components are left alone; the Nothing test covers a form whose component container
            ' was never created.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(annual_acc))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.cmb_monthcal = New System.Windows.Forms.ComboBox()
        Me.dtfrom = New System.Windows.Forms.DateTimePicker()
        Me.dtto = New System.Windows.Forms.DateTimePicker()
        Me.rddt = New System.Windows.Forms.RadioButton()
        Me.rdyr = New System.Windows.Forms.RadioButton()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.btn_trial_balance = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.rad_a4 = New System.Windows.Forms.RadioButton()
        Me.rad_leg = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 98)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(284, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select Financial Year"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(636, 221)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(285, 39)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "വരവ് ചിലവ് കണക്ക്"
        Me.Button1.UseVisualStyleBackColor = True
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
        'cmb_monthcal
        '
        Me.cmb_monthcal.FormattingEnabled = True
        Me.cmb_monthcal.Location = New System.Drawing.Point(305, 93)
        Me.cmb_monthcal.Name = "cmb_monthcal"
        Me.cmb_monthcal.Size = New System.Drawing.Size(178, 40)
        Me.cmb_monthcal.TabIndex = 5
        '
        'dtfrom
        '
        Me.dtfrom.Location = New System.Drawing.Point(204, 93)
        Me.dtfrom.Name = "dtfrom"
        Me.dtfrom.Size = New System.Drawing.Size(165, 39)
        Me.dtfrom.TabIndex = 6
        '
        'dtto
        '
        Me.dtto.Location = New System.Drawing.Point(416, 93)
        Me.dtto.Name = "dtto"
        Me.dtto.Size = New System.Drawing.Size(165, 39)
        Me.dtto.TabIndex = 7
        '
        'rddt
        '
        Me.rddt.AutoSize = True
        Me.rddt.Location = New System.Drawing.Point(35, 21)
        Me.rddt.Name = "rddt"
        Me.rddt.Size = New System.Drawing.Size(156, 36)
        Me.rddt.TabIndex = 8
        Me.rddt.TabStop = True
        Me.rddt.Text = "Datewise"
        Me.rddt.UseVisualStyleBackColor = True
        '
        'rdyr
        '
        Me.rdyr.AutoSize = True
        Me.rdyr.Location = New System.Drawing.Point(227, 21)
        Me.rdyr.Name = "rdyr"
        Me.rdyr.Size = New System.Drawing.Size(156, 36)
        Me.rdyr.TabIndex = 9
        Me.rdyr.TabStop = True
        Me.rdyr.Text = "Yearwise"
        Me.rdyr.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'btn_trial_balance
        '
        Me.btn_trial_balance.Location = New System.Drawing.Point(636, 166)
        Me.btn_trial_balance.Name = "btn_trial_balance"
        Me.btn_trial_balance.Size = New System.Drawing.Size(285, 39)
        Me.btn_trial_balance.TabIndex = 10
        Me.btn_trial_balance.Text = "ട്രയൽ ബാലൻസ്"
        Me.btn_trial_balance.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(636, 281)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(285, 39)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "ലാഭ നഷ്ട കണക്ക്"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(636, 345)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(285, 39)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "ബാലൻസ് ഷീറ്റ്"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(31, 166)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(285, 39)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "വഴിപാട്"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(31, 222)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(285, 39)
        Me.Button5.TabIndex = 14
        Me.Button5.Text = "ഭണ്ഡാരം"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(31, 279)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(285, 39)
        Me.Button6.TabIndex = 15
        Me.Button6.Text = "സംഭാവന"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(31, 343)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(285, 39)
        Me.Button7.TabIndex = 16
        Me.Button7.Text = "മറ്റ് വരവുകൾ"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(334, 164)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(285, 39)
        Me.Button8.TabIndex = 17
        Me.Button8.Text = "ചെക്ക് ഇഷ്യു റിപ്പോർട്ട്"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'rad_a4
        '
        Me.rad_a4.AutoSize = True
        Me.rad_a4.Location = New System.Drawing.Point(264, 12)
        Me.rad_a4.Name = "rad_a4"
        Me.rad_a4.Size = New System.Drawing.Size(74, 36)
        Me.rad_a4.TabIndex = 18
        Me.rad_a4.TabStop = True
        Me.rad_a4.Text = "A4"
        Me.rad_a4.UseVisualStyleBackColor = True
        '
        'rad_leg
        '
        Me.rad_leg.AutoSize = True
        Me.rad_leg.Location = New System.Drawing.Point(356, 12)
        Me.rad_leg.Name = "rad_leg"
        Me.rad_leg.Size = New System.Drawing.Size(110, 36)
        Me.rad_leg.TabIndex = 19
        Me.rad_leg.TabStop = True
        Me.rad_leg.Text = "Legal"
        Me.rad_leg.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.rad_leg)
        Me.Panel1.Controls.Add(Me.rad_a4)
        Me.Panel1.Location = New System.Drawing.Point(466, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(469, 58)
        Me.Panel1.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(57, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 32)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Paper Size"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(31, 414)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(285, 39)
        Me.Button9.TabIndex = 21
        Me.Button9.Text = "വൗച്ചർ സ്റ്റേറ്റ്മെൻ്റ്"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'annual_acc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 32.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1074, 736)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btn_trial_balance)
        Me.Controls.Add(Me.rdyr)
        Me.Controls.Add(Me.rddt)
        Me.Controls.Add(Me.dtto)
        Me.Controls.Add(Me.dtfrom)
        Me.Controls.Add(Me.cmb_monthcal)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.Name = "annual_acc"
        Me.Text = "annual_acc"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' PrintDocument1 is one shared instance for the form's lifetime, so page settings changed on
    ''' its DefaultPageSettings, such as the zero top margin, persist into later previews.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents cmb_monthcal As System.Windows.Forms.ComboBox
    Friend WithEvents dtfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtto As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' rddt and rdyr sit directly on the form while rad_a4 and rad_leg sit in Panel1, and radio
    ''' buttons exclude each other only within one container, so picking a paper size does not clear
    ''' the Datewise or Yearwise choice.
    ''' </summary>
    Friend WithEvents rddt As System.Windows.Forms.RadioButton
    Friend WithEvents rdyr As System.Windows.Forms.RadioButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents btn_trial_balance As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents rad_a4 As System.Windows.Forms.RadioButton
    Friend WithEvents rad_leg As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button

    ''' <summary>
    ''' Opens a print preview of the "r_p" report on A4 portrait paper.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' rpt is a form field, so it keeps this value after the dialog closes, until another
        ' handler sets it.
        rpt = "r_p"

        Dim pdso As New PrintDocument()
        Dim paperSizeSetter As New PaperSize()
        ' The size name is fixed at A4 here, whatever the paper size option on the form shows.
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        ' The preview draws its pages by running PrintDocument1's print events, so the document
        ' must be assigned before ShowDialog is called.
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            ' Margins is changed in place, so only the top margin becomes zero and the others stay
            ' as they were.
            .DefaultPageSettings.Margins.Top = 0
            ' Landscape is set on every click because the shared document would otherwise keep
            ' whatever orientation was set on it earlier.
            .DefaultPageSettings.Landscape = False
        End With
        ' The call is modal and returns only when the preview window closes.
        PrintPreviewDialog1.ShowDialog()
    End Sub

End Class
