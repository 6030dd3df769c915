Imports System.Drawing.Printing
Imports System.Reflection

''' <summary>
''' The reports, on offerings, donations, hundi, other income, bank remittances and vouchers made
''' through the class methods the entry screens call, each on a day of its own.
''' </summary>
<Collection("Brivaria")>
Public Class ReportTests
    Private Shared ReadOnly Day As Date = #4/2/2026#.AddDays(Now.Ticks \ TimeSpan.TicksPerSecond Mod 240)
    Private Shared o1, o2 As DataRow
    Private Shared bank As Integer
    ''' <summary>One line per previewed document: its page count, or the error its PrintPage threw.</summary>
    Private Shared ReadOnly Printed As New List(Of String)

    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
        If o1 IsNot Nothing Then Return
        o1 = NewOffering(50, 5, 2) : o2 = NewOffering(30, 3)
        BookOfferings({"Ravi", 1, o1, 2}, {"Sita", 3, o2, 1})
        BookOfferings({"Mani", 2, o1, 1})
        Post(2, "101001", "0", "512001", 1000, "D")
        Post(3, "101001", "0", "513001", 700, "C")
        Post(4, "101001", "0", "521001", 250, "C")
        bank = New class_entity With {.ent_name = "Bank" & Now.Ticks, .mob = "9400000001", .address = "Main road", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = Ent_type.Bank, .dm_date = Now, .dm_type = 10001, .dm_status = 11}.SaveEntities()
        Post(51, "102001", bank, "101001", 500, "")
        Dim fd As New class_trans With {.t_type = 53, .t_date = Day, .created_at = Now, .description = "FD"}
        fd.arrayTrans.Rows.Add("102002", bank, 300, 1) : fd.arrayTrans.Rows.Add("101001", "0", 300, 0)
        Assert.True(fd.SaveBankRemittance(bank, "FD" & Day.Ticks, Day.AddYears(1), "f", 0, 7.5))
        Dim v As New class_trans With {.t_type = 21, .t_date = Day, .created_at = Now, .pay_mod = 4, .pay_ref = "1234", .bank_id = bank, .description = "Power bill"}
        v.arrayTrans.Rows.Add("612001", "0", 120, 1) : v.arrayTrans.Rows.Add("102001", bank, 120, 0)
        Assert.True(v.TransSave()) : Assert.True(v.SaveVoucher("KSEB", Day) > 0) : Assert.True(v.SaveChequeIssue(v.t_id, "1234", bank))
    End Sub

    ''' <summary>An offering of the first deity with commission per category, through vazhipadu_creation's ADD.</summary>
    Private Shared Function NewOffering(rate As Double, ParamArray commission As Double()) As DataRow
        Dim f = Brivaria.My.MyProject.Forms.vazhipadu_creation
        f.Show()
        Dim name As String = "off" & Now.Ticks
        f.txt_dm_id.Text = "" : f.txt_off_id.Text = "" : f.txt_offering_name.Text = name
        f.offering_effect_date.Value = #1/1/2000#
        f.grid_devatha.Rows(0).Cells("rate").Value = rate.ToString
        For i = 0 To f.grid_category.Rows.Count - 1
            f.grid_category.Rows(i).Cells("com_rate").Value = If(i < commission.Length, commission(i).ToString, "")
        Next
        f.Button1.PerformClick()
        Return oDb.selectdata("select * from offerings where offering_name='" & name & "'")(0)
    End Function

    ''' <summary>Books (devotee, star, offering, qty) lines on Day, paid in cash, through class_vazhipadu.SaveOfferings as VazhipaduRpt calls it.</summary>
    Private Shared Sub BookOfferings(ParamArray lines As Object()())
        Dim g = Brivaria.My.MyProject.Forms.VazhipaduRpt.vashipadu_grid
        g.Rows.Clear()
        Dim total As Double = 0
        For Each l In lines
            Dim o As DataRow = l(2)
            Dim r = g.Rows(g.Rows.Add())
            r.Cells("ent_name").Value = l(0) : r.Cells("star_id").Value = l(1).ToString
            r.Cells("dev_code").Value = o("devatha_id") : r.Cells("off_id").Value = o("offering_id")
            r.Cells("qty").Value = l(3) : r.Cells("dt").Value = Format(Day, "dd-MM-yyyy")
            total += o("rate") * l(3)
        Next
        Dim v As New class_vazhipadu
        v.oTm.t_type = 1 : v.oTm.t_date = Day : v.oTm.created_at = Now : v.oTm.pay_mod = 1 : v.oTm.pay_ref = "NA"
        v.oTm.arrayTrans.Rows.Add("101001", "0", total, 1)
        v.oTm.arrayTrans.Rows.Add("511001", "0", total, 0)
        Assert.True(v.SaveOfferings(0) > 0)
        g.Rows.Clear()
    End Sub

    ''' <summary>A cash (or bank) entry of t_type through class_trans.TransSave with a receipt of series r_type, as the entry screens make it.</summary>
    Private Shared Sub Post(t_type As Integer, dr As String, dr_sub As String, cr As String, amt As Double, r_type As String)
        Dim t As New class_trans With {.t_type = t_type, .t_date = Day, .created_at = Now, .pay_mod = 1, .pay_ref = "NA", .description = "entry " & t_type}
        t.arrayTrans.Rows.Add(dr, dr_sub, amt, 1)
        t.arrayTrans.Rows.Add(cr, "0", amt, 0)
        Assert.True(t.TransSave())
        If r_type <> "" Then Assert.NotEqual(0, t.CreateReceipt(t.t_id, r_type))
    End Sub

    ''' <summary>
    ''' Has the preview's document printed through a PreviewPrintController, as the preview does,
    ''' but here so that an error its PrintPage throws is kept in Printed; then closes the preview.
    ''' </summary>
    Private Shared Sub Preview(ParamArray dialogs As PrintPreviewDialog())
        For Each dlg In dialogs
            If dlg.Tag IsNot Nothing Then Continue For
            dlg.Tag = "rendered"
            AddHandler dlg.Load, Sub()
                                     Dim doc = dlg.Document
                                     dlg.Document = Nothing
                                     Dim pages = 0
                                     Dim count As PrintPageEventHandler = Sub() pages += 1
                                     AddHandler doc.PrintPage, count
                                     doc.PrintController = New PreviewPrintController
                                     Try
                                         doc.Print()
                                         Printed.Add(pages & " pages")
                                     Catch ex As Exception
                                         Printed.Add(ex.ToString)
                                     End Try
                                     RemoveHandler doc.PrintPage, count
                                     dlg.BeginInvoke(Sub() dlg.Close())
                                 End Sub
        Next
    End Sub

    ''' <summary>Presses a grid's button cell as a click on it does.</summary>
    Private Shared Sub ClickCell(grid As DataGridView, row As Integer, col As String)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        grid.GetType().GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns(col).Index, row)})
    End Sub

    Private Shared Sub AssertPrinted(count As Integer)
        Assert.Equal(count, Printed.Count)
        Assert.All(Printed, Sub(p) Assert.EndsWith(" pages", p))
        Assert.DoesNotContain("0 pages", Printed)
        Printed.Clear()
    End Sub

    <Fact>
    Public Sub OfferingsReportListsTheBookedOfferingsAndPrintsThem()
        Printed.Clear()
        Dim hub = Brivaria.My.MyProject.Forms.Report
        hub.Show()
        hub.mnu_9.PerformClick()
        Dim f = Brivaria.My.MyProject.Forms.Report_offerings
        Preview(f.PrintPreviewDialog1)
        f.dtrptofferfrom.Value = Day : f.dtrptoffto.Value = Day
        f.Button1.PerformClick()
        Dim rows = f.gridAllOff.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("devotee").Value & ":" & r.Cells("qty").Value).ToList
        Assert.Equal({"Ravi:2", "Sita:1", "Mani:1"}, rows.Select(Function(s) s.Replace(".00", "")).ToArray)
        f.btn_allOffPrint.PerformClick()
        AssertPrinted(1)
    End Sub

    <Fact>
    Public Sub CollectionReportsTotalTheDaysCollections()
        Printed.Clear()
        Dim hub = Brivaria.My.MyProject.Forms.Report
        hub.Show()
        hub.mnu_12.PerformClick()
        Dim f = Brivaria.My.MyProject.Forms.Report_collection
        Preview(f.PrintPreviewDialog1, f.printCashwiseDialog, f.prntHundiDilog)
        f.dtcollfrom.Value = Day : f.dtcollto.Value = Day
        Dim coll As New class_collection_reports
        Dim offerings = coll.GetOfferingCollection(Format(Day, "yyyy-MM-dd"), Format(Day, "yyyy-MM-dd"))
        Assert.Equal(180.0, offerings.AsEnumerable.Sum(Function(r) r("qty") * r("rate")))
        Dim all = coll.GetWholeCollection(Format(Day, "yyyy-MM-dd"), Format(Day, "yyyy-MM-dd"))
        Assert.Equal(180.0 + 1000 + 700 + 250, all.AsEnumerable.Sum(Function(r) r("qty") * r("rate")))
        For Each b In {f.Button1, f.btn_income, f.btn_donation, f.btnAll, f.Button2, f.Button3}
            b.PerformClick()
        Next
        f.btcoll.PerformClick()
        Assert.Contains("Administrator", f.cbcashier.Items.Cast(Of Object).Select(Function(i) f.cbcashier.GetItemText(i)))
        f.cbcashier.SelectedIndex = 0
        f.btshow.PerformClick()
        AssertPrinted(7)
    End Sub
End Class
