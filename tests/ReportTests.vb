Imports System.Drawing.Printing
Imports System.Reflection

''' <summary>
''' The reports, on offerings, donations, hundi, other income, bank remittances and vouchers made
''' through the class methods the entry screens call, each on a day of its own.
''' </summary>
<Collection("Brivaria")>
Public Class ReportTests
    ''' <summary>
    ''' Computed once when the class is first used, so every test reads the same Day; the fixture
    ''' writes on it and a few tests add rows on the day after or before.
    ''' </summary>
    Private Shared ReadOnly Day As Date = FreeDay()
    ''' <summary>
    ''' The fixture's offerings; o1 still being Nothing is how the constructor knows the fixture is
    ''' not built yet.
    ''' </summary>
    Private Shared o1, o2 As DataRow
    Private Shared bank As Integer
    ''' <summary>One line per previewed document: its page count, or the error its PrintPage threw.</summary>
    Private Shared ReadOnly Printed As New List(Of String)

    ''' <summary>
    ''' The constructor runs for each test, but the shared fields outlive it, so the day's data is
    ''' entered only by the first test.
    ''' </summary>
    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
        If o1 IsNot Nothing Then Return
        ' o1 sells at 50 with commissions 5 and 2 for the first two categories, o2 at 30 with 3
        ' for the first.
        o1 = NewOffering(50, 5, 2) : o2 = NewOffering(30, 3)
        ' These lines are worth 2 × 50 + 1 × 30, then 1 × 50: 180 in all. The next booking, 5 ×
        ' 30, is deleted with status 91, so it drops out of totals but stays among the deleted
        ' offerings.
        BookOfferings(Day, {"Ravi", 1, o1, 2}, {"Sita", 3, o2, 1})
        BookOfferings(Day, {"Mani", 2, o1, 1})
        Assert.True(New class_trans().TransDelete(BookOfferings(Day, {"Cancelled", 4, o2, 5}), 91))
        ' Cash for the day then comes to 180 + 1000 donation + 700 hundi + 250 other income =
        ' 2130, the figure the collection, ledger and accounts tests check.
        Donate(Day, 1000, "Gopalan")
        Dim h = Brivaria.My.MyProject.Forms.Hundika
        h.Show() : h.cmbhundi.SelectedIndex = 1 : h.tboldrpt.Text = ""
        For Each r As DataGridViewRow In h.gvdenominations.Rows
            ' One 500 and two 100 notes, 700, the amount the hundi transaction saves.
            r.Cells("cnt").Value = If(r.Cells("deno").Value.ToString.EndsWith("500"), "1", If(r.Cells("deno").Value.ToString.EndsWith("100"), "2", ""))
        Next
        Dim hundi As New class_trans With {.t_type = 3, .t_date = Day, .created_at = Now, .pay_mod = 1, .description = "Hundika collection"}
        ' Each arrayTrans row is account code, sub code, amount and a flag, 1 for debit and 0 for
        ' credit.
        hundi.arrayTrans.Rows.Add("101001", "0", 700, 1) : hundi.arrayTrans.Rows.Add("513001", "0", 700, 0)
        Assert.True(hundi.SaveHundi())
        ' A t_type 4 cash receipt of 250 credited to 521001, with a receipt of series C.
        Post(4, "101001", "0", "521001", 250, "C")
        bank = New class_entity With {.ent_name = "Bank" & Now.Ticks, .mob = "9400000001", .address = "Main road", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = Ent_type.Bank, .dm_date = Now, .dm_type = 10001, .dm_status = 11}.SaveEntities()
        ' 500 moves from cash to the bank's subsidiary ledger under 102001.
        Post(51, "102001", bank, "101001", 500, "")
        Dim fd As New class_trans With {.t_type = 53, .t_date = Day, .created_at = Now, .description = "FD"}
        fd.arrayTrans.Rows.Add("102002", bank, 300, 1) : fd.arrayTrans.Rows.Add("101001", "0", 300, 0)
        ' 300 goes from cash to 102002 under the bank as a deposit numbered from Day's ticks,
        ' maturing a year after Day at 7.5.
        Assert.True(fd.SaveBankRemittance(bank, "FD" & Day.Ticks, Day.AddYears(1), "f", 0, 7.5))
        Dim v As New class_trans With {.t_type = 21, .t_date = Day, .created_at = Now, .pay_mod = 4, .pay_ref = "1234", .bank_id = bank, .description = "Power bill"}
        v.arrayTrans.Rows.Add("612001", "0", 120, 1) : v.arrayTrans.Rows.Add("102001", bank, 120, 0)
        ' The 120 voucher is paid from the bank by cheque 1234, leaving the bank at 500 − 120 =
        ' 380 and cash at 2130 − 500 − 300 = 1330.
        Assert.True(v.TransSave()) : Assert.True(v.SaveVoucher("KSEB", Day) > 0) : Assert.True(v.SaveChequeIssue(v.t_id, "1234", bank))
    End Sub

    ''' <summary>A cash general donation, through class_vazhipadu.SaveDonation as the donation screen saves it.</summary>
    Private Shared Sub Donate(day As Date, amount As Double, name As String)
        Dim don As New class_vazhipadu
        don.oTm.t_type = 2 : don.oTm.t_date = day : don.oTm.created_at = Now : don.oTm.pay_mod = 1 : don.oTm.pay_ref = "NA"
        don.oTm.arrayTrans.Rows.Add("101001", "0", amount, 1) : don.oTm.arrayTrans.Rows.Add("512001", "0", amount, 0)
        ' The donation form's name box is filled and its receipt box emptied before the save.
        Brivaria.My.MyProject.Forms.donation.tbname.Text = name : Brivaria.My.MyProject.Forms.donation.tbrpt.Text = ""
        Assert.True(don.SaveDonation("G") > 0)
    End Sub

    ''' <summary>A day of the accounting year before today with nothing entered on it or the next.</summary>
    Private Shared Function FreeDay() As Date
        ' Starts at 2 April 2026 plus the current seconds mod 200, so 0 to 199 days later; a
        ' remainder of 37 gives 9 May 2026. It then steps two days at a time while t_master has
        ' any entry on the day or the next, since tests write on both Day and Day.AddDays(1).
        Dim d = #4/2/2026#.AddDays(Now.Ticks \ TimeSpan.TicksPerSecond Mod 200)
        While oDb.selectdata("select count(*) from t_master where t_date between '" & Format(d, "yyyy-MM-dd") & "' and '" & Format(d.AddDays(1), "yyyy-MM-dd") & "'")(0)(0) > 0
            d = d.AddDays(2)
        End While
        Return d
    End Function

    ''' <summary>An offering of the first deity with commission per category, through vazhipadu_creation's ADD.</summary>
    Private Shared Function NewOffering(rate As Double, ParamArray commission As Double()) As DataRow
        Dim f = Brivaria.My.MyProject.Forms.vazhipadu_creation
        f.Show()
        ' The ticks make the name unique, so the lookup by name finds only this offering.
        Dim name As String = "off" & Now.Ticks
        f.txt_dm_id.Text = "" : f.txt_off_id.Text = "" : f.txt_offering_name.Text = name
        ' An effect date in 2000 lets the rate hold on any Day.
        f.offering_effect_date.Value = #1/1/2000#
        f.grid_devatha.Rows(0).Cells("rate").Value = rate.ToString
        For i = 0 To f.grid_category.Rows.Count - 1
            ' Rows past the given commissions are blanked, so rates a previous offering left on
            ' the default form are not reused.
            f.grid_category.Rows(i).Cells("com_rate").Value = If(i < commission.Length, commission(i).ToString, "")
        Next
        f.Button1.PerformClick()
        Return oDb.selectdata("select * from offerings where offering_name='" & name & "'")(0)
    End Function

    ''' <summary>Books (devotee, star, offering, qty) lines on dt, paid in cash, through class_vazhipadu.SaveOfferings as VazhipaduRpt calls it.</summary>
    Private Shared Function BookOfferings(dt As Date, ParamArray lines As Object()()) As Long
        ' The lines go through VazhipaduRpt's grid, which is cleared before filling and after the
        ' save so no line reaches the next booking.
        Dim g = Brivaria.My.MyProject.Forms.VazhipaduRpt.vashipadu_grid
        g.Rows.Clear()
        Dim total As Double = 0
        For Each l In lines
            Dim o As DataRow = l(2)
            Dim r = g.Rows(g.Rows.Add())
            r.Cells("ent_name").Value = l(0) : r.Cells("star_id").Value = l(1).ToString
            r.Cells("dev_code").Value = o("devatha_id") : r.Cells("off_id").Value = o("offering_id")
            r.Cells("qty").Value = l(3) : r.Cells("dt").Value = Format(dt, "dd-MM-yyyy")
            ' The amount is rate times quantity summed over the lines; {"Ravi",1,o1,2} and
            ' {"Sita",3,o2,1} give 50 × 2 + 30 × 1 = 130.
            total += o("rate") * l(3)
        Next
        Dim v As New class_vazhipadu
        v.oTm.t_type = 1 : v.oTm.t_date = dt : v.oTm.created_at = Now : v.oTm.pay_mod = 1 : v.oTm.pay_ref = "NA"
        v.oTm.arrayTrans.Rows.Add("101001", "0", total, 1)
        v.oTm.arrayTrans.Rows.Add("511001", "0", total, 0)
        ' The returned t_id is what a caller needs to delete the booking.
        Dim tid = v.SaveOfferings(0)
        Assert.True(tid > 0)
        g.Rows.Clear()
        Return tid
    End Function

    ''' <summary>A cash (or bank) entry of t_type through class_trans.TransSave with a receipt of series r_type, as the entry screens make it.</summary>
    Private Shared Sub Post(t_type As Integer, dr As String, dr_sub As String, cr As String, amt As Double, r_type As String)
        Dim t As New class_trans With {.t_type = t_type, .t_date = Day, .created_at = Now, .pay_mod = 1, .pay_ref = "NA", .description = "entry " & t_type}
        t.arrayTrans.Rows.Add(dr, dr_sub, amt, 1)
        t.arrayTrans.Rows.Add(cr, "0", amt, 0)
        Assert.True(t.TransSave())
        ' An empty r_type posts without a receipt; otherwise CreateReceipt must return a nonzero
        ' number.
        If r_type <> "" Then Assert.NotEqual(0, t.CreateReceipt(t.t_id, r_type))
    End Sub

    ''' <summary>
    ''' Has the preview's document printed through a PreviewPrintController, as the preview does,
    ''' but here so that an error its PrintPage throws is kept in Printed; then closes the preview.
    ''' </summary>
    Private Shared Sub Preview(ParamArray dialogs As PrintPreviewDialog())
        For Each dlg In dialogs
            ' Tag marks a dialog as handled, so repeated calls on the same default-instance form
            ' attach the Load handler once.
            If dlg.Tag IsNot Nothing Then Continue For
            dlg.Tag = "rendered"
            AddHandler dlg.Load, Sub()
                                     Dim doc = dlg.Document
                                     ' With its document taken away, the dialog does not print it;
                                     ' the document is printed once, here.
                                     dlg.Document = Nothing
                                     Dim pages = 0
                                     ' PrintPage is raised once per page, so this handler counts
                                     ' the pages.
                                     Dim count As PrintPageEventHandler = Sub() pages += 1
                                     AddHandler doc.PrintPage, count
                                     ' PreviewPrintController draws the pages in memory, so no
                                     ' printer is needed.
                                     doc.PrintController = New PreviewPrintController
                                     Try
                                         doc.Print()
                                         Printed.Add(pages & " pages")
                                     Catch ex As Exception
                                         ' The full exception text is kept so that a failing
                                         ' AssertPrinted shows it.
                                         Printed.Add(ex.ToString)
                                     End Try
                                     RemoveHandler doc.PrintPage, count
                                     ' BeginInvoke queues the close to run after Load returns.
                                     dlg.BeginInvoke(Sub() dlg.Close())
                                 End Sub
        Next
    End Sub

    ''' <summary>
    ''' When the preview opens, has its document printed twice, as the preview and then the
    ''' printer print it, each drawn in memory, and closes the preview. Gives per pass the area of
    ''' its first page that area picks out, or the error the pass threw.
    ''' </summary>
    Private Shared Function PrintTwice(dlg As PrintPreviewDialog, doc As PrintDocument, area As Func(Of Bitmap, Rectangle)) As List(Of String)
        ' The list is empty when returned and fills only when the dialog loads, so the caller must
        ' open the report's preview before AssertSamePasses; nothing here goes into Printed.
        Dim passes As New List(Of String)
        AddHandler dlg.Load, Sub()
                                 dlg.Document = Nothing
                                 ' Both passes print the same document, each with a new
                                 ' controller, so any state the first pass leaves behind shows up
                                 ' as a difference in the second.
                                 For pass = 1 To 2
                                     Dim pc As New PreviewPrintController
                                     doc.PrintController = pc
                                     Try
                                         doc.Print()
                                         ' The first page is copied into a Bitmap so it can be
                                         ' cropped.
                                         Dim page As New Bitmap(pc.GetPreviewPageInfo()(0).Image)
                                         Dim ms As New IO.MemoryStream
                                         ' The crop is saved as BMP and Base64-encoded, so passes
                                         ' compare as strings; an exception from area or Print
                                         ' becomes that pass's entry instead.
                                         page.Clone(area(page), page.PixelFormat).Save(ms, Imaging.ImageFormat.Bmp)
                                         passes.Add(Convert.ToBase64String(ms.ToArray))
                                     Catch ex As Exception
                                         passes.Add(ex.ToString)
                                     End Try
                                 Next
                                 dlg.BeginInvoke(Sub() dlg.Close())
                             End Sub
        Return passes
    End Function

    ''' <summary>Both passes of PrintTwice drew the page, and drew it alike.</summary>
    Private Shared Sub AssertSamePasses(passes As List(Of String))
        Assert.Equal(2, passes.Count)
        ' The first pass must be an image, not exception text, and the second must match it pixel
        ' for pixel in the crop.
        Assert.DoesNotContain("Exception", passes(0))
        Assert.Equal(passes(0), passes(1))
    End Sub

    ''' <summary>The page down to its last line across the page, above the footer that prints the time.</summary>
    Private Shared Function AboveFooter(page As Bitmap) As Rectangle
        ' Samples every tenth pixel of each row and takes the lowest row where more than half the
        ' samples are darker than 0.5; a page 850 pixels wide has 85 samples and needs over 42
        ' dark. With no such row, Last throws, and PrintTwice records that as the pass's error.
        Dim bottom = Enumerable.Range(0, page.Height).Last(Function(y) Enumerable.Range(0, page.Width \ 10).Count(Function(x) page.GetPixel(x * 10, y).GetBrightness < 0.5) > page.Width \ 20)
        Return New Rectangle(0, 0, page.Width, bottom + 1)
    End Function

    ''' <summary>Presses a grid's button cell as a click on it does.</summary>
    Private Shared Sub ClickCell(grid As DataGridView, row As Integer, col As String)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        ' OnCellContentClick is protected, so reflection raises the grid's CellContentClick, as a
        ' click on a button cell does.
        grid.GetType().GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns(col).Index, row)})
    End Sub

    ''' <summary>
    ''' Exactly count previews must have run since the last clear, each ending in " pages" and none
    ''' with "0 pages"; the list is then cleared for the next test.
    ''' </summary>
    Private Shared Sub AssertPrinted(count As Integer)
        Assert.Equal(count, Printed.Count)
        Assert.All(Printed, Sub(p) Assert.EndsWith(" pages", p))
        Assert.DoesNotContain("0 pages", Printed)
        Printed.Clear()
    End Sub

    <Fact>
    Public Sub OfferingsReportListsTheBookedOfferingsAndPrintsThem()
        ' Printed is shared by all tests, so each printing test clears it first.
        Printed.Clear()
        Dim hub = Brivaria.My.MyProject.Forms.Report
        hub.Show()
        hub.mnu_9.PerformClick()
        Dim f = Brivaria.My.MyProject.Forms.Report_offerings
        Preview(f.PrintPreviewDialog1)
        f.dtrptofferfrom.Value = Day : f.dtrptoffto.Value = Day
        f.Button1.PerformClick()
        Dim rows = f.gridAllOff.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("devotee").Value & ":" & r.Cells("qty").Value).ToList
        ' Quantities show with two decimals, so ".00" is stripped; the deleted Cancelled booking
        ' is not listed.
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
        ' 2 × 50 + 1 × 30 + 1 × 50 = 180; the deleted 5 × 30 is left out.
        Assert.Equal(180.0, offerings.AsEnumerable.Sum(Function(r) r("qty") * r("rate")))
        Dim all = coll.GetWholeCollection(Format(Day, "yyyy-MM-dd"), Format(Day, "yyyy-MM-dd"))
        ' The whole collection adds the donation, the hundi and the 250 receipt; the bank
        ' transfer, deposit and voucher are not counted.
        Assert.Equal(180.0 + 1000 + 700 + 250, all.AsEnumerable.Sum(Function(r) r("qty") * r("rate")))
        For Each b In {f.Button1, f.btn_income, f.btn_donation, f.btnAll, f.Button2, f.Button3}
            b.PerformClick()
        Next
        f.btcoll.PerformClick()
        Assert.Contains("Administrator", f.cbcashier.Items.Cast(Of Object).Select(Function(i) f.cbcashier.GetItemText(i)))
        f.cbcashier.SelectedIndex = 0
        f.btshow.PerformClick()
        Assert.Contains(New class_collection_reports().GetDeletedOfferings(Day, Day).AsEnumerable, Function(r) r("devotee") = "Cancelled")
        f.btnhundi.PerformClick()
        ' Shown is cleared so the only message left is the one btshow gives with no hundi ticked.
        TestSession.Shown.Clear()
        f.btshow.PerformClick()
        Assert.Equal({"You have not selected anything"}, TestSession.Shown)
        Dim hundi = f.gvhundi.Rows.Cast(Of DataGridViewRow).Single(Function(r) CDbl(r.Cells("amt").Value) = 700)
        hundi.Cells("id").Value = True
        f.btshow.PerformClick()
        ' Under temple 2 the group-wise button stays hidden.
        Assert.False(f.Button4.Visible)
        ' No screen sets an offering's group; temple 16's offerings have theirs.
        oDb.execqry("update offerings set group_id=1 where offering_id=" & o1("offering_id"))
        oDb.execqry("update offerings set group_id=2 where offering_id=" & o2("offering_id"))
        ' temple_id is set before the new form is built, and Finally sets it back to 2 so other
        ' tests still run as temple 2.
        temple_id = 16
        Try
            ' A new instance rather than the default form, so it is built under temple 16 and
            ' shows Button4.
            Dim groups As New Report_collection
            Preview(groups.PrintPreviewDialog1)
            groups.Show()
            groups.dtcollfrom.Value = Day : groups.dtcollto.Value = Day
            Assert.True(groups.Button4.Visible)
            groups.Button4.PerformClick()
            groups.Dispose()
        Finally
            temple_id = 2
        End Try
        ' Grouped, the day's collections still total 180 + 1000 + 700 + 250 = 2130.
        Assert.Equal(2130.0, New class_collection_reports().GetGroupWiseCollection(Day, Day).AsEnumerable.Sum(Function(r) CDbl(r("amt"))))
        AssertPrinted(9)
    End Sub
    <Fact>
    Public Sub CashBookCarriesTheCashAndBankBalances()
        Printed.Clear()
        Dim hub = Brivaria.My.MyProject.Forms.Report
        hub.Show()
        hub.mnu_14.PerformClick()
        Dim f = Brivaria.My.MyProject.Forms.Report_cashbook
        Preview(f.PrintPreviewDialog1)
        f.dtfrom.Value = Day : f.dtto.Value = Day
        f.Button1.PerformClick()
        AssertPrinted(1)
        Dim t As New class_trans
        Dim day1 = Format(Day, "yyyy-MM-dd")
        ' Cash in: 180 + 1000 + 700 + 250; out: 500 to the bank and 300 to the deposit.
        Assert.Equal(1330.0, t.GetAccBalance("101001", "0", day1, "cb") - t.GetAccBalance("101001", "0", day1, "ob"))
        ' The bank's sub ledger has 500 in and 120 out; the 300 deposit sits on 102002.
        Assert.Equal(380.0, t.GetAccBalance("102001", bank, day1, "cb"))
    End Sub

    <Fact>
    Public Sub CashBookPrintedAfterItsPreviewDatesItsFirstDay()
        ' A new form, so PrintTwice's handler goes on a dialog that Preview has not tagged.
        Dim f As New Report_cashbook
        ' The date column, left of the particulars.
        Dim passes = PrintTwice(f.PrintPreviewDialog1, f.PrintDocument1, Function(page) New Rectangle(50, 0, 100, page.Height))
        f.Show()
        f.dtfrom.Value = Day : f.dtto.Value = Day
        ' Button1 opens the preview, whose Load runs both passes.
        f.Button1.PerformClick()
        f.Dispose()
        AssertSamePasses(passes)
    End Sub

    <Fact>
    Public Sub DonationCollectionPrintedAfterItsPreviewNumbersItsPagesFromOne()
        ' Twenty donations: two pages of the donation collection report.
        For i = 1 To 20
            ' Day+1 was kept empty by FreeDay, so these 20 donations of 101 to 120 leave Day's
            ' totals unchanged.
            Donate(Day.AddDays(1), 100 + i, "Donor " & i)
        Next
        Dim f As New Report_collection
        ' The page number, above the heading.
        Dim passes = PrintTwice(f.PrintPreviewDialog1, f.PrintDocument1, Function(page) New Rectangle(0, 0, page.Width, 20))
        f.Show()
        f.dtcollfrom.Value = Day.AddDays(1) : f.dtcollto.Value = Day.AddDays(1)
        f.btn_donation.PerformClick()
        f.Dispose()
        AssertSamePasses(passes)
    End Sub

    ''' <summary>Rows put into the Arathi program's database temple: one receipt of an offering, qty 2 at 20.</summary>
    Private Shared Function ArathiOffering() As Integer
        ' Now.Ticks mod 100,000,000 fits an Integer and keys every inserted row, so the rows join
        ' to one another.
        Dim id = CInt(Now.Ticks Mod 100000000)
        ' The port comes from TDS_PORT, or 14330 when it is unset.
        Using c As New SqlClient.SqlConnection("server=127.0.0.1," & If(Environment.GetEnvironmentVariable("TDS_PORT"), "14330") & ";uid=sa;pwd=x;database=temple")
            c.Open()
            For Each q In {"insert into t_header values(@id,@d,11,1,1,N'Devan')", "insert into receiptmaster values(@id,77)",
                           "insert into offeringdetails values(@id,@id,@id,1,2,1)", "insert into offering_master values(@id,@id,N'Pushpanjali',@id)",
                           "insert into devatha values(@id,N'Sastha')", "insert into offering_rates values(@id,20)"}
                Dim cm As New SqlClient.SqlCommand(q, c)
                ' Each query is a new SqlCommand and needs its own parameters; only the first
                ' query uses @d.
                cm.Parameters.AddWithValue("@id", id) : cm.Parameters.AddWithValue("@d", Day)
                cm.ExecuteNonQuery()
            Next
        End Using
        Return id
    End Function

    <Fact>
    Public Sub ArathiReportReadsTheArathiDatabaseForTemples1And13()
        Printed.Clear()
        ' arathi_server is pointed at the same server the rows are written to.
        Brivaria.My.MySettings.Default("arathi_server") = "127.0.0.1," & If(Environment.GetEnvironmentVariable("TDS_PORT"), "14330")
        Dim id = ArathiOffering()
        Dim collection = New class_Ararhi().ElnemexCollectionFromOfferings(Day, Day)
        ' Quantity 2 at rate 20 gives 40 for this id.
        Assert.Equal(40.0, CDbl(collection.Select("poojaid=" & id)(0)("amount")))
        Try
            For Each temple In {1, 13}
                ' Each form is built after temple_id is set; Finally restores temple 2.
                temple_id = temple
                Dim f As New Report_Offerings_new
                Preview(f.PrintPreviewDialog1)
                f.Show()
                ' The Arathi box is enabled under temples 1 and 13; the last lines check it is
                ' disabled under temple 2.
                Assert.True(f.chk_elnemex.Enabled)
                f.dt_from.Value = Day : f.chk_elnemex.Checked = True
                f.Button1.PerformClick()
                Dim row = f.grid_off.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("code").Value = id)
                Assert.Equal(2.0, CDbl(row.Cells("qty").Value))
                row.Cells("chk").Value = True
                f.Button3.PerformClick()
                f.Dispose()
            Next
            Dim rc As New Report_collection
            Preview(rc.PrintPreviewDialog1)
            rc.Show()
            rc.dtcollfrom.Value = Day : rc.dtcollto.Value = Day : rc.chk_elnemex.Checked = True
            rc.btnAll.PerformClick()
            rc.Dispose()
        Finally
            temple_id = 2
        End Try
        ' Two offering reports and one collection report make three previews.
        AssertPrinted(3)
        Dim other As New Report_Offerings_new
        other.Show()
        Assert.False(other.chk_elnemex.Enabled)
        other.Dispose()
    End Sub

    <Fact>
    Public Sub DailyOfferingListConsolidatesAndDetailsTheTickedOfferings()
        Printed.Clear()
        Dim f = Brivaria.My.MyProject.Forms.Report_Offerings_new
        Preview(f.PrintPreviewDialog1)
        f.Show()
        f.dt_from.Value = Day
        f.Button1.PerformClick()
        ' o1's quantity is Ravi's 2 plus Mani's 1; the deleted booking was of o2.
        Dim row = f.grid_off.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("code").Value = o1("offering_id"))
        Assert.Equal(3.0, CDbl(row.Cells("qty").Value))
        TestSession.Shown.Clear()
        f.Button2.PerformClick()
        ' With nothing ticked, Button2 shows exactly one message.
        Assert.Single(TestSession.Shown)
        ' chk_all ticks every offering, so Button2 then lists each devotee's booking.
        f.chk_all.Checked = True
        f.Button2.PerformClick()
        Dim names = f.grid_det.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("devotee").Value).ToList
        Assert.Contains("Ravi", names) : Assert.Contains("Sita", names) : Assert.Contains("Mani", names)
        f.Button3.PerformClick()
        f.Button4.PerformClick()
        AssertPrinted(2)
    End Sub

    <Fact>
    Public Sub LedgerPrintsAnAccountAndItsSubsidiaryLedgers()
        Printed.Clear()
        Dim f = Brivaria.My.MyProject.Forms.Report_ledger
        Preview(f.PrintPreviewDialog1)
        f.Show()
        f.dtfrom.Value = Day : f.dtto.Value = Day
        f.Button1.PerformClick()
        Dim rows = f.grid_ledger.Rows.Cast(Of DataGridViewRow).ToList
        ' Rows are found by account code, so the report's row order does not matter.
        ClickCell(f.grid_ledger, rows.FindIndex(Function(r) r.Cells("acc_code").Value.ToString = "101001"), "btn_show")
        ClickCell(f.grid_ledger, rows.FindIndex(Function(r) r.Cells("acc_code").Value.ToString = "511001"), "btn_show")
        ClickCell(f.grid_ledger, rows.FindIndex(Function(r) r.Cells("acc_code").Value.ToString = "102001"), "btn_sub")
        ' The sub-ledger grid that btn_sub filled is searched for the fixture's bank.
        ClickCell(f.grid_sub, f.grid_sub.Rows.Cast(Of DataGridViewRow).ToList.FindIndex(Function(r) r.Cells("sub_acc").Value.ToString = bank.ToString), "btn_sub_show")
        AssertPrinted(3)
        Dim ledger As DataTable = New class_report().GetTransactionForLedger(Day, Day, 101001)
        ' Debits count plus and credits minus: 2130 in and 800 out leave 1330.
        Assert.Equal(1330.0, ledger.AsEnumerable.Sum(Function(r) If(r("debit") = 1, 1, -1) * CDbl(r("amount"))))
    End Sub

    <Fact>
    Public Sub AnnualAccountsPrintEveryStatementOnA4AndLegal()
        Printed.Clear()
        Dim f = Brivaria.My.MyProject.Forms.annual_acc
        Preview(f.PrintPreviewDialog1)
        f.Show()
        f.rddt.Checked = True
        f.dtfrom.Value = Day : f.dtto.Value = Day
        ' Ten statements on each of two paper sizes give the 20 previews counted below.
        For Each paper In {f.rad_a4, f.rad_leg}
            paper.Checked = True
            For Each b In {f.Button1, f.btn_trial_balance, f.Button2, f.Button3, f.Button4, f.Button5, f.Button6, f.Button7, f.Button8, f.Button9}
                b.PerformClick()
            Next
        Next
        ' The default form keeps its state, so A4 is selected again for later use.
        f.rad_a4.Checked = True
        AssertPrinted(20)
        Dim tb = New class_accounts().GetTB(Day, Day)
        ' Null balances are skipped; the rest must sum to zero within two decimals.
        Assert.Equal(0.0, tb.AsEnumerable.Where(Function(r) Not IsDBNull(r("balance"))).Sum(Function(r) CDbl(r("balance"))), 2)
        Dim ie = New class_accounts().IncomeAndExpense(Day, Day)
        ' The 2130 collected less the 120 voucher; the bank transfer and deposit are neither
        ' income nor expense.
        Assert.Equal(2130.0 - 120, ie.AsEnumerable.Sum(Function(r) CDbl(r("Income")) - CDbl(r("expense"))))
        Dim hundi = New class_collection_reports().HundiConsolidate(Day, Day)
        Assert.Equal(700.0, hundi.AsEnumerable.Where(Function(r) Not IsDBNull(r("amt"))).Sum(Function(r) CDbl(r("amt"))))
        ' The year of a date opens in April (system_dat) of that year or, before April, the year before.
        Assert.Equal({#4/1/2027#, #4/1/2026#}, {GetAccountingYearOpening(#5/10/2027#), GetAccountingYearOpening(#2/10/2027#)})
        ' 10 May 2027 opens its year on 1 April 2027, so the year ends on 31 March 2028.
        Assert.Equal(#3/31/2028#, GetAccountingYearEnd(#5/10/2027#))
        ' The same year end under a month-first culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            Assert.Equal(#3/31/2028#, GetAccountingYearEnd(#5/10/2027#))
        Finally
            ' en-IN is put back whether the assert passes or not.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-IN")
        End Try
    End Sub

    <Fact>
    Public Sub OpeningBalancesAreTheLatestOpeningUpToTheDate()
        ' A bank's openings of two past years in committee C2, the earlier year's saved first.
        Dim start As Date = DateAdd(DateInterval.Year, -2, oDb.selectdata("select acc_start_month from system_dat")(0)(0))
        Dim newBank = Function() New class_entity With {.ent_name = "Bank" & Now.Ticks, .mob = "9400000001", .address = "Main road", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = Ent_type.Bank, .dm_date = Now, .dm_type = 10001, .dm_status = 11}.SaveEntities()
        Dim acct = newBank()
        ' The openings are saved under C2, and Finally sets cmt_id to C1.
        cmt_id = "C2"
        Try
            Assert.True(New class_trans With {.t_type = 1000, .t_date = start.AddYears(-1)}.SaveOB(-1, 102001, acct, 25, 1))
            Assert.True(New class_trans With {.t_type = 1000, .t_date = start}.SaveOB(-1, 102001, acct, 45, 1))
            ' The filters narrow both queries to 102001; seven months after start, only the later
            ' opening, 45, counts for this bank.
            Dim ob = New class_accounts().GetOpeningBalances(start.AddMonths(7), " and a_code='102001'", " and acc_code='102001'")
            Assert.Equal(45.0, ob.AsEnumerable.Where(Function(r) CStr(r("sub_code")) = CStr(acct)).Sum(Function(r) CDbl(r("balance"))))
            ' An opening on the credit side, as of an overdrawn bank, is a negative balance, as the sub ledger prints it.
            Dim overdrawn = newBank()
            ' The last argument 0 saves the opening on the credit side, against 1 for the debit
            ' openings above.
            Assert.True(New class_trans With {.t_type = 1000, .t_date = start}.SaveOB(-1, 102001, overdrawn, 70, 0))
            Assert.Equal(-70.0, New class_trans().GetAccBalance("102001", overdrawn, Format(start.AddMonths(7), "yyyy-MM-dd"), "ob"))
        Finally
            cmt_id = "C1"
        End Try
    End Sub

    <Fact>
    Public Sub BalanceSheetReserveAddsUpEveryOpeningBalance()
        ' Ob_setup_Subaccounts saves each opening balance as a transaction of its own.
        Dim start As Date = oDb.selectdata("select acc_start_month from system_dat")(0)(0)
        ' A cash opening is saved first, so the surplus read next already includes an opening.
        Assert.True(New class_trans With {.t_type = 1000, .t_date = start}.SaveOB(-1, 101001, 0, 40, 1))
        Dim before = New class_accounts().GetOpeningSurplus(start)
        Assert.True(New class_trans With {.t_type = 1000, .t_date = start}.SaveOB(-1, 102001, bank, 60, 1))
        ' A second opening of 60 must raise the surplus by exactly 60, so each opening transaction
        ' is summed.
        Assert.Equal(before + 60, New class_accounts().GetOpeningSurplus(start), 2)
        ' A year that opened with no opening balance has none, as the balance sheet of a new temple reads it.
        Assert.Equal(0.0, New class_accounts().GetOpeningSurplus(DateAdd(DateInterval.Year, -1, start)))
    End Sub

    <Fact>
    Public Sub FixedDepositRegisterListsTheDepositsOfAllOrOneBank()
        Printed.Clear()
        Dim f As New Report_FD_Register
        Preview(f.PrintPreviewDialog1)
        f.Show()
        f.dtfd.Value = Day
        f.Button1.PerformClick()
        ' The deposit number built from Day's ticks picks out the fixture's deposit among all
        ' banks.
        Assert.Contains(f.grid_fd.Rows.Cast(Of DataGridViewRow), Function(r) r.Cells("fd_no").Value = "FD" & Day.Ticks)
        ' With the fixture's bank chosen, only its one deposit is listed: 300 at 7.5.
        f.cmb_fd_banks.SelectedValue = bank.ToString
        f.Button1.PerformClick()
        Dim row = f.grid_fd.Rows.Cast(Of DataGridViewRow).Single
        Assert.Equal(300.0, CDbl(row.Cells("amt").Value))
        Assert.Equal(7.5, CDbl(row.Cells("int").Value))
        f.Button2.PerformClick()
        f.Dispose()
        AssertPrinted(1)
    End Sub

    <Fact>
    Public Sub CommissionIsAPercentageOfTheRateOrPerUnitInTemple1()
        Printed.Clear()
        Dim f = Brivaria.My.MyProject.Forms.commission
        Preview(f.PrintPreviewDialog1)
        f.Show()
        f.dt_from.Value = Day : f.dt_to.Value = Day
        ' det is the form's private table, read through reflection; the third column is taken by
        ' position as the one checked.
        Dim det As DataTable = GetType(commission).GetField("det", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
        Dim priest As String = det.Columns(2).ColumnName
        f.btn_show.PerformClick()
        ' 5% of 50 for 3, 3% of 30 for 1.
        Assert.Equal(7.5, CDbl(det.Select("വഴിപാട്='" & o1("offering_name") & "'")(0)(priest)))
        ' With 3% of 30 for 1 unit, 0.9, the sum over both offerings is 8.4.
        Assert.Equal(8.4, CDbl(det.Select("വഴിപാട്='ആകെ'")(0)(priest)), 2)
        ' Under temple 1 the commission counts per unit: 5 for each of 3 units gives 15. Finally
        ' restores temple 2.
        temple_id = 1
        Try
            f.btn_show.PerformClick()
        Finally
            temple_id = 2
        End Try
        ' det was fetched once, so this reads the same table object the second show has to refill.
        Assert.Equal(15.0, CDbl(det.Select("വഴിപാട്='" & o1("offering_name") & "'")(0)(priest)))
        AssertPrinted(2)
    End Sub

    <Fact>
    Public Sub HomeHundiReportsListIssuedReturnedAndCountedBoxes()
        Printed.Clear()
        ' A box allotted to a holder, returned and counted (2 x 500), through the class methods
        ' Hundika_allot, External_hundi_receipt and External_hundi_count call.
        Dim holder = New class_entity With {.ent_name = "Holder" & Now.Ticks, .mob = "9400000002", .address = "East street", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = 11, .dm_date = Day, .dm_type = 10001, .dm_status = 11}.SaveEntities()
        Dim allot = New class_dm With {.dm_id = -1, .dm_type = d_type.Hundi_allot, .dm_date = Day}.SaveExternalHundiAllot(holder, Day)
        ' The allotted box, by the id the count saves under and the code the receipt and report
        ' use.
        Dim box = oDb.selectdata("select hundi_id, hundi_code from external_hundika where dm_id=" & allot)(0)
        Assert.True(New class_trans With {.t_date = Day, .t_status = 11, .t_type = 6, .description = "Receipt of hundiks box"}.SaveExternalHundiTempReceipt(box("hundi_code")) > 0)
        Dim c = Brivaria.My.MyProject.Forms.External_hundi_count
        c.Show()
        ' The count screen's box list is bound to this box alone, keyed by hundi_id and showing
        ' hundi_code.
        c.cmb_col_hundi.DataSource = New BindingSource(New Dictionary(Of String, String) From {{box("hundi_id").ToString, box("hundi_code")}}, Nothing)
        c.cmb_col_hundi.DisplayMember = "Value" : c.cmb_col_hundi.ValueMember = "Key"
        Dim note500 = oDb.selectdata("select id from denominations where value=50000")(0)(0)
        For Each r As DataGridViewRow In c.grid_col.Rows
            r.Cells("cnt").Value = If(r.Cells("id").Value = note500, "2", "")
        Next
        Dim count As New class_trans With {.t_type = 5, .t_date = Day, .created_at = Now, .pay_mod = 1, .pay_ref = "0", .description = "Exeternal hundika box collection"}
        ' 1000 into cash, credited to 513002.
        count.arrayTrans.Rows.Add("101001", "0", 1000, 1) : count.arrayTrans.Rows.Add("513002", "0", 1000, 0)
        Assert.True(count.SaveExternalHundi(box("hundi_id")) > 0)

        Dim f = Brivaria.My.MyProject.Forms.Report_hundika
        Preview(f.PrintPreviewDialog1)
        f.Show()
        f.dt_hundi_from.Value = Day : f.dt_hundi_to.Value = Day
        f.btn_hundi_holders.PerformClick()
        f.btn_hundi_return.PerformClick()
        f.btn_hundi_count.PerformClick()
        ' The count list holds this box once, at 1000.
        Dim row = f.grid_hundi_count.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("hundi_no").Value = box("hundi_code"))
        Assert.Equal(1000.0, CDbl(row.Cells("amt").Value))
        f.grid_hundi_count.CurrentCell = row.Cells("rpt")
        ' OnCellClick is protected, so reflection raises CellClick on the row's receipt cell.
        f.grid_hundi_count.GetType().GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.grid_hundi_count, {New DataGridViewCellEventArgs(f.grid_hundi_count.Columns("rpt").Index, row.Index)})
        f.btn_hundilist.PerformClick()
        f.shortprint.PerformClick()
        AssertPrinted(5)
    End Sub

    <Fact>
    Public Sub ReceiptBookReportsTotalTheCollectionsByHolderBookAndPurpose()
        Printed.Clear()
        ' Receipt books are the festival committee's: a book of 10 registered, issued to a holder
        ' and two of its receipts collected, through the class methods receipt_register and
        ' receipt_collection_reg call.
        cmt_id = "C2"
        Try
            Dim holder = New class_entity With {.ent_name = "Collector" & Now.Ticks, .mob = "9400000003", .address = "West street", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = Ent_type.Receipt_book_holders, .dm_date = Day, .dm_type = 10001, .dm_status = 11}.SaveEntities()
            ' The batch id from the ticks lets the book be found again in receipt_book_reg.
            Dim batch = CInt(Now.Ticks Mod 1000000)
            Assert.True(New class_dm With {.dm_date = Day, .dm_type = d_type.ReceiptBookRegister_setup}.SaveReceiptBookReg(batch, 1, 1, 1, 50))
            Dim book = oDb.selectdata("select dm_id from receipt_book_reg where batch_id=" & batch)(0)(0)
            Dim issue As New class_dm With {.dm_date = Day, .dm_type = d_type.ReceiptBookIssue}
            Assert.True(issue.ReceiptBookIssueSave(book, holder, 1, 50, 1))
            Dim g = Brivaria.My.MyProject.Forms.receipt_collection_reg.grid_rpt
            ' The receipts are placed in receipt_collection_reg's grid before
            ' ReceeiptCollectionSave, so the grid is cleared before and after.
            g.Rows.Clear()
            ' 39 receipts for Annadanam fill the receipt-wise report's first column with its heading.
            For Each r In {New Object() {1, "Kumar", "Festival", "100"}, New Object() {2, "Latha", "", "50"}}.Concat(Enumerable.Range(3, 39).Select(Function(n) New Object() {n, "Devotee", "Annadanam", "10"}))
                Dim row = g.Rows(g.Rows.Add())
                row.Cells("dm_id").Value = issue.dm_id : row.Cells("book_id").Value = book
                row.Cells("rpt_no").Value = r(0) : row.Cells("payee").Value = r(1) : row.Cells("purp").Value = r(2) : row.Cells("amt").Value = r(3)
            Next
            Dim t As New class_trans With {.t_type = 8, .t_date = Day, .created_at = Now, .pay_mod = 1, .pay_ref = "NA", .description = "Receipt book collection"}
            t.arrayTrans.Rows.Add("101001", "0", 540, 1) : t.arrayTrans.Rows.Add("514001", "0", 540, 0)
            Assert.True(t.ReceeiptCollectionSave(holder) > 0)
            g.Rows.Clear()

            Dim f As New Report_receipt
            Preview(f.PrintPreviewDialog1)
            f.Show()
            f.dt_from.Value = Day : f.dt_to.Value = Day
            f.btn_rpt_holders.PerformClick()
            ' Like ClickCell, but it raises CellClick rather than CellContentClick.
            Dim click = Sub(grid As DataGridView, row As Integer, col As String)
                            grid.CurrentCell = grid.Rows(row).Cells(col)
                            grid.GetType().GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns(col).Index, row)})
                        End Sub
            ' Both holder-wise views show the holder at 540, and each row's detail cell is
            ' clicked.
            For Each b In {f.btn_coll, f.btn_bookwise}
                b.PerformClick()
                Dim row = f.grid_entitywise.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("ent_id").Value = holder)
                Assert.Equal(540.0, CDbl(row.Cells("amt").Value))
                click(f.grid_entitywise, row.Index, "detail")
            Next
            f.btn_purpose.PerformClick()
            Dim general = f.grid_purp.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("purpose").Value = "General")
            ' Latha's 50 has no purpose and falls under General; the check only asks that General
            ' reach 50.
            Assert.True(CDbl(general.Cells("purp_amt").Value) >= 50)
            click(f.grid_purp, general.Index, "det")
            f.Button1.PerformClick()
            f.Dispose()
            ' Printed after the purpose list, the receipt-wise report goes on in the second column
            ' after the Festival heading and row, and totals as it does when printed again.
            f = New Report_receipt
            ' The right half of the page, from a fifteenth of its height down through a fifth of
            ' it.
            Dim passes = PrintTwice(f.PrintPreviewDialog1, f.PrintDocument1, Function(p) New Rectangle(p.Width \ 2, p.Height \ 15, p.Width \ 2 - 10, p.Height \ 5))
            f.Show()
            f.dt_from.Value = Day : f.dt_to.Value = Day
            ' The purpose list is shown first on the same form, and Button1 then prints.
            f.btn_purpose.PerformClick()
            f.Button1.PerformClick()
            f.Dispose()
            AssertSamePasses(passes)
            Dim column As New Bitmap(New IO.MemoryStream(Convert.FromBase64String(passes(0))))
            ' The crop must hold a dark pixel, so something printed in the second column.
            Assert.True(Enumerable.Range(0, column.Width).Any(Function(x) Enumerable.Range(0, column.Height).Any(Function(y) column.GetPixel(x, y).GetBrightness < 0.5)))
        Finally
            cmt_id = "C1"
        End Try
        AssertPrinted(5)
    End Sub

    <Fact>
    Public Sub ReceiptHoldersReportPrintsFromItsPreviewThePageThePreviewShows()
        ' Two holders with a book each, issued on the day before Day as receipt_register issues them.
        cmt_id = "C2"
        ' The holders and books are dated the day before Day, and only that day is reported.
        Dim issued = Day.AddDays(-1)
        Dim passes As List(Of String)
        Try
            For Each who In {"Holder one ", "Holder two "}
                Dim holder = New class_entity With {.ent_name = who & Now.Ticks, .mob = "9400000004", .address = "East street", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = Ent_type.Receipt_book_holders, .dm_date = issued, .dm_type = 10001, .dm_status = 11}.SaveEntities()
                Dim batch = CInt(Now.Ticks Mod 1000000)
                Assert.True(New class_dm With {.dm_date = issued, .dm_type = d_type.ReceiptBookRegister_setup}.SaveReceiptBookReg(batch, 1, 1, 1, 10))
                Dim book = oDb.selectdata("select dm_id from receipt_book_reg where batch_id=" & batch)(0)(0)
                Assert.True(New class_dm With {.dm_date = issued, .dm_type = d_type.ReceiptBookIssue}.ReceiptBookIssueSave(book, holder, 1, 10, 1))
            Next
            Dim f As New Report_receipt
            ' AboveFooter leaves out the footer, whose printed time could differ between passes.
            passes = PrintTwice(f.PrintPreviewDialog1, f.PrintDocument1, AddressOf AboveFooter)
            f.Show()
            f.dt_from.Value = issued : f.dt_to.Value = issued
            f.btn_rpt_holders.PerformClick()
            f.Dispose()
            f = New Report_receipt
            f.Show()
            ' A 2001 range with nothing issued gives "No data".
            f.dt_from.Value = #1/1/2001# : f.dt_to.Value = #1/2/2001#
            f.btn_rpt_holders.PerformClick()
            f.Dispose()
            Assert.Equal("No data", TestSession.Shown.Last)
        Finally
            cmt_id = "C1"
        End Try
        AssertSamePasses(passes)
    End Sub

    <Fact>
    Public Sub Temple2PackageReportsListTheBookingsTheirOfferingsAndAPhoneSearch()
        Printed.Clear()
        ' A package and a booking of it (birth month 1, a phone of its own) the day after Day,
        ' through class_vazhipadu.SavePackage and SaveOfferings as package_creation and
        ' VazhipaduRpt call them.
        Dim pday = Day.AddDays(1)
        Dim pc = Brivaria.My.MyProject.Forms.package_creation
        ' SavePackage is called with the package form's name and rate boxes filled; the ticks make
        ' the name unique.
        pc.txt_pack.Text = "Pack" & Now.Ticks : pc.txt_rate.Text = "500"
        Assert.True(New class_vazhipadu With {.dm_date = pday, .dm_status = 11, .dm_type = 10006}.SavePackage())
        Dim vr = Brivaria.My.MyProject.Forms.VazhipaduRpt
        ' Ten digits: 9, then the ticks mod 10^9 padded to nine, so the search finds only this
        ' booking.
        Dim phone = "9" & (Now.Ticks Mod 1000000000).ToString("000000000")
        vr.chk_pack.Checked = True
        vr.txt_pack_id.Text = oDb.selectdata("select pack_id from package_master where pack_name='" & pc.txt_pack.Text & "'")(0)(0)
        vr.cmb_mal_month.DataSource = oDb.selectdata("select * from mal_month") : vr.cmb_mal_month.ValueMember = "id"
        vr.cmb_mal_month.SelectedValue = 1
        vr.txt_bkd_phone.Text = phone : vr.txt_bkd_name.Text = "Booked by" : vr.txt_bkd_address.Text = "North street"
        Try
            BookOfferings(pday, {"Anu", 5, o1, 1})
        Finally
            ' Unticking chk_pack in Finally keeps later bookings through the same form from being
            ' package bookings.
            vr.chk_pack.Checked = False
        End Try

        Dim f = Brivaria.My.MyProject.Forms.Report_offerings
        Preview(f.PrintPreviewDialog1)
        f.Show()
        Assert.True(f.Button2.Visible)
        f.dtrptofferfrom.Value = pday : f.dtrptoffto.Value = pday
        ' The package headings print the pickers' text.
        Assert.Equal(Format(pday, "dd-MM-yyyy"), f.dtrptofferfrom.Text)
        For Each b In {f.Button2, f.Button3}
            ' Each of the two package lists holds exactly one row with this phone, for Anu, before
            ' btnpack is pressed.
            b.PerformClick()
            Dim row = f.grid_display.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("mob").Value = phone)
            Assert.Equal("Anu", row.Cells("divotee_name").Value)
            f.btnpack.PerformClick()
        Next
        TestSession.Shown.Clear()
        f.txtphone.Text = "" : f.btnsearch.PerformClick()
        ' An empty phone gives only the message asking for one.
        Assert.Equal({"Please enter Mobile No."}, TestSession.Shown)
        f.txtphone.Text = phone : f.btnsearch.PerformClick()
        Assert.Equal(1, f.grid_display.Rows.Count)
        AssertPrinted(2)
    End Sub
End Class
