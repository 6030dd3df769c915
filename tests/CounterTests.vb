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
    ''' <summary>
    ''' Each test runs TestSession.Begin and then logs in as admin. The assertion fails the test
    ''' here, before any form is touched, if the login is refused.
    ''' </summary>
    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
    End Sub

    ''' <summary>
    ''' Returns the default VazhipaduRpt instance from My.Forms and shows it. Every helper and test
    ''' therefore works on one shared counter, and its fields, grid and total carry over between
    ''' calls until Clear runs.
    ''' </summary>
    Private Shared Function F() As VazhipaduRpt
        Dim v = Brivaria.My.MyProject.Forms.VazhipaduRpt
        v.Show()
        Return v
    End Function

    ''' <summary>The counter cleared, offer type One Day.</summary>
    Private Shared Function Fresh() As VazhipaduRpt
        ' Clear is private, so it is run through reflection. The offer type is set after clearing,
        ' so each line AddLine types covers a single date unless a test changes the type
        ' afterwards.
        Dim v = F()
        Run(v, "Clear")
        v.cmb_offer_type.SelectedValue = 1L
        Return v
    End Function

    ''' <summary>Runs a private handler or sub of the form, as its control's event would.</summary>
    Private Shared Sub Run(frm As Object, name As String, ParamArray args As Object())
        ' The lookup includes non-public instance methods so that private event handlers can be
        ' called. The args must match the handler's parameters, such as sender and EventArgs, or
        ' Invoke throws. A misspelt name gives Nothing, and the call then fails with a null
        ' reference.
        frm.GetType.GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(frm, args)
    End Sub

    ''' <summary>Makes an offering at the given rate for every deity through the offering master; returns its code.</summary>
    Private Shared Function NewOffering(rate As Integer) As Integer
        ' Fills the offering master's default form and saves it with Button1. Because the rate
        ' goes into every deity row, the new code can be booked against whichever deity number a
        ' test types.
        Dim m = Brivaria.My.MyProject.Forms.vazhipadu_creation
        m.Show()
        ' Now.Ticks makes the name differ on every call, so the lookup by name at the end finds
        ' only the offering saved here.
        Dim name As String = "Off" & Now.Ticks
        m.txt_offering_name.Text = name
        ' A fixed effective date, earlier than any date the tests book.
        m.offering_effect_date.Value = #1/1/2020#
        For Each r As DataGridViewRow In m.grid_devatha.Rows
            r.Cells("rate").Value = rate.ToString
        Next
        m.Button1.PerformClick()
        m.Close()
        ' Reads the code back by the unique name and takes the first row of the result. That row
        ' can only be this offering because no other offering has the name.
        Return New class_vazhipadu().GetOfferings(" where offering_name=N'" & name & "'")(0)("code")
    End Function

    ''' <summary>Types one line at the counter: name, star no., deity no., offering code, qty, then Enter on the date.</summary>
    Private Shared Sub AddLine(name As String, star As Integer, dev As Integer, code As Integer, qty As Integer)
        ' The fields are filled in the order a cashier tabs through them. After each one, its
        ' Leave handler runs on the typed number before the next field is set, as leaving the
        ' field would do.
        Dim v = F()
        v.txt_name.Text = name
        ' An Integer assigned to Text is converted to its digits by VB's implicit conversion. The
        ' same holds for the deity number, the code and the quantity below.
        v.txtstar.Text = star
        Run(v, "txtstar_Leave", v, EventArgs.Empty)
        v.txt_devatha.Text = dev
        Run(v, "txt_devatha_Leave", v, EventArgs.Empty)
        v.txt_vazhipadu.Text = code
        Run(v, "txt_vazhipadu_Leave", v, EventArgs.Empty)
        v.txt_qty.Text = qty
        ' ChrW(13) is Enter. Enter in the date field adds the typed line to vashipadu_grid and
        ' updates txt_tot. For example, qty 2 at rate 20 plus qty 1 at rate 150 gives 190.
        Run(v, "txt_date_KeyPress", v.txt_date, New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>Pages the receipt of tid would print, drawn through a preview controller.</summary>
    Private Shared Function PrintedPages(tid As Long) As PreviewPageInfo()
        ' Swaps in a PreviewPrintController so that PrintReceipt draws its pages as images in
        ' memory. The Finally block puts the form's own controller back even if printing throws,
        ' so later prints behave as before.
        Dim v = F()
        Dim pc As New PreviewPrintController, was = v.PrintDocument1.PrintController
        v.PrintDocument1.PrintController = pc
        Try
            Run(v, "PrintReceipt", tid, 0)
        Finally
            v.PrintDocument1.PrintController = was
        End Try
        ' GetPreviewPageInfo holds one entry per page drawn, so its length is the page count the
        ' layout test checks.
        Return pc.GetPreviewPageInfo()
    End Function

    ''' <summary>
    ''' Samples every second pixel in each direction and returns True at the first pixel with
    ''' brightness under 0.5. An all-white page returns False after a quarter of its pixels have
    ''' been checked.
    ''' </summary>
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
        ' The rates are 20 and 150. The lines below book 2 of the first and 1 of the second, so
        ' the expected total is 2×20 + 1×150 = 190.
        Dim c1 = NewOffering(20), c2 = NewOffering(150)
        Dim v = Fresh()
        ' The tick-suffixed name lets the query after saving find only this receipt's t_id.
        Dim n = "Ravi" & Now.Ticks
        AddLine(n, 1, 1, c1, 2)
        AddLine("Sita", 5, 2, c2, 1)
        Assert.Equal("190", v.txt_tot.Text)
        ' Button1 saves the lines. After that, lblrpt must show the saved transaction's receipt
        ' number and the line grid must be empty.
        v.Button1.PerformClick()
        ' GetBookedOfferings takes a condition fragment that starts with " and ". Filtering by the
        ' t_id found for the devotee returns both lines of the receipt, the second one under
        ' another name.
        Dim tid = New class_vazhipadu().GetBookedOfferings(" and devotee=N'" & n & "'")(0)("t_id")
        Dim rs = New class_vazhipadu().GetBookedOfferings(" and ob.t_id=" & tid)
        Assert.Equal(CStr(New class_trans().GetReceipt(tid)), v.lblrpt.Text)
        Assert.Equal(2, rs.Rows.Count)
        Assert.Equal(0, v.vashipadu_grid.Rows.Count)
        ' rs(0)("t_id") is the same tid. Only the first page is checked for ink.
        Dim pages = PrintedPages(rs(0)("t_id"))
        Assert.True(Inked(pages(0)))
    End Sub

    ''' <summary>Books one line for name on the counter as it is; returns the receipt's t_id.</summary>
    Private Shared Function Book(name As String, code As Integer) As Long
        ' Clears the counter and books one line at star 3, deity 1, qty 1. The t_id is read from
        ' the first row for the name, so callers pass a name no other booking has.
        Dim v = Fresh()
        AddLine(name, 3, 1, code, 1)
        v.Button1.PerformClick()
        Return New class_vazhipadu().GetBookedOfferings(" and devotee=N'" & name & "'")(0)("t_id")
    End Function

    <Fact> Public Sub DateFormListsDaysWeeksAndTheStarsDates()
        Dim c = NewOffering(30)
        Dim v = F()
        ' Offer types 4, 2 and 3 are tried in turn on the same counter. For each type, adding the
        ' line opens Date_form with dates computed from txt_date, and the test ticks three of
        ' them.
        For Each t In {4, 2, 3}
            ' Fresh returns the same default form as v, so its result can be ignored. Clearing on
            ' every pass keeps the grid to this pass's three lines.
            Fresh()
            v.txt_date.Text = "01-01-2026"
            v.cmb_offer_type.SelectedValue = CLng(t)
            AddLine("Devi", 4, 1, c, 1)
            Dim d = Brivaria.My.MyProject.Forms.Date_form
            ' Rows 1 to 3 are ticked. Their dates are read before Button3 so they can be compared
            ' with the lines it adds. For type 4 starting 01-01-2026 these are the 1st, 2nd and
            ' 3rd of January.
            For i = 1 To 3
                d.grid_dt.Rows(i).Cells("dt_mark").Value = True
            Next
            Dim dates = (From i In Enumerable.Range(1, 3) Select CStr(d.grid_dt.Rows(i).Cells("dt").Value)).ToList
            d.Button3.PerformClick()
            Assert.Equal(dates, (From r As DataGridViewRow In v.vashipadu_grid.Rows Select CStr(r.Cells("dt").Value)).ToList)
            If t = 4 Then Assert.Equal({"01-01-2026", "02-01-2026", "03-01-2026"}, dates)
            ' Type 2 steps seven days: 01, 08 and 15 January. For type 3, only the gap between the
            ' second and third dates is checked, and it must be 26 to 28 days.
            If t = 2 Then Assert.Equal({"01-01-2026", "08-01-2026", "15-01-2026"}, dates)
            If t = 3 Then Assert.InRange((CDate(dates(2)) - CDate(dates(1))).Days, 26, 28)
            ' Three dates at rate 30 and qty 1 give 90, so each ticked date is charged as a line
            ' of its own.
            Assert.Equal("90", v.txt_tot.Text)
        Next
        ' Leaves the shared counter cleared for the next test.
        Fresh()
    End Sub

    <Fact> Public Sub BooksAJointOffering()
        Dim c = NewOffering(100)
        Dim v = Fresh()
        ' With chkjoint on, each name and star is entered and its Leave handler runs. Deity,
        ' offering and Enter then happen only once for all three names.
        v.chkjoint.Checked = True
        For Each n In {"Anu", "Binu", "Cini"}
            v.txt_name.Text = n
            v.txtstar.Text = "2"
            Run(v, "txtstar_Leave", v, EventArgs.Empty)
        Next
        v.txt_devatha.Text = "1"
        Run(v, "txt_devatha_Leave", v, EventArgs.Empty)
        v.txt_vazhipadu.Text = c
        Run(v, "txt_vazhipadu_Leave", v, EventArgs.Empty)
        Run(v, "txt_date_KeyPress", v.txt_date, New KeyPressEventArgs(ChrW(13)))
        ' The total is one rate (100), not three, so a joint booking is charged once.
        Assert.Equal("100", v.txt_tot.Text)
        v.Button1.PerformClick()
        ' The offering code is new to this test, so bookings left by earlier runs under the same
        ' names are not counted. The order by sl puts the rows in the order the names were typed.
        Dim rs = New class_vazhipadu().GetBookedOfferings(" and devotee in ('Anu','Binu','Cini') and offering_code=" & c & " order by sl")
        Assert.Equal({"Anu", "Binu", "Cini"}, (From r In rs.AsEnumerable Select CStr(r("devotee"))).ToArray)
        ' Only the first devotee's row carries qty 1 and the amount of 100. The other two rows are
        ' saved with qty 0.
        Assert.Equal({1D, 0D, 0D}, (From r In rs.AsEnumerable Select CDec(r("qty"))).ToArray)
        Assert.Equal(100D, CDec(rs(0)("amount")))
    End Sub

    <Fact> Public Sub BooksAPackage()
        ' The rates are 200 and 300, which add up to 500. The package made below is priced at 400.
        Dim c1 = NewOffering(200), c2 = NewOffering(300)
        Dim pc = Brivaria.My.MyProject.Forms.package_creation
        pc.Show()
        Dim pack = "Pack" & Now.Ticks
        pc.txt_pack.Text = pack
        pc.txt_rate.Text = "400"
        For Each r As DataGridViewRow In pc.grid_offerings.Rows
            ' Only deity 1's rows for the two new codes are ticked. The comparisons of cell Values
            ' with Integers rely on late binding.
            If r.Cells("devatha_id").Value = 1 AndAlso (r.Cells("off_code").Value = c1 OrElse r.Cells("off_code").Value = c2) Then r.Cells("select_box").Value = True
        Next
        pc.btn_add.PerformClick()
        pc.Close()
        Dim v = Fresh()
        v.chk_pack.Checked = True
        v.txt_name.Text = "Gopan"
        v.txtstar.Text = "6"
        Run(v, "txtstar_Leave", v, EventArgs.Empty)
        ' With chk_pack on, a key press in the offering field brings up pack_select. The package
        ' is then chosen by running its CellClick handler on the row with this package's unique
        ' name.
        Run(v, "txt_vazhipadu_KeyPress", v.txt_vazhipadu, New KeyPressEventArgs("a"c))
        Dim ps = Brivaria.My.MyProject.Forms.pack_select
        Dim row = (From r As DataGridViewRow In ps.grid_pack.Rows Where CStr(r.Cells("pack_name").Value) = pack).First
        ps.grid_pack.CurrentCell = row.Cells("pack_name")
        Run(ps, "grid_pack_CellClick", ps.grid_pack, New DataGridViewCellEventArgs(0, row.Index))
        ' Choosing the package adds one grid line per offering in it.
        Assert.Equal(2, v.vashipadu_grid.Rows.Count)
        Run(v, "txt_date_KeyPress", v.txt_date, New KeyPressEventArgs(ChrW(13)))
        ' The total is the package rate of 400, not the 500 the two rates would add up to.
        Assert.Equal("400", v.txt_tot.Text)
        v.chk_pack.Checked = True
        TestSession.Shown.Clear()
        v.Button1.PerformClick()
        ' The first save is refused with one message that asks for both the mobile number and the
        ' birth month. The fields below supply them before saving again.
        Assert.Contains(TestSession.Shown, Function(m) m.Contains("Enter Mobile Number") AndAlso m.Contains("Select Birth Month"))
        v.txt_bkd_phone.Text = "9400012345"
        v.txt_bkd_name.Text = "Gopan"
        v.txt_bkd_address.Text = "Temple street"
        v.cmb_mal_month.SelectedValue = "3"
        v.Button1.PerformClick()
        ' Joins each booking to pack_booking and package_master to find the rows saved under this
        ' package. Both rows must carry month 3.
        Dim rs = oDb.selectdata("select ob.t_id,month_id from off_booking ob inner join pack_booking pb on pb.t_id=ob.t_id inner join package_master pm on pm.pack_id=pb.pack_id where pack_name='" & pack & "'")
        Assert.Equal(2, rs.Rows.Count)
        Assert.Equal(3, CInt(rs(0)("month_id")))
        Dim td = oDb.selectdata("select a_code,amount from t_details where t_id=" & rs(0)("t_id") & " order by a_code")
        ' The rows are ordered by a_code. The amounts are 400, then 500, which is 200 + 300, then
        ' 100, which is 500 − 400.
        Assert.Equal({"101001:400.00", "511001:500.00", "611001:100.00"}, (From r In td.AsEnumerable Select r("a_code") & ":" & CDec(r("amount")).ToString("0.00")).ToArray)
        v.chk_rpt.Checked = True
        ' Loading the saved receipt by its number brings back the two lines and the package total.
        v.txt_rpt.Text = New class_trans().GetReceipt(rs(0)("t_id"))
        v.btn_select.PerformClick()
        Assert.Equal({2, "400"}, {v.vashipadu_grid.Rows.Count, v.txt_tot.Text})
        Fresh()
    End Sub

    <Fact> Public Sub SavesASetForLaterAndReusesItByPhone()
        Dim c = NewOffering(40)
        Dim v = Fresh()
        v.chk_future.Checked = True
        AddLine("Hari", 7, 1, c, 2)
        ' Clearing Shown first means Contains sees only the messages raised by this save.
        TestSession.Shown.Clear()
        v.Button1.PerformClick()
        ' With chk_future on, an empty phone and an empty template name are reported together in
        ' one message.
        Assert.Contains(TestSession.Shown, Function(m) m.Contains("Phone number is empty") AndAlso m.Contains("Template Name empty"))
        ' Mod binds before +, so this is 9000000000 plus a remainder below 999999999. That always
        ' gives a ten-digit number, and it changes from run to run, so only this test's template
        ' is listed for it.
        Dim phone = CStr(9000000000L + Now.Ticks Mod 999999999L)
        v.txt_phone.Text = phone
        v.txt_template.Text = "Hari monthly"
        v.Button1.PerformClick()
        Run(v, "Clear")
        v.chk_retrive.Checked = True
        v.txt_phone.Text = phone
        ' With chk_retrive on, a key-up in the phone field lists that phone's templates in the
        ' template form.
        Run(v, "txt_phone_KeyUp", v.txt_phone, New KeyEventArgs(Keys.D0))
        Dim t = Brivaria.My.MyProject.Forms.template
        Assert.Equal("Hari monthly", t.grid_template.Rows(0).Cells("temp_name").Value)
        t.grid_template.CurrentCell = t.grid_template.Rows(0).Cells("temp_name")
        ' Running the content-click handler on row 0 loads that template's lines back onto the
        ' counter.
        Run(t, "grid_template_CellContentClick", t.grid_template, New DataGridViewCellEventArgs(0, 0))
        t.Close()
        Assert.Equal("Hari", v.vashipadu_grid.Rows(0).Cells("ent_name").Value)
        v.txt_qty.Text = "2"
        ' Qty 2 at rate 40 gives the expected total of 80.
        Run(v, "txt_date_KeyPress", v.txt_date, New KeyPressEventArgs(ChrW(13)))
        Assert.Equal("80", v.txt_tot.Text)
        v.Button1.PerformClick()
        ' Counts booked rows for this devotee under this test's own offering code.
        Assert.Equal(2, New class_vazhipadu().GetBookedOfferings(" and devotee='Hari' and offering_code=" & c).Rows.Count)
    End Sub

    <Fact> Public Sub ReprintsAReceipt()
        ' Book returns the t_id. The reprint, however, is looked up by the receipt number that
        ' GetReceipt gives for it.
        Dim tid = Book("Reprint" & Now.Ticks, NewOffering(25))
        Dim v = F()
        Dim rpt = New class_trans().GetReceipt(tid)
        v.chk_rpt.Checked = True
        v.txt_rpt.Text = rpt
        ' With chk_rpt on, btn_select loads the receipt by number into the counter, filling
        ' txt_tid and the total.
        v.btn_select.PerformClick()
        Assert.Equal(CStr(tid), v.txt_tid.Text)
        Assert.Equal("25", v.txt_tot.Text)
        ' Button2 prints the receipt again. Afterwards prnt_no must be 2 and txt_tid empty.
        v.Button2.PerformClick()
        Assert.Equal(2, oDb.selectdata("select prnt_no from receipt_no where t_id=" & tid)(0)(0))
        Assert.Equal("", v.txt_tid.Text)
        TestSession.Shown.Clear()
        ' A receipt number with no receipt gives the exact message checked below.
        v.txt_rpt.Text = "999999"
        v.chk_rpt.Checked = True
        v.btn_select.PerformClick()
        Assert.Contains("Not a valid receipt", TestSession.Shown)
    End Sub

    <Fact> Public Sub ChangesThePaymentModeOfAReceipt()
        Dim tid = Book("Paymode" & Now.Ticks, NewOffering(60))
        Dim rpt = New class_trans().GetReceipt(tid)
        Dim v = F()
        v.chk_rpt.Checked = True
        v.txt_rpt.Text = rpt
        v.btn_select.PerformClick()
        ' A cheque with no reference is refused by Button3 with the message checked below.
        v.rbcheque.Checked = True
        v.tbcard.Text = ""
        TestSession.Shown.Clear()
        v.Button3.PerformClick()
        Assert.Contains(TestSession.Shown, Function(m) m.Contains("Enter payment refference no."))
        v.tbcard.Text = "CHQ77"
        v.Button3.PerformClick()
        ' After the change, the old transaction must have status 21. trans_edit_ref links it to a
        ' new t_id that keeps the same rpt_no, with pay_mode 4 for the cheque choice.
        Assert.Equal(21, oDb.selectdata("select t_status from t_master where t_id=" & tid)(0)(0))
        Dim n = oDb.selectdata("select r.* from trans_edit_ref e inner join receipt_no r on r.t_id=e.new_tid where old_tid=" & tid)
        Assert.Equal(rpt, CLng(n(0)("rpt_no")))
        Assert.Equal(4, n(0)("pay_mode"))
        Assert.Equal("CHQ77", n(0)("pay_ref"))
        ' The new transaction has its own off_booking row, exactly one for this one-line receipt.
        Assert.Equal(1, oDb.selectdata("select count(*) from off_booking where t_id=" & n(0)("t_id"))(0)(0))
    End Sub

    <Fact> Public Sub CancelsAReceiptWithAReason()
        Dim tid = Book("Cancel" & Now.Ticks, NewOffering(35))
        Dim v = F()
        v.chk_rpt.Checked = True
        v.txt_rpt.Text = New class_trans().GetReceipt(tid)
        v.btn_select.PerformClick()
        v.btnDelete.PerformClick()
        Dim d = Brivaria.My.MyProject.Forms.delete
        d.txt_reason.Text = ""
        TestSession.Shown.Clear()
        ' With an empty reason the status is still 11. Giving a reason moves it to 91 and stores
        ' the reason in the second column of altered_rpts.
        d.Button1.PerformClick()
        Assert.Equal(11, oDb.selectdata("select t_status from t_master where t_id=" & tid)(0)(0))
        d.txt_reason.Text = "Wrong offering"
        d.Button1.PerformClick()
        Assert.Equal(91, oDb.selectdata("select t_status from t_master where t_id=" & tid)(0)(0))
        Assert.Equal("Wrong offering", oDb.selectdata("select * from altered_rpts where t_id=" & tid)(0)(1))
        Assert.Equal("", v.txt_tid.Text)
        Dim name = "Old" & Now.Ticks
        Fresh()
        AddLine(name, 3, 1, NewOffering(35), 1)
        ' Dating the receipt yesterday through dtOff makes btnDelete refuse it with the message
        ' checked below.
        v.dtOff.Value = Today.AddDays(-1)
        v.Button1.PerformClick()
        Dim old As Long = New class_vazhipadu().GetBookedOfferings(" and devotee=N'" & name & "'")(0)("t_id")
        v.chk_rpt.Checked = True
        v.txt_rpt.Text = New class_trans().GetReceipt(old)
        v.btn_select.PerformClick()
        TestSession.Shown.Clear()
        v.btnDelete.PerformClick()
        Assert.Contains("Only Today's Receipt Can Be Deleted", TestSession.Shown)
        Fresh()
    End Sub

    <Fact> Public Sub CorrectsTheDevoteeStarAndDateOfABookedOffering()
        Dim name = "Edit" & Now.Ticks
        Dim c = NewOffering(45)
        Dim v = Fresh()
        ' Books ten days ahead. The report range of day 9 to day 11 then contains the booking, and
        ' the later moves to day 12 and to today are both tested from there.
        v.txt_date.Text = Format(Today.AddDays(10), "dd-MM-yyyy")
        AddLine(name, 3, 1, c, 1)
        v.Button1.PerformClick()
        Dim r = Brivaria.My.MyProject.Forms.Report_offerings
        r.Show()
        r.dtrptofferfrom.Value = Today.AddDays(9)
        r.dtrptoffto.Value = Today.AddDays(11)
        r.Button1.PerformClick()
        Dim row = (From g As DataGridViewRow In r.gridAllOff.Rows Where CStr(g.Cells("devotee").Value) = name).First
        r.gridAllOff.CurrentCell = row.Cells("edit")
        ' Running the report's CellClick on the edit column opens offering_edit for this booking.
        ' Its btn_search fills gridoffdetails.
        Run(r, "gridAllOff_CellClick", r.gridAllOff, New DataGridViewCellEventArgs(row.Cells("edit").ColumnIndex, row.Index))
        Dim oe = Brivaria.My.MyProject.Forms.offering_edit
        oe.btn_search.PerformClick()
        Dim eg = oe.gridoffdetails
        Assert.Equal(name, eg.Rows(0).Cells("devotee_name").Value)
        eg.Rows(0).Cells("devotee_name").Value = name & "X"
        eg.Rows(0).Cells("star").Value = 9
        eg.Rows(0).Cells("off_date").Value = Format(Today.AddDays(12), "dd-MM-yyyy")
        eg.CurrentCell = eg.Rows(0).Cells("edit")
        ' Running the edit column's click saves the row's new name, star and date. The previous
        ' name must be kept in off_booking_edit under the same id.
        Run(oe, "gridoffdetails_CellClick", eg, New DataGridViewCellEventArgs(eg.CurrentCell.ColumnIndex, 0))
        Dim ob = oDb.selectdata("select devotee,star_id,off_date from off_booking where id=" & eg.Rows(0).Cells("off_id").Value)
        Assert.Equal(name & "X", ob(0)("devotee"))
        Assert.Equal(9, ob(0)("star_id"))
        Assert.Equal(Today.AddDays(12), ob(0)("off_date"))
        Assert.Equal(name, oDb.selectdata("select devotee from off_booking_edit where id=" & eg.Rows(0).Cells("off_id").Value)(0)(0))
        eg.Rows(0).Cells("off_date").Value = Format(Today.AddDays(-1), "dd-MM-yyyy")
        TestSession.Shown.Clear()
        Run(oe, "gridoffdetails_CellClick", eg, New DataGridViewCellEventArgs(eg.CurrentCell.ColumnIndex, 0))
        ' Assert.Contains on a list compares whole strings, so the trailing space is part of the
        ' expected message.
        Assert.Contains("Cannot change to a past date ", TestSession.Shown)
        ' Today is not past: the booking moves to today
        eg.Rows(0).Cells("off_date").Value = Format(Today, "dd-MM-yyyy")
        Run(oe, "gridoffdetails_CellClick", eg, New DataGridViewCellEventArgs(eg.CurrentCell.ColumnIndex, 0))
        Assert.Equal(Today, oDb.selectdata("select off_date from off_booking where id=" & eg.Rows(0).Cells("off_id").Value)(0)(0))
        oe.Close()
        r.Close()
    End Sub

    <Fact> Public Sub VoidsAHalfSavedOfferingTransaction()
        ' Builds a transaction directly, with two detail rows of 15 and no booking. TransSave
        ' fills t.t_id, which frm_error_correct is expected to list.
        Dim t As New class_trans With {.t_type = 1, .t_date = Today, .created_at = Now}
        t.arrayTrans.Rows.Add("101001", "0", 15, 1)
        t.arrayTrans.Rows.Add("511001", "0", 15, 0)
        Assert.True(t.TransSave())
        Dim f = Brivaria.My.MyProject.Forms.frm_error_correct
        f.Show()
        ' Picks this transaction's row and runs the button column's click on it. The status must
        ' then be 91.
        Dim row = (From g As DataGridViewRow In f.error_grid.Rows Where CLng(g.Cells("tid").Value) = t.t_id).First
        f.error_grid.CurrentCell = row.Cells("btn")
        Run(f, "error_grid_CellContentClick", f.error_grid, New DataGridViewCellEventArgs(row.Cells("btn").ColumnIndex, row.Index))
        Assert.Equal(91, oDb.selectdata("select t_status from t_master where t_id=" & t.t_id)(0)(0))
        ' The grid may be hidden once nothing is left in it, so either a hidden grid or a missing
        ' row passes.
        Assert.True(Not f.error_grid.Visible OrElse Not (From g As DataGridViewRow In f.error_grid.Rows Select CLng(g.Cells("tid").Value)).Contains(t.t_id))
        f.Close()
    End Sub

    ''' <summary>Each temple's receipt layout draws its pages: 2 (slip and A4 laser), 1 (8 inch) and 3 (a page per date).</summary>
    <Fact> Public Sub PrintsTheReceiptLayoutOfEachTemple()
        Dim name = "Layout" & Now.Ticks
        Dim c = NewOffering(50)
        Dim v = Fresh()
        ' Two lines on today and tomorrow under one receipt give the two dates that temple 3's
        ' layout prints as two pages.
        AddLine(name, 2, 1, c, 1)
        v.txt_date.Text = Format(Today.AddDays(1), "dd-MM-yyyy")
        AddLine(name, 2, 1, c, 1)
        v.Button1.PerformClick()
        Dim tid As Long = New class_vazhipadu().GetBookedOfferings(" and devotee=N'" & name & "'")(0)("t_id")
        Try
            ' Each tuple holds temple_id, the laser setting, the first page's width in hundredths
            ' of an inch, and the page count. So 826 is about 8.27 inches and 800 is 8 inches.
            For Each lay In {Tuple.Create(2, True, 826, 1), Tuple.Create(2, False, 675, 1), Tuple.Create(1, False, 800, 1), Tuple.Create(3, False, 675, 2)}
                ' temple_id is global state. The Finally block sets it back to 2 and unticks laser
                ' so other tests keep that setting.
                temple_id = lay.Item1
                v.chk_laser.Checked = lay.Item2
                Dim pages = PrintedPages(tid)
                Assert.Equal(lay.Item4, pages.Length)
                Assert.Equal(lay.Item3, pages(0).PhysicalSize.Width)
                Assert.All(pages, Sub(p) Assert.True(Inked(p)))
            Next
        Finally
            temple_id = 2
            v.chk_laser.Checked = False
        End Try
    End Sub

    <Fact> Public Sub PickersFillStarDeityAndOfferings()
        Dim c1 = NewOffering(20), c2 = NewOffering(150)
        Dim v = F()
        Run(v, "Clear")
        v.txt_name.Text = "Mohan"
        ' A key other than Enter opens the stars picker. Enter on row index 4 must give the star
        ' name and the id 4.
        Run(v, "txtstar_KeyPress", v.txtstar, New KeyPressEventArgs("x"c))
        Dim st = Brivaria.My.MyProject.Forms.stars
        st.grid_stars.CurrentCell = st.grid_stars.Rows(4).Cells("star_names")
        Run(st, "grid_stars_KeyPress", st.grid_stars, New KeyPressEventArgs(ChrW(13)))
        Assert.Equal({"Rohini", "4"}, {v.txtstar.Text, v.txt_star_id.Text})
        Run(v, "txt_devatha_KeyPress", v.txt_devatha, New KeyPressEventArgs("a"c))
        Dim dv = Brivaria.My.MyProject.Forms.Devatha
        ' Row index 1 shows Ganapathi, yet Enter with the current cell on row index 2 must give
        ' Ganapathi with code 2. The value taken is the row above the current cell.
        Assert.Equal("Ganapathi", dv.grid_devatha.Rows(1).Cells("devatha_names").Value)
        dv.grid_devatha.CurrentCell = dv.grid_devatha.Rows(2).Cells("devatha_names")
        Run(dv, "grid_devatha_KeyPress", dv.grid_devatha, New KeyPressEventArgs(ChrW(13)))
        Assert.Equal({"Ganapathi", "2"}, {v.txt_devatha.Text, v.txt_dev_code.Text})
        ' Closing the default Offerings form disposes it, so the next access through My.Forms
        ' gives a new picker.
        Brivaria.My.MyProject.Forms.Offerings.Close()
        Run(v, "txt_vazhipadu_KeyPress", v.txt_vazhipadu, New KeyPressEventArgs("a"c))
        Dim o = Brivaria.My.MyProject.Forms.Offerings
        For Each r As DataGridViewRow In o.grid_offer.Rows
            If r.Cells("off_code").Value = c1 OrElse r.Cells("off_code").Value = c2 Then r.Cells("off_mark").Value = True
        Next
        ' Button2 adds each ticked offering as a line, in the order c1 then c2.
        o.Button2.PerformClick()
        Assert.Equal({c1, c2}, From r As DataGridViewRow In v.vashipadu_grid.Rows Select CInt(r.Cells("off_code").Value))
        Run(v, "txt_date_KeyPress", v.txt_date, New KeyPressEventArgs(ChrW(13)))
        ' 20 + 150 = 170, one unit of each.
        Assert.Equal("170", v.txt_tot.Text)
        Run(v, "Clear")
    End Sub

    <Fact> Public Sub StarAndDeityNumbersAreLookedUpOnEnter()
        ' Any open stars or Devatha forms are closed first, so the final Assert.Empty proves that
        ' Enter on a typed number opened no picker.
        Dim pickers = Function() Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is stars OrElse TypeOf x Is Devatha).ToList
        pickers().ForEach(Sub(x) x.Close())
        ' A counter not shown, so that the focus stays where the other tests put it.
        Dim v As New VazhipaduRpt
        v.txtstar.Text = "4"
        Run(v, "txtstar_KeyPress", v.txtstar, New KeyPressEventArgs(ChrW(13)))
        v.txt_devatha.Text = "2"
        ' The deity field gets both a KeyDown and a KeyPress for Enter, the events a real key
        ' raises.
        Run(v, "txt_devatha_KeyDown", v.txt_devatha, New KeyEventArgs(Keys.Enter))
        Run(v, "txt_devatha_KeyPress", v.txt_devatha, New KeyPressEventArgs(ChrW(13)))
        Assert.Equal({"Rohini", "4", "Ganapathi", "2"}, {v.txtstar.Text, v.txt_star_id.Text, v.txt_devatha.Text, v.txt_dev_code.Text})
        Assert.Empty(pickers())
        ' The form was created with New and never shown, so it is disposed here rather than left
        ' as the default instance.
        v.Dispose()
    End Sub

    <Fact> Public Sub TakesPaymentThroughABank()
        Dim bank = "Bank" & Now.Ticks
        ' Saves a bank entity. SaveEntities returns its ent_id, which becomes cbbank's value.
        Dim ent_id As Integer = New class_entity With {.ent_name = bank, .mob = "9400000001", .address = "Main road", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = 2, .dm_date = Now, .dm_type = 10001, .dm_status = 11}.SaveEntities()
        Dim name = "Upi" & Now.Ticks
        Dim v = Fresh()
        AddLine(name, 3, 1, NewOffering(55), 1)
        v.rbupi.Checked = True
        TestSession.Shown.Clear()
        ' UPI with no bank and no reference gives one message that names both.
        v.Button1.PerformClick()
        Assert.Contains(TestSession.Shown, Function(m) m.Contains("Select Bank") AndAlso m.Contains("Enter payment refference no."))
        v.cbbank.SelectedValue = CStr(ent_id)
        v.tbcard.Text = "UPI881"
        v.Button1.PerformClick()
        Dim rs = New class_vazhipadu().GetBookedOfferings(" and devotee=N'" & name & "'")
        ' The booking must carry pay_mode 6, the UPI reference, a_code 102001, the bank's ent_id
        ' as sub_code, and 55.00.
        Assert.Equal({"6", "UPI881", "102001", CStr(ent_id), "55.00"}, {CStr(rs(0)("pay_mode")), rs(0)("pay_ref"), rs(0)("a_code"), CStr(rs(0)("sub_code")), CDec(rs(0)("amount")).ToString("0.00")})
        ' After saving, the payment choice is back on cash.
        Assert.True(v.rbcash.Checked)
    End Sub
End Class
