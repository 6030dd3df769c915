' Prints a landscape A4 cash book for the chosen date range, day by day, with brought-forward and
' carried-down balances and with cash and bank in separate receipt and payment columns.
' Button1_Click loads the opening balances and entries and opens the preview. PrintPage then draws
' one page per call and keeps its place and running totals in class fields between calls. During
' that preview pass each page break is logged in Orpt1.pgn_arr. PrintPreview_PrintClick, which
' replaces the preview's print button at load, reads that log to restart a real print at a chosen
' page, so the preview must run before a page range is printed.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Public Class Report_cashbook
    ''' <summary>
    ''' Cash book rows from GetCashBookEntries, read by index in PrintPage. Rows of one day must sit
    ''' together, because a day is closed whenever the next row's date differs.
    ''' </summary>
    Dim out As New DataTable
    ''' <summary>
    ''' Copy of the page-break log, read when printing a page range.
    ''' </summary>
    Dim out1 As New DataTable
    Dim prnt As New printClass
    ''' <summary>
    ''' Number drawn at the top of the page being printed, and the page number written to the log at
    ''' each break.
    ''' </summary>
    Dim pageCount = 1
    ''' <summary>
    ''' Last row index to print, inclusive. It is -1 when there are no entries, so the row loop
    ''' prints nothing.
    ''' </summary>
    Dim lastRow = 0
    ''' <summary>
    ''' Index of the first row of the page being printed. A value of 0 also makes that page draw the
    ''' opening-balance block.
    ''' </summary>
    Dim rowCount = 0
    Dim page = 1
    ''' <summary>
    ''' Cash and bank brought-forward balances: the opening balances at first, then each day's
    ''' carried-down balance.
    ''' </summary>
    Dim cashob As Double = 0.0
    Dim bankob As Double = 0.0
    ''' <summary>
    ''' Running day totals: ct1 and bt1 are cash and bank receipts including the b/f, and ct2 and
    ''' bt2 are cash and bank payments. They carry across page breaks and are reset after each day's
    ''' c/d.
    ''' </summary>
    Dim ct1 As Double = 0.0
    Dim bt1 As Double = 0.0
    Dim ct2 As Double = 0.0
    Dim bt2 As Double = 0.0
    ''' <summary>
    ''' Date of the last row printed, compared with each row's t_date to detect a new day. It is
    ''' reset to this same start value before every run.
    ''' </summary>
    Dim d As DateTime = CDate("2000-01-01")
    ''' <summary>
    ''' Its pgn_arr table gets one row per page break during the preview: page number, next row
    ''' index, date and the four totals.
    ''' </summary>
    Dim Orpt1 As New class_collection_reports
    ''' <summary>
    ''' True while a real print runs, so that pass does not log its breaks a second time.
    ''' </summary>
    Dim noprint = False


    ''' <summary>
    ''' Starts a fresh run. It fetches the opening balances as of the from date, loads the entries,
    ''' clears the break log and totals, and opens the preview, which renders every page through
    ''' PrintPage.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim rprt As New class_collection_reports
        Dim trn As New class_trans
        cashob = trn.GetAccBalance("101001", "0", Format(dtfrom.Value, "yyyy-MM-dd"), "ob")
        ' Passing the balance through FormatNumber and back to Double keeps it at two decimals.
        cashob = FormatNumber(cashob, 2)
        bankob = trn.GetAccBalance("102001", "0", Format(dtfrom.Value, "yyyy-MM-dd"), "ob")
        bankob = FormatNumber(bankob, 2)

        out = rprt.GetCashBookEntries(Format(dtfrom.Value, "yyyy-MM-dd"), Format(dtto.Value, "yyyy-MM-dd"))
        rowCount = 0
        ' The log is rebuilt from scratch, so it describes only this preview's pages.
        Orpt1.pgn_arr.Rows.Clear()
        d = CDate("2000-01-01")
        Dim ppr As New PrintDocument
        Dim psizes As New PaperSize
        ct1 = FormatNumber(0, 2)
        ct2 = FormatNumber(0, 2)
        bt1 = FormatNumber(0, 2)
        bt2 = FormatNumber(0, 2)
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = True
        End With
        pageCount = 1
        ' An empty result gives -1 here, and the page then shows only the opening block.
        lastRow = out.Rows.Count - 1
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Replaces the preview's print button. It asks for a printer and range, restores the state
    ''' saved at the break before FromPage and the stop row after ToPage, then prints with logging
    ''' off.
    ''' </summary>
    Private Sub PrintPreview_PrintClick(sender As Object, e As EventArgs)
        Try
            Dim trn As New class_trans
            ' PrintPage zeroes these balances after its last page, so they are read again before
            ' printing.
            cashob = trn.GetAccBalance("101001", "0", Format(dtfrom.Value, "yyyy-MM-dd"), "ob")
            cashob = FormatNumber(cashob, 2)
            bankob = trn.GetAccBalance("102001", "0", Format(dtfrom.Value, "yyyy-MM-dd"), "ob")
            bankob = FormatNumber(bankob, 2)
            PrintDialog1.Document = PrintDocument1
            PrintDialog1.AllowSomePages = True
            If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                out1 = Orpt1.pgn_arr
                lastRow = out.Rows.Count - 1
                ' Example for pages 3 to 4: the entry logged as page 2 gives page 3's first row
                ' and totals, and the entry logged as page 4 gives page 5's first row, less one,
                ' as the last row to print. Page 1 has no entry, so the start stays at row 0. The
                ' last page has none either, so the stop stays at the end.
                For i1 = 0 To out1.Rows.Count - 1
                    ' For All pages or a selection, the loop ends at once and the whole table
                    ' prints.
                    If PrintDialog1.PrinterSettings.PrintRange <> PrintRange.SomePages Then Exit For
                    If out1(i1)("pgno") = PrintDialog1.PrinterSettings.FromPage - 1 Then
                        rowCount = out1(i1)("rno")
                        ct1 = out1(i1)("ct1")
                        ct2 = out1(i1)("ct2")
                        bt1 = out1(i1)("bt1")
                        bt2 = out1(i1)("bt2")
                        d = out1(i1)("dt")
                        pageCount = PrintDialog1.PrinterSettings.FromPage
                    ElseIf out1(i1)("pgno") = PrintDialog1.PrinterSettings.ToPage Then
                        lastRow = out1(i1)("rno") - 1
                    End If
                Next
                ' A stop at or before the start, as when ToPage is below FromPage, falls back to
                ' printing to the end.
                If lastRow <= rowCount Then
                    lastRow = out.Rows.Count - 1
                End If
                If PrintDialog1.PrinterSettings.ToPage = 0 Then
                    lastRow = out.Rows.Count - 1
                End If
                ' Set only around Print so this pass adds nothing to the log. The Catch clears it
                ' if printing fails.
                noprint = True
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
                noprint = False

            End If
        Catch ex As System.Exception
            noprint = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page: the title and column headings, then rows from rowCount onward, opening and
    ''' closing each day, until about 19 lines are used or lastRow is passed. Returning with
    ''' HasMorePages true brings the next call back here with the fields as they were left. The
    ''' final page adds bank balances per entity and resets all state.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim ft As String = "AnjaliOldlipi"
        Dim etty As New class_entity
        ' Entities whose bank balances are listed after the last row.
        Dim dt1 As DataTable = etty.GetLiveEntities(2)

        Using oGraphics As Graphics = e.Graphics
            ' Page number at the top right.
            prnt.WriteString(oGraphics, 1620 - 1070, 20, 100, 30, ft, 10, "r", "Center", pageCount, "black")
            Dim Y = 30
            Dim X = 50
            Dim pgRowNo = 1
            'temple name

            prnt.Heading(oGraphics, 10, Y, 700, 30, 15, "Black", "")
            Y = Y + 30
            prnt.WriteString(oGraphics, X + 620, Y + 5, 450, 30, ft, 12, "b", "left", " - Cash Book   - " & Format(dtfrom.Value, "dd-MM-yyyy") & " TO " & Format(dtto.Value, "dd-MM-yyyy"), "black")
            Y = Y + 30
            ' Heading grid: Date, Particulars and Vr/Rpt columns, then Receipt and Payment, each
            ' split into Cash and Bank columns 115 wide, at the offsets verticalLines repeats for
            ' every row.
            prnt.Drline(oGraphics, X, Y, 1130, Y)
            Y = Y + 10
            prnt.Drline(oGraphics, X, Y - 10, X, Y + 50)
            prnt.Drline(oGraphics, X + 100, Y - 10, X + 100, Y + 50)
            prnt.Drline(oGraphics, X + 550, Y - 10, X + 550, Y + 50)
            prnt.Drline(oGraphics, X + 600, Y - 10, X + 600, Y + 50)
            prnt.Drline(oGraphics, X + 830, Y - 10, X + 830, Y + 50)
            prnt.Drline(oGraphics, X + 1080, Y - 10, X + 1080, Y + 50)
            prnt.WriteString(oGraphics, X, Y, 100, 30, ft, 10, "b", "center", "Date", "black")
            prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "b", "center", "Particulars", "black")
            prnt.WriteString(oGraphics, X + 550, Y, 50, 30, ft, 10, "b", "center", "Vr / Rpt", "black")
            prnt.WriteString(oGraphics, X + 600, Y, 230, 30, ft, 10, "b", "center", "Receipt", "black")
            prnt.WriteString(oGraphics, X + 830, Y, 230, 30, ft, 10, "b", "center", "Payment", "black")
            Y = Y + 20
            prnt.Drline(oGraphics, X + 600, Y, 1130, Y)
            Y = Y + 10
            prnt.WriteString(oGraphics, X + 600, Y, 115, 30, ft, 10, "b", "center", "Cash", "black")
            prnt.WriteString(oGraphics, X + 715, Y, 115, 30, ft, 10, "b", "center", "Bank", "black")
            prnt.WriteString(oGraphics, X + 830, Y, 115, 30, ft, 10, "b", "center", "Cash", "black")
            prnt.WriteString(oGraphics, X + 945, Y, 115, 30, ft, 10, "b", "center", "Bank", "black")
            prnt.Drline(oGraphics, X + 715, Y - 10, X + 715, Y + 20)
            prnt.Drline(oGraphics, X + 945, Y - 10, X + 945, Y + 20)
            Y = Y + 20
            prnt.Drline(oGraphics, X, Y, 1130, Y)
            ' Only a page starting at row 0 opens with a summary of the opening balances: b/f in
            ' the receipt columns, the same amounts as c/d in the payment columns, and a
            ' double-ruled total.
            If rowCount = 0 Then
                Y = Y + 10
                prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", "Balance b/f", "black")
                prnt.WriteString(oGraphics, X + 600, Y, 115, 30, ft, 10, "r", "right", FormatNumber(cashob, 2), "black")
                prnt.WriteString(oGraphics, X + 715, Y, 115, 30, ft, 10, "r", "right", FormatNumber(bankob, 2), "black")
                verticalLines(oGraphics, X, Y - 10)
                pgRowNo = pgRowNo + 1
                Y = Y + 40
                prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", "Balance c/d", "black")
                prnt.WriteString(oGraphics, X + 830, Y, 115, 30, ft, 10, "r", "right", FormatNumber(cashob, 2), "black")
                prnt.WriteString(oGraphics, X + 945, Y, 115, 30, ft, 10, "r", "right", FormatNumber(bankob, 2), "black")
                verticalLines(oGraphics, X, Y - 10)
                pgRowNo = pgRowNo + 1
                Y = Y + 20
                prnt.Drline(oGraphics, X + 600, Y, 1130, Y)
                Y = Y + 10
                prnt.WriteString(oGraphics, X + 600, Y, 115, 30, ft, 10, "r", "right", FormatNumber(cashob, 2), "black")
                prnt.WriteString(oGraphics, X + 715, Y, 115, 30, ft, 10, "r", "right", FormatNumber(bankob, 2), "black")
                prnt.WriteString(oGraphics, X + 830, Y, 115, 30, ft, 10, "r", "right", FormatNumber(cashob, 2), "black")
                prnt.WriteString(oGraphics, X + 945, Y, 115, 30, ft, 10, "r", "right", FormatNumber(bankob, 2), "black")
                verticalLines(oGraphics, X, Y - 20)
                Y = Y + 20
                pgRowNo = pgRowNo + 1
                prnt.Drline(oGraphics, X + 600, Y, 1130, Y)
                Y = Y + 2
                prnt.Drline(oGraphics, X + 600, Y, 1130, Y)
                verticalLines(oGraphics, X, Y - 20)
            End If
            ' Y moves down about 20 per line, and every printed line adds to pgRowNo for the break
            ' test below.
            For i1 = rowCount To lastRow Step 1

                Y = Y + 10
                ' A new date prints the date. On rows after the page's first, it also prints the
                ' b/f from the previous day's c/d and adds it to the receipt totals. The page's
                ' first row gets no b/f here, because its totals were seeded at the break.
                If d <> CDate(out(i1)("t_date")) Then
                    Dim ddt As Date = out(i1)("t_date")
                    prnt.WriteString(oGraphics, X, Y, 100, 30, ft, 10, "r", "left", out(i1)("t_date"), "black")
                    If i1 > rowCount Then
                        prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", "Balance b/f", "black")
                        prnt.WriteString(oGraphics, X + 600, Y, 115, 30, ft, 10, "r", "right", FormatNumber(cashob, 2), "black")
                        prnt.WriteString(oGraphics, X + 715, Y, 115, 30, ft, 10, "r", "right", FormatNumber(bankob, 2), "black")
                        ct1 = ct1 + cashob
                        bt1 = bt1 + bankob
                        Y = Y + 20
                        pgRowNo = pgRowNo + 1
                    End If
                End If
                ' The report's first row takes its b/f here instead, since rowCount is 0 and the
                ' test above skipped it. The opening balances join the receipt totals.
                If i1 = 0 Then
                    prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", "Balance b/f", "black")
                    prnt.WriteString(oGraphics, X + 600, Y, 115, 30, ft, 10, "r", "right", FormatNumber(cashob, 2), "black")
                    prnt.WriteString(oGraphics, X + 715, Y, 115, 30, ft, 10, "r", "right", FormatNumber(bankob, 2), "black")
                    ct1 = ct1 + cashob
                    bt1 = bt1 + bankob
                    verticalLines(oGraphics, X, Y)
                    Y = Y + 20
                    pgRowNo = pgRowNo + 1
                End If
                ' A remittance moves money from cash to bank: its payment goes to the cash payment
                ' column and its receipt to the bank receipt column. The a_code picks the label,
                ' and only the cash one is marked C.
                If out(i1)("t_type") = ttype.BankRemit Then
                    If out(i1)("a_code") = "101001" Then
                        prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", "Bank remittance - " + out(i1)("payee_name"), "black")
                        prnt.WriteString(oGraphics, X + 550, Y, 50, 30, ft, 10, "r", "center", "C", "black")
                    ElseIf out(i1)("a_code") = "102002" Then
                        prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", "Bank FD - " + out(i1)("payee_name"), "black")
                        prnt.WriteString(oGraphics, X + 550, Y, 50, 30, ft, 10, "r", "center", "", "black")
                    ElseIf out(i1)("a_code") = "102003" Then
                        prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", "Bank RD - " + out(i1)("payee_name"), "black")
                        prnt.WriteString(oGraphics, X + 550, Y, 50, 30, ft, 10, "r", "center", "", "black")
                    End If
                    If out(i1)("payment") > 0 Then
                        prnt.WriteString(oGraphics, X + 830, Y, 115, 30, ft, 10, "r", "right", FormatNumber((out(i1)("payment")), 2), "black")
                        ct2 = ct2 + (out(i1)("payment"))
                    End If
                    If out(i1)("receipt") > 0 Then
                        prnt.WriteString(oGraphics, X + 715, Y, 115, 30, ft, 10, "r", "right", FormatNumber((out(i1)("receipt")), 2), "black")
                        bt1 = bt1 + (out(i1)("receipt"))
                    End If
                    pgRowNo = pgRowNo + 1
                ElseIf out(i1)("t_type") = ttype.BankWithdraw Then
                    If out(i1)("acc_code") = "102002" Then
                        prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", "FD Withdrawal - " + out(i1)("payee_name"), "black")
                    ElseIf out(i1)("acc_code") = "102001" Then
                        prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", "SB Withdrawal - " + out(i1)("payee_name"), "black")
                    ElseIf out(i1)("acc_code") = "101001" Then
                        prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", "SB Withdrawal - " + out(i1)("payee_name"), "black")
                    ElseIf out(i1)("acc_code") = "523002" Then
                        prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", out(i1)("acc_name") + " - " + out(i1)("payee_name"), "black")
                    End If
                    prnt.WriteString(oGraphics, X + 550, Y, 50, 30, ft, 10, "r", "center", "C", "black")
                    If out(i1)("receipt") > 0 Then
                        prnt.WriteString(oGraphics, X + 600, Y, 115, 30, ft, 10, "r", "right", FormatNumber((out(i1)("receipt")), 2), "black")
                        ct1 = ct1 + (out(i1)("receipt"))
                        prnt.WriteString(oGraphics, X + 945, Y, 115, 30, ft, 10, "r", "right", "", "black")
                    End If
                    If out(i1)("payment") > 0 Then
                        prnt.WriteString(oGraphics, X + 945, Y, 115, 30, ft, 10, "r", "right", FormatNumber((out(i1)("payment")), 2), "black")
                        bt2 = bt2 + (out(i1)("payment"))
                    End If
                    pgRowNo = pgRowNo + 1
                Else
                    ' The narration layout depends on temple_id. In the default case, a blank
                    ' description falls back to the main and account names.
                    Dim narration As String = ""
                    If temple_id = 12 Then
                        prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", out(i1)("main_name") + " - " + out(i1)("acc_name") + " - " + out(i1)("payee_name"), "black")
                    ElseIf temple_id = 18 Then
                        narration = out(i1)("main_name") + " - " + out(i1)("acc_name") + " - " + out(i1)("description") + " - " + out(i1)("payee_name")
                        prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", narration, "black")
                    Else
                        If out(i1)("description") = "" Then
                            narration = out(i1)("main_name") + " - " + out(i1)("acc_name")
                        Else
                            narration = out(i1)("description")
                        End If
                        prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", out(i1)("payee_name") + " - " + narration, "black")
                    End If
                    If out(i1)("voucher_no") > 0 Then
                        prnt.WriteString(oGraphics, X + 550, Y, 50, 30, ft, 10, "r", "center", out(i1)("voucher_no"), "black")
                    End If
                    ' cashCode decides the column. Rows with any other code print their narration
                    ' but no amount and add to no total.
                    If out(i1)("cashCode") = "101001" Then
                        If out(i1)("receipt") > 0 Then
                            prnt.WriteString(oGraphics, X + 600, Y, 115, 30, ft, 10, "r", "right", FormatNumber((out(i1)("receipt")), 2), "black")
                            ct1 = ct1 + (out(i1)("receipt"))
                        End If
                        If out(i1)("payment") > 0 Then
                            prnt.WriteString(oGraphics, X + 830, Y, 115, 30, ft, 10, "r", "right", FormatNumber((out(i1)("payment")), 2), "black")
                            ct2 = ct2 + (out(i1)("payment"))
                        End If
                    ElseIf out(i1)("cashCode") = "102001" Then
                        If out(i1)("receipt") > 0 Then
                            prnt.WriteString(oGraphics, X + 715, Y, 115, 30, ft, 10, "r", "right", FormatNumber((out(i1)("receipt")), 2), "black")
                            bt1 = bt1 + (out(i1)("receipt"))
                        End If
                        If out(i1)("payment") > 0 Then
                            prnt.WriteString(oGraphics, X + 945, Y, 115, 30, ft, 10, "r", "right", FormatNumber((out(i1)("payment")), 2), "black")
                            bt2 = bt2 + (out(i1)("payment"))
                        End If
                    End If

                    pgRowNo = pgRowNo + 1
                End If
                verticalLines(oGraphics, X, Y)
                Y = Y + 20
                d = out(i1)("t_date")
                ' When the next row is another day, the current day is closed. The c/d is receipts
                ' less payments, and both totals lines show the receipts total, since payments
                ' plus c/d equal it. Example: a b/f of 800 and a receipt of 200 give ct1 1000;
                ' payments of 300 give a c/d of 700 and totals of 1000 and 1000, and 700 becomes
                ' the next day's b/f.
                If i1 < out.Rows.Count - 1 Then
                    If d <> out(i1 + 1)("t_date") Then
                        Dim ddt = out(i1 + 1)("t_date")
                        prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", "Balance c/d", "black")
                        prnt.WriteString(oGraphics, X + 830, Y, 115, 30, ft, 10, "r", "right", FormatNumber(ct1 - ct2, 2), "black")
                        prnt.WriteString(oGraphics, X + 945, Y, 115, 30, ft, 10, "r", "right", FormatNumber(bt1 - bt2, 2), "black")
                        pgRowNo = pgRowNo + 1
                        Y = Y + 20
                        verticalLines(oGraphics, X, Y)
                        prnt.Drline(oGraphics, X + 600, Y, 1130, Y)
                        Y = Y + 10
                        prnt.WriteString(oGraphics, X + 600, Y, 115, 30, ft, 10, "r", "right", FormatNumber(ct1, 2), "black")
                        prnt.WriteString(oGraphics, X + 715, Y, 115, 30, ft, 10, "r", "right", FormatNumber(bt1, 2), "black")
                        prnt.WriteString(oGraphics, X + 830, Y, 115, 30, ft, 10, "r", "right", FormatNumber(ct1, 2), "black")
                        prnt.WriteString(oGraphics, X + 945, Y, 115, 30, ft, 10, "r", "right", FormatNumber(bt1, 2), "black")
                        pgRowNo = pgRowNo + 1
                        Y = Y + 20
                        verticalLines(oGraphics, X, Y)
                        prnt.Drline(oGraphics, X + 600, Y, 1130, Y)
                        Y = Y + 2
                        prnt.Drline(oGraphics, X + 600, Y, 1130, Y)
                        cashob = ct1 - ct2
                        bankob = bt1 - bt2
                        ' Totals restart for the next day, whose b/f will add the new balances.
                        ct1 = FormatNumber(0, 2)
                        ct2 = FormatNumber(0, 2)
                        bt1 = FormatNumber(0, 2)
                        bt2 = FormatNumber(0, 2)
                        pgRowNo = pgRowNo + 1
                    End If
                ElseIf i1 = out.Rows.Count - 1 Then
                    prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 10, "r", "left", "Balance c/d", "black")
                    prnt.WriteString(oGraphics, X + 830, Y, 115, 30, ft, 10, "r", "right", FormatNumber(ct1 - ct2, 2), "black")
                    prnt.WriteString(oGraphics, X + 945, Y, 115, 30, ft, 10, "r", "right", FormatNumber(bt1 - bt2, 2), "black")
                    pgRowNo = pgRowNo + 1
                    Y = Y + 20
                    verticalLines(oGraphics, X, Y)
                    prnt.Drline(oGraphics, X + 600, Y, 1130, Y)
                    Y = Y + 20
                    prnt.WriteString(oGraphics, X + 600, Y, 115, 30, ft, 10, "r", "right", FormatNumber(ct1, 2), "black")
                    prnt.WriteString(oGraphics, X + 715, Y, 115, 30, ft, 10, "r", "right", FormatNumber(bt1, 2), "black")
                    prnt.WriteString(oGraphics, X + 830, Y, 115, 30, ft, 10, "r", "right", FormatNumber(ct1, 2), "black")
                    prnt.WriteString(oGraphics, X + 945, Y, 115, 30, ft, 10, "r", "right", FormatNumber(bt1, 2), "black")
                    pgRowNo = pgRowNo + 1
                    Y = Y + 20
                    verticalLines(oGraphics, X, Y - 20)
                    prnt.Drline(oGraphics, X + 600, Y, 1130, Y)
                    Y = Y + 2
                    prnt.Drline(oGraphics, X + 600, Y, 1130, Y)
                    cashob = ct1 - ct2
                    bankob = bt1 - bt2
                End If
                ' A break is taken only while rows remain, so the last row, its c/d and the bank
                ' balances stay on the final page. It follows a day's c/d, so a day that ends the
                ' page is closed on it. pgRowNo counts b/f, c/d and total lines as well as entries,
                ' so a page holds about 19 of them.
                If i1 < lastRow And pgRowNo > 18 Then
                    rowCount = i1 + 1
                    ' A new day there prints no b/f, so its totals carry the c/d.
                    If d <> out(rowCount)("t_date") Then ct1 = cashob : bt1 = bankob
                    ' Only the preview pass logs breaks. The entry holds the page just finished,
                    ' so PrintPreview_PrintClick finds page n's start under n - 1.
                    If noprint = False Then
                        Orpt1.pgn_arr.Rows.Add(pageCount, rowCount, d, ct1, ct2, bt1, bt2)
                    End If
                    pageCount = pageCount + 1
                    ' Return ends this page, and the loop restarts at rowCount on the next
                    ' PrintPage call.
                    e.HasMorePages = True
                    prnt.Drline(oGraphics, X, Y + 10, 1130, Y + 10)
                    prnt.Footer(oGraphics, 20, 800)
                    Return
                End If
            Next i1
            Y = Y + 10
            prnt.Drline(oGraphics, X, Y, 1130, Y)
            prnt.Footer(oGraphics, 20, 800)
            Y = Y + 20
            Dim bbalance As Double
            Dim chstot As Double
            bbalance = 0
            chstot = 0
            Dim trn As New class_trans
            ' Each live entity's bank balance as of the to date is listed under the last row.
            If dt1.Rows.Count > 0 Then
                For er1 = 0 To dt1.Rows.Count - 1
                    prnt.WriteString(oGraphics, X + 100, Y, 450, 30, ft, 8, "b", "left", dt1(er1)("ent_name"), "black")
                    bbalance = trn.GetAccBalance("102001", dt1(er1)("ent_id"), Format(dtto.Value, "yyyy-MM-dd"), "cb")
                    chstot = chstot + bbalance
                    prnt.WriteString(oGraphics, X + 550, Y, 100, 30, ft, 8, "b", "right", bbalance, "black")
                    Y = Y + 20
                Next
            End If
            ' Resetting here lets the next render start from the first row. Because the balances
            ' are zeroed, PrintPreview_PrintClick reads them again.
            e.HasMorePages = False
            rowCount = 0
            pageCount = 1
            d = CDate("2000-01-01")
            ct1 = 0.0
            ct2 = 0.0
            bt1 = 0.0
            bt2 = 0.0
            cashob = 0.0
            bankob = 0.0
        End Using
    End Sub
    ''' <summary>
    ''' Draws the eight column rules for one row band, from 10 above y to 30 below, at the heading's
    ''' offsets.
    ''' </summary>
    Private Sub verticalLines(oGraphics As Graphics, x As Integer, y As Integer)
        prnt.Drline(oGraphics, x, y - 10, x, y + 30)
        prnt.Drline(oGraphics, x + 100, y - 10, x + 100, y + 30)
        prnt.Drline(oGraphics, x + 550, y - 10, x + 550, y + 30)
        prnt.Drline(oGraphics, x + 600, y - 10, x + 600, y + 30)
        prnt.Drline(oGraphics, x + 715, y - 10, x + 715, y + 30)
        prnt.Drline(oGraphics, x + 830, y - 10, x + 830, y + 30)
        prnt.Drline(oGraphics, x + 945, y - 10, x + 945, y + 30)
        prnt.Drline(oGraphics, x + 1080, y - 10, x + 1080, y + 30)
    End Sub
    Private Sub Report_cashbook_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Custom pickers with no format of their own show the short date under .NET and nothing under Mono.
        dtfrom.CustomFormat = "dd-MM-yyyy"
        dtto.CustomFormat = "dd-MM-yyyy"
        ' When the preview's second control is a ToolStrip, its first item, the stock print
        ' button, is replaced by one with the same image that calls PrintPreview_PrintClick.
        ' Otherwise printClass does the swap.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            Dim mybutton As New ToolStripButton
            mybutton.Image = DirectCast(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
            mybutton.ToolTipText = "Print"
            mybutton.DisplayStyle = ToolStripItemDisplayStyle.Image
            AddHandler mybutton.Click, AddressOf PrintPreview_PrintClick
            DirectCast(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
            DirectCast(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, mybutton)
        Else
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If
        PrintPreviewDialog1.Document = PrintDocument1
        ' Drawing coordinates start at the printable area's corner rather than at the margins.
        PrintDocument1.OriginAtMargins = False
    End Sub

    Private Sub PrintPreviewDialog1_Load(sender As Object, e As EventArgs) Handles PrintPreviewDialog1.Load

    End Sub

End Class
