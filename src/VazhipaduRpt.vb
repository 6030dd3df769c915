' Declares the controls and per-instance state of a Windows form with payment-mode radio buttons,
' text boxes for a name, address and phone, and a grid of line-item columns, plus printing objects
' and data tables for its other methods. The constructor runs InitializeComponent, which creates
' and wires these controls, so none of them can be used before it returns. The fields below start
' at zero or empty values and keep their contents across calls for the life of the form. Dispose
' releases the designer's component container and then the base form.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers for these controls be bound with Handles clauses.
    ''' </summary>
    Friend WithEvents rbcash As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbupi As System.Windows.Forms.RadioButton
    Friend WithEvents rbcheque As System.Windows.Forms.RadioButton
    Friend WithEvents chkjoint As System.Windows.Forms.CheckBox
    Friend WithEvents txt_bkd_phone As System.Windows.Forms.TextBox
    Friend WithEvents txt_bkd_name As System.Windows.Forms.TextBox
    Friend WithEvents txt_bkd_address As System.Windows.Forms.TextBox
    Friend WithEvents lbl_bkdName As System.Windows.Forms.Label
    Friend WithEvents lbl_bkd_Addrss As System.Windows.Forms.Label
    Friend WithEvents lb_bkd_phone As System.Windows.Forms.Label
    Friend WithEvents cmb_mal_month As System.Windows.Forms.ComboBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents txt_tdate As System.Windows.Forms.TextBox
    Friend WithEvents tbcard As System.Windows.Forms.TextBox
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents chk_laser As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents qty_payasam As System.Windows.Forms.Label
    Friend WithEvents qty_avil As System.Windows.Forms.Label
    Friend WithEvents lbl_payasam As System.Windows.Forms.Label
    Friend WithEvents lbl_avil As System.Windows.Forms.Label
    ''' <summary>
    ''' These are grid columns; rm is a button column, so a click on it is raised as a grid cell
    ''' event rather than as a Button click.
    ''' </summary>
    Friend WithEvents ent_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents star As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents star_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents off_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents status As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dev_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vazhipadu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dev_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents off_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rm As System.Windows.Forms.DataGridViewButtonColumn

    ''' <summary>
    ''' A field declared with an initializer but no As clause is typed Object, because local type
    ''' inference does not apply to fields, so arithmetic and comparisons on these are late-bound.
    ''' </summary>
    Dim pg1 = 0
    Private n1 = 0

    Dim out As DataTable
    Dim out2 As DataTable
    Dim out3 As DataTable
    ''' <summary>
    ''' These printing objects are created once per form instance, so any settings placed on them
    ''' stay in effect for the form's lifetime.
    ''' </summary>
    Dim prn As New Drawing.Printing.PrintDocument
    Dim psz As New Drawing.Printing.PaperSize
    Dim pnt As New Printing.PrinterSettings
    Dim prnt As New printClass
    Dim tot As Double
    Dim strdt = ""
    Dim offid = 0
    Dim offName = ""
    Dim qt = 0
    Dim devotee = ""
    Dim counter_no = 0
    Dim devath = ""
    Dim dt2 = ""
    Dim prnt_no = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call, not during finalization,
            ' when other managed objects may already have been collected.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
