' Prints the collection report for the chosen date range, grouped by cashier, and fills the
' offering-box (hundi) collection grid on the form. The PrintPage handler is raised once per page.
' Each time, it resumes at the form field rowCount and prints rows of the out table up to its
' per-page row limit. It then either records the running totals in Orpt1.CollRptArr and asks for
' another page, or prints the closing totals and resets its counters. Cashier subtotals, grand
' totals, the current cashier and the previous row's date are form fields, so they carry across
' pages. The hundi button reparents and shows the grid, then fillHundi loads it for the same date
' range.
Partial Public Class Report_collection
    Inherits System.Windows.Forms.Form

    Private Sub printCashwiseDocument_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles printCashwiseDocument.PrintPage

        Dim malayalam As String
        malayalam = "AnjaliOldlipi"
        Dim x, y, pay_mode As Integer
        Dim Mode As String

        Using mygraphic As Graphics = e.Graphics

            ' The page number and the address heading are drawn only while the page field is 1.
            If page = 1 Then

                prnt.WriteString(mygraphic, 350, 10, 150, 30, malayalam, 10, "r", "left", pageCount, "black")

                prnt.Heading(mygraphic, 40, 20, 700, 30, 15, "Blue", global1.Address())

            End If
            ' x is advanced after every heading, line and row, so it tracks the running print
            ' position; y stays at 20, and every column is placed at a fixed offset from it.
            x = 80
            y = 20
            linecount = 1
            x += 30

            ' When cashier is above 1, the title is prefixed with the ent_name of the first row of
            ' out.
            If cashier > 1 Then
                prnt.WriteString(mygraphic, y, x, 700, 30, malayalam, 15, "r", "center", out(0)("ent_name") & " -  കളക്ഷൻ റിപോർട്ട് " & Format(dtcollfrom.Value, "dd-MM-yyyy") & " TO " & Format(dtcollto.Value, "dd-MM-yyyy"), "black")
            Else
                prnt.WriteString(mygraphic, y, x, 700, 30, malayalam, 15, "r", "center", " കളക്ഷൻ റിപോർട്ട് " & Format(dtcollfrom.Value, "dd-MM-yyyy") & " TO " & Format(dtcollto.Value, "dd-MM-yyyy"), "black")
            End If

            x += 30
            ' The column separators at offsets 0, 80, 180, 280, 380, 460, 540, 640 and 760 line up
            ' with the header labels written below, so adding a column means changing both lists
            ' and the per-row lines in the loop.
            prnt.Drline(mygraphic, y, x, 780, x)
            prnt.Drline(mygraphic, y, x, y, x + 60)
            prnt.Drline(mygraphic, y + 80, x, y + 80, x + 60)
            prnt.Drline(mygraphic, y + 180, x, y + 180, x + 60)
            prnt.Drline(mygraphic, y + 280, x, y + 280, x + 60)
            prnt.Drline(mygraphic, y + 380, x, y + 380, x + 60)
            prnt.Drline(mygraphic, y + 460, x, y + 460, x + 60)
            prnt.Drline(mygraphic, y + 540, x, y + 540, x + 60)
            prnt.Drline(mygraphic, y + 640, x, y + 640, x + 60)
            prnt.Drline(mygraphic, y + 760, x, y + 760, x + 60)
            x += 30

            prnt.WriteString(mygraphic, y, x, 80, 30, malayalam, 10, "r", "left", "തിയ്യതി", "black")
            prnt.WriteString(mygraphic, y + 80, x, 100, 30, malayalam, 10, "r", "left", "രസീപ്റ്റ് നമ്പർ", "black")
            prnt.WriteString(mygraphic, y + 180, x, 100, 30, malayalam, 10, "r", "left", "തരം", "black")
            prnt.WriteString(mygraphic, y + 280, x, 100, 30, malayalam, 10, "r", "left", "കാഷ്", "black")
            prnt.WriteString(mygraphic, y + 380, x, 80, 30, malayalam, 10, "r", "left", "ചെക്ക്", "black")
            prnt.WriteString(mygraphic, y + 460, x, 80, 30, malayalam, 10, "r", "left", "ബാങ്ക്", "black")
            prnt.WriteString(mygraphic, y + 540, x, 100, 30, malayalam, 10, "r", "left", "റിമാർക്ക്", "black")
            prnt.WriteString(mygraphic, y + 640, x, 100, 30, malayalam, 10, "r", "left", "നമ്പർ", "black")


            x += 20
            prnt.Drline(mygraphic, y, x + 10, 780, x + 10)

            x += 10

            pay_mode = 0
            Mode = ""


            ' Rows run from rowCount, where the previous page stopped, to lastRow. Totals, cashier
            ' and ofdate are not reset here, so each page continues the figures of the one before.
            For i = rowCount To lastRow Step 1

                ' A change of u_id closes the previous cashier's section. Unless this is row 0,
                ' that cashier's subtotal row is printed. Then the subtotals are cleared and the
                ' new cashier's name is printed as a heading. Grouping therefore depends on out
                ' being sorted by u_id.
                If cashier <> out(i)("u_id") Then
                    If i > 0 Then
                        prnt.Drline(mygraphic, y, x + 20, 780, x + 20)

                        prnt.WriteString(mygraphic, y + 100, x, 100, 30, malayalam, 10, "b", "left", "ആകെ", "black")
                        prnt.WriteString(mygraphic, y + 300, x, 80, 30, malayalam, 10, "b", "right", cashier_cash, "black")
                        prnt.WriteString(mygraphic, y + 380, x, 80, 30, malayalam, 10, "b", "right", cashier_cheque, "black")
                        prnt.WriteString(mygraphic, y + 460, x, 80, 30, malayalam, 10, "b", "right", cashier_bank, "black")

                        prnt.Drline(mygraphic, y, x - 10, y, x + 20)
                        prnt.Drline(mygraphic, y + 300, x - 10, y + 300, x + 20)
                        prnt.Drline(mygraphic, y + 380, x - 10, y + 380, x + 20)
                        prnt.Drline(mygraphic, y + 460, x - 10, y + 460, x + 20)
                        prnt.Drline(mygraphic, y + 540, x - 10, y + 540, x + 20)
                        prnt.Drline(mygraphic, y + 640, x - 10, y + 640, x + 20)
                        prnt.Drline(mygraphic, y + 760, x - 10, y + 760, x + 20)

                        x += 30
                    End If
                    cashier_cash = 0
                    cashier_bank = 0
                    cashier_cheque = 0
                    x += 20
                    prnt.WriteString(mygraphic, y, x, 600, 30, malayalam, 12, "b", "center", out(i)("ent_name"), "black")
                    x += 40
                    prnt.Drline(mygraphic, y, x - 10, 780, x - 10)
                End If

                ' cashier is updated before the next row is compared, so a run of rows with the
                ' same u_id stays in one section.
                cashier = out(i)("u_id")
                prnt.Drline(mygraphic, y, x - 10, y, x + 30)
                prnt.Drline(mygraphic, y + 80, x - 10, y + 80, x + 30)
                prnt.Drline(mygraphic, y + 180, x - 10, y + 180, x + 30)
                prnt.Drline(mygraphic, y + 280, x - 10, y + 280, x + 30)
                prnt.Drline(mygraphic, y + 380, x - 10, y + 380, x + 30)
                prnt.Drline(mygraphic, y + 460, x - 10, y + 460, x + 30)
                prnt.Drline(mygraphic, y + 540, x - 10, y + 540, x + 30)
                prnt.Drline(mygraphic, y + 640, x - 10, y + 640, x + 30)
                prnt.Drline(mygraphic, y + 760, x - 10, y + 760, x + 30)

                ' The date is printed only when it differs from the previous row's date, so rows
                ' of one day share a single date cell. ofdate is set further down, after the row
                ' is drawn.
                If ofdate <> Format(out(i)("t_date"), "dd-MM-yyyy") Then
                    prnt.Drline(mygraphic, y, x - 10, 200, x - 10)
                    prnt.WriteString(mygraphic, y, x, 80, 30, malayalam, 10, "r", "left", out(i)("t_date"), "black")
                End If
                prnt.WriteString(mygraphic, y + 80, x, 100, 30, malayalam, 10, "r", "left", out(i)("r_type") & "  " & out(i)("rpt_no"), "black")
                Dim amt = out(i)("amount")
                pay_mode = out(i)("pay_mode")

                ' t_type picks the label in the type column; any value other than the four listed
                ' ttype members gets the last, generic label.
                If out(i)("t_type") = ttype.Offerings Then
                    prnt.WriteString(mygraphic, y + 180, x, 100, 30, malayalam, 10, "r", "left", "വഴിപാട്", "black")
                ElseIf out(i)("t_type") = ttype.Donation Then
                    prnt.WriteString(mygraphic, y + 180, x, 100, 30, malayalam, 10, "r", "left", "സംഭാവന", "black")
                ElseIf out(i)("t_type") = ttype.Hundika Then
                    prnt.WriteString(mygraphic, y + 180, x, 100, 30, malayalam, 10, "r", "left", "ഭണ്ടാരം", "black")
                ElseIf out(i)("t_type") = ttype.ExternalHundika Then
                    prnt.WriteString(mygraphic, y + 180, x, 100, 30, malayalam, 10, "r", "left", "ഗൃഹ ഭണ്ടാരം", "black")
                Else
                    prnt.WriteString(mygraphic, y + 180, x, 100, 30, malayalam, 10, "r", "left", "മറ്റുള്ളവ", "black")

                End If

                ' Only pay_mode 1 counts as cash and only 4 as cheque. Every other mode, including
                ' 2, 3, 5 and 6, is printed in the bank column and added to the bank totals. For
                ' example, a mode 6 row of 500 raises both banktot and cashier_bank by 500.
                If pay_mode = 1 Then
                    prnt.WriteString(mygraphic, y + 280, x, 100, 30, malayalam, 10, "r", "right", amt, "black")
                    cashtot += amt
                    cashier_cash += amt
                ElseIf pay_mode = 4 Then
                    prnt.WriteString(mygraphic, y + 380, x, 80, 30, malayalam, 10, "r", "right", amt, "black")
                    chequetot += amt
                    cashier_cheque += amt
                Else
                    prnt.WriteString(mygraphic, y + 460, x, 80, 30, malayalam, 10, "r", "right", amt, "black")
                    banktot += amt
                    cashier_bank += amt
                End If
                ' The remarks column shows the payment mode as a word, which tells apart the
                ' different modes that share the bank column.
                If pay_mode = 1 Then
                    Mode = "Cash"
                ElseIf pay_mode = 2 Then
                    Mode = "Bank"
                ElseIf pay_mode = 3 Then
                    Mode = "Card"
                ElseIf pay_mode = 4 Then
                    Mode = "Cheque"
                ElseIf pay_mode = 5 Then
                    Mode = "Online"
                ElseIf pay_mode = 6 Then
                    Mode = "UPI"
                End If

                prnt.WriteString(mygraphic, y + 540, x, 100, 30, malayalam, 10, "r", "left", Mode, "black")
                ' A pay_ref of "NA" leaves the number column blank.
                If out(i)("pay_ref") <> "NA" Then
                    prnt.WriteString(mygraphic, y + 640, x, 100, 30, malayalam, 10, "r", "left", out(i)("pay_ref"), "black")
                End If
                ofdate = Format(out(i)("t_date"), "dd-MM-yyyy")
                x += 30
                prnt.Drline(mygraphic, y + 100, x, 780, x)
                Dim bl As Integer
                bl = 0
                ' bl is the number of rows per page: 25 when temple_id is 8 or 12, otherwise 20.
                If temple_id = 8 Then
                    bl = 25
                ElseIf temple_id = 12 Then
                    bl = 25
                Else
                    bl = 20
                End If
                icount = i + 1
                ' linecount starts at 1 and rises after each row. With bl = 20 it reaches 21 after
                ' the twentieth row, and the page breaks there.
                linecount += 1
                ' The last row in range never triggers a page break.
                If i < lastRow Then
                    If linecount > bl Then
                        ' rowCount is set to the next unprinted row so the following PrintPage
                        ' call resumes there. Unless noprint is set, the page number, that row
                        ' index and the running cash, bank and cheque totals are stored in
                        ' Orpt1.CollRptArr.
                        rowCount = i + 1
                        If noprint = False Then
                            Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, cashtot, banktot, chequetot)
                        End If

                        pageCount += 1
                        ' Setting HasMorePages and returning makes the print system raise
                        ' PrintPage again for the next page, with the fields left as they are now.
                        e.HasMorePages = True
                        prnt.Drline(mygraphic, y, x, 200, x)
                        prnt.Footer(mygraphic, 20, x + 20)

                        Return
                    End If
                End If
                x += 10
                ' After the final row of out, the last cashier's subtotal is printed here, since
                ' no later change of u_id will trigger it.
                If i = out.Rows.Count - 1 Then
                    prnt.Drline(mygraphic, y, x + 20, 780, x + 20)

                    prnt.WriteString(mygraphic, y + 100, x, 100, 30, malayalam, 10, "b", "left", "ആകെ", "black")
                    prnt.WriteString(mygraphic, y + 260, x, 120, 30, malayalam, 10, "b", "right", cashier_cash, "black")
                    prnt.WriteString(mygraphic, y + 380, x, 80, 30, malayalam, 10, "b", "right", cashier_cheque, "black")
                    prnt.WriteString(mygraphic, y + 460, x, 80, 30, malayalam, 10, "b", "right", cashier_bank, "black")

                    prnt.Drline(mygraphic, y, x - 10, y, x + 20)
                    prnt.Drline(mygraphic, y + 280, x - 10, y + 280, x + 20)
                    prnt.Drline(mygraphic, y + 380, x - 10, y + 380, x + 20)
                    prnt.Drline(mygraphic, y + 460, x - 10, y + 460, x + 20)
                    prnt.Drline(mygraphic, y + 540, x - 10, y + 540, x + 20)
                    prnt.Drline(mygraphic, y + 640, x - 10, y + 640, x + 20)
                    prnt.Drline(mygraphic, y + 760, x - 10, y + 760, x + 20)

                    cashier_cash = 0
                    cashier_bank = 0
                    cashier_cheque = 0
                End If
                ' The grand totals across all cashiers follow, formatted to two decimals.
                If i = out.Rows.Count - 1 Then

                    x += 30
                    prnt.Drline(mygraphic, y, x - 10, 780, x - 10)
                    prnt.WriteString(mygraphic, y + 100, x, 100, 30, malayalam, 10, "b", "left", "ആകെ", "black")
                    prnt.WriteString(mygraphic, y + 260, x, 120, 30, malayalam, 10, "b", "right", FormatNumber(cashtot, 2), "black")
                    prnt.WriteString(mygraphic, y + 380, x, 80, 30, malayalam, 10, "b", "right", FormatNumber(chequetot, 2), "black")
                    prnt.WriteString(mygraphic, y + 460, x, 80, 30, malayalam, 10, "b", "right", FormatNumber(banktot, 2), "black")

                    prnt.Drline(mygraphic, y, x - 10, y, x + 20)
                    prnt.Drline(mygraphic, y + 280, x - 10, y + 280, x + 20)
                    prnt.Drline(mygraphic, y + 380, x - 10, y + 380, x + 20)
                    prnt.Drline(mygraphic, y + 460, x - 10, y + 460, x + 20)
                    prnt.Drline(mygraphic, y + 540, x - 10, y + 540, x + 20)
                    prnt.Drline(mygraphic, y + 640, x - 10, y + 640, x + 20)
                    prnt.Drline(mygraphic, y + 760, x - 10, y + 760, x + 20)
                    x += 30
                End If

            Next

            x = x

            ' Reaching this point means the loop finished without a page break. The job ends, and
            ' the totals, rowCount and pageCount are reset so the next print or preview starts
            ' again from the first row.
            e.HasMorePages = False

            prnt.Drline(mygraphic, y, x - 10, 780, x - 10)

            prnt.Footer(mygraphic, 20, x + 20)
            cashtot = 0
            chequetot = 0
            banktot = 0
            rowCount = 0
            pageCount = 1
        End Using

    End Sub

    Private Sub btnhundi_Click(sender As Object, e As EventArgs) Handles btnhundi.Click

        ' The offering-box grid is not offered with Elnemex checked; the message directs the user
        ' to the ALL button instead.
        If chk_elnemex.Checked = True Then
            MsgBox("ആരതി റിപ്പോർട്ട് കിട്ടാൻ ALL എന്ന ബട്ടൺ അമർത്തുക")
            Exit Sub
        End If
        ' cashierwiseclose runs before the grid is shown. The grid is then sized and moved into
        ' pnldis at its top-left corner, and btshow is made visible.
        cashierwiseclose()
        gvhundi.Width = 460
        gvhundi.Height = 470
        gvhundi.Parent = pnldis
        gvhundi.Location = New Point(0, 0)
        btshow.Visible = True
        gvhundi.Visible = True

        fillHundi()

    End Sub
    Private Sub fillHundi()
        Dim obj As New class_vazhipadu
        Dim dtdisp As DataTable, i As Integer
        Dim hdate1, hdate2 As String
        ' The query takes dates as yyyy-MM-dd, while the grid shows them as dd-MM-yyyy.
        hdate1 = Format(dtcollfrom.Value, "yyyy-MM-dd")
        hdate2 = Format(dtcollto.Value, "yyyy-MM-dd")
        dtdisp = obj.GetHundiCollectionMaster(hdate1, hdate2)
        ' The grid is cleared first, so with no rows found it is left empty.
        gvhundi.Rows.Clear()
        If dtdisp.Rows.Count = 0 Then
            Return
        End If
        ' Each result row becomes one grid row, and t_id is kept in the tid cell beside the
        ' displayed date, box name and amount.
        For i = 0 To dtdisp.Rows.Count - 1
            Dim row = gvhundi.Rows.Add
            gvhundi.Rows(row).Cells("dt").Value = Format(dtdisp(i)("t_date"), "dd-MM-yyyy")
            gvhundi.Rows(row).Cells("hundi").Value = dtdisp(i)("hundi_name")
            gvhundi.Rows(row).Cells("amt").Value = dtdisp(i)("amount")
            gvhundi.Rows(row).Cells("tid").Value = dtdisp(i)("t_id")


        Next

    End Sub

End Class
