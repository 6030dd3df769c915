' Prints a Receipts and Payments account onto print pages and opens a print preview for the trial
' balance. R_and_P_account_del runs once per page: it fetches the period's opening balances and
' receipt and payment tables, then draws from the rows saved in rptrowcount and bankrowcount.
' Running totals (drtot, crtot), pageCount and mainname live in form-level fields across calls.
' When more than 20 rows are on a page it sets HasMorePages and returns. The final page prints the
' closing cash and per-bank balances, then clears that state for the next print. The trial balance
' button loads rows into the shared out1 table and shows PrintDocument1 in PrintPreviewDialog1.
Imports System.Drawing.Printing

Partial Public Class annual_acc
    Inherits System.Windows.Forms.Form

#Region "R and P account"
    ''' <summary>
    ''' Takes the print-page event args late-bound through e (Graphics, HasMorePages). Each call
    ''' resumes where the previous page stopped, so drtot, crtot, rptrowcount, bankrowcount and
    ''' pageCount must be zero before the first page; only the reset at the end of the last page
    ''' sets them so.
    ''' </summary>
    Private Sub R_and_P_account_del(e As Object)
        Dim acc_Actual As New class_accounts
        Dim obj1 As New class_trans
        Dim opdt As String = ""
        ' With the year combo enabled, the period runs from the selected accounting year's opening
        ' to its end; otherwise the dtfrom and dtto pickers define it. Cash (101001) and bank
        ' (102001) opening balances are read as of the period start with sub-code "0".
        If cmb_monthcal.Enabled = True Then
            cashob = obj1.GetAccBalance("101001", "0", cmb_monthcal.SelectedValue, "ob")
            bankob = obj1.GetAccBalance("102001", "0", cmb_monthcal.SelectedValue, "ob")
            opdt = GetAccountingYearOpening(cmb_monthcal.SelectedValue)
            dt2 = GetAccountingYearEnd(cmb_monthcal.SelectedValue)
        Else
            cashob = obj1.GetAccBalance("101001", "0", Format(dtfrom.Value, "yyyy-MM-dd"), "ob")
            bankob = obj1.GetAccBalance("102001", "0", Format(dtfrom.Value, "yyyy-MM-dd"), "ob")
            ' opdt holds the picker value as a string and is parsed back with CDate below, so it
            ' must round-trip under the current culture.
            opdt = dtfrom.Value
            dt2 = dtto.Value
        End If
        ' Both tables are fetched again on every page, and the saved row indices assume the same
        ' rows in the same order each time.
        out1 = acc_Actual.GetReceiptsWithoutSubcode(CDate(opdt), dt2)
        out2 = acc_Actual.GetPaymentsWithoutSubCode(CDate(opdt), dt2)
        ' bankob becomes a two-decimal formatted value here and is read back later through Val
        ' when totals are built.
        bankob = FormatNumber(bankob, 2)
        Dim dt_int1 As String = ""
        ' If the period end is still in the future, closing balances are taken as of today and the
        ' heading is marked interim. A non-empty dt3 is the flag for that case: a year ending next
        ' March, run today, sets dt3 to today's yyyy-MM-dd.
        If dt2 > Now Then
            dt3 = Format(Now, "yyyy-MM-dd")
            dt_int1 = Format(Now, "dd-MM-yyyy")
        Else
            dt3 = ""
            dt_int1 = ""
        End If

        Dim fntstyle As String
        Dim defHead As String = "AnjaliOldlipi"
        Dim tmarg As Integer = 0
        Dim lmarg As Integer = 20
        Dim cnt As Integer = 1
        Dim obj As New class_entity
        Dim dtl As DataTable
        ' Live entities fetched with 2 supply the bank sub-accounts whose openings are summed on
        ' page 1 and whose closing balances are listed at the foot.
        dtl = obj.GetLiveEntities(2)
        Dim obj2 As New class_trans
        Dim bankops As Double = 0
        Dim totcops As Double = 0
        ' pageCount is printed at the top, and only page 1 gets the opening-balance block.
        pageCount = pageCount + 1
        If pageCount = 1 Then
        End If
        Using gr As System.Drawing.Graphics = e.Graphics
            prnt.WriteString(gr, 350, 10, 150, 30, defHead, 10, "r", "left", pageCount, "black") ' print page count
            prnt.Heading(gr, 40, 20, 700, 30, 15, "Blue", Address())
            prnt.WriteString(gr, 50, 60, 700, 30, defHead, 15, "r", "center", "Receipts And Payments Account ", "black")
            If cmb_monthcal.Enabled = True Then
                If dt3.ToString <> "" Then
                    prnt.WriteString(gr, 50, 100, 700, 30, defHead, 12, "r", "center", "For the year ending   " & Format(GetAccountingYearEnd(cmb_monthcal.SelectedValue), "dd-MM-yyyy") & "  (Interim - upto  " & dt_int1 & " only)", "black")
                Else
                    prnt.WriteString(gr, 50, 100, 700, 30, defHead, 15, "r", "center", "For the year ending   " & Format(GetAccountingYearEnd(cmb_monthcal.SelectedValue), "dd-MM-yyyy"), "black")
                End If
            Else
                prnt.WriteString(gr, 50, 100, 700, 30, defHead, 15, "r", "center", "From   " & Format(dtfrom.Value, "dd-MM-yyyy") & "   To   " & Format(dtto.Value, "dd-MM-yyyy"), "black")
            End If
            ' The page frame is a box from x=20 to 780, down to y=1100. The rule at x=680 splits
            ' subtotals from the grand-total column.
            tmarg = tmarg + 130
            prnt.Drline(gr, lmarg, tmarg, 780, tmarg)
            prnt.Drline(gr, lmarg, 1100, 780, 1100)
            prnt.Drline(gr, lmarg, tmarg, lmarg, 1100)
            prnt.Drline(gr, 780, tmarg, 780, 1100)
            tmarg = tmarg + 10
            prnt.Drline(gr, lmarg + 530, tmarg, lmarg + 530, tmarg + 30)

            prnt.WriteString(gr, lmarg + 10, tmarg, 450, 30, defHead, 10, "r", "center", "Account Heads", "black")
            prnt.Drline(gr, 550, tmarg - 10, 550, tmarg + 30)
            prnt.WriteString(gr, lmarg + 550, tmarg, 100, 30, defHead, 10, "r", "left", "Amount", "black")
            prnt.Drline(gr, 680, tmarg - 10, 680, 1100)


            prnt.WriteString(gr, lmarg + 650, tmarg, 100, 30, defHead, 10, "r", "center", "Amount", "black")
            tmarg = tmarg + 30
            prnt.Drline(gr, lmarg, tmarg, 780, tmarg)
            'Opening Balance Cash and Bank 
            If pageCount = 1 Then
                ' cnt counts rows drawn on this page and restarts at 1 on every call.
                cnt = cnt + 1
                prnt.Drline(gr, lmarg + 200, tmarg, lmarg + 200, tmarg + 30)
                prnt.Drline(gr, lmarg + 530, tmarg, lmarg + 530, tmarg + 30) 'Right Margin Line
                tmarg = tmarg + 10
                prnt.WriteString(gr, lmarg + 10, tmarg, 200, 30, defHead, 12, "b", "left", "Opening Balance", "black")
                prnt.WriteString(gr, lmarg + 200, tmarg, 450, 30, defHead, 10, "r", "left", "Cash", "black")
                prnt.WriteString(gr, lmarg + 550, tmarg, 100, 30, defHead, 10, "r", "right", FormatNumber(cashob, 2), "black") ' Print Cash op balance Amount
                prnt.WriteString(gr, lmarg + 650, tmarg, 100, 30, defHead, 10, "r", "right", "", "black")
                tmarg = tmarg + 20
                prnt.Drline(gr, lmarg + 200, tmarg, 680, tmarg)  'Heading Line
                prnt.Drline(gr, lmarg + 200, tmarg, lmarg + 200, tmarg + 30)
                prnt.Drline(gr, lmarg + 530, tmarg, lmarg + 530, tmarg + 30)  'Right Margin Line
                tmarg = tmarg + 10
                ' Bank opening is shown as the single bankob figure. The loop adds each entity's
                ' opening into totcops, and the Bank line appears only when at least one live
                ' entity exists.
                If dtl.Rows.Count > 0 Then
                    For l As Integer = 0 To dtl.Rows.Count - 1
                        bankops = obj2.GetAccBalance("102001", dtl(l).Item("ent_id"), Format(CDate(opdt), "yyyy-MM-dd"), "ob")
                        totcops = totcops + bankops
                    Next
                    prnt.WriteString(gr, lmarg + 200, tmarg, 450, 30, defHead, 8, "r", "left", "Bank", "black")
                    prnt.WriteString(gr, lmarg + 550, tmarg, 100, 30, defHead, 10, "r", "right", FormatNumber(bankob, -1), "black") ' Print Bank op balance Amount
                    cnt = cnt + 1
                End If
                Dim total_op As Double = 0
                ' For example, cash 1,000.00 plus bank 2,500.00 prints 3,500.00 in the right
                ' column.
                total_op = Val(cashob) + Val(bankob)
                prnt.WriteString(gr, lmarg + 660, tmarg, 100, 30, defHead, 10, "r", "right", FormatNumber(total_op, 2), "black") ' Print total op balance Amount
                cnt = cnt + 1
                tmarg = tmarg + 20
                prnt.Drline(gr, lmarg, tmarg, 680, tmarg) 'Closure Line
                'End Opening Balance.......................
            Else
                tmarg = tmarg + 20
            End If
            tmarg = tmarg + 10
            'Receipt
            For i1 As Object = rptrowcount To out1.Rows.Count - 1
                If i1 = 0 Then
                    prnt.WriteString(gr, lmarg + 10, tmarg, 700, 30, defHead, 15, "b", "center", "Receipts", "black") ' Receipts
                    cnt = cnt + 1
                    tmarg = tmarg + 30
                    prnt.Drline(gr, lmarg, tmarg, 680, tmarg) 'Closure Line
                    prnt.Drline(gr, lmarg + 200, tmarg, lmarg + 200, tmarg + 40) 'Line Under Receipt head
                    tmarg = tmarg + 20
                End If
                prnt.Drline(gr, lmarg + 200, tmarg - 20, lmarg + 200, tmarg + 20) 'Print Margin line
                prnt.Drline(gr, lmarg + 530, tmarg - 20, lmarg + 530, tmarg + 20) 'Amount Margin line
                ' Every row adds to drtot, but only positive receipts get a printed line. Zero or
                ' negative rows still count toward the total.
                drtot = drtot + out1(i1).Item("receipt")
                If out1(i1).Item("receipt") > 0 Then
                    ' A group heading prints only when main_name changes. mainname persists across
                    ' pages, so a group that continues onto a new page gets no repeated heading.
                    If mainname <> out1(i1).Item("main_name") Then
                        prnt.Drline(gr, lmarg, tmarg - 20, 300, tmarg - 20)  'Heading Line
                        prnt.WriteString(gr, lmarg + 10, tmarg, 450, 30, defHead, 12, "b", "left", out1(i1).Item("main_name"), "black")
                    End If
                    mainname = out1(i1).Item("main_name")
                    prnt.WriteString(gr, lmarg + 200, tmarg, 450, 30, defHead, 10, "r", "left", out1(i1).Item("acc_name"), "black")
                    prnt.WriteString(gr, lmarg + 550, tmarg, 100, 30, defHead, 10, "r", "right", FormatNumber(out1(i1).Item("receipt"), 2), "black") ' Print Amount
                    tmarg = tmarg + 20
                    prnt.Drline(gr, lmarg + 200, tmarg, 680, tmarg)
                End If
                ' The last receipt row carries the receipts total in the right column.
                If i1 = out1.Rows.Count - 1 Then
                    prnt.WriteString(gr, lmarg + 610, tmarg - 20, 150, 30, defHead, 10, "r", "right", FormatNumber(drtot, 2), "black") ' Receipt Total Amount
                    prnt.Drline(gr, lmarg, tmarg, 780, tmarg)  'Heading Line
                Else
                    prnt.WriteString(gr, lmarg + 650, tmarg, 100, 30, defHead, 10, "r", "right", "", "black") ' Receipt Total Amount
                End If
                Dim tot_inc As Double = 0
                tot_inc = CDbl(drtot)
                ' Saved before the page-break check so the next page starts at the following row.
                rptrowcount = i1 + 1
                tmarg = tmarg + 20
                If i1 = out1.Rows.Count - 1 Then
                    prnt.WriteString(gr, lmarg, tmarg, 100, 30, defHead, 10, "r", "center", "", "black")
                    prnt.WriteString(gr, lmarg + 10, tmarg, 450, 30, defHead, 12, "b", "left", "TOTAL ", "black")
                    prnt.WriteString(gr, lmarg + 550, tmarg, 100, 30, defHead, 10, "r", "right", "", "black") ' Print Amount
                    ' Receipts-side grand total is opening cash plus opening bank plus all
                    ' receipts, e.g. 3,500 + 12,000 = 15,500.
                    prnt.WriteString(gr, lmarg + 590, tmarg, 170, 30, defHead, 10, "r", "right", FormatNumber(Val(cashob) + Val(bankob) + drtot, 2), "black") ' Print Amount
                    tmarg = tmarg + 20
                    prnt.Drline(gr, lmarg, tmarg, 680, tmarg)  'Heading Line
                End If

                ' After more than 20 rows the page ends. Returning leaves the indices and totals
                ' for the next call.
                If cnt > 20 Then
                    e.HasMorePages = True
                    Return
                Else
                    cnt = cnt + 1
                End If
            Next
            'End Receipts Einner Loop....
            'payments strt here 
            tmarg = tmarg - 10
            ' Cleared on every call, so the first payment row drawn on each page prints its group
            ' name, even when it matches the previous row.
            mainname = ""
            ' Resumes at bankrowcount, and the Payments heading appears only with row 0. Unlike
            ' receipts, every payment row is printed whatever its amount.
            For i As Object = bankrowcount To out2.Rows.Count - 1
                If i = 0 Then
                    cnt = cnt + 1
                    tmarg = tmarg + 20
                    prnt.WriteString(gr, lmarg + 10, tmarg, 700, 30, defHead, 14, "b", "center", "Payments", "black")
                    tmarg = tmarg + 20
                    cnt = cnt + 1
                    prnt.Drline(gr, lmarg, tmarg, 680, tmarg)  'Heading Line
                    tmarg = tmarg + 20
                End If

                crtot = crtot + out2(i).Item("payment")
                prnt.Drline(gr, lmarg + 200, tmarg - 20, lmarg + 200, tmarg + 20) 'Margin line
                prnt.Drline(gr, lmarg + 530, tmarg - 20, lmarg + 530, tmarg + 20) 'Margin line
                If out2(i).Item("main_name") <> mainname Then
                    prnt.Drline(gr, lmarg, tmarg - 20, 300, tmarg - 20)  'Heading Line
                    prnt.WriteString(gr, lmarg + 10, tmarg, 200, 60, defHead, 12, "b", "left", out2(i).Item("main_name"), "black")
                End If
                mainname = out2(i).Item("main_name")
                prnt.WriteString(gr, lmarg + 200, tmarg, 450, 30, defHead, 10, "r", "left", out2(i).Item("acc_name"), "black")
                prnt.WriteString(gr, lmarg + 550, tmarg, 100, 30, defHead, 10, "r", "right", FormatNumber(out2(i).Item("payment"), 2), "black") ' Print Amount

                ' The last payment row shows the payments total beside it.
                If i = out2.Rows.Count - 1 Then
                    prnt.WriteString(gr, lmarg + 610, tmarg, 150, 30, defHead, 10, "r", "right", FormatNumber(crtot, 2), "black") ' Print Amount
                Else
                    prnt.WriteString(gr, lmarg + 650, tmarg, 100, 30, defHead, 10, "r", "right", "", "black") ' Print Amount
                End If
                tmarg = tmarg + 20
                If i = out2.Rows.Count - 1 Then
                    prnt.Drline(gr, lmarg, tmarg, 780, tmarg)  'Heading Line
                Else
                    prnt.Drline(gr, lmarg + 200, tmarg, 680, tmarg)  'Heading Line
                End If

                Dim tot_pay As Double = 0
                bankrowcount = i + 1
                cnt = cnt + 1
                tmarg = tmarg + 20
                ' Closing balance is opening cash plus opening bank plus receipts minus payments,
                ' e.g. 15,500 − 9,000 = 6,500.
                If i = out2.Rows.Count - 1 Then
                    tmarg = tmarg - 10
                    prnt.WriteString(gr, lmarg + 100, tmarg, 450, 30, defHead, 10, "b", "left", "CLOSING BALANCE ", "black")
                    prnt.WriteString(gr, lmarg + 550, tmarg, 100, 30, defHead, 10, "r", "right", "", "black") ' Print Amount
                    prnt.WriteString(gr, lmarg + 590, tmarg, 170, 30, defHead, 10, "b", "right", FormatNumber(Val(cashob) + Val(bankob) + drtot - crtot, 2), "black") ' Print Amount
                    tmarg = tmarg + 20
                    prnt.Drline(gr, lmarg, tmarg, 780, tmarg)  'Heading Line
                    cnt = cnt + 1
                End If
                'payment end
                If cnt > 20 Then
                    e.HasMorePages = True
                    Return
                End If
            Next
            tmarg = tmarg + 30
            Dim balance1, totcb As Double
            totcb = 0
            ' The balance breakdown is reached only once both loops have run out of rows. Cash in
            ' hand is taken at today (dt3) for an interim report, else at the period end.
            prnt.WriteString(gr, lmarg + 100, tmarg, 450, 30, defHead, 8, "b", "left", "Cash In hand", "black")
            If dt3 <> "" Then
                balance1 = obj2.GetAccBalance("101001", 0, dt3, "cb")
            Else
                balance1 = obj2.GetAccBalance("101001", 0, Format(dt2, "yyyy-MM-dd"), "cb")

            End If
            prnt.WriteString(gr, lmarg + 550, tmarg, 100, 30, defHead, 8, "b", "right", FormatNumber(balance1, 2), "black")
            totcb = totcb + balance1
            tmarg = tmarg + 20
            ' If the page breaks here, the next call finds both loops exhausted and draws the cash
            ' line again on the new page before listing banks.
            If cnt > 20 Then
                e.HasMorePages = True
                Return
            End If
            ' lists Bank in Addition
            If dtl.Rows.Count > 0 Then
                ' Each live entity's bank balance is read as of the same date as cash and summed
                ' with cash into totcb, printed under the rule below.
                For k As Integer = 0 To dtl.Rows.Count - 1
                    prnt.WriteString(gr, lmarg + 100, tmarg, 450, 30, defHead, 8, "b", "left", dtl(k).Item("ent_name"), "black")
                    If dt3 <> "" Then
                        balance1 = obj2.GetAccBalance("102001", dtl(k).Item("ent_id"), dt3, "cb")
                    Else
                        balance1 = obj2.GetAccBalance("102001", dtl(k).Item("ent_id"), Format(dt2, "yyyy-MM-dd"), "cb")

                    End If
                    totcb = totcb + balance1
                    prnt.WriteString(gr, lmarg + 550, tmarg, 100, 30, defHead, 8, "b", "right", FormatNumber(balance1, 2), "black")
                    tmarg = tmarg + 20

                Next
            End If

            prnt.Drline(gr, 600, tmarg, 680, tmarg)
            tmarg = tmarg + 10
            prnt.WriteString(gr, lmarg + 550, tmarg, 100, 30, defHead, 8, "b", "right", FormatNumber(totcb, 2), "black")
            tmarg = tmarg + 20
            prnt.Drline(gr, lmarg, tmarg, 780, tmarg)
            ' Clears all cross-page state so a later print or preview starts at page 1 with zero
            ' totals.
            drtot = 0
            crtot = 0
            rptrowcount = 0
            bankrowcount = 0
            pageCount = 0
            mainname = ""
            cnt = 0

            ' Marks this as the last page, then draws the footer below the balance list.
            e.HasMorePages = False
            tmarg = tmarg + 10
            prnt.Footer(gr, 20, tmarg)
        End Using

    End Sub
#End Region

#Region "Trial  Balance  account"

    ''' <summary>
    ''' The trial balance works only in date-range mode. With the year combo enabled, the user is
    ''' told to switch and nothing is loaded.
    ''' </summary>
    Private Sub btn_trial_balance_Click(sender As Object, e As EventArgs) Handles btn_trial_balance.Click
        rpt = "t_b"
        If cmb_monthcal.Enabled = True Then
            MsgBox("Select Datewise And proceed")
            Exit Sub
        End If
        dt1 = dtfrom.Value
        dt2 = dtto.Value
        Dim acc_ As New class_accounts
        ' out1 is shared with the Receipts and Payments printing. It now holds trial balance rows,
        ' and rpt records "t_b" as the report kind.
        out1 = acc_.GetTB(dt1, dt2)
        Dim P As New PrintDocument
        Dim ps As New System.Drawing.Printing.PaperSize

        ' Sets A4 portrait with a zero top margin. ShowDialog then renders pages through
        ' PrintDocument1's page events.
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0 'initially set 0
            .DefaultPageSettings.Landscape = False
        End With
        PrintPreviewDialog1.ShowDialog()
    End Sub


#End Region

End Class
