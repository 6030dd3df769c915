' Draws the Receipts and Payments account onto printed pages, one page for each PrintPage event,
' and sends each PrintPage event to the report chosen in rpt. For rpt "r_p" the handler first
' loads the opening cash and bank balances, the period bounds dt1 and dt2 and the row table out1,
' then passes the event on. Report_R_P prints a header on every page and the opening balances on
' the first page only. It then prints the rows of out1 starting at rptrowcount, and when a page
' fills it records the next row and asks for another page. Form-level fields such as pageCount,
' rptrowcount, debit, drtot and crtot carry state between pages and are reset only after the
' closing balances are printed.
Imports System.Data.SqlClient
Imports System.Drawing.Printing


Partial Public Class annual_acc
    Inherits System.Windows.Forms.Form

    '      ****************************                      R & P Account                 **********************************
    Public Sub Report_R_P(ByVal e As Object)

        ' Font family name passed to every prnt.WriteString call on this page.
        Dim name As String = "AnjaliOldlipi"
        Dim V_Pos1 As Integer = 0
        Dim H_Pos1 As Integer = 20
        ' Counts printed lines, including headings and totals. It decides the page break below
        ' once it passes 20.
        Dim i_count As Integer = 1
        ' pageCount is a form field, so it keeps rising across successive PrintPage events of one
        ' print job until the reset at the end.
        pageCount += 1
        If pageCount = 1 Then

        End If
        Dim objent As New class_entity
        ' Entities whose bank balances are listed under the bank lines, both in the opening block
        ' and in the closing block.
        Dim dt_entities As DataTable = objent.GetLiveEntities(2)

        Dim objtrans As New class_trans

        Dim nu, tot As Double
        tot = 0
        Using graph As Graphics = e.Graphics


            ' Prints the current page number at the top of each page.
            prnt.WriteString(graph, 350, 20, 150, 30, name, 10, "r", "left", pageCount, "black")
            prnt.Heading(graph, 70, 50, 700, 30, 25, "Black", "")
            prnt.WriteString(graph, 50, 90, 700, 30, name, 15, "r", "center", "Receipts and Payments Account ", "black")
            prnt.WriteString(graph, 50, 120, 700, 30, name, 15, "r", "center", "For the year ending   " & Format(dt2, "dd-MM-yyyy"), "black")
            ' A non-empty dt3 marks an interim statement. The closing balances below are then taken
            ' up to dt3 instead of the year end in dt2.
            If dt3.ToString <> "" Then
                prnt.WriteString(graph, 50, 150, 700, 30, name, 12, "r", "center", "(Interim - upto  " & dt3 & " only)", "black")
            End If
            ' The body starts at 180. The header above uses fixed positions of 20 through 150.
            V_Pos1 = V_Pos1 + 180
            prnt.Drline(graph, H_Pos1, V_Pos1, 780, V_Pos1)
            V_Pos1 = V_Pos1 + 10
            prnt.WriteString(graph, H_Pos1, V_Pos1, 100, 30, name, 10, "r", "center", "Acc_code", "black")
            prnt.WriteString(graph, H_Pos1 + 100, V_Pos1, 450, 30, name, 10, "r", "center", "Account Heads", "black")
            prnt.WriteString(graph, H_Pos1 + 550, V_Pos1, 100, 30, name, 10, "r", "center", "Amount", "black")
            prnt.WriteString(graph, H_Pos1 + 650, V_Pos1, 100, 30, name, 10, "r", "center", "Amount", "black")
            V_Pos1 = V_Pos1 + 30
            prnt.Drline(graph, H_Pos1, V_Pos1, 780, V_Pos1)


            If pageCount = 1 Then ' print beginning balance on first page only
                V_Pos1 = V_Pos1 + 10
                prnt.WriteString(graph, H_Pos1, V_Pos1, 100, 30, name, 10, "r", "center", "101001", "black")
                prnt.WriteString(graph, H_Pos1 + 100, V_Pos1, 450, 30, name, 10, "r", "left", "Cash opening balance", "black")
                prnt.WriteString(graph, H_Pos1 + 550, V_Pos1, 100, 30, name, 10, "r", "right", cashob, "black")
                prnt.WriteString(graph, H_Pos1 + 650, V_Pos1, 100, 30, name, 10, "r", "right", "", "black")
                V_Pos1 = V_Pos1 + 20
                prnt.WriteString(graph, H_Pos1, V_Pos1, 100, 30, name, 10, "r", "center", "102001", "black")
                prnt.WriteString(graph, H_Pos1 + 100, V_Pos1, 450, 30, name, 10, "r", "left", "Bank opening balance", "black")
                ' Each entity gets its own line of 20 units. Its opening bank balance at dt1 is
                ' drawn in the inner amount column.
                If dt_entities.Rows.Count > 0 Then
                    For i = 0 To dt_entities.Rows.Count - 1
                        prnt.WriteString(graph, H_Pos1 + 100, V_Pos1, 450, 30, name, 8, "b", "left", dt_entities(i).Item("ent_name"), "black")
                        If dt3 <> "" Then
                            nu = objtrans.GetAccBalance("102001", dt_entities(i).Item("ent_id"), Format(dt1, "yyyy-MM-dd"), "ob")
                        Else


                            nu = objtrans.GetAccBalance("102001", dt_entities(i).Item("ent_id"), Format(dt1, "yyyy-MM-dd"), "ob")
                        End If
                        tot = tot + nu
                        prnt.WriteString(graph, H_Pos1 + 550, V_Pos1, 100, 30, name, 8, "b", "right", nu, "black")
                        V_Pos1 = V_Pos1 + 20
                    Next
                End If

                prnt.WriteString(graph, H_Pos1 + 550, V_Pos1, 100, 30, name, 10, "r", "right", bankob, "black")
                ' The outer column shows the combined opening figure. For example, cashob "1000"
                ' and bankob "5000" print as 6000.
                prnt.WriteString(graph, H_Pos1 + 650, V_Pos1, 100, 30, name, 10, "r", "right", Val(cashob) + Val(bankob), "black")
                i_count = i_count + 1

            End If
            V_Pos1 = V_Pos1 + 30
            ' Resumes from rptrowcount, so a later page continues with the row after the last one
            ' printed on the previous page.
            For i = rptrowcount To out1.Rows.Count - 1

                ' Row 0 starts the Receipts heading. Because of this, the heading appears only on
                ' the page that prints the first row.
                If i = 0 Then
                    V_Pos1 = V_Pos1 + 20
                    prnt.WriteString(graph, H_Pos1 + 100, V_Pos1, 450, 30, name, 12, "b", "left", "Receipts", "black")
                    i_count = i_count + 1
                    V_Pos1 = V_Pos1 + 20
                Else
                    ' A change in the row's debit flag from the stored value prints the running
                    ' receipt total and a Payments heading. The stored flag then takes the row's
                    ' value, so the heading fires once for each change.
                    If out1(i)("debit") <> debit Then
                        prnt.WriteString(graph, H_Pos1 + 600, V_Pos1, 150, 30, name, 10, "r", "right", drtot, "black")
                        V_Pos1 = V_Pos1 + 20
                        prnt.WriteString(graph, H_Pos1 + 100, V_Pos1, 450, 30, name, 12, "b", "left", "Payments", "black")
                        i_count = i_count + 1
                        V_Pos1 = V_Pos1 + 20
                        debit = out1(i)("debit")
                    End If
                End If
                ' Both totals add every row's receipt and payment, whatever its debit flag. They
                ' are form fields and keep growing across pages.
                drtot = drtot + out1(i)("receipt")
                crtot = crtot + out1(i)("payment")

                prnt.WriteString(graph, H_Pos1, V_Pos1, 100, 30, name, 10, "r", "center", out1(i)("a_code"), "black")
                prnt.WriteString(graph, H_Pos1 + 100, V_Pos1, 450, 30, name, 10, "r", "left", out1(i)("main_name") + "-" + out1(i)("acc_name"), "black")
                ' Receipt rows use a 150-wide box at +500 and payment rows a 100-wide box at +550.
                ' Both end at H_Pos1 + 650 (670), so the right-aligned amounts line up.
                If out1(i)("debit") = 0 Then
                    prnt.WriteString(graph, H_Pos1 + 500, V_Pos1, 150, 30, name, 10, "r", "right", out1(i)("receipt"), "black")
                Else
                    prnt.WriteString(graph, H_Pos1 + 550, V_Pos1, 100, 30, name, 10, "r", "right", out1(i)("payment"), "black")
                End If
                ' On the final row, the outer column gets the receipt total, then TOTAL, which is
                ' the opening cash plus bank plus receipts. For example, 1000 + 5000 + 3000 =
                ' 9000.
                If i = out1.Rows.Count - 1 Then
                    prnt.WriteString(graph, H_Pos1 + 650, V_Pos1, 100, 30, name, 10, "r", "right", drtot, "black")
                    V_Pos1 = V_Pos1 + 10
                    prnt.Drline(graph, 600, V_Pos1, 780, V_Pos1)
                    V_Pos1 = V_Pos1 + 10
                    prnt.WriteString(graph, H_Pos1, V_Pos1, 100, 30, name, 10, "r", "center", "", "black")
                    prnt.WriteString(graph, H_Pos1 + 100, V_Pos1, 450, 30, name, 12, "b", "left", "TOTAL ", "black")
                    prnt.WriteString(graph, H_Pos1 + 550, V_Pos1, 100, 30, name, 10, "r", "right", "", "black")
                    prnt.WriteString(graph, H_Pos1 + 650, V_Pos1, 100, 30, name, 10, "r", "right", Val(cashob) + Val(bankob) + drtot, "black")
                    i_count = i_count + 1
                Else

                    prnt.WriteString(graph, H_Pos1 + 650, V_Pos1, 100, 30, name, 10, "r", "right", "", "black")
                End If

                ' After the last row, the payment total is printed under a double rule. The
                ' closing balance is the opening balances plus receipts minus payments. For
                ' example, 9000 - 2500 = 6500.
                If i = out1.Rows.Count - 1 Then
                    V_Pos1 = V_Pos1 + 20
                    prnt.WriteString(graph, H_Pos1 + 650, V_Pos1, 100, 30, name, 10, "r", "right", crtot, "black")
                    V_Pos1 = V_Pos1 + 10
                    prnt.Drline(graph, 600, V_Pos1, 780, V_Pos1)
                    V_Pos1 = V_Pos1 + 10
                    prnt.Drline(graph, 600, V_Pos1, 780, V_Pos1)
                    V_Pos1 = V_Pos1 + 20
                    prnt.WriteString(graph, H_Pos1 + 100, V_Pos1, 450, 30, name, 12, "b", "left", "CLOSING BALANCE ", "black")
                    prnt.WriteString(graph, H_Pos1 + 550, V_Pos1, 100, 30, name, 10, "r", "right", "", "black")
                    prnt.WriteString(graph, H_Pos1 + 650, V_Pos1, 100, 30, name, 10, "b", "right", Val(cashob) + Val(bankob) + drtot - crtot, "black")
                    i_count = i_count + 1
                End If
                ' rptrowcount is saved before the page-full check. This lets the next PrintPage
                ' call pick up at the following row.
                rptrowcount = i + 1
                ' The return skips the closing block and the reset below. Those steps run only on
                ' the page where the loop reaches the last row.
                If i_count > 20 Then
                    e.HasMorePages = True
                    Return
                End If
                i_count = i_count + 1
                V_Pos1 = V_Pos1 + 20
            Next

            V_Pos1 = V_Pos1 + 30
            ' The closing cash and bank balances are printed with no page-full check. The whole
            ' block therefore lands on whichever page finishes the rows.
            V_Pos1 = V_Pos1 + 30 : Dim tot_cash As Double = 0, bal As Double
            prnt.WriteString(graph, H_Pos1 + 100, V_Pos1, 450, 30, name, 12, "b", "left", "Cash in hand", "black")
            ' In an interim statement, dt3 is passed as it stands. Otherwise dt2 is formatted as
            ' yyyy-MM-dd.
            If dt3 <> "" Then
                bal = objtrans.GetAccBalance("101001", "0", dt3, "ob")
            Else
                bal = objtrans.GetAccBalance("101001", "0", Format(dt2, "yyyy-MM-dd"), "ob")
            End If

            prnt.WriteString(graph, H_Pos1 + 550, V_Pos1, 100, 30, name, 10, "b", "right", bal, "black")
            tot_cash = tot_cash + bal
            V_Pos1 = V_Pos1 + 20
            ' Each entity's closing bank balance is added to tot_cash together with cash in hand,
            ' giving the single total printed after the loop.
            If dt_entities.Rows.Count > 0 Then
                For i = 0 To dt_entities.Rows.Count - 1
                    prnt.WriteString(graph, H_Pos1 + 100, V_Pos1, 450, 30, name, 12, "b", "left", dt_entities(i).Item("ent_name"), "black")

                    If dt3 <> "" Then
                        bal = objtrans.GetAccBalance("102001", dt_entities(i).Item("ent_id"), dt3, "ob")
                    Else
                        bal = objtrans.GetAccBalance("102001", dt_entities(i).Item("ent_id"), Format(dt2, "yyyy-MM-dd"), "ob")
                    End If

                    tot_cash = tot_cash + bal
                    prnt.WriteString(graph, H_Pos1 + 550, V_Pos1, 100, 30, name, 10, "b", "right", bal, "black")
                    V_Pos1 = V_Pos1 + 20

                Next
            End If
            prnt.Drline(graph, 600, V_Pos1, 680, V_Pos1)
            V_Pos1 = V_Pos1 + 10

            ' tot_cash is printed in the inner column, under the short rule drawn from 600 to 680.
            prnt.WriteString(graph, H_Pos1 + 550, V_Pos1, 100, 30, name, 12, "b", "right", tot_cash, "black")
            V_Pos1 = V_Pos1 + 20
            prnt.Drline(graph, H_Pos1, V_Pos1, 780, V_Pos1)


            ' The shared page state is cleared only here, so the next print job starts at row 0,
            ' page 1, with zero totals. Setting HasMorePages to False ends the current job.
            drtot = 0
            crtot = 0
            debit = 1
            rptrowcount = 0
            bankrowcount = 0
            pageCount = 0
            i_count = 0
            e.HasMorePages = False

        End Using

    End Sub
    ''' <summary>
    ''' Runs once for each page. Every branch receives the same event args and is expected to set
    ''' HasMorePages itself.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If rpt = "r_p" Then
            Dim objaccount As New class_accounts
            ' With the month selector enabled, its selected value drives both the opening balances
            ' and the accounting-year bounds. Otherwise the from and to date pickers set the
            ' period, and the opening balances are taken at the from date.
            If cmb_monthcal.Enabled = True Then

                cashob = objaccount.GetAccBalance("101001", "0", cmb_monthcal.SelectedValue, "ob") 'GET OPENING BALANCE 
                bankob = objaccount.GetAccBalance("102001", "0", cmb_monthcal.SelectedValue, "ob") 'GET OPENING BALANCE 

                dt1 = GetAccountingYearOpening(cmb_monthcal.SelectedValue)
                dt2 = GetAccountingYearEnd(cmb_monthcal.SelectedValue)
            Else
                cashob = objaccount.GetAccBalance("101001", "0", Format(dtfrom.Value, "yyyy-MM-dd"), "ob") 'GET OPENING BALANCE 
                bankob = objaccount.GetAccBalance("102001", "0", Format(dtfrom.Value, "yyyy-MM-dd"), "ob") 'GET OPENING BALANCE 

                dt1 = dtfrom.Value
                dt2 = dtto.Value
            End If

            ' out1 is queried again on every page, while rptrowcount carries over from the
            ' previous page. The query must therefore return the rows in the same order each time,
            ' or pages would skip or repeat rows.
            out1 = objaccount.GetReceiptsAndPayments(dt1, dt2)
            R_and_P_account(e)

        ElseIf rpt = "t_b" Then
            ' The remaining report codes hand the event straight to their printer and load no
            ' balances here.
            Trial_balance(e)
        ElseIf rpt = "i_e" Then
            I_and_E_account(e)
        ElseIf rpt = "b_s" Then
            BalanceSheet(e)
        ElseIf rpt = "off_schedule" Then
            PrintOfferings(e)
        ElseIf rpt = "hundi" Then
            print_hundial(e)
        ElseIf rpt = "donations" Then
            PrintDonations(e)
        ElseIf rpt = "OtherIncome" Then
            PrintOtherIncome(e)

        ElseIf rpt = "cheque_issued" Then
            PrintChequeIssued(e)
        ElseIf rpt = "payments" Then
            PrintPayments(e)
        End If


    End Sub
End Class
