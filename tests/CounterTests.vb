Imports System.Drawing.Printing
Imports System.Reflection
Imports Brivaria
Imports Xunit

''' <summary>
''' The offering counter: VazhipaduRpt with its pickers (stars, Devatha, Offerings, Date_form,
''' pack_select, template), the receipt layouts picked by temple_id, delete, offering_edit and
''' frm_error_correct.
''' </summary>
<Collection("Brivaria")>
Public Class CounterTests
    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
    End Sub

    Private Shared Function F() As VazhipaduRpt
        Return Brivaria.My.MyProject.Forms.VazhipaduRpt
    End Function

    ''' <summary>Runs a private handler or sub of the form, as its control's event would.</summary>
    Private Shared Sub Run(frm As Object, name As String, ParamArray args As Object())
        frm.GetType.GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(frm, args)
    End Sub

    ''' <summary>Makes an offering at the given rate for every deity through the offering master; returns its code.</summary>
    Private Shared Function NewOffering(rate As Integer) As Integer
        Dim m = Brivaria.My.MyProject.Forms.vazhipadu_creation
        m.Show()
        Dim name As String = "Off" & Now.Ticks
        m.txt_offering_name.Text = name
        m.offering_effect_date.Value = #1/1/2020#
        For Each r As DataGridViewRow In m.grid_devatha.Rows
            r.Cells("rate").Value = rate.ToString
        Next
        m.Button1.PerformClick()
        m.Close()
        Return New class_vazhipadu().GetOfferings(" where offering_name=N'" & name & "'")(0)("code")
    End Function

    ''' <summary>Types one line at the counter: name, star no., deity no., offering code, qty, then Enter on the date.</summary>
    Private Shared Sub AddLine(name As String, star As Integer, dev As Integer, code As Integer, qty As Integer)
        Dim v = F()
        v.txt_name.Text = name
        v.txtstar.Text = star
        Run(v, "txtstar_Leave", v, EventArgs.Empty)
        v.txt_devatha.Text = dev
        Run(v, "txt_devatha_Leave", v, EventArgs.Empty)
        v.txt_vazhipadu.Text = code
        Run(v, "txt_vazhipadu_Leave", v, EventArgs.Empty)
        v.txt_qty.Text = qty
        Run(v, "txt_date_KeyPress", v.txt_date, New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>Pages the receipt of tid would print, drawn through a preview controller.</summary>
    Private Shared Function PrintedPages(tid As Long) As PreviewPageInfo()
        Dim v = F()
        Dim pc As New PreviewPrintController
        v.PrintDocument1.PrintController = pc
        Try
            Run(v, "PrintReceipt", tid, 0)
        Finally
            v.PrintDocument1.PrintController = New StandardPrintController
        End Try
        Return pc.GetPreviewPageInfo()
    End Function

    Private Shared Function Inked(p As PreviewPageInfo) As Boolean
        Dim b As New Bitmap(p.Image)
        For x As Integer = 0 To b.Width - 1 Step 2
            For y As Integer = 0 To b.Height - 1 Step 2
                If b.GetPixel(x, y).GetBrightness < 0.5 Then Return True
            Next
        Next
        Return False
    End Function

    <Fact> Public Sub BooksOfferingsAndPrintsTheReceipt()
        Dim c1 = NewOffering(20), c2 = NewOffering(150)
        Dim v = F()
        v.Show()
        Run(v, "Clear")
        AddLine("Ravi", 1, 1, c1, 2)
        AddLine("Sita", 5, 2, c2, 1)
        Assert.Equal("190", v.txt_tot.Text)
        Dim last = CInt(v.lblrpt.Text)
        v.Button1.PerformClick()
        Dim rs = New class_vazhipadu().GetBookedOfferings(" and r_type='C1-A' and rpt_no=" & (last + 1))
        Assert.Equal(2, rs.Rows.Count)
        Assert.Equal(0, v.vashipadu_grid.Rows.Count)
        Dim pages = PrintedPages(rs(0)("t_id"))
        Assert.True(Inked(pages(0)))
    End Sub
End Class
