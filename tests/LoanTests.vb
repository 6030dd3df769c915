Imports System.Reflection

''' <summary>
''' The Loan screen: a loan (t_type 57) with its receipt, a repayment (t_type 58) with its voucher
''' and cheque, the list of loans, and the cancellation of a loan receipt through delete.
''' </summary>
<Collection("Brivaria")>
Public Class LoanTests
    ''' <summary>
    ''' Each test gets its own instance and so its own tag. This keeps entity names and descriptions
    ''' unique across runs, so the name lookups below match only this test's rows.
    ''' </summary>
    Private ReadOnly tag As String = CStr(Now.Ticks)
    Private ReadOnly lender As Integer
    Private ReadOnly bank As Integer
    Private ReadOnly f As Loan

    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
        lender = NewEntity("Lender ", 3)
        bank = NewEntity("Loan bank ", 2)
        ' Setting the My.Forms property to Nothing disposes the default instance, so the next read
        ' creates a new Loan form.
        Brivaria.My.MyProject.Forms.Loan = Nothing
        f = Brivaria.My.MyProject.Forms.Loan
        f.Show()
    End Sub

    ''' <summary>
    ''' SaveEntities' return value is used as the entity id, both as the combo value and as
    ''' t_details.sub_code.
    ''' </summary>
    Private Function NewEntity(ByVal name As String, ByVal type As Integer) As Integer
        Dim ce As New class_entity With {.ent_name = name & tag, .mob = "9400000000", .address = "Temple road", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = type, .dm_date = Now, .dm_type = 10001, .dm_status = 11}
        Return ce.SaveEntities()
    End Function

    ''' <summary>
    ''' repay chooses between rbrepay and rbloan. The bank option is always taken, so ref is stored
    ''' as pay_ref or as the cheque number.
    ''' </summary>
    Private Sub Enter(ByVal repay As Boolean, ByVal amount As String, ByVal ref As String)
        f.Button2.PerformClick()
        f.rbrepay.Checked = repay
        f.rbloan.Checked = Not repay
        f.cmb_ent.SelectedValue = CStr(lender)
        f.txt_amt.Text = amount
        f.txt_descri.Text = "loan " & tag
        f.rbbank.Checked = True
        f.cbbank.SelectedValue = CStr(bank)
        f.txt_ref.Text = ref
        f.btn_save.PerformClick()
    End Sub

    ''' <summary>
    ''' The grid is read after Button4. The function returns Nothing when no row has the lender's
    ''' name, since ?. yields Nothing for a missing row.
    ''' </summary>
    Private Function LoanRow() As Integer?
        f.Button4.PerformClick()
        Return f.grid_loan.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(x) x.Cells("ent_name").Value = "Lender " & tag)?.Index
    End Function

    <Fact>
    Public Sub GivesALoanWithItsReceiptAndListsIt()
        Enter(False, "50000", "NEFT" & tag)
        Dim tid As Long = oDb.selectdata("select t.t_id from t_master t inner join loan l on l.t_id=t.t_id where t_type=57 and trans_type=57 and l.ent_id=" & lender)(0)(0)
        ' Both sides of 50000 are expected: a debit to 102001 under the bank and a credit to
        ' 202001 under the lender.
        Assert.Equal(2, oDb.selectdata("select * from t_details where t_id=" & tid & " and amount=50000 and ((a_code='102001' and debit=1 and sub_code='" & bank & "') or (a_code='202001' and debit=0 and sub_code='" & lender & "'))").Rows.Count)
        Dim rpt = oDb.selectdata("select r_type, pay_mode, pay_ref from receipt_no where t_id=" & tid)(0)
        Assert.Equal("C1-C", rpt("r_type"))
        Assert.Equal(2, CInt(rpt("pay_mode")))
        Dim r = LoanRow()
        Assert.Equal("Loan bank " & tag, f.grid_loan.Rows(r).Cells("bank").Value)
        f.grid_loan.CurrentCell = f.grid_loan.Rows(r).Cells("dt")
        ' grid_loan_CellClick is a private handler of the form, so it is invoked directly with the
        ' grid as sender.
        f.GetType.GetMethod("grid_loan_CellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.grid_loan, New DataGridViewCellEventArgs(0, r)})
        Assert.Equal(CStr(tid), f.lbl_tid.Text)
        f.btn_print.PerformClick()
        f.PrintDocument1.Print()
    End Sub

    <Fact>
    Public Sub RecordsARepaymentByChequeWithAVoucher()
        Enter(True, "12000", "654321")
        Dim tid As Long = oDb.selectdata("select t.t_id from t_master t inner join loan l on l.t_id=t.t_id where t_type=58 and trans_type=58 and l.ent_id=" & lender)(0)(0)
        Assert.Equal(2, oDb.selectdata("select * from t_details where t_id=" & tid & " and amount=12000 and ((a_code='202001' and debit=1 and sub_code='" & lender & "') or (a_code='102001' and debit=0 and sub_code='" & bank & "'))").Rows.Count)
        Assert.Equal("Lender " & tag, oDb.selectdata("select payee_name from voucher_details where t_id=" & tid)(0)(0))
        ' The reference "654321" entered on a bank repayment becomes the cheque number for that
        ' bank.
        Assert.Equal(654321L, CLng(oDb.selectdata("select cheque_no from cheque_issued where t_id=" & tid & " and bank_id=" & bank)(0)(0)))
        ' A repayment adds no list row for the lender.
        Assert.Null(LoanRow())
    End Sub

    <Fact>
    Public Sub RefusesALoanWithoutNameAmountOrBank()
        ' Shown is cleared, so Contains looks only at messages from this attempt.
        TestSession.Shown.Clear()
        f.Button2.PerformClick()
        f.rbbank.Checked = True
        f.btn_save.PerformClick()
        ' All three errors arrive in one message, each ending with vbNewLine.
        Assert.Contains("Select Name" & vbNewLine & "Enter Amount" & vbNewLine & "Select Bank" & vbNewLine, TestSession.Shown)
    End Sub

    <Fact>
    Public Sub CancelsALoanReceiptThroughDelete()
        Enter(False, "8000", "")
        Dim r = LoanRow()
        Dim tid As Long = f.grid_loan.Rows(r).Cells("tid").Value
        f.grid_loan.CurrentCell = f.grid_loan.Rows(r).Cells("dt")
        f.GetType.GetMethod("grid_loan_CellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.grid_loan, New DataGridViewCellEventArgs(0, r)})
        f.btn_delete.PerformClick()
        ' DELETE hands the loaded t_id to the delete form.
        Assert.Equal(CStr(tid), Brivaria.My.MyProject.Forms.delete.txt_tid.Text)
        Brivaria.My.MyProject.Forms.delete.txt_reason.Text = "wrong lender " & tag
        Brivaria.My.MyProject.Forms.delete.Button1.PerformClick()
        Assert.Equal(91, CInt(oDb.selectdata("select t_status from t_master where t_id=" & tid)(0)(0)))
        ' Cancelling writes one altered_rpts row for the t_id.
        Assert.Equal(1, oDb.selectdata("select * from altered_rpts where t_id=" & tid).Rows.Count)
        Assert.Null(LoanRow())
        ' The cancelled loan drops from the list, and lbl_tid is emptied.
        Assert.Equal("", f.lbl_tid.Text)
    End Sub
End Class
