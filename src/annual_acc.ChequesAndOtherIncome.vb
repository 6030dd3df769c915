' Prints two paged reports onto a print graphics surface through prnt's line and text calls: a
' cheque issue register grouped by bank and by cheque number, and an other-income list grouped by
' main_name. Each handler draws one page per call, reading out1 from row rowCount up to lastRow or
' until the page's line budget runs out. On a page break it saves the next start row in rowCount,
' bumps pageCount, logs the page into Orpt1.CollRptArr unless noprint is set, sets HasMorePages
' and returns. So rowCount, tot, vtot and pageCount carry state between calls. When a run
' finishes, rowCount, tot and vtot are reset to zero.
Partial Public Class annual_acc
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws one page of the cheque register. Rows sharing a cheque_no form one printed cheque:
    ''' serial, date, cheque number and payee appear only on its first row, and the amounts are
    ''' summed into tot and printed on its last row. tot is not cleared at a page break, so a cheque
    ''' split across pages keeps its running sum.
    ''' </summary>
    Private Sub PrintChequeIssued(e As Object)

        Dim FontName As String = "AnjaliOldlipi"
        Using g As Graphics = e.Graphics
            prnt.WriteString(g, 350, 10, 150, 30, FontName, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 20, 1050, 30, 15, "Blue", Address)

            Dim rowHight As Integer = 30
            Dim dis As Integer = 20
            Dim payee As String = ""
            Dim incnt As Integer = 1
            rowHight += 30
            prnt.WriteString(g, dis, rowHight, 1050, 30, FontName, 12, "r", "center", "Cheque Issue Register " & Format(dtfrom.Value, "dd-MM-yyyy") & " TO " & Format(dtto.Value, "dd-MM-yyyy"), "black")
            rowHight += 30

            'box
            prnt.Drline(g, dis, rowHight, 1090, rowHight)                           'hline up
            prnt.Drline(g, dis, rowHight, dis, rowHight + 45)                       'vline i left
            ' These column x offsets (50, 140, 220, 420, 960, 1070) must match the per-row
            ' separators drawn inside the loop, or the grid will not line up.
            prnt.Drline(g, dis + 50, rowHight, dis + 50, rowHight + 45)
            prnt.Drline(g, dis + 140, rowHight, dis + 140, rowHight + 45)
            prnt.Drline(g, dis + 220, rowHight, dis + 220, rowHight + 45)
            prnt.Drline(g, dis + 420, rowHight, dis + 420, rowHight + 45)
            prnt.Drline(g, dis + 960, rowHight, dis + 960, rowHight + 45)
            prnt.Drline(g, dis + 1070, rowHight, dis + 1070, rowHight + 45)           'last vline


            rowHight = rowHight + 10
            prnt.WriteString(g, dis, rowHight, 50, 30, FontName, 10, "r", "center", "Sl", "black")
            prnt.WriteString(g, dis + 50, rowHight, 70, 30, FontName, 10, "r", "center", "Date.", "black")
            prnt.WriteString(g, dis + 150, rowHight, 70, 30, FontName, 10, "r", "center", "Cheque No.", "black")
            prnt.WriteString(g, dis + 220, rowHight, 200, 30, FontName, 10, "r", "center", "Payee", "black")
            prnt.WriteString(g, dis + 420, rowHight, 550, 30, FontName, 10, "r", "center", "Description", "black")
            prnt.WriteString(g, dis + 960, rowHight, 100, 30, FontName, 10, "r", "center", "Amount", "black")
            rowHight = rowHight + 20

            Dim prevBank As String = ""
            Dim chq As String = ""
            ' Seeds chequeno from the page's first row before any row is compared.
            chequeno = out1.AsEnumerable.ElementAtOrDefault(rowCount)("cheque_no")
            For i = rowCount To lastRow
                ' Rows with a null bank_name skip both the heading branch and its row advance. A
                ' bank change draws a rule, the bank name and a second rule, and costs two lines
                ' of the page budget.
                If Not IsDBNull(out1.AsEnumerable.ElementAtOrDefault(i)("bank_name")) Then
                    If prevBank <> out1.AsEnumerable.ElementAtOrDefault(i)("bank_name") Then
                        prnt.Drline(g, dis, rowHight + 20, 1090, rowHight + 20)
                        rowHight += 30
                        prnt.WriteString(g, dis + 50, rowHight, 500, 30, FontName, 10, "r", "left", out1.AsEnumerable.ElementAtOrDefault(i)("bank_name"), "black")
                        incnt += 2
                        rowHight += 30
                        prnt.Drline(g, dis, rowHight, 1090, rowHight)
                        rowHight += 10
                    Else
                        rowHight += 30
                    End If
                End If
                ' Rows whose t_type is 52 print "Self" instead of payee_name.
                If out1.AsEnumerable.ElementAtOrDefault(i)("t_type") = 52 Then
                    payee = "Self"
                Else
                    payee = out1.AsEnumerable.ElementAtOrDefault(i)("payee_name").ToString
                End If
                prevBank = out1.AsEnumerable.ElementAtOrDefault(i)("bank_name").ToString
                ' chq holds the previous row's cheque_no, so the header cells and the icount
                ' serial appear once per cheque. icount is a field and is not reset here.
                If chq <> out1.AsEnumerable.ElementAtOrDefault(i)("cheque_no").ToString Then
                    icount = icount + 1
                    prnt.WriteString(g, dis + 10, rowHight, 50, 30, FontName, 10, "r", "left", icount, "black")
                    prnt.WriteString(g, dis + 60, rowHight, 100, 30, FontName, 10, "r", "left", Format(out1.AsEnumerable.ElementAtOrDefault(i)("t_date"), "dd-MM-yyy"), "black")
                    prnt.WriteString(g, dis + 150, rowHight, 70, 30, FontName, 10, "r", "left", out1.AsEnumerable.ElementAtOrDefault(i)("cheque_no"), "black")
                    If Not IsDBNull(payee) Then prnt.WriteString(g, dis + 220, rowHight, 200, 30, FontName, 10, "r", "left", payee, "black")
                End If
                chq = out1.AsEnumerable.ElementAtOrDefault(i)("cheque_no")
                prnt.WriteString(g, dis + 420, rowHight, 550, 30, FontName, 10, "r", "left", out1.AsEnumerable.ElementAtOrDefault(i)("description"), "black")
                ' The sum is flushed on the last row of a cheque group. If the next row's
                ' cheque_no differs, or this is the table's final row, tot is printed and cleared.
                ' Example: rows A 100, A 50, B 20 print 150 on A's second row and 20 on B's.
                tot = tot + out1.AsEnumerable.ElementAtOrDefault(i)("amount")
                chequeno = out1.AsEnumerable.ElementAtOrDefault(i)("cheque_no")
                If i < (out1.Rows.Count - 1) Then
                    Dim nextitem = out1.AsEnumerable.ElementAtOrDefault(i + 1)("cheque_no")
                    If chequeno <> nextitem Then
                        prnt.WriteString(g, dis + 960, rowHight, 100, 30, FontName, 10, "r", "right", tot, "black")
                        tot = 0
                    End If
                Else
                    prnt.WriteString(g, dis + 960, rowHight, 100, 30, FontName, 10, "r", "right", tot, "black")
                    tot = 0
                End If
                prnt.Drline(g, dis, rowHight - 10, dis, rowHight + 30)                       'vline i left
                prnt.Drline(g, dis + 50, rowHight - 10, dis + 50, rowHight + 30)
                prnt.Drline(g, dis + 140, rowHight - 10, dis + 140, rowHight + 30)
                prnt.Drline(g, dis + 220, rowHight - 10, dis + 220, rowHight + 30)
                prnt.Drline(g, dis + 420, rowHight - 10, dis + 420, rowHight + 30)
                prnt.Drline(g, dis + 960, rowHight - 10, dis + 960, rowHight + 30)
                prnt.Drline(g, dis + 1070, rowHight - 10, dis + 1070, rowHight + 30)

                rowHight += 10
                incnt = incnt + 1
                Dim LineCount As Integer = 0
                ' The line budget is 22 when rad_leg is checked, otherwise 16. incnt starts at 1,
                ' so a page with a single bank (+2) holds 14 rows: after 14 rows incnt is 17,
                ' which is above 16.
                If rad_leg.Checked = True Then LineCount = 22 Else LineCount = 16

                ' The page breaks only while rows remain, so the final row never asks for an empty
                ' extra page.
                If i < lastRow AndAlso incnt > LineCount Then
                    rowCount = i + 1
                    If noprint = False Then
                        ' Me.dis is the form's field, not the local column offset dis of 20.
                        Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, Me.dis, tot)
                    End If
                    prnt.Drline(g, dis, rowHight + 20, 1090, rowHight + 20)
                    pageCount += 1

                    e.HasMorePages = True
                    Return
                End If
            Next
            ' The closing rule is drawn only when this run ends at the table's last row.
            If lastRow = out1.Rows.Count - 1 Then
                rowHight = rowHight + 20
                prnt.Drline(g, dis, rowHight, 1090, rowHight)
            End If
            e.HasMorePages = False
        End Using

        ' Resets the shared counters so the next print job starts from row 0 with empty totals.
        vtot = 0
        tot = 0
        rowCount = 0


    End Sub

    ''' <summary>
    ''' Draws one page of the other-income list, with a serial, the main head, the account and its
    ''' amount per row. Unlike the cheque register, tot is a running total over every page, printed
    ''' once under the last row.
    ''' </summary>
    Private Sub PrintOtherIncome(e As Object)

        Dim FontName As String = "AnjaliOldlipi"
        ' tot is cleared only on the first page. Later pages keep adding to the total carried from
        ' earlier pages.
        If rowCount = 0 Then tot = 0
        Using g As Graphics = e.Graphics
            prnt.WriteString(g, 350, 10, 150, 30, FontName, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address)

            Dim rowHight As Integer = 80
            Dim dline As Integer = 180

            Dim dis As Integer = 20
            Dim incnt As Integer = 1
            rowHight += 30
            prnt.WriteString(g, dis, rowHight, 700, 30, FontName, 15, "r", "center", "മറ്റിതര വരുമാനങ്ങൾ " & Format(dtfrom.Value, "dd-MM-yyyy") & " To " & Format(dtto.Value, "dd-MM-yyyy"), "black")
            rowHight += 30

            'box
            prnt.Drline(g, dis, rowHight, 780, rowHight)                           'hline up
            prnt.Drline(g, dis, rowHight, dis, rowHight + 40)                       'vline i left
            prnt.Drline(g, dis + 50, rowHight, dis + 50, rowHight + 40)             'first vline

            rowHight = rowHight + 10
            prnt.WriteString(g, dis, rowHight, 50, 30, FontName, 10, "r", "center", "Sl", "black")
            prnt.WriteString(g, dis + 50, rowHight, 500, 30, FontName, 10, "r", "center", "തരം", "black")
            prnt.WriteString(g, dis + 680, rowHight, 100, 30, FontName, 10, "r", "center", "തുക", "black")

            prnt.Drline(g, dis + 600, rowHight - 10, dis + 600, rowHight + 30)             ' amount
            prnt.Drline(g, 780, rowHight - 10, 780, rowHight + 30)             'last vline

            rowHight = rowHight + 30
            prnt.Drline(g, dis, rowHight, 780, rowHight)                           'hline up

            Dim prevBank As String = ""
            rowHight = rowHight + 10
            For i = rowCount To lastRow
                ' The serial is i + 1 from the table index, so numbering continues across pages
                ' without a separate counter.
                prnt.WriteString(g, dis, rowHight, 50, 30, FontName, 10, "r", "left", (i + 1), "black")
                ' The main_name is printed only when it changes, along with a full-width rule.
                ' Repeated heads get a rule starting at offset 250 only, so the head column reads
                ' as one merged cell.
                If prevBank <> out1.AsEnumerable.ElementAtOrDefault(i)("main_name") Then
                    prnt.WriteString(g, dis + 50, rowHight, 200, 30, FontName, 10, "r", "left", out1.AsEnumerable.ElementAtOrDefault(i)("main_name"), "black")
                    prnt.Drline(g, dis, rowHight - 10, 780, rowHight - 10)
                Else
                    prnt.Drline(g, dis + 250, rowHight - 10, 780, rowHight - 10)
                End If
                prevBank = out1.AsEnumerable.ElementAtOrDefault(i)("main_name")
                prnt.WriteString(g, dis + 250, rowHight, 300, 30, FontName, 10, "r", "left", out1.AsEnumerable.ElementAtOrDefault(i)("acc_name"), "black")
                prnt.WriteString(g, dis + 650, rowHight, 100, 30, FontName, 10, "r", "right", out1.AsEnumerable.ElementAtOrDefault(i)("amount"), "black")
                tot = tot + out1.AsEnumerable.ElementAtOrDefault(i)("amount")
                prnt.Drline(g, dis, rowHight - 10, dis, rowHight + 20)             'vline i left
                prnt.Drline(g, dis + 50, rowHight - 10, dis + 50, rowHight + 20)             'first vline
                prnt.Drline(g, dis + 50, rowHight, dis + 50, rowHight + 90)             'first vline

                prnt.Drline(g, dis + 250, rowHight - 10, dis + 250, rowHight + 20)
                prnt.Drline(g, dis + 600, rowHight - 10, dis + 600, rowHight + 90)

                rowHight = rowHight + 20
                rowHight += 10
                incnt = incnt + 1
                ' There is a fixed budget of 25 rows per page: incnt starts at 1, and after the
                ' 25th row it is 26.
                If i < lastRow AndAlso incnt > 25 Then
                    rowCount = i + 1
                    If noprint = False Then
                        Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, Me.dis, tot)
                    End If
                    pageCount += 1

                    e.HasMorePages = True
                    Return
                End If
            Next
            prnt.Drline(g, dis, rowHight - 10, 780, rowHight - 10)
            ' The totals block and the closing borders appear only on the page that reaches the
            ' table's last row. FormatNumber shows the total with two decimals, for example 1234.5
            ' becomes 1,234.50.
            If lastRow = out1.Rows.Count - 1 Then
                prnt.Drline(g, dis, rowHight - 10, dis, rowHight + 60)        'vline l left
                prnt.Drline(g, 780, dline - 10, 780, rowHight + 60)        'last vline

                rowHight = rowHight + 30
                prnt.WriteString(g, dis + 380, rowHight, 200, 30, FontName, 12, "b", "left", "ആകെ", "black")
                prnt.WriteString(g, dis + 600, rowHight, 150, 30, FontName, 12, "b", "right", FormatNumber(tot, 2), "black")
                rowHight = rowHight + 30
                prnt.Drline(g, dis, rowHight, 780, rowHight)                        'hline down
            End If
            e.HasMorePages = False
        End Using

        ' Clears the shared state so a reprint starts again from row 0 with a zero total.
        vtot = 0
        tot = 0
        rowCount = 0


    End Sub


End Class
