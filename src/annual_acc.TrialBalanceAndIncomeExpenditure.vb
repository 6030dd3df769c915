' Prints two paged reports, a trial balance and an income and expenditure account, by drawing text
' and rules onto each print page through the prnt helper, and loads report data from button
' clicks. A button handler fills the form-level table out1, sets rpt and opens a modal print
' preview. The preview then calls a render routine once per page. Each call resumes at rptrowcount
' and adds to the form-level totals drtot and crtot. It sets e.HasMorePages while rows remain, and
' after the last row it resets pageCount, rptrowcount and both totals so the next print starts
' clean.
Imports System.Drawing.Printing
Partial Public Class annual_acc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page of the trial balance from out1. e is typed Object, so e.Graphics and
    ''' e.HasMorePages are resolved late, at run time.
    ''' </summary>
    Private Sub Trial_balance(ByVal e As Object) 'trial balance
        Dim c1 As New class_accounts
        Dim c2 As New class_trans
        Dim dtn As String = ""
        ' The report counts as interim when the period end dt2 lies in the future. dt3 then holds
        ' today in ISO form and dtn holds today for display. A non-empty dt3 at the heading step
        ' selects the "Interim - upto" wording.
        If dt2 > Now() Then
            dt3 = Format(Now(), "yyyy-MM-dd")
            dtn = Format(Now(), "dd-MM-yyyy")
        Else : dt3 = ""
            dtn = ""
        End If

        Dim f_Name As String = "AnjaliOldlipi"
        ' x is the fixed left margin and y the running vertical position. z counts rows drawn on
        ' this page; it starts at 1 on every call because it is local.
        Dim y As Integer = 0
        Dim x As Integer = 20
        Dim z As Integer = 1

        Dim c As New class_entity
        Dim c3 As New class_trans
        ' pageCount lives at form level, so it grows by one on each page call and is printed at
        ' the top. It returns to 0 only after the last page.
        pageCount = pageCount + 1
        If pageCount = 1 Then
        End If
        Using g As Graphics = e.Graphics
            'write page number at top of the page
            prnt.WriteString(g, 350, 10, 150, 30, f_Name, 10, "r", "left", pageCount, "black")


            prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address) : 'function to set heading print
            y = y + 50 'move downwards
            prnt.WriteString(g, 50, y, 700, 30, f_Name, 15, "r", "center", "Trial Balance ", "black")
            y = y + 50
            ' An enabled month combo means accounting-year mode, and the heading then shows the
            ' year end from GetAccountingYearEnd. Otherwise the heading shows the picker range
            ' dtfrom to dtto.
            If cmb_monthcal.Enabled = True Then 'within accounting year
                If Not dt3.ToString = "" Then
                    prnt.WriteString(g, 50, y, 700, 30, f_Name, 12, "r", "center", "For the year ending   " & Format(GetAccountingYearEnd(cmb_monthcal.SelectedValue), "dd-MM-yyyy") & "  (Interim - upto  " & dtn & " only" & ")", "black")
                Else : prnt.WriteString(g, 50, y, 700, 30, f_Name, 15, "r", "center", "For the year ending   " & Format(GetAccountingYearEnd(cmb_monthcal.SelectedValue), "dd-MM-yyyy"), "black")
                End If
            Else : prnt.WriteString(g, 50, y, 700, 30, f_Name, 15, "r", "center", "From" & "   " & Format(dtfrom.Value, "dd-MM-yyyy") & "   " & "To" & "   " & Format(dtto.Value, "dd-MM-yyyy"), "black")
            End If

            y = y + 50 'move downwards
            ' Vertical rules at x, x+95, x+550, x+650 and x+760 bound the code, account head,
            ' debit and credit columns. The right edge x+760 equals the horizontal rule's end at
            ' 780.
            prnt.Drline(g, x, y, 780, y) 'to draw horizontal line
            prnt.Drline(g, x, y, x, y + 40)
            prnt.Drline(g, x + 95, y, x + 95, y + 40)
            prnt.Drline(g, x + 550, y, x + 550, y + 40)
            prnt.Drline(g, x + 650, y, x + 650, y + 40)
            prnt.Drline(g, x + 760, y, x + 760, y + 40)

            y = y + 10 'move downwards

            prnt.WriteString(g, x, y, 100, 30, f_Name, 10, "r", "center", "Acc_code", "black")
            prnt.WriteString(g, x + 100, y, 450, 30, f_Name, 10, "r", "center", "Account Heads", "black")
            prnt.WriteString(g, x + 550, y, 100, 30, f_Name, 10, "r", "center", "Debit", "black")
            prnt.WriteString(g, x + 650, y, 100, 30, f_Name, 10, "r", "center", "Credit", "black")
            y = y + 30 'move downwards
            prnt.Drline(g, x, y, 780, y) 'to draw horizontal line

            y = y + 10 'move downwards
            ' Starting at rptrowcount lets a later page call pick up at the first row the earlier
            ' page did not print.
            For rowIndex As Object = rptrowcount To out1.Rows.Count - 1
                ' Each row's vertical rules run from 10 above y to 30 below it, joining the header
                ' grid to the row separators.
                prnt.Drline(g, x, y - 10, x, y + 30)
                prnt.Drline(g, x + 95, y - 10, x + 95, y + 30)
                prnt.Drline(g, x + 95, y - 10, x + 95, y + 30)
                prnt.Drline(g, x + 550, y - 10, x + 550, y + 30)
                prnt.Drline(g, x + 650, y - 10, x + 650, y + 30)
                prnt.Drline(g, x + 760, y - 10, x + 760, y + 30)

                prnt.WriteString(g, x, y, 100, 30, f_Name, 10, "r", "center", out1(rowIndex)("a_code"), "black")
                prnt.WriteString(g, x + 100, y, 450, 30, f_Name, 10, "r", "left", out1(rowIndex)("main_name") + "-" + out1(rowIndex)("acc_name"), "black")

                ' A positive balance prints as a debit. A negative one prints under Credit with
                ' its sign flipped: -150.5 shows as 150.50. A zero balance fills neither column.
                ' The surplus row sums no rows when nothing precedes the period: its NULL counts as zero.
                If IsDBNull(out1(rowIndex)("balance")) Then out1(rowIndex)("balance") = 0
                If out1(rowIndex)("balance") > 0 Then
                    prnt.WriteString(g, x + 550, y, 100, 30, f_Name, 10, "r", "right", FormatNumber(out1(rowIndex)("balance"), 2), "black")
                    ' drtot and crtot are not reset between page calls, so the totals printed on
                    ' the last page cover rows from every page.
                    drtot = drtot + out1(rowIndex)("balance")
                ElseIf out1(rowIndex)("balance") < 0 Then
                    prnt.WriteString(g, x + 650, y, 100, 30, f_Name, 10, "r", "right", FormatNumber(out1(rowIndex)("balance") * -1, 2), "black")
                    crtot = crtot + (out1(rowIndex)("balance") * -1)
                End If

                ' rptrowcount is advanced before the page-break test, so the row just printed is
                ' not repeated on the next page.
                rptrowcount = rowIndex + 1 'next row
                ' z is 1 for the first row and is checked before it grows, so the break fires on
                ' the 26th row. Each page therefore holds at most 26 rows. The break needs a row
                ' still to come, so the final row always reaches the TOTAL line on the same page.
                If z > 25 AndAlso rowIndex < out1.Rows.Count - 1 Then
                    e.HasMorePages = True
                    ' A closing rule is drawn under the last row before leaving, because the
                    ' normal separator step is skipped on a break.
                    prnt.Drline(g, x, y + 30, 780, y + 30) 'to draw horizontal line
                    Exit Sub
                End If
                z = z + 1
                y = y + 20 'move downwards

                ' After the final row the TOTAL line is drawn 20 below the advanced y, with the
                ' accumulated debit and credit sums in their columns.
                If rowIndex = out1.Rows.Count - 1 Then
                    y = y + 10
                    prnt.WriteString(g, x, y + 10, 100, 30, f_Name, 10, "r", "center", " ", "black")
                    prnt.WriteString(g, x + 100, y + 10, 450, 30, f_Name, 12, "b", "left", "TOTAL " & " ", "black")
                    prnt.WriteString(g, x + 550, y + 10, 100, 30, f_Name, 10, "r", "right", FormatNumber(drtot, 2), "black")
                    prnt.WriteString(g, x + 650, y + 10, 100, 30, f_Name, 10, "r", "right", FormatNumber(crtot, 2), "black")
                    z = z + 1

                End If
                prnt.Drline(g, x, y, 780, y) 'to draw horizontal line
                y = y + 10
            Next

            ' These two side rules close the left and right borders around the TOTAL line.
            prnt.Drline(g, x, y - 10, x, y + 30)
            prnt.Drline(g, x + 760, y - 10, x + 760, y + 30)

            y = y + 20
            prnt.Drline(g, x, y + 10, 780, y + 10) 'to draw horizontal line
            y = y + 30

            ' This point is reached only after the loop finishes without a break. The reset that
            ' follows lets a second preview or print start at row 0 and page 1 with zero totals.
            prnt.Footer(g, 10, y)
            drtot = 0
            crtot = 0
            rptrowcount = 0
            bankrowcount = 0

            pageCount = 0 'for figuring out the next page
            z = 0
            ' Clearing HasMorePages ends the print job after this page.
            e.HasMorePages = False

        End Using

    End Sub
    ''' <summary>
    ''' Loads income and expenditure rows for the picker range into out1 and marks rpt as "i_e".
    ''' Unlike Button3 it leaves dt1 and dt2 untouched, so the interim check in the render routine
    ''' uses whatever dt2 already holds.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        rpt = "i_e"
        Dim pd As New PrintDocument
        Dim ps As New PaperSize
        Dim c1 As New class_accounts

        out1 = c1.IncomeAndExpense(dtfrom.Value, dtto.Value)

        ' The page is A4 portrait with a zero top margin. ShowDialog blocks until the preview
        ' closes, and the preview drives the per-page render calls.
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1

            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Draws one page of the income and expenditure account from out1. It uses the same resume and
    ''' total scheme as the trial balance, but draws no vertical grid and breaks after 36 rows.
    ''' </summary>
    Private Sub I_and_E_account(ByVal e As Object)
        Dim c1 As New class_accounts
        Dim c2 As New class_trans
        Dim dtn As String = ""
        If dt2 > Now() Then
            dt3 = Format(Now(), "yyyy-MM-dd")
            dtn = Format(Now(), "dd-MM-yyyy")
        Else : dt3 = ""
            dtn = ""
        End If

        Dim f_Name As String = "AnjaliOldlipi"
        Dim y As Integer = 0
        Dim x As Integer = 20
        Dim z As Integer = 1

        Dim c As New class_entity
        Dim c3 As New class_trans
        pageCount = pageCount + 1
        If pageCount = 1 Then
        End If
        Using g As Graphics = e.Graphics
            'write page number at top of the page
            prnt.WriteString(g, 350, 10, 150, 30, f_Name, 10, "r", "left", pageCount, "black")


            prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address) : 'function to set heading print
            y = y + 50 'move downwards
            prnt.WriteString(g, 50, y, 700, 30, f_Name, 15, "r", "center", "Income And Expenditure Account ", "black")
            y = y + 50
            If cmb_monthcal.Enabled = True Then
                If Not dt3.ToString = "" Then
                    prnt.WriteString(g, 50, y, 700, 30, f_Name, 12, "r", "center", "For the year ending   " & Format(GetAccountingYearEnd(cmb_monthcal.SelectedValue), "dd-MM-yyyy") & "  (Interim - upto  " & dtn & " only" & ")", "black")
                Else : prnt.WriteString(g, 50, y, 700, 30, f_Name, 15, "r", "center", "For the year ending   " & Format(GetAccountingYearEnd(cmb_monthcal.SelectedValue), "dd-MM-yyyy"), "black")
                End If
            Else : prnt.WriteString(g, 50, y, 700, 30, f_Name, 15, "r", "center", "From" & "   " & Format(dtfrom.Value, "dd-MM-yyyy") & "   " & "To" & "   " & Format(dtto.Value, "dd-MM-yyyy"), "black")
            End If

            y = y + 50 'move downwards
            prnt.Drline(g, x, y, 780, y) 'to draw horizontal line

            y = y + 10 'move downwards
            prnt.WriteString(g, x, y, 100, 30, f_Name, 10, "r", "center", "Acc_code", "black")
            prnt.WriteString(g, x + 100, y, 450, 30, f_Name, 10, "r", "center", "Account Heads", "black")
            prnt.WriteString(g, x + 550, y, 100, 30, f_Name, 10, "r", "center", "Expense", "black")
            prnt.WriteString(g, x + 650, y, 100, 30, f_Name, 10, "r", "center", "Income", "black")
            y = y + 30 'move downwards
            prnt.Drline(g, x, y, 780, y) 'to draw horizontal line

            ' The first data row sits 30 below the header rule here, against 10 in the trial
            ' balance, because this report draws no row grid.
            y = y + 30 'move downwards
            For rowIndex As Object = rptrowcount To out1.Rows.Count - 1
                prnt.WriteString(g, x, y, 100, 30, f_Name, 10, "r", "center", out1(rowIndex)("a_code"), "black")
                prnt.WriteString(g, x + 100, y, 450, 30, f_Name, 10, "r", "left", out1(rowIndex)("main_name") + "-" + out1(rowIndex)("acc_name"), "black")

                ' Expense and income are tested separately, so a row with both non-zero fills both
                ' columns. A row with zero in both shows only its code and name.
                If out1(rowIndex)("expense") <> 0 Then
                    prnt.WriteString(g, x + 550, y, 100, 30, f_Name, 10, "r", "right", FormatNumber(out1(rowIndex)("expense"), 2), "black")
                    drtot = drtot + out1(rowIndex)("expense")
                End If
                If out1(rowIndex)("income") <> 0 Then
                    prnt.WriteString(g, x + 650, y, 100, 30, f_Name, 10, "r", "right", FormatNumber(out1(rowIndex)("income"), 2), "black")
                    crtot = crtot + out1(rowIndex)("income")
                End If

                rptrowcount = rowIndex + 1 'next row
                ' z passes 35 on the 36th row, which gives at most 36 rows per page. This break
                ' draws no closing rule, because the rows here have no borders.
                If z > 35 AndAlso rowIndex < out1.Rows.Count - 1 Then
                    e.HasMorePages = True
                    Exit Sub
                End If
                z = z + 1
                y = y + 20 'move downwards

                If rowIndex = out1.Rows.Count - 1 Then
                    y = y + 10
                    ' On the final row a short rule spans only the amount columns, from 600 to
                    ' 780, above the TOTAL figures.
                    prnt.Drline(g, 600, y, 780, y) 'to draw horizontal line
                    y = y + 10
                    prnt.WriteString(g, x, y, 100, 30, f_Name, 10, "r", "center", " ", "black")
                    prnt.WriteString(g, x + 100, y, 450, 30, f_Name, 12, "b", "left", "TOTAL " & " ", "black")
                    prnt.WriteString(g, x + 550, y, 100, 30, f_Name, 10, "r", "right", FormatNumber(drtot, 2), "black")
                    prnt.WriteString(g, x + 650, y, 100, 30, f_Name, 10, "r", "right", FormatNumber(crtot, 2), "black")
                    z = z + 1

                End If
            Next
            y = y + 30
            y = y + 10
            'surplus
            Dim srp As Object = crtot - drtot
            ' A difference of exactly zero falls to the DEFICIT branch and prints a deficit of
            ' 0.00.
            If srp > 0 Then
                prnt.WriteString(g, x + 100, y, 450, 30, f_Name, 12, "b", "left", "SURPLUS " & " ", "black")
                prnt.WriteString(g, x + 550, y, 100, 30, f_Name, 10, "r", "right", FormatNumber(srp, 2), "black")
                y = y + 20
                prnt.Drline(g, x + 550, y, 780, y) 'to draw horizontal line
                y = y + 20
                prnt.WriteString(g, x + 550, y, 100, 30, f_Name, 10, "r", "right", FormatNumber(crtot, 2), "black") 'for amount in debit side
                prnt.WriteString(g, x + 650, y, 100, 30, f_Name, 10, "r", "right", FormatNumber(crtot, 2), "black") 'for amount in credit side
            Else
                ' The deficit prints as a positive figure in the Income column. Both columns then
                ' show the expense total.
                prnt.WriteString(g, x + 100, y, 450, 30, f_Name, 12, "b", "left", "DEFICIT " & " ", "black")
                ' For example, income 700 and expense 900 give srp -200, printed here as 200, and
                ' 900 then appears in both columns.
                prnt.WriteString(g, x + 650, y, 100, 30, f_Name, 10, "r", "right", FormatNumber(srp * -1, 2), "black")
                y = y + 20
                prnt.Drline(g, x + 550, y, 780, y) 'to draw horizontal line
                y = y + 20
                prnt.WriteString(g, x + 550, y, 100, 30, f_Name, 10, "r", "right", FormatNumber(drtot, 2), "black") 'for amount in debit side
                prnt.WriteString(g, x + 650, y, 100, 30, f_Name, 10, "r", "right", FormatNumber(drtot, 2), "black") 'for amount in credit side

            End If

            y = y + 20
            ' A rule over the amount columns and a full-width rule 3 below it form the double line
            ' under the balancing totals.
            prnt.Drline(g, x + 550, y, 780, y) 'to draw horizontal line
            y = y + 3
            prnt.Drline(g, x, y, 780, y) 'to draw horizontal line
            y = y + 3

            y = y + 30
            y = y + 10
            prnt.Footer(g, 10, y)
            ' The shared state is reset here exactly as in the trial balance, so the next report
            ' starts from row 0 and page 1.
            drtot = 0
            crtot = 0
            rptrowcount = 0
            bankrowcount = 0

            pageCount = 0 'for figuring out the next page
            z = 0
            e.HasMorePages = False

        End Using
    End Sub
    ''' <summary>
    ''' The opening surplus as of dtfrom, the current surplus for the range and the balance sheet
    ''' rows are loaded into form fields before the mode check.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim c1 As New class_accounts
        obSurplus = c1.GetOpeningSurplus(dtfrom.Value)
        currSurplus = c1.GetCurrentSurplus(dtfrom.Value, dtto.Value)
        out1 = c1.GetBanceSheetDetails(dtfrom.Value, dtto.Value)
        rpt = "b_s"
        ' In accounting-year mode the handler stops with a message. By then out1, the surplus
        ' fields and rpt have already been replaced, but no preview opens.
        If cmb_monthcal.Enabled = True Then
            MsgBox("Select Datewise And proceed")
            Exit Sub
        End If
        ' dt1 and dt2 are set from the pickers only in datewise mode. dt2 is the value the render
        ' routines compare with now to choose an interim heading.
        dt1 = dtfrom.Value
        dt2 = dtto.Value
        Dim pd As New PrintDocument
        Dim ps As New PaperSize
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1

            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        PrintPreviewDialog1.ShowDialog()
    End Sub
End Class
