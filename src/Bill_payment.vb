''' <summary>
''' Records payments against a creditor's outstanding bills and lists earlier payments for a chosen
''' date range. On load it fills the payee and bank combos and the history grid; picking a payee
''' loads that payee's unpaid bills into grid_billpay, where amounts typed into the balance column
''' are summed into Texttotal by GetTotal on many grid events. Saving writes a credit row and a
''' debit row for Texttotal, then one bill link per positive balance cell, then a voucher, inside a
''' transaction opened on oDb. Clicking a row in gridbill reloads that payment and fills txt_tid,
''' which EDIT and DELETE require and CLEAR empties.
''' </summary>
Public Class Bill_payment
    Private Sub Bill_payment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim oTrans As New class_trans
        Dim otable As DataTable
        otable = oTrans.GetLiveCreditors
        Dim oGeneral As New class_general
        ' ent_name and sub_code are passed as the display and value columns;
        ' cmb_payee.SelectedValue is later read back as the payee key for GetCreditersBillDue and
        ' for Save's credit row.
        oGeneral.fillCombo(cmb_payee, otable, "ent_name", "sub_code", 0)
        With dt_billpay
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "dd-MM-yyyy"
            .Value = Now
        End With

        Dim oBank As New class_entity
        otable = oBank.GetLiveEntities(2)
        oGeneral.fillCombo(cbexpbank, otable, "ent_name", "ent_id", 0)
        With dtfrom
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "dd-MM-yyyy"
        End With

        With dtto
            .Format = DateTimePickerFormat.Custom
            .CustomFormat = "dd-MM-yyyy"
        End With
        ' dtfrom and dtto are never given a value here, so both keep the picker's default of the
        ' current date and the first listing covers only payments dated today.
        fillgrid()
    End Sub
    Private Sub fillgrid()
        Dim oTrans As New class_trans
        Dim otable As DataTable

        ' The filter keeps only type 23, the same type Save writes, so only payments made through
        ' this form appear. Dates are sent as yyyy-MM-dd whatever the dd-MM-yyyy display, and
        ' between includes both ends, so 01-04 to 30-04 keeps payments on either boundary day.
        otable = oTrans.GetBillPaidDetails(" and t_type=" & 23 & " and t_date between '" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and  '" & Format(dtto.Value, "yyyy-MM-dd") & "'")
        ' Cleared first because fillgrid is rerun by Button1, after a save and after a delete;
        ' without it rows would pile up.
        gridbill.Rows.Clear()
        If Not (otable.Rows.Count = 0) Then
            For i = 0 To otable.Rows.Count - 1
                Dim k = gridbill.Rows.Add
                gridbill.Rows(k).Cells("sl").Value = i + 1
                gridbill.Rows(k).Cells("suplier").Value = otable(i).Item("payee_name")
                ' The voucher column joins the year part and the number with a slash.
                gridbill.Rows(k).Cells("vrno").Value = otable(i).Item("voucher_yr") + "/" + otable(i).Item("voucher_no").ToString
                gridbill.Rows(k).Cells("amt").Value = otable(i).Item("amount")
                ' The hidden tid cell is the key gridbill_CellClick uses to reload this payment.
                gridbill.Rows(k).Cells("tid").Value = otable(i).Item("t_id")
            Next
        End If

    End Sub
    Private Sub cmb_payee_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_payee.SelectedIndexChanged

    End Sub

    Private Sub cmb_payee_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_payee.SelectedValueChanged
        ' The entry at position 0 is not treated as a payee, so choosing it leaves the bill grid
        ' as it was.
        If Not cmb_payee.SelectedIndex = 0 Then
            Dim oTrans As New class_trans
            Dim otable As DataTable
            otable = oTrans.GetCreditersBillDue(cmb_payee.SelectedValue)
            grid_billpay.Rows.Clear()
            If Not otable.Rows.Count = 0 Then
                Dim total As Integer = 0.0
                For i = 0 To otable.Rows.Count - 1
                    Dim k = grid_billpay.Rows.Add
                    grid_billpay.Rows(k).Cells("t_id").Value = otable(i).Item("t_id")
                    grid_billpay.Rows(k).Cells("bill_no").Value = otable(i).Item("bill_no")
                    grid_billpay.Rows(k).Cells("bill_amt").Value = otable(i).Item("amount")
                    grid_billpay.Rows(k).Cells("bill_date").Value = otable(i).Item("t_date")
                    grid_billpay.Rows(k).Cells("paid_amt").Value = otable(i).Item("amt")
                    ' Remaining due is the bill amount minus what has already been paid against
                    ' it, e.g. a 5000 bill with 2000 paid shows 3000.
                    grid_billpay.Rows(k).Cells("balance_topay").Value = (otable(i).Item("amount")) - (otable(i).Item("amt"))
                    Dim balance = (otable(i).Item("amount")) - (otable(i).Item("amt"))
                    ' Texttotal ends up as the sum of all remaining dues for the payee, not of the
                    ' amounts being paid now.
                    total = total + (balance)
                    Texttotal.Text = total.ToString
                Next
            End If
        End If
    End Sub

    Private Sub FillGridForEdit(tid)

    End Sub

    Private Sub Texttotal_TextChanged(sender As Object, e As EventArgs) Handles Texttotal.TextChanged

    End Sub

    Private Sub grid_billpay_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_billpay.CellContentClick

    End Sub


    Private Sub grid_billpay_KeyUp(sender As Object, e As KeyEventArgs) Handles grid_billpay.KeyUp
        GetTotal()
    End Sub

    Private Sub grid_billpay_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grid_billpay.CellValueChanged

    End Sub
    ''' <summary>
    ''' Sums only the positive values in the balance column, the amount being paid now against each
    ''' bill; e.g. balances 1000, 0 and 2500 give 3500. Many key, leave and text events on the grid
    ''' call it so Texttotal follows each edit.
    ''' </summary>
    Private Sub GetTotal()
        If Not grid_billpay.Rows.Count = 0 Then
            Dim total As Double = 0.0
            For i = 0 To grid_billpay.Rows.Count - 1
                If grid_billpay.Rows(i).Cells("balance").Value > 0 Then
                    total += (grid_billpay.Rows(i).Cells("balance").Value)
                End If
            Next
            Texttotal.Text = total
        End If
    End Sub

    Private Sub grid_billpay_KeyPress(sender As Object, e As KeyPressEventArgs) Handles grid_billpay.KeyPress
        GetTotal()
    End Sub

    Private Sub grid_billpay_KeyDown(sender As Object, e As KeyEventArgs) Handles grid_billpay.KeyDown
        GetTotal()
    End Sub

    Private Sub grid_billpay_TextChanged(sender As Object, e As EventArgs) Handles grid_billpay.TextChanged
        GetTotal()
    End Sub

    Private Sub grid_billpay_CellStateChanged(sender As Object, e As DataGridViewCellStateChangedEventArgs) Handles grid_billpay.CellStateChanged

    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles dt_billpay.ValueChanged

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub rbonline_CheckedChanged(sender As Object, e As EventArgs) Handles rbonline.CheckedChanged
        Call pay_ref_display()
    End Sub

    Private Sub rbcheck_CheckedChanged(sender As Object, e As EventArgs) Handles rbcheck.CheckedChanged
        Call pay_ref_display()
    End Sub

    Private Sub rbcash_CheckedChanged(sender As Object, e As EventArgs) Handles rbcash.CheckedChanged
        Call pay_ref_display()
    End Sub
    ''' <summary>
    ''' Online and cheque both show the reference box and bank combo and differ only in the label
    ''' text; cash, or no mode, hides them.
    ''' </summary>
    Private Sub pay_ref_display()
        If rbonline.Checked = True Then
            pay_label.Visible = True
            pay_label.Enabled = True
            check_ref_no.Visible = True
            check_ref_no.Enabled = True
            pay_label.Text = "റഫറൻസ് നമ്പർ "
            cbexpbank.Visible = True
            cbexpbank.Enabled = True

            check_ref_no.Visible = True
            lblbank.Visible = True
        ElseIf rbcheck.Checked = True Then
            pay_label.Visible = True
            pay_label.Enabled = True
            pay_label.Text = "ചെക്ക് നമ്പർ"
            check_ref_no.Visible = True
            check_ref_no.Enabled = True
            cbexpbank.Visible = True
            cbexpbank.Enabled = True
            lblbank.Visible = True
        Else
            pay_label.Visible = False
            check_ref_no.Visible = False
            check_ref_no.Enabled = False
            cbexpbank.Visible = False
            cbexpbank.Enabled = False
            lblbank.Visible = False
        End If
    End Sub

    Private Sub grid_billpay_Leave(sender As Object, e As EventArgs) Handles grid_billpay.Leave
        GetTotal()
    End Sub

    Private Sub grid_billpay_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles grid_billpay.CellPainting

    End Sub

    Private Sub grid_billpay_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles grid_billpay.CellLeave
        GetTotal()
    End Sub

    Private Sub grid_billpay_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles grid_billpay.RowLeave
        GetTotal()
    End Sub

    ''' <summary>
    ''' Unlike GetTotal this adds every balance cell, negatives included, and compares with
    ''' Texttotal through Val; e.g. balances 1000 and -200 sum to 800 while GetTotal shows 1000, so
    ''' the save is refused. An empty string means the totals agree.
    ''' </summary>
    Private Function validateAmount() As String
        Dim sum As Double = 0
        For i = 0 To grid_billpay.Rows.Count - 1
            sum += grid_billpay.Rows(i).Cells("balance").Value
        Next
        If Val(sum) <> Val(Texttotal.Text) Then
            msg = " Bill total and Total column not matching"
        Else
            msg = ""
        End If
        Return msg
    End Function

    Private Sub btn_save_billpay_Click(sender As Object, e As EventArgs) Handles btn_save_billpay.Click
        ' A filled txt_tid means a past payment was loaded from gridbill. SAVE would record a second
        ' one, so CLEAR must empty txt_tid first; only EDIT comes here with it, to replace it.
        If Not txt_tid.Text = "" AndAlso sender IsNot btn_edit Then
            MsgBox("Please click CLEAR button and try again")
            Exit Sub
        End If
        ' Checks run in order: amounts, then a payment mode; Save is reached only if both pass.
        Dim errmsg As String = validateAmount()
        If Not errmsg = "" Then
            MsgBox(errmsg)
            Exit Sub
        End If
        If rbcash.Checked = False AndAlso rbcheck.Checked = False AndAlso rbonline.Checked = False Then
            MsgBox("Please Select a Payment Methos")
            Exit Sub
        End If
        ' Save returns 0 on any failure, otherwise the value from SaveVoucher.
        Dim t_id = Save()
        If t_id = 0 Then
            MsgBox("Error.......")
            Exit Sub
        Else
            MsgBox("Success.....")
        End If
        ' clear runs before fillgrid, so the entry area is emptied and the list refreshed; the new
        ' payment shows only if its date lies in the dtfrom to dtto range.
        Call clear()
        Call fillgrid()
    End Sub

    Private Function Save() As Long
        Dim oTrans As New class_trans
        Dim debit_acc As String = ""
        Dim debit_sub_code As String = ""
        Dim credit_acc As String = ""
        Dim debit_sub_member As String = ""
        Dim pay_mode As String = ""

        ' Cash payments keep "NA" as the reference; online and cheque take it from check_ref_no.
        Dim pay_ref As String = "NA"
        ' Cash debits account 101001 with sub code "0"; online and cheque debit 102001 with the
        ' chosen bank as sub code and also set bank_id, differing only in pay_mode.
        If rbcash.Checked = True Then
            debit_acc = "101001"
            debit_sub_code = "0"
            pay_mode = 1
            debit_sub_member = cmb_payee.Text
        ElseIf rbonline.Checked Then
            debit_acc = "102001"
            debit_sub_code = cbexpbank.SelectedValue
            pay_mode = 5
            debit_sub_member = cmb_payee.Text
            pay_ref = check_ref_no.Text
            oTrans.bank_id = cbexpbank.SelectedValue
        ElseIf rbcheck.Checked Then
            debit_acc = "102001"
            debit_sub_code = cbexpbank.SelectedValue
            pay_mode = 4
            debit_sub_member = cmb_payee.Text
            pay_ref = check_ref_no.Text
            oTrans.bank_id = cbexpbank.SelectedValue
        End If
        ' The credit side is the same account for every mode, with the payee's combo value as sub
        ' code.
        credit_acc = "201001"
        Dim credit_sub_code As Object = cmb_payee.SelectedValue
        Dim credit_sub_member As String = cmb_payee.Text
        oTrans.t_date = Format(dt_billpay.Value, "yyyy-MM-dd")
        oTrans.t_type = 23
        oTrans.description = txtdescri.Text
        ' Both rows carry the same amount, Val(Texttotal.Text), so the entry balances; the last
        ' column is 1 for the credit row and 0 for the debit row. E.g. Texttotal "3500" puts 3500
        ' on each.
        oTrans.arrayTrans.Rows.Add(credit_acc, credit_sub_code, Val(Texttotal.Text), 1)
        oTrans.arrayTrans.Rows.Add(debit_acc, debit_sub_code, Val(Texttotal.Text), 0)

        oTrans.pay_ref = pay_ref
        oTrans.pay_mod = pay_mode
        ' On EDIT the loaded payment goes to status 21 and the new one keeps its voucher number.
        oTrans.old_tid = Val(txt_tid.Text)

        ' The transaction is opened before TransSave so that a failed TransSave or BillPaySave
        ' rolls back the rows already written.
        oDb.transbegin()
        If Not oTrans.TransSave() Then
            oDb.transrollback()
            Return 0
        Else
            ' The id assigned by TransSave links each paid bill to this payment.
            Dim t_id = oTrans.t_id
            For i = 0 To grid_billpay.Rows.Count - 1
                ' Blank and non-positive cells are skipped, so bills with nothing entered get no
                ' link row.
                If Not IsDBNull(grid_billpay.Rows(i).Cells("balance").Value) Then
                    If grid_billpay.Rows(i).Cells("balance").Value > 0 Then
                        ' A BillPaySave result of 0 abandons the whole payment.
                        If oTrans.BillPaySave(t_id, grid_billpay.Rows(i).Cells("t_id").Value, grid_billpay.Rows(i).Cells("balance").Value) = 0 Then
                            oDb.transrollback()
                            Return 0
                        End If
                    End If
                End If
            Next

            ' t_id is replaced by SaveVoucher's result, which becomes Save's return value that the
            ' caller tests against 0.
            t_id = oTrans.SaveVoucher(cmb_payee.Text, dt_billpay.Value)
            If t_id < 1 Then
                oDb.transrollback()

            End If
            oDb.transcommit()
            Return t_id
        End If
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        fillgrid()
    End Sub

    ''' <summary>
    ''' Rebuilds the entry area from a saved payment: payee, one grid line per bill it paid with the
    ''' paid amount in balance, total, description, mode, bank and reference.
    ''' </summary>
    Private Sub gridbill_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridbill.CellClick
        If gridbill.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Dim tid = gridbill.CurrentRow.Cells("tid").Value

        Dim oTrans As New class_trans
        Dim otable As DataTable
        otable = oTrans.GetLiveCreditors
        Dim oGeneral As New class_general

        ' The header fields are taken from the first detail row, so the payment needs at least one
        ' detail row.
        Dim opaydetails As DataTable = oTrans.GetBillPayDetailsForEdit(tid)
        oGeneral.fillCombo(cmb_payee, otable, "ent_name", "sub_code", opaydetails(0).Item("ent_id"))
        grid_billpay.Rows.Clear()
        ' Filling txt_tid marks the form as holding a saved payment, which blocks SAVE and enables
        ' EDIT and DELETE.
        txt_tid.Text = opaydetails(0).Item("t_id")
        Texttotal.Text = ""
        Dim total = 0.0
        For i = 0 To opaydetails.Rows.Count - 1
            Dim k = grid_billpay.Rows.Add
            grid_billpay.Rows(k).Cells("bill_date").Value = Format(opaydetails(i).Item("bill_date"), "dd-MM-yyyy")
            grid_billpay.Rows(k).Cells("bill_no").Value = opaydetails(i).Item("invoice_no")
            grid_billpay.Rows(k).Cells("bill_amt").Value = opaydetails(i).Item("bill_amount")
            ' The bill's id goes into the t_id column so that an EDIT links the same bills again
            ' in Save.
            grid_billpay.Rows(k).Cells("t_id").Value = opaydetails(i).Item("bill_id")
            grid_billpay.Rows(k).Cells("balance").Value = opaydetails(i).Item("amount")
            total = total + opaydetails(i).Item("amount")
        Next
        Texttotal.Text = total
        txtdescri.Text = opaydetails(0).Item("description")
        If Not IsDBNull(opaydetails(0).Item("pay_mode")) Then
            ' Checking a radio button raises its CheckedChanged handler, so pay_ref_display
            ' adjusts the bank fields to the restored mode. A null mode is shown as cash.
            Select Case opaydetails(0).Item("pay_mode")
                Case global1.payment_mode.cash
                    rbcash.Checked = True
                Case global1.payment_mode.cheque
                    rbcheck.Checked = True
                Case global1.payment_mode.online
                    rbonline.Checked = True
            End Select
        Else
            rbcash.Checked = True

        End If
        ' Bank and reference are restored whenever a mode is stored, cash included.
        If Not IsDBNull(opaydetails(0).Item("pay_mode")) Then
            Dim oEntity As New class_entity
            otable = oEntity.GetLiveEntities(2)
            oGeneral.fillCombo(cbexpbank, otable, "ent_name", "ent_id", opaydetails(0).Item("bank_id"))
            check_ref_no.Text = opaydetails(0).Item("pay_ref")
        End If

    End Sub

    Private Sub gridbill_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridbill.CellContentClick

    End Sub

    Private Sub btn_clear_Click(sender As Object, e As EventArgs) Handles btn_clear.Click
        Call clear()
    End Sub
    ''' <summary>
    ''' Resets the entry fields but leaves the payee, the payment date and the history grid alone;
    ''' setting cash hides the bank fields through pay_ref_display when the mode changes.
    ''' </summary>
    Private Sub clear()
        grid_billpay.Rows.Clear()
        ' Emptying txt_tid is what lets SAVE record a new payment again.
        txt_tid.Text = ""
        txtdescri.Text = ""
        Texttotal.Text = ""
        rbcash.Checked = True
    End Sub

    Private Sub btn_edit_Click(sender As Object, e As EventArgs) Handles btn_edit.Click
        If txt_tid.Text = "" Then
            MsgBox("Nothing to Edit")
            Exit Sub
        End If
        ' Passing btn_edit as sender lets the txt_tid guard in the save handler through, so the
        ' loaded payment is saved with old_tid set.
        btn_save_billpay_Click(btn_edit, e)
    End Sub

    Private Sub btn_del_Click(sender As Object, e As EventArgs) Handles btn_del.Click
        If txt_tid.Text = "" Then
            MsgBox("Nothing to Delete")
            Exit Sub
        End If

        ' Deletion goes ahead only if the user answers Yes.
        If MsgBox(" താങ്കൾ ഈ ട്രാൻസാക്ഷൻ റദ്ദാക്കാൻ പോവുകയാണ്", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim Otrans As New class_trans
        ' On success the entry area is cleared and the list refreshed so the removed payment no
        ' longer shows.
        If Otrans.DeleteBillPayment(Val(txt_tid.Text)) = True Then
            MsgBox("Deleted")
            Call clear()
            Call fillgrid()
        Else
            MsgBox("Error...")
        End If

    End Sub
End Class
