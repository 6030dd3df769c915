''' <summary>
''' Loan and its repayments. A loan (t_type 57) brings cash or bank money in against the
''' loans account, with a receipt (series -C); a repayment (t_type 58) pays it back with a
''' voucher, and a cheque issue when paid from a bank. Receipts are cancelled through delete.
''' </summary>
Public Class Loan
    Dim prnt As New printClass
    ''' <summary>Row of the loan being printed, set by PrintReceipt.</summary>
    Dim out As DataTable
    ''' <summary>
    ''' Receipt number of the loan being printed; PrintReceipt takes it from GetReceiptNo and the
    ''' page prints it beside Receipt No.
    ''' </summary>
    Dim rpt As String
    ''' <summary>
    ''' One paper size reused by every print, set to 800 by 600, which in hundredths of an inch is 8
    ''' by 6 inches.
    ''' </summary>
    Dim psz As New Printing.PaperSize

    ''' <summary>
    ''' The grid is filled here, so it first lists the committee's loans between dtfrom and dtto as
    ''' the form opens.
    ''' </summary>
    Private Sub Loan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cg As New class_general
        Dim ce As New class_entity
        cg.fillCombo(cmb_ent, ce.GetLiveFullEntities(), "ent_name", "ent_id", 0)
        cg.fillCombo(cbbank, ce.GetLiveEntities(2), "ent_name", "ent_id", 0)
        fillGrid()
        ' The receipt reaches the printer through a bitmap of the page.
        PrintDocument1.PrintController = New printClass.PagePrintController
    End Sub

    ''' <summary>
    ''' Only visibility follows the radio button; btn_save reads the bank and reference only while
    ''' rbbank is checked.
    ''' </summary>
    Private Sub rbbank_CheckedChanged(sender As Object, e As EventArgs) Handles rbbank.CheckedChanged
        lbl_bank.Visible = rbbank.Checked
        cbbank.Visible = rbbank.Checked
        lbl_ref.Visible = rbbank.Checked
        txt_ref.Visible = rbbank.Checked
    End Sub

    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        ' A filled lbl_tid means a saved loan was loaded from the grid; save only creates new
        ' entries, so the user must clear first.
        If lbl_tid.Text <> "" Then
            MsgBox("Please Click Clear Button and proceed")
            Exit Sub
        End If
        Dim msg As String = ""
        ' All failed checks are gathered into one message; SelectedIndex below 1 rejects both no
        ' selection (-1) and the first item (0).
        If cmb_ent.SelectedIndex < 1 Then msg &= "Select Name" & vbNewLine
        If Val(txt_amt.Text) <= 0 Then msg &= "Enter Amount" & vbNewLine
        If rbbank.Checked AndAlso cbbank.SelectedIndex < 1 Then msg &= "Select Bank" & vbNewLine
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If

        Dim t As New class_trans
        t.t_date = dt_loan.Value
        t.created_at = Now
        t.description = txt_descri.Text
        ' Cash defaults are account 101001 with sub code 0; choosing a bank switches to 102001
        ' with the bank's id as sub code.
        Dim acc As String = "101001", subc As String = "0"
        t.pay_mod = payment_mode.cash
        t.pay_ref = "NA"
        If rbbank.Checked Then
            acc = "102001" : subc = cbbank.SelectedValue
            t.pay_mod = payment_mode.bank
            t.pay_ref = txt_ref.Text
            t.bank_id = cbbank.SelectedValue
            ' Val reads only leading digits, so a reference of 123A gives cheque number 123 and a
            ' non-numeric one gives 0.
            t.cheque_no = Val(txt_ref.Text)
        End If
        Dim ntid As Long
        If rbloan.Checked Then
            t.t_type = ttype.Loan
            ' Each row is account, sub code, amount and flag; a loan flags the cash or bank row 1
            ' and the person's 202001 row 0, and a repayment swaps the flags.
            t.arrayTrans.Rows.Add(acc, subc, Val(txt_amt.Text), 1)
            t.arrayTrans.Rows.Add("202001", cmb_ent.SelectedValue, Val(txt_amt.Text), 0)
            ntid = t.LoanSave(cmb_ent.SelectedValue)
        Else
            t.t_type = ttype.LoanRepayment
            t.arrayTrans.Rows.Add("202001", cmb_ent.SelectedValue, Val(txt_amt.Text), 1)
            t.arrayTrans.Rows.Add(acc, subc, Val(txt_amt.Text), 0)
            ntid = t.SaveLoanRepay(cmb_ent.Text, dt_loan.Value, cmb_ent.SelectedValue)
        End If
        ' A returned id of 0 counts as failure; the form keeps its values so the entry can be
        ' retried.
        If ntid = 0 Then
            MsgBox("Error.....")
            Exit Sub
        End If
        ' Only a loan offers a receipt; a repayment, or a declined print, ends with the success
        ' message instead.
        If rbloan.Checked AndAlso MsgBox("Do you want to print receipt.?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            PrintReceipt(ntid)
        Else
            MsgBox("Success....")
        End If
        clear()
        fillGrid()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        clear()
    End Sub

    Private Sub clear()
        lbl_tid.Text = ""
        txt_amt.Text = ""
        txt_descri.Text = ""
        txt_ref.Text = ""
        ' Math.Min gives 0 normally and -1 for an empty combo, so clearing never sets an index
        ' that does not exist.
        cmb_ent.SelectedIndex = Math.Min(0, cmb_ent.Items.Count - 1)
        rbcash.Checked = True
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        fillGrid()
    End Sub

    Private Sub fillGrid()
        grid_loan.Rows.Clear()
        ' The filter is appended to the GetLoans query: the current committee and t_date between
        ' the two pickers in yyyy-MM-dd, both ends included.
        Dim lt As DataTable = New class_trans().GetLoans(" and t.cmt_id='" & cmt_id & "' and t.t_date between '" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and '" & Format(dtto.Value, "yyyy-MM-dd") & "'")
        For i As Integer = 0 To lt.Rows.Count - 1
            Dim r As Integer = grid_loan.Rows.Add()
            grid_loan.Rows(r).Cells("dt").Value = Format(lt(i)("t_date"), "dd-MM-yyyy")
            grid_loan.Rows(r).Cells("ent_name").Value = lt(i)("loanee")
            grid_loan.Rows(r).Cells("amt").Value = lt(i)("amount")
            grid_loan.Rows(r).Cells("bank").Value = lt(i)("bank")
            grid_loan.Rows(r).Cells("tid").Value = lt(i)("t_id")
        Next
    End Sub

    Private Sub grid_loan_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_loan.CellClick
        If grid_loan.CurrentRow Is Nothing Then Exit Sub
        ' The loan is read again by its t_id, so the entity and description, which the grid does
        ' not show, can be filled.
        Dim lt As DataTable = New class_trans().GetLoans(" and t.t_id=" & grid_loan.CurrentRow.Cells("tid").Value)
        ' Setting lbl_tid puts the form in view mode: save is refused while delete and print use
        ' this id.
        lbl_tid.Text = lt(0)("t_id")
        rbloan.Checked = True
        cmb_ent.SelectedValue = CStr(lt(0)("ent_id"))
        txt_amt.Text = lt(0)("amount")
        txt_descri.Text = lt(0)("description")
        dt_loan.Value = lt(0)("t_date")
    End Sub

    Private Sub btn_delete_Click(sender As Object, e As EventArgs) Handles btn_delete.Click
        If lbl_tid.Text = "" Then
            MsgBox("Please select a transaction to delete")
            Exit Sub
        End If
        If MsgBox("Are you sure to delete this transaction..?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' Nothing is removed here: the delete form gets its heading and the t_id and is shown for
        ' the reason to be entered.
        delete.lblhead.Text = "ഈ രശീത് ഡിലീറ്റ് ചെയ്യണം എന്ന്  താങ്കൾക്ക് " & vbCrLf &
                "തീർച്ചയുണ്ടെങ്കിൽ അതിനുള്ള കാരണം രേഖപ്പെടുത്തുക"
        delete.txt_tid.Text = lbl_tid.Text
        delete.Show()
    End Sub

    Private Sub btn_print_Click(sender As Object, e As EventArgs) Handles btn_print.Click
        If lbl_tid.Text = "" Then
            MsgBox("Nothing to print")
            Exit Sub
        End If
        PrintReceipt(Val(lbl_tid.Text))
    End Sub

    Private Sub PrintReceipt(ByVal tid As Long)
        Dim ct As New class_trans
        ' out and rpt must be set before Print, because Print raises PrintPage, which reads both.
        out = ct.GetLoans(" and t.t_id=" & tid)
        rpt = ct.GetReceiptNo(tid)
        psz.Height = 600
        psz.Width = 800
        PrintDocument1.DefaultPageSettings.PaperSize = psz
        PrintDocument1.DefaultPageSettings.Margins.Top = 0
        PrintDocument1.Print()
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim graph As Graphics = e.Graphics
        Dim fonttype As String = "AnjaliOldlipi"
        Dim vs As Integer = 30, hr As Integer = 30
        Dim pmod As String = " By cash"
        ' pay_mode decides the Mode of receipt line: bank shows the bank name and pay_ref,
        ' anything else keeps By cash.
        If out(0)("pay_mode") = payment_mode.bank Then pmod = "Through bank " & out(0)("bank") & " with ref No. " & out(0)("pay_ref")
        ' vs is the vertical cursor: heading at 30, title at 105, receipt number 135, date 155,
        ' name 185, amount 205, purpose 225, mode 255, signatures 325.
        prnt.Heading(graph, 0, vs, 750, 40, 13, "Blue", "")
        vs += 75
        prnt.WriteString(graph, 0, vs, 700, 30, fonttype, 12, "r", "center", "Loan Receipt", "Blue")
        vs += 30
        prnt.WriteString(graph, 250, vs, 300, 30, fonttype, 10, "r", "right", "Receipt No : " & rpt, "black")
        vs += 20
        prnt.WriteString(graph, 250, vs, 300, 30, fonttype, 10, "r", "right", "Date : " & Format(out(0)("t_date"), "dd-MM-yyyy"), "black")
        vs += 30
        prnt.WriteString(graph, hr, vs, 150, 30, fonttype, 10, "r", "left", "Received from  :", "Blue")
        prnt.WriteString(graph, hr + 100, vs, 500, 30, fonttype, 10, "r", "left", out(0)("loanee"), "black")
        vs += 20
        prnt.WriteString(graph, hr, vs, 150, 30, fonttype, 10, "r", "left", "Amount: ", "Blue")
        prnt.WriteString(graph, hr + 100, vs, 500, 30, fonttype, 10, "r", "left", "Rs ." & out(0)("amount") & "(Rupees " & AmountInWords(out(0)("amount"), Nothing, Nothing) & " only)", "black")
        vs += 20
        prnt.WriteString(graph, hr, vs, 150, 30, fonttype, 10, "r", "left", "On account of: ", "Blue")
        prnt.WriteString(graph, hr + 100, vs, 500, 30, fonttype, 10, "r", "left", "Loan - " & out(0)("description"), "black")
        vs += 30
        prnt.WriteString(graph, hr, vs, 150, 30, fonttype, 10, "r", "left", "Mode of receipt: ", "Blue")
        prnt.WriteString(graph, hr + 100, vs, 600, 30, fonttype, 10, "r", "left", pmod, "black")
        vs += 70
        prnt.WriteString(graph, hr, vs, 150, 30, fonttype, 10, "r", "left", "Secretary", "Blue")
        prnt.WriteString(graph, hr + 300, vs, 300, 30, fonttype, 10, "r", "left", "Treasurer", "Blue")
    End Sub
End Class
