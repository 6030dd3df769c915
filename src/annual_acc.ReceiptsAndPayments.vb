' Prints one page of a Receipts and Payments account each time R_and_P_account is called with
' page-print arguments. Each page gets a header, a ruled box, the opening cash and bank balances
' on the first page only, then rows from out1 and finally closing cash and per-bank balances.
' Class fields carry state between calls: rptrowcount and bankrowcount mark where the next page
' resumes, drtot, crtot and cbt hold running totals, and mainname, debit and pageCount hold group,
' section and page state. A page that passes 25 counted rows sets HasMorePages and returns, and
' the final page resets these fields so a later print run starts fresh.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Brivaria.printClass
Partial Public Class annual_acc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The parameter e is late-bound and is used only for its Graphics and HasMorePages members, as
    ''' page-print event arguments supply them.
    ''' </summary>
    Private Sub R_and_P_account(ByVal e)
        Dim clsacc As New class_accounts
        Dim clstrn As New class_trans
        bankob = FormatNumber(bankob, 2)
        Dim dt4 As String = ""
        ' When the period end dt2 is still in the future, the report is an interim one. dt3 (query
        ' format) and dt4 (display format) then take today's date, and closing balances are read
        ' as of today. Otherwise both stay empty and closing balances use dt2.
        If dt2 > Now Then
            dt3 = Format(Now, "yyyy-MM-dd")
            dt4 = Format(Now, "dd-MM-yyyy")
        Else
            dt3 = ""
            dt4 = ""
        End If
        Dim pnfont As String = "AnjaliOldlipi"
        Dim ypos = 0
        Dim xpos = 20
        Dim startpos = 1
        Dim ent As New class_entity
        Dim dtent = ent.GetLiveEntities(2)
        Dim clsTran As New class_trans
        ' pageCount is a field that persists across calls, so it numbers the pages and also
        ' decides that the opening-balance block appears only when it equals 1.
        pageCount = pageCount + 1
        Using grp As Graphics = e.Graphics

            prnt.WriteString(grp, 350, 10, 150, 30, pnfont, 10, "r", "left", pageCount, "black")

            prnt.Heading(grp, 40, 20, 700, 30, 15, "Blue", Address())
            prnt.WriteString(grp, 50, 60, 700, 30, pnfont, 15, "r", "center", "Receipts And Payments Account ", "black")
            ' An enabled month/year combo selects the accounting-year title, with an interim note
            ' when dt3 is set. Otherwise the title shows the explicit from/to date range.
            If cmb_monthcal.Enabled = True Then

                If dt3.ToString <> "" Then
                    prnt.WriteString(grp, 50, 100, 700, 30, pnfont, 12, "r", "center", "For the year ending   " & Format(GetAccountingYearEnd(cmb_monthcal.SelectedValue), "dd-MM-yyyy") & "  (Interim - upto  " & dt4 & " only)", "black")
                Else
                    prnt.WriteString(grp, 50, 100, 700, 30, pnfont, 15, "r", "center", "For the year ending   " & Format(GetAccountingYearEnd(cmb_monthcal.SelectedValue), "dd-MM-yyyy"), "black")
                End If

            Else
                prnt.WriteString(grp, 50, 100, 700, 30, pnfont, 15, "r", "center", "From   " & Format(dtfrom.Value, "dd-MM-yyyy") & "   To   " & Format(dtto.Value, "dd-MM-yyyy"), "black")
            End If
            ' The outer box runs from y 130 to 1100 between x 20 and 780. The vertical rules at x
            ' 550 and 680 separate the item-amount column from the total column.
            ypos = ypos + 130
            prnt.Drline(grp, xpos, ypos, 780, ypos)
            prnt.Drline(grp, xpos, 1100, 780, 1100)
            prnt.Drline(grp, xpos, ypos, xpos, 1100)
            prnt.Drline(grp, 780, ypos, 780, 1100)
            ypos = ypos + 10
            prnt.Drline(grp, xpos + 530, ypos, xpos + 530, ypos + 30)
            prnt.WriteString(grp, xpos + 10, ypos, 450, 30, pnfont, 10, "r", "center", "Account Heads", "black")
            prnt.Drline(grp, 550, ypos - 10, 550, ypos + 30)
            prnt.WriteString(grp, xpos + 550, ypos, 100, 30, pnfont, 10, "r", "left", "Amount", "black")
            prnt.Drline(grp, 680, ypos - 10, 680, 1100)
            prnt.WriteString(grp, xpos + 650, ypos, 100, 30, pnfont, 10, "r", "center", "Amount", "black")
            ypos = ypos + 30
            prnt.Drline(grp, xpos, ypos, 780, ypos)


            ' startpos counts printed rows toward the 25-row page limit, so the opening block's
            ' lines are added to it here.
            If pageCount = 1 Then
                startpos = startpos + 1
                prnt.Drline(grp, xpos + 250, ypos, xpos + 250, ypos + 30)
                prnt.Drline(grp, xpos + 530, ypos, xpos + 530, ypos + 30)
                ypos = ypos + 10
                prnt.WriteString(grp, xpos + 10, ypos, 200, 30, pnfont, 12, "b", "left", "Opening Balance", "black")
                prnt.WriteString(grp, xpos + 250, ypos, 450, 30, pnfont, 10, "r", "left", "Cash", "black")
                prnt.WriteString(grp, xpos + 550, ypos, 100, 30, pnfont, 10, "r", "right", FormatNumber(cashob, 2), "black")
                prnt.WriteString(grp, xpos + 650, ypos, 100, 30, pnfont, 10, "r", "right", "", "black")
                ypos = ypos + 20
                prnt.Drline(grp, xpos + 250, ypos, 680, ypos)
                prnt.Drline(grp, xpos + 250, ypos, xpos + 250, ypos + 30)
                prnt.Drline(grp, xpos + 530, ypos, xpos + 530, ypos + 30)
                ypos = ypos + 10

                If dtent.Rows.Count > 0 Then
                    For i = 0 To dtent.Rows.Count - 1
                        clsTran.GetAccBalance("102001", dtent(i).Item("ent_id"), Format(dtfrom.Value, "yyyy-MM-dd"), "ob")
                    Next
                    prnt.WriteString(grp, xpos + 250, ypos, 450, 30, pnfont, 8, "r", "left", "Bank", "black")
                    prnt.WriteString(grp, xpos + 550, ypos, 100, 30, pnfont, 10, "r", "right", FormatNumber(bankob, -1), "black")
                    startpos = startpos + 1
                End If

                ' Opening total = cash + bank, shown in the right-hand column. For example, cashob
                ' 200 and bankob 300 print 500.00.
                Dim ttlob = Val(cashob) + Val(bankob)

                prnt.WriteString(grp, xpos + 660, ypos, 100, 30, pnfont, 10, "r", "right", FormatNumber(ttlob, 2), "black")
                startpos = startpos + 1

                ypos = ypos + 20
                prnt.Drline(grp, xpos, ypos, 680, ypos)


            Else
                ypos = ypos + 10

            End If
            ypos = ypos + 10
            ' Resumes at rptrowcount, so a page that broke after row 9 continues at row 10 on the
            ' next call.
            For i = rptrowcount To out1.Rows.Count - 1
                If i = 0 Then
                    ypos = ypos + 20
                    prnt.WriteString(grp, xpos + 10, ypos, 700, 30, pnfont, 15, "b", "center", "Receipts", "black")
                    startpos = startpos + 2
                    ypos = ypos + 30
                    prnt.Drline(grp, xpos, ypos, 680, ypos)
                    ypos = ypos + 20
                ElseIf debit = out1(i).Item("debit") Then
                    debit = 0
                    prnt.WriteString(grp, xpos + 610, ypos - 40, 150, 30, pnfont, 10, "r", "right", FormatNumber(drtot, 2), "black")
                    prnt.Drline(grp, xpos, ypos - 20, 780, ypos - 20)
                    prnt.WriteString(grp, xpos, ypos - 10, 100, 30, pnfont, 10, "r", "center", "", "black")
                    prnt.WriteString(grp, xpos + 100, ypos - 10, 450, 30, pnfont, 12, "b", "left", "TOTAL ", "black")
                    prnt.WriteString(grp, xpos + 550, ypos - 10, 100, 30, pnfont, 10, "r", "right", "", "black")
                    ' Receipts side total = opening cash + opening bank + all receipts. For
                    ' example, 200 + 300 + 700 prints 1,200.00.
                    prnt.WriteString(grp, xpos + 590, ypos - 10, 170, 30, pnfont, 10, "r", "right", FormatNumber(Val(cashob) + Val(bankob) + drtot, 2), "black")
                    ypos = ypos + 20
                    prnt.Drline(grp, xpos, ypos, 680, ypos)
                    ypos = ypos + 20
                    prnt.WriteString(grp, xpos + 10, ypos, 700, 30, pnfont, 15, "b", "center", "Payments", "black")
                    startpos = startpos + 4
                    ypos = ypos + 30
                    prnt.Drline(grp, xpos, ypos, 680, ypos)
                    ypos = ypos + 20

                End If
                prnt.Drline(grp, xpos + 250, ypos - 20, xpos + 250, ypos + 20)
                prnt.Drline(grp, xpos + 530, ypos - 20, xpos + 530, ypos + 20)
                ' Both totals accumulate on every row whatever its debit flag. Only the displayed
                ' amount below depends on the flag.
                drtot = drtot + (out1(i).Item("receipt"))
                crtot = crtot + (out1(i).Item("payment"))

                ' A group name prints only when it differs from the previous row's. Because
                ' mainname is a field, a group continuing onto a new page keeps its name
                ' unprinted.
                If mainname <> out1(i).Item("main_name") Then
                    prnt.Drline(grp, xpos, ypos - 20, 300, ypos - 20)
                    prnt.WriteString(grp, xpos + 10, ypos, 400, 30, pnfont, 12, "b", "left", out1(i).Item("main_name"), "black")
                End If
                mainname = out1(i).Item("main_name")
                prnt.WriteString(grp, xpos + 250, ypos, 450, 30, pnfont, 10, "r", "left", out1(i).Item("acc_name"), "black")
                If out1(i).Item("debit") = 0 Then
                    prnt.WriteString(grp, xpos + 550, ypos, 100, 30, pnfont, 10, "r", "right", FormatNumber(out1(i).Item("receipt"), 2), "black")
                    ypos = ypos + 20
                    prnt.Drline(grp, xpos + 250, ypos, 680, ypos)
                Else
                    prnt.WriteString(grp, xpos + 550, ypos, 100, 30, pnfont, 10, "r", "right", FormatNumber(out1(i).Item("payment"), 2), "black")
                    ypos = ypos + 20
                    prnt.Drline(grp, xpos + 250, ypos, 680, ypos)
                End If

                ' On the last row the payments total prints, followed by the closing balance =
                ' opening + receipts − payments. With the figures above and payments of 400, that
                ' is 1,200 − 400 = 800.00.
                If i = out1.Rows.Count - 1 Then

                    prnt.WriteString(grp, xpos + 610, ypos - 20, 150, 30, pnfont, 10, "r", "right", FormatNumber(crtot, 2), "black")

                    prnt.Drline(grp, xpos, ypos, 780, ypos)
                    ypos = ypos + 20
                    prnt.WriteString(grp, xpos + 100, ypos - 10, 450, 30, pnfont, 12, "b", "left", "CLOSING BALANCE ", "black")
                    prnt.WriteString(grp, xpos + 590, ypos - 10, 170, 30, pnfont, 10, "r", "right", FormatNumber((Val(cashob) + Val(bankob) + drtot) - crtot, 2), "black")
                    ypos = ypos + 10
                    prnt.Drline(grp, xpos, ypos, 780, ypos)

                    startpos = startpos + 1
                Else
                    prnt.WriteString(grp, xpos + 650, ypos, 100, 30, pnfont, 10, "r", "right", "", "black")
                End If

                ' The resume index is saved before the page-break test so the next page starts
                ' after this row rather than repeating it.
                rptrowcount = i + 1
                ypos = ypos + 20
                If i = out1.Rows.Count - 1 Then
                    ypos = ypos + 30

                    prnt.WriteString(grp, xpos + 100, ypos, 450, 30, pnfont, 8, "b", "left", "Cash In hand", "black")
                    startpos = startpos + 2
                    Dim amnt As Double
                    If dt3 <> "" Then
                        ' The closing cash balance of account "101001" is read as of today for
                        ' interim reports, otherwise as of dt2. It starts the cbt sum that the
                        ' bank lines extend.
                        amnt = clsTran.GetAccBalance("101001", 0, dt3, "cb")
                    Else
                        amnt = clsTran.GetAccBalance("101001", 0, Format(dt2, "yyyy-MM-dd"), "cb")
                    End If
                    prnt.WriteString(grp, xpos + 550, ypos, 100, 30, pnfont, 8, "b", "right", FormatNumber(amnt, 2), "black")
                    cbt = cbt + amnt
                    ypos = ypos + 30
                End If

                ' Returning here keeps every field as it is. If this was the last row, the next
                ' call's row loop is empty and control goes straight to the bank list.
                If startpos > 25 Then
                    e.HasMorePages = True
                    Return
                End If
                startpos = startpos + 1
            Next
            ' debit is restored to 1 so the next print run detects the first payment row again.
            ' mainname is cleared so that run's first group name prints.
            debit = 1
            ypos = ypos - 10
            mainname = ""
            If dtent.Rows.Count > 0 Then
                ' Bank lines resume at bankrowcount, each showing its entity's closing balance on
                ' account "102001".
                For j = bankrowcount To dtent.Rows.Count - 1
                    startpos = startpos + 1
                    Dim bankamnt As Double = 0
                    prnt.WriteString(grp, xpos + 100, ypos, 450, 40, pnfont, 8, "r", "left", dtent(j).Item("ent_name"), "black")
                    If dt3 <> "" Then
                        bankamnt = clsTran.GetAccBalance("102001", dtent(j).Item("ent_id"), dt3, "cb")
                    Else
                        bankamnt = clsTran.GetAccBalance("102001", dtent(j).Item("ent_id"), Format(dt2, "yyyy-MM-dd"), "cb")
                    End If
                    ' The amount is rounded to two decimals through FormatNumber before it is
                    ' added to cbt.
                    cbt = cbt + FormatNumber(bankamnt, 2)
                    prnt.WriteString(grp, xpos + 550, ypos, 100, 40, pnfont, 8, "r", "right", FormatNumber(bankamnt, 2), "black")
                    ypos = ypos + 20
                    ' After the last bank, cbt (cash in hand plus every bank balance) prints as
                    ' the overall closing total.
                    If j = dtent.Rows.Count - 1 Then
                        prnt.Drline(grp, 600, ypos, 680, ypos)
                        ypos = ypos + 10
                        prnt.WriteString(grp, xpos + 550, ypos, 100, 40, pnfont, 8, "r", "right", FormatNumber(cbt, 2), "black")
                        ypos = ypos + 20
                        prnt.Drline(grp, xpos, ypos, 780, ypos)
                    End If
                    bankrowcount = j + 1
                    If startpos > 25 Then
                        e.HasMorePages = True
                        Return
                    End If
                Next
                ' Resetting bankrowcount after the full list lets a later run start from the first
                ' bank.
                bankrowcount = 0
            End If

            ' These resets run only on the final page, clearing the totals, resume indexes and
            ' page number shared across calls before HasMorePages ends the print job.
            ypos = ypos + 30
            cbt = 0
            drtot = 0
            crtot = 0
            rptrowcount = 0
            bankrowcount = 0
            pageCount = 0
            startpos = 0
            e.HasMorePages = False
            ypos = ypos + 10

            '----------FOOTER----------
            prnt.Footer(grp, 20, ypos)

        End Using
    End Sub
#Region "main code"



#End Region
End Class
