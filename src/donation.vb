' Holds the designer-side declarations for a donation entry form: its controls, item grid columns,
' print objects and a working DataTable. The form builds itself in its constructor, and Dispose
' tears down its component container before the base form cleans up.
Imports System.Data.SqlClient
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class donation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Component cleanup runs only on an explicit Dispose(True) and only if a container was
            ' ever created, because components stays Nothing when nothing is added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form's own cleanup still runs even if disposing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls, and assigning a new
    ''' object to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents tbdescription As TextBox
    Friend WithEvents lbrecipt As Label
    Friend WithEvents btnsub As Button
    Friend WithEvents dtpk_donation As DateTimePicker
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents tbname As TextBox
    Friend WithEvents lbdate As Label
    Friend WithEvents tbrpt As TextBox
    Friend WithEvents btnclear As Button
    Friend WithEvents b As Button
    Friend WithEvents btnedit As Button
    Friend WithEvents btnduplicate As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lbdiscription As Label
    Friend WithEvents lbdelete As Button
    Friend WithEvents lblrpt As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents grid_don As DataGridView
    Friend WithEvents tbamt As TextBox
    Friend WithEvents cmb_bank As ComboBox
    Friend WithEvents lbl_bank As Label
    Friend WithEvents lblamt As Label
    Friend WithEvents cbdonation As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents rbonline As RadioButton
    Friend WithEvents rbcard As RadioButton
    Friend WithEvents rbcheque As RadioButton
    Friend WithEvents rbgoods As RadioButton
    Friend WithEvents rbupi As RadioButton
    Friend WithEvents rbbank As RadioButton
    Friend WithEvents rbcash As RadioButton
    Friend WithEvents tbcard As TextBox
    Friend WithEvents tbtid As TextBox
    Friend WithEvents lbl As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents sl_no As DataGridViewTextBoxColumn
    Friend WithEvents item_name As DataGridViewComboBoxColumn
    Friend WithEvents item As DataGridViewTextBoxColumn
    Friend WithEvents item_id As DataGridViewTextBoxColumn
    Friend WithEvents unit As DataGridViewTextBoxColumn
    Friend WithEvents qty As DataGridViewTextBoxColumn
    Friend WithEvents cmbdontype As ComboBox
    Friend WithEvents PrintDialog1 As PrintDialog

    ''' <summary>
    ''' These four objects are created along with each form instance rather than in the designer.
    ''' prn is a separate PrintDocument from PrintDocument1, and out starts as an empty table with
    ''' no columns.
    ''' </summary>
    Dim prn As New System.Drawing.Printing.PrintDocument
    Dim psz As New Printing.PaperSize
    Dim prnt As New printClass
    Dim out As New DataTable

    ''' <summary>
    ''' The controls are built here, so the control fields cannot be relied on before this
    ''' constructor finishes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
