Imports System.Reflection

''' <summary>
''' Bank deposits (Bank_remit), withdrawals and fixed-deposit closing or renewal (bank_withdraw,
''' fd_renew), supplier bill payments (Bill_payment) and fund transfers (fund_transfer), driven
''' through the screens' own buttons.
''' </summary>
<Collection("Brivaria")>
Public Class BankTests
    ''' <summary>
    ''' Read once per instance, and xUnit makes one instance per Fact, so every name, account number
    ''' and description in a test shares this suffix and the SQL lookups match only this test's
    ''' rows.
    ''' </summary>
    Private ReadOnly tag As String = CStr(Now.Ticks)

    ''' <summary>
    ''' Runs before each Fact, so every screen opens under a fresh session and the admin login.
    ''' </summary>
    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
    End Sub

    ''' <summary>A new entity of the given type (2 bank, 7 supplier), as the Entity screen saves it.</summary>
    Private Function NewEntity(ByVal name As String, ByVal type As Integer) As Integer
        ' tag is appended, so callers pass only a prefix such as "Canara "; the returned ent_id is
        ' what bank and payee combos are set to, as a String.
        Dim ce As New class_entity With {.ent_name = name & tag, .mob = "9400000000", .address = "Temple road", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = type, .dm_date = Now, .dm_type = 10001, .dm_status = 11}
        Return ce.SaveEntities()
    End Function

    ''' <summary>Raises a grid's click handler, as a mouse click on that row does.</summary>
    Private Shared Sub ClickRow(ByVal f As Form, ByVal handler As String, ByVal grid As DataGridView, ByVal row As Integer)
        ' A hidden cell cannot be made current (WinForms throws InvalidOperationException), so the
        ' first visible one is used; the handler gets column 0 in its arguments either way.
        grid.CurrentCell = grid.Rows(row).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        f.GetType.GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {grid, New DataGridViewCellEventArgs(0, row)})
    End Sub

    ''' <summary>The screen as Main opens it after closing the last one: a new instance.</summary>
    Private Shared Function Fresh(Of T As Form)(ByVal getf As Func(Of T), ByVal drop As Action) As T
        ' drop must run before getf: clearing the My.Forms default instance makes the next read of
        ' that property build a new form, so a screen left over from an earlier step is not
        ' reused.
        drop()
        Return getf()
    End Function

    ''' <summary>A new Bill payment screen, shown.</summary>
    Private Shared Function BillPayment() As Bill_payment
        Dim f = Fresh(Function() Brivaria.My.MyProject.Forms.Bill_payment, Sub() Brivaria.My.MyProject.Forms.Bill_payment = Nothing)
        f.Show()
        Return f
    End Function

    ''' <summary>Pays the supplier's first bill due in cash through SAVE.</summary>
    Private Shared Sub PayCash(ByVal f As Bill_payment, ByVal sup As Integer, ByVal amount As Double)
        ' Rows(0) needs at least one bill due; the balance cell and Texttotal get the same amount
        ' because SAVE refuses a total that differs from the bills paid.
        f.cmb_payee.SelectedValue = CStr(sup)
        f.grid_billpay.Rows(0).Cells("balance").Value = amount
        f.Texttotal.Text = CStr(amount)
        f.rbcash.Checked = True
        f.btn_save_billpay.PerformClick()
    End Sub

    ''' <summary>Loads a payment from the list of payments, as VIEW and a click on its row do.</summary>
    Private Shared Sub LoadPayment(ByVal f As Bill_payment, ByVal tid As Long)
        ' Button1 refills gridbill; First throws if the payment's tid is not listed.
        f.Button1.PerformClick()
        ClickRow(f, "gridbill_CellClick", f.gridbill, f.gridbill.Rows.Cast(Of DataGridViewRow).First(Function(x) CLng(x.Cells("tid").Value) = tid).Index)
    End Sub

    Private Shared Function Rows(ByVal qry As String) As DataTable
        Return oDb.selectdata(qry)
    End Function

    ''' <summary>
    ''' A new Bank_remit saves a fixed deposit maturing in a year; ac_no must be unique, since the
    ''' t_id is read back by it and (0)(0) throws when nothing was saved.
    ''' </summary>
    Private Function Deposit(ByVal bank As Integer, ByVal amount As String, ByVal ac_no As String) As Long
        Dim f = Fresh(Function() Brivaria.My.MyProject.Forms.Bank_remit, Sub() Brivaria.My.MyProject.Forms.Bank_remit = Nothing)
        f.Show()
        f.rbfixed.Checked = True
        f.cbbank.SelectedValue = CStr(bank)
        f.tbamount.Text = amount
        f.tbdescri.Text = "FD " & ac_no
        f.txt_ac.Text = ac_no
        f.dt_maturity.Value = Today.AddYears(1)
        f.btsave.PerformClick()
        Return Rows("select t_id from bank_fd where ac_no='" & ac_no & "'")(0)(0)
    End Function

    <Fact>
    Public Sub DepositsIntoAFixedDepositListsAndDeletesIt()
        Dim bank = NewEntity("Canara ", 2)
        Dim tid = Deposit(bank, "25000", "FD" & tag)
        ' This is the Bank_remit that Deposit left open, so its list and delete act on the saved
        ' deposit.
        Dim f = Brivaria.My.MyProject.Forms.Bank_remit
        Dim fd = Rows("select amt, maturity from bank_fd where t_id=" & tid)
        Assert.Equal(25000D, CDec(fd(0)("amt")))
        Assert.Equal(Today.AddYears(1), CDate(fd(0)("maturity")))
        ' Two legs of 25000: FD account 102002 debited under the bank's id and cash 101001
        ' credited.
        Assert.Equal(2, Rows("select * from t_details where t_id=" & tid & " and amount=25000 and ((a_code='102002' and sub_code='" & bank & "' and debit=1) or (a_code='101001' and debit=0))").Rows.Count)
        f.btnshow.PerformClick()
        Dim r = f.gvremit.Rows.Cast(Of DataGridViewRow).First(Function(x) CLng(x.Cells("tid").Value) = tid).Index
        Assert.Equal("FD", f.gvremit.Rows(r).Cells("type").Value)
        ' Clicking the row loads the deposit, shown by its account number in txt_ac; btdelete then
        ' marks it 91.
        ClickRow(f, "gvremit_CellClick", f.gvremit, r)
        Assert.Equal("FD" & tag, f.txt_ac.Text)
        f.btdelete.PerformClick()
        Assert.Equal(91, CInt(Rows("select t_status from t_master where t_id=" & tid)(0)(0)))
        ' Closing lets Deposit's Fresh build a new screen for the second deposit.
        f.Close()
        ' An amount typed with a thousands separator is saved whole
        Dim tid2 = Deposit(bank, "1,500", "FDC" & tag)
        Assert.Equal(1500D, CDec(Rows("select amt from bank_fd where t_id=" & tid2)(0)(0)))
        ' The second deposit's screen is still the default instance, so it is closed through
        ' My.Forms.
        Brivaria.My.MyProject.Forms.Bank_remit.Close()
    End Sub

    <Fact>
    Public Sub RemittanceOfAChequeEncashesItsReceiptAndDeleteFreesIt()
        Dim bank = NewEntity("SBI ", 2)
        ' A 1234 cheque receipt, t_type 4: 101001 debited and 521002 credited, then given a
        ' receipt number of type "C".
        Dim rt As New class_trans With {.t_type = 4, .t_date = Today, .description = "cheque " & tag, .pay_mod = payment_mode.cheque, .pay_ref = "CHQ" & tag}
        rt.arrayTrans.Rows.Add("101001", "0", 1234, 1)
        rt.arrayTrans.Rows.Add("521002", "0", 1234, 0)
        Assert.True(rt.TransSave())
        Assert.True(rt.CreateReceipt(rt.t_id, "C") > 0)
        Dim f = Fresh(Function() Brivaria.My.MyProject.Forms.Bank_remit, Sub() Brivaria.My.MyProject.Forms.Bank_remit = Nothing)
        f.Show()
        f.rbsavings.Checked = True
        ' With savings and cheque chosen, cbcheque lists receipts by t_id, and choosing this one
        ' fills its 1234.
        f.rbcheque.Checked = True
        f.cbcheque.SelectedValue = rt.t_id
        Assert.Equal("1234", f.tbamount.Text)
        f.cbbank.SelectedValue = CStr(bank)
        f.tbdescri.Text = "cheque deposit"
        f.btsave.PerformClick()
        ' Saving links the receipt to the remittance through encashed_id, which must be a t_type
        ' 51 transaction.
        Dim enc As Long = Rows("select encashed_id from receipt_no where t_id=" & rt.t_id)(0)(0)
        Assert.Equal(1, Rows("select * from t_master where t_type=51 and t_id=" & enc).Rows.Count)
        ' Deleting the remittance must set encashed_id back to 0.
        Assert.True(New class_trans().DeleteRemittance(enc))
        Assert.Equal(0L, CLng(Rows("select encashed_id from receipt_no where t_id=" & rt.t_id)(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub RemitAndWithdrawRefuseMissingFields()
        NewEntity("Any bank ", 2)
        ' Cleared so the Contains checks see only this test's messages.
        TestSession.Shown.Clear()
        Dim f = Fresh(Function() Brivaria.My.MyProject.Forms.Bank_remit, Sub() Brivaria.My.MyProject.Forms.Bank_remit = Nothing)
        f.Show()
        f.tbamount.Text = ""
        f.tbdescri.Text = ""
        f.btsave.PerformClick()
        ' The three complaints arrive as one message joined by line breaks, and Assert.Contains
        ' looks for that whole string among those shown.
        Assert.Contains("Please Enter Amount" & vbNewLine & "Enter description..." & vbNewLine & "Select Bank...", TestSession.Shown)
        f.Close()
        Dim w = Fresh(Function() Brivaria.My.MyProject.Forms.bank_withdraw, Sub() Brivaria.My.MyProject.Forms.bank_withdraw = Nothing)
        w.Show()
        ' Saving with the recurring option only shows the not-available message.
        w.rbrec.Checked = True
        w.btsave.PerformClick()
        Assert.Contains("RD Withdrawal Not available Now", TestSession.Shown)
        w.Close()
    End Sub

    <Fact>
    Public Sub WithdrawsFromSavingsWithTheNextChequeNumber()
        Dim bank = NewEntity("Federal ", 2)
        Dim w = Fresh(Function() Brivaria.My.MyProject.Forms.bank_withdraw, Sub() Brivaria.My.MyProject.Forms.bank_withdraw = Nothing)
        w.Show()
        w.rbsavings.Checked = True
        w.cbbank.SelectedValue = CStr(bank)
        ' For a bank with no cheques issued yet, choosing it fills the next number, 1.
        Assert.Equal("1", w.txt_chk_no.Text)
        w.tbamount.Text = "700"
        w.tbdescri.Text = "petty cash " & tag
        w.btsave.PerformClick()
        Dim tid As Long = Rows("select t_id from t_master where t_type=52 and description='petty cash " & tag & "'")(0)(0)
        ' The t_type 52 withdrawal records cheque 1 against the bank, debits cash 101001 700 and
        ' credits savings 102001 under the bank's id.
        Assert.Equal(1L, CLng(Rows("select cheque_no from cheque_issued where t_id=" & tid & " and bank_id=" & bank)(0)(0)))
        Assert.Equal(2, Rows("select * from t_details where t_id=" & tid & " and amount=700 and ((a_code='101001' and debit=1) or (a_code='102001' and debit=0 and sub_code='" & bank & "'))").Rows.Count)
        ' Choosing the bank again rereads the next number, 2 now that cheque 1 is used.
        w.cbbank.SelectedValue = CStr(bank)
        Assert.Equal("2", w.txt_chk_no.Text)
        w.Close()
    End Sub

    ''' <summary>Picks the deposit on bank_withdraw, types interest and tax, and opens fd_renew in mode.</summary>
    Private Function OpenFd(ByVal bank As Integer, ByVal tid As Long, ByVal button As String) As fd_renew
        Dim w = Fresh(Function() Brivaria.My.MyProject.Forms.bank_withdraw, Sub() Brivaria.My.MyProject.Forms.bank_withdraw = Nothing)
        w.Show()
        w.rbfixed.Checked = True
        w.cbbank.SelectedValue = CStr(bank)
        ' The deposit is found in grid_fd by t_id once fixed and the bank are chosen; First throws
        ' if it is absent.
        Dim r = w.grid_fd.Rows.Cast(Of DataGridViewRow).First(Function(x) CLng(x.Cells("t_id").Value) = tid).Index
        ClickRow(w, "grid_fd_CellClick", w.grid_fd, r)
        ' On the 10000 deposit, interest 800 less tax 80 gives 10000 + 800 − 80 = 10720.
        w.txt_int.Text = "800"
        w.txt_tds.Text = "80"
        w.txt_tot.Text = "10720"
        ' Typing the total works the interest out again, with the tax added back
        w.GetType.GetMethod("txt_tot_KeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, {w.txt_tot, New KeyEventArgs(Keys.D0)})
        ' The handler works 10720 − 10000 + 80 = 800 back.
        Assert.Equal("800", w.txt_int.Text)
        ' Find with True searches nested containers, so the button is found by name wherever it
        ' sits; (0) throws if none matches.
        CType(w.Controls.Find(button, True)(0), Button).PerformClick()
        ' Callers read the mode, amount and fields of the default fd_renew instance after the
        ' click.
        Return Brivaria.My.MyProject.Forms.fd_renew
    End Function

    <Fact>
    Public Sub ClosesAFixedDepositWithInterestAndTax()
        Dim bank = NewEntity("Indian ", 2)
        Dim tid = Deposit(bank, "10000", "FDW" & tag)
        Dim r = OpenFd(bank, tid, "btn_withdraw")
        Assert.Equal("withdrawal", r.txt_mod.Text)
        r.rd_cash.Checked = True
        r.btn_save.PerformClick()
        Dim fd = Rows("select encashed_id, interest_id, renewal_id from bank_fd where t_id=" & tid)(0)
        ' Closing moves the whole 10000 from FD account 102002 under the bank back to cash 101001.
        Assert.Equal(2, Rows("select * from t_details where t_id=" & fd("encashed_id") & " and amount=10000 and ((a_code='101001' and debit=1) or (a_code='102002' and debit=0 and sub_code='" & bank & "'))").Rows.Count)
        Dim interest = Rows("select a_code, debit, amount from t_details where t_id=" & fd("interest_id") & " order by a_code")
        ' Ordered by a_code: cash debited the net 720, interest income 523002 credited 800 and
        ' 623001 debited the 80 tax, so 720 + 80 = 800.
        Assert.Equal({"101001/1/720", "523002/0/800", "623001/1/80"}, interest.Rows.Cast(Of DataRow).Select(Function(x) x(0) & "/" & x(1) & "/" & CDec(x(2)).ToString("0")).ToArray)
        ' Closing renews nothing, so renewal_id stays 0.
        Assert.Equal(0L, CLng(fd("renewal_id")))
        Dim w = Brivaria.My.MyProject.Forms.bank_withdraw
        Dim d = w.gvwithdrw.Rows.Cast(Of DataGridViewRow).First(Function(x) CLng(x.Cells("tid").Value) = CLng(fd("encashed_id"))).Index
        ' Clicking the encashment row in gvwithdrw undoes the closing: encashed_id back to 0, the
        ' interest transaction marked 91 and the deposit listed in grid_fd again.
        ClickRow(w, "gvwithdrw_CellClick", w.gvwithdrw, d)
        Assert.Equal(0L, CLng(Rows("select encashed_id from bank_fd where t_id=" & tid)(0)(0)))
        Assert.Equal(91, CInt(Rows("select t_status from t_master where t_id=" & fd("interest_id"))(0)(0)))
        Assert.Contains(w.grid_fd.Rows.Cast(Of DataGridViewRow), Function(x) CLng(x.Cells("t_id").Value) = tid)
        w.Close()
    End Sub

    <Fact>
    Public Sub RenewsAFixedDepositWithoutInterestPayingTheInterestOut()
        Dim bank = NewEntity("Kerala Gramin ", 2)
        Dim tid = Deposit(bank, "10000", "FDP" & tag)
        Dim r = OpenFd(bank, tid, "btn_renew")
        ' btn_renew carries only the principal into the new deposit.
        Assert.Equal("10000", r.txt_amt.Text)
        r.rd_cash.Checked = True
        r.txt_fd_no.Text = "FDM" & tag
        r.txt_int_rate.Text = "7"
        r.btn_save.PerformClick()
        Dim fd = Rows("select interest_id, renewal_id from bank_fd where t_id=" & tid)(0)
        ' The net interest of 720 is paid out in cash instead.
        Assert.Equal(1, Rows("select * from t_details where t_id=" & fd("interest_id") & " and a_code='101001' and debit=1 and amount=720").Rows.Count)
        ' The new account's deposit is the transaction recorded as renewal_id and holds 10000.
        Assert.Equal(10000D, CDec(Rows("select amt from bank_fd where ac_no='FDM" & tag & "' and t_id=" & fd("renewal_id"))(0)(0)))
        Brivaria.My.MyProject.Forms.bank_withdraw.Close()
    End Sub

    <Fact>
    Public Sub RenewsAFixedDepositWithItsNetInterest()
        Dim bank = NewEntity("Union ", 2)
        Dim tid = Deposit(bank, "10000", "FDR" & tag)
        Dim r = OpenFd(bank, tid, "btn_renew_interest")
        r.txt_fd_no.Text = "FDN" & tag
        r.txt_int_rate.Text = "7.5"
        r.dt_fd_renew.Value = Today.AddYears(2)
        r.btn_save.PerformClick()
        Dim renewal As Long = Rows("select renewal_id from bank_fd where t_id=" & tid)(0)(0)
        Dim nfd = Rows("select t_id, amt, interest, maturity from bank_fd where ac_no='FDN" & tag & "'")(0)
        ' btn_renew_interest carries the net interest in: 10000 + 720 = 10720.
        Assert.Equal(10720D, CDec(nfd("amt")))
        Assert.Equal(7.5, CDbl(nfd("interest")))
        Assert.Equal(Today.AddYears(2), CDate(nfd("maturity")))
        ' The new deposit's own t_id is the renewal_id stored on the old one.
        Assert.Equal(renewal, CLng(nfd("t_id")))
        Brivaria.My.MyProject.Forms.bank_withdraw.Close()
    End Sub

    ''' <summary>A credit purchase of 1000 from a new supplier, as Purchase saves it; returns the supplier.</summary>
    Private Function CreditBill(ByRef bill As Long, Optional ByVal name As String = "Supplier ") As Integer
        Dim sup = NewEntity(name, 7)
        ' A 1000 credit purchase: 620001 debited and 201001 credited under the supplier's id; the
        ' t_id StockPurcahseSave returns goes back through the ByRef bill.
        Dim p As New class_trans With {.t_type = 20, .t_date = Today, .description = "bill " & tag, .pay_mod = 7, .pay_ref = "NA"}
        p.arrayTrans.Rows.Add("620001", "0", 1000, 1)
        p.arrayTrans.Rows.Add("201001", CStr(sup), 1000, 0)
        bill = p.StockPurcahseSave(sup, name & tag, "INV" & tag)
        Assert.True(bill > 0)
        Return sup
    End Function

    <Fact>
    Public Sub PaysASupplierBillOnlineViewsAndDeletesIt()
        Dim bill As Long
        Dim sup = CreditBill(bill)
        Dim bank = NewEntity("Bank of Baroda ", 2)
        Dim f = BillPayment()
        f.cmb_payee.SelectedValue = CStr(sup)
        ' Choosing the supplier fills the total due, the new bill's whole 1000.
        Assert.Equal("1000", f.Texttotal.Text)
        ' A part payment of 400, typed in both the bill's balance cell and Texttotal so they
        ' agree.
        f.grid_billpay.Rows(0).Cells("balance").Value = 400
        f.Texttotal.Text = "400"
        f.rbonline.Checked = True
        f.cbexpbank.SelectedValue = CStr(bank)
        ' A fixed prefix plus the digits of tag after the tenth, so the reference changes each
        ' run.
        f.check_ref_no.Text = "555" & tag.Substring(10)
        f.txtdescri.Text = "part payment"
        f.btn_save_billpay.PerformClick()
        ' repayment_trans ties the payment to the bill; its voucher gives the pay mode, 5 for
        ' online.
        Dim pay = Rows("select rt.t_id, v.pay_mode, v.payee_name from repayment_trans rt inner join voucher_details v on v.t_id=rt.t_id where rt.bill_id=" & bill & " and rt.amount=400")(0)
        Assert.Equal(5, CInt(pay("pay_mode")))
        ' Supplier account 201001 debited and bank account 102001 credited, both 400.
        Assert.Equal(2, Rows("select * from t_details where t_id=" & pay("t_id") & " and amount=400 and ((a_code='201001' and debit=1 and sub_code='" & sup & "') or (a_code='102001' and debit=0 and sub_code='" & bank & "'))").Rows.Count)
        ' The due row still holds the bill's 1000 as amount, so 1000 − 400 = 600 remains.
        Assert.Equal(600D, CDec(New class_trans().GetCreditersBillDue(sup).Select("t_id=" & bill)(0)("amount")) - 400D)
        LoadPayment(f, CLng(pay("t_id")))
        ' Loaded back the payment shows online; btn_del then marks it 91.
        Assert.True(f.rbonline.Checked)
        f.btn_del.PerformClick()
        Assert.Equal(91, CInt(Rows("select t_status from t_master where t_id=" & pay("t_id"))(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub EditsABillPaymentToANewAmountUnderItsVoucher()
        Dim bill As Long
        Dim sup = CreditBill(bill)
        TestSession.Shown.Clear()
        Dim f = BillPayment()
        ' With no payment loaded, Edit is refused.
        f.btn_edit.PerformClick()
        Assert.Contains("Nothing to Edit", TestSession.Shown)
        PayCash(f, sup, 600)
        Dim old = Rows("select rt.t_id, voucher_no from repayment_trans rt inner join voucher_details v on v.t_id=rt.t_id where bill_id=" & bill)(0)
        LoadPayment(f, CLng(old("t_id")))
        Assert.Equal("600", f.Texttotal.Text)
        f.grid_billpay.Rows(0).Cells("balance").Value = 800
        f.Texttotal.Text = "800"
        ' Editing to 800 marks the old payment 21 and links a new one through trans_edit_ref,
        ' keeping the old voucher number.
        f.btn_edit.PerformClick()
        Assert.Equal(21, CInt(Rows("select t_status from t_master where t_id=" & old("t_id"))(0)(0)))
        Dim edited = Rows("select rt.t_id, rt.amount, voucher_no from trans_edit_ref r inner join repayment_trans rt on rt.t_id=r.new_tid inner join voucher_details v on v.t_id=rt.t_id where old_tid=" & old("t_id"))(0)
        Assert.Equal(800D, CDec(edited("amount")))
        Assert.Equal(CInt(old("voucher_no")), CInt(edited("voucher_no")))
        Assert.Contains(f.gridbill.Rows.Cast(Of DataGridViewRow), Function(x) CLng(x.Cells("tid").Value) = CLng(edited("t_id")) AndAlso CDec(x.Cells("amt").Value) = 800D)
        ' Index 0 first makes choosing the supplier again a real change of selection; its bill
        ' then shows 1000 − 800 = 200 left to pay.
        f.cmb_payee.SelectedIndex = 0
        f.cmb_payee.SelectedValue = CStr(sup)
        Assert.Equal(200D, CDec(f.grid_billpay.Rows.Cast(Of DataGridViewRow).Single(Function(x) CLng(x.Cells("t_id").Value) = bill).Cells("balance_topay").Value))
        f.Close()
    End Sub

    <Fact>
    Public Sub LoadsAPaidUpSuppliersPaymentWithItsPayeeAndOffersTheBillAgainOnceThePaymentIsDeleted()
        Dim bill, other As Long
        ' Two suppliers with 1000 bills each, so switching payee between them can be checked.
        Dim sup = CreditBill(bill), sup2 = CreditBill(other, "Supplier two ")
        ' True when the payee combo lists sup; the cast throws if its items are not
        ' KeyValuePair(Of String, String).
        Dim payees = Function(form As Bill_payment) form.cmb_payee.Items.Cast(Of KeyValuePair(Of String, String)).Any(Function(x) x.Key = CStr(sup))
        Dim f = BillPayment()
        ' Paying the whole 1000 leaves sup with nothing due.
        PayCash(f, sup, 1000)
        ' Still listed, the paid-up supplier chosen after another shows none of the other's bills.
        f.cmb_payee.SelectedValue = CStr(sup2)
        f.cmb_payee.SelectedValue = CStr(sup)
        Assert.Equal(0, f.grid_billpay.Rows.Count)
        f.Close()
        ' A new screen loads the payment; the payee combo must show sup even with nothing due.
        f = BillPayment()
        LoadPayment(f, CLng(Rows("select t_id from repayment_trans where bill_id=" & bill)(0)(0)))
        Assert.Equal(CStr(sup), CStr(f.cmb_payee.SelectedValue))
        ' Deleting the payment makes the bill due again, so a new screen lists sup among payees.
        f.btn_del.PerformClick()
        f.Close()
        f = BillPayment()
        Assert.True(payees(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub BillPaymentTakesOnlyATotalThatIsTheSumOfThePaidBills()
        Dim bill As Long
        Dim sup = CreditBill(bill)
        TestSession.Shown.Clear()
        Dim f = BillPayment()
        f.cmb_payee.SelectedValue = CStr(sup)
        ' 300 in the bill column against a typed 450 is refused with the mismatch message, writing
        ' no repayment row.
        f.grid_billpay.Rows(0).Cells("balance").Value = 300
        f.Texttotal.Text = "450"
        f.btn_save_billpay.PerformClick()
        Assert.Contains(" Bill total and Total column not matching", TestSession.Shown)
        Assert.Equal(0, Rows("select * from repayment_trans where bill_id=" & bill).Rows.Count)
        ' Matching totals with a fraction are saved, and 300.5 is kept exactly.
        f.grid_billpay.Rows(0).Cells("balance").Value = 300.5
        f.Texttotal.Text = "300.5"
        f.rbcash.Checked = True
        f.btn_save_billpay.PerformClick()
        Assert.Equal(300.5D, CDec(Rows("select amount from repayment_trans where bill_id=" & bill)(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub TransfersCashToAnotherCommitteeAndPrintsTheVoucher()
        Dim f = Fresh(Function() Brivaria.My.MyProject.Forms.fund_transfer, Sub() Brivaria.My.MyProject.Forms.fund_transfer = Nothing)
        f.Show()
        f.rbcash.Checked = True
        f.tb_amt.Text = "3000"
        f.tb_payee.Text = "Festival treasurer " & tag
        f.tb_descri.Text = "festival share"
        ' Transfer In, as the screen opens, saves nothing.
        f.Button1.PerformClick()
        ' The last message shown must ask for Transfer Out.
        Assert.Contains("Select Transfer Out", TestSession.Shown.Last)
        f.rad_transfer_out.Checked = True
        ' The committee code "C2" is saved as to_cmt and as the sub_code of transfer account
        ' 701001.
        f.cmb_committee.SelectedValue = "C2"
        f.Button1.PerformClick()
        Dim v = Rows("select v.t_id, voucher_no, to_cmt from voucher_details v inner join fund_transfer ft on ft.t_id=v.t_id where payee_name='Festival treasurer " & tag & "'")(0)
        Assert.Equal("C2", v("to_cmt"))
        ' 701001 debited under C2 and cash 101001 credited, both 3000.
        Assert.Equal(2, Rows("select * from t_details where t_id=" & v("t_id") & " and amount=3000 and ((a_code='701001' and debit=1 and sub_code='C2') or (a_code='101001' and debit=0))").Rows.Count)
        ' Print raises the PrintDocument's PrintPage event, so the form's printing runs once on
        ' the saved voucher before it closes.
        f.PrintDocument1.Print()
        f.Close()
    End Sub
End Class
