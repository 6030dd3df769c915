' Prints accounting reports from this form through PrintDocument1 and PrintPreviewDialog1: a
' balance sheet, an offerings collection schedule, a hundi collection summary and a donations
' listing. Each button handler shown loads its rows into the shared out1 table, resets the
' form-level counters the page routine reads, and opens the preview, which raises the print
' document's page events. The page routines receive the PrintPage event argument and draw through
' the prnt helper at fixed pixel positions. BalanceSheet and PrintOfferings resume from a stored
' row index on each page and set e.HasMorePages to split long tables, keeping running totals in
' form fields that they clear after the last page.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class annual_acc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' e is untyped, so Graphics and HasMorePages are resolved late-bound and it must be the
    ''' PrintPage event argument. The method is called once per page and continues from rptrowcount,
    ''' while drtot and crtot carry the asset and liability sums across pages.
    ''' </summary>
    Private Sub BalanceSheet(ByVal e)


        Dim cls As New class_accounts()
        Dim cls1 As New class_trans
        Dim i As Object
        Dim str_lapse_value As String = ""
        Dim fnt As String = "AnjaliOldlipi"
        Dim y As Integer = 0
        Dim x As Integer = 20
        Dim cur_page As Integer = 1

        Dim ent As New class_entity
        ' pageCount goes up on every call and is set to 0 after the final page, so the next print
        ' starts numbering at 1.
        pageCount = pageCount + 1
        If pageCount = 1 Then
        End If

        Using g As Graphics = e.Graphics

            prnt.WriteString(g, 350, 10, 150, 30, fnt, 10, "r", "left", CStr(pageCount), "black")
            prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address)
            y = y + 50

            prnt.WriteString(g, 50, y, 700, 30, fnt, 15, "r", "center", "BALANCE SHEET ", "black")
            y = y + 50

            ' With the month combo enabled, the date shown is the accounting year end for the
            ' selected month; otherwise it is the date in dtto.
            If cmb_monthcal.Enabled Then
                If dt3.ToString() <> "" Then
                    prnt.WriteString(g, 50, y, 700, 30, fnt, 12, "r", "center", "As On   " & Format(GetAccountingYearEnd(CDate(cmb_monthcal.SelectedValue)), "dd-MM-yyyy") & "  (Interim - upto  " & str_lapse_value & " only)", "black")

                Else
                    prnt.WriteString(g, 50, y, 700, 30, fnt, 15, "r", "center", "As On   " & Format(GetAccountingYearEnd(CDate(cmb_monthcal.SelectedValue)), "dd-MM-yyyy"), "black")

                End If
            Else
                prnt.WriteString(g, 50, y, 700, 30, fnt, 15, "r", "center", "As On   " & Format(dtto.Value, "dd-MM-yyyy"), "black")

            End If

            y = y + 50
            prnt.Drline(g, x, y, 780, y)
            y = y + 10
            prnt.WriteString(g, x, y, 100, 30, fnt, 10, "r", "center", "Acc_code", "black")
            prnt.WriteString(g, x + 100, y, 450, 30, fnt, 10, "r", "center", "Particulars", "black")
            prnt.WriteString(g, x + 550, y, 100, 30, fnt, 10, "r", "center", "LIABILITIES", "black")
            prnt.WriteString(g, x + 650, y, 100, 30, fnt, 10, "r", "center", "ASSETS", "black")
            y = y + 30
            prnt.Drline(g, x, y, 780, y)

            y = y + 30

            ' Starts at the first row not yet printed, so a continuation page picks up where the
            ' previous one stopped.
            For i = rptrowcount To out1.Rows.Count - 1
                prnt.WriteString(g, x, y, 100, 30, fnt, 10, "r", "center", CType(out1(i)("a_code"), String), "black")
                prnt.WriteString(g, x + 100, y, 450, 30, fnt, 10, "r", "left", CType(out1(i)("main_name") + "-" + out1(i)("acc_name"), String), "black")

                ' Codes below 200000 are assets and are summed as stored, e.g. 150010 with balance
                ' 2500 adds 2500 to drtot. Higher codes are liabilities with the sign flipped,
                ' e.g. 210005 with balance -5000 prints 5,000.00 and adds 5000 to crtot.
                If out1(i)("a_code") < 200000 Then
                    prnt.WriteString(g, x + 650, y, 100, 30, fnt, 10, "r", "right", FormatNumber(out1(i)("balance"), 2), "black")
                    drtot = drtot + out1(i)("balance")
                Else
                    prnt.WriteString(g, x + 550, y, 100, 30, fnt, 10, "r", "right", FormatNumber(out1(i)("balance") * -1, 2), "black")
                    crtot = crtot + (out1(i)("balance") * -1)
                End If


                ' The resume index is saved before the page-full check, so the row just drawn is
                ' not repeated on the next page.
                rptrowcount = i + 1
                ' cur_page starts at 1 and is tested after each row, so the break comes after the
                ' 36th row. If that row is the last one, the following page holds only the surplus
                ' block and totals.
                If cur_page > 35 Then
                    e.HasMorePages = True
                    Return
                Else
                    cur_page = cur_page + 1
                End If
                y = y + 20
            Next


            y = y + 30

            prnt.WriteString(g, x + 200, y, 450, 30, fnt, 10, "r", "left", "Capital Reserve And Surplus", "black")
            prnt.WriteString(g, x + 450, y, 100, 30, fnt, 10, "r", "right", FormatNumber(obSurplus, 2), "black")

            y = y + 30

            prnt.WriteString(g, x + 350, y, 450, 30, fnt, 10, "r", "left", "Surplus/Deficit", "black")
            prnt.WriteString(g, x + 450, y, 100, 30, fnt, 10, "r", "right", FormatNumber(currSurplus, 2), "black")

            prnt.WriteString(g, x + 550, y, 100, 30, fnt, 10, "r", "right", FormatNumber(obSurplus + currSurplus, 2), "black")
            y = y + 20
            prnt.Drline(g, x + 450, y, 780, y)

            y = y + 10
            ' Both surplus figures are counted with the liabilities, so the liabilities total can
            ' be compared against the assets total.
            crtot = crtot + obSurplus + currSurplus
            prnt.WriteString(g, x + 550, y, 100, 30, fnt, 10, "r", "right", FormatNumber(crtot, 2), "black")
            prnt.WriteString(g, x + 650, y, 100, 30, fnt, 10, "r", "right", FormatNumber(drtot, 2), "black")
            y = y + 20
            prnt.Drline(g, x + 550, y, 780, y)
            y = y + 3
            prnt.Drline(g, x, y, 780, y)
            y = y + 3


            y = y + 30

            y = y + 10
            prnt.Footer(g, 10, y)
            ' Clears the cross-page state so a later print, including a reprint from the preview,
            ' starts from the first row with zero totals.
            drtot = 0
            crtot = 0
            rptrowcount = 0
            bankrowcount = 0
            pageCount = 0
            cur_page = 0

            e.HasMorePages = False
        End Using

    End Sub

    ''' <summary>
    ''' Sets up the offerings schedule printed by PrintOfferings, resetting its resume row, page
    ''' number and running totals before the preview draws it.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim pd As New PrintDocument
        Dim s As New PaperSize
        Dim Orpt1 As New class_collection_reports
        rpt = "off_schedule"
        rowCount = 0
        pageCount = 1
        icount = 0
        ofdate = ""
        tot = 0
        vtot = 0
        ' Both dates are passed as yyyy-MM-dd strings covering the range from dtfrom to dtto.
        out1 = Orpt1.GetOfferingCollection(Format(dtfrom.Value, "yyyy-MM-dd"), Format(dtto.Value, "yyyy-MM-dd"))
        dis = Orpt1.GetDiscount(Format(dtfrom.Value, "yyyy-MM-dd"), Format(dtto.Value, "yyyy-MM-dd"), 1, "611001")
        ' Math.Round uses banker's rounding here: 7 rows gives 3.5, which rounds to 4, plus 1
        ' makes 5, while 5 rows gives 2.5, which rounds to 2, plus 1 makes 3.
        half = Math.Round(out1.Rows.Count / 2, 0) + 1
        ' With no rows lastRow becomes -1, so the row loop in PrintOfferings does not run and only
        ' the totals are drawn.
        lastRow = out1.Rows.Count - 1

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        ' The preview renders PrintDocument1, so every counter must already be reset at this
        ' point.
        PrintPreviewDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Draws one page of the offerings table, up to 25 rows, continuing from rowCount and adding to
    ''' the form-level tot and vtot until the last row is printed.
    ''' </summary>
    Private Sub PrintOfferings(ByVal e)
        Dim fnt As String = "AnjaliOldlipi"
        Dim i As Object
        Using g As Graphics = e.Graphics
            prnt.WriteString(g, 350, 10, 150, 30, fnt, 10, "r", "left", CStr(pageCount), "black")
            prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address)

            Dim y As Integer = 80
            Dim l As Integer = 180
            Dim x As Integer = 20

            Dim cur_page As Integer = 1
            y = y + 30
            prnt.WriteString(g, x, y, 700, 30, fnt, 15, "r", "center", "വഴിപട് കളക്ഷൻ റിപോർട്ട് " & Format(dtfrom.Value, "dd-MM-yyyy") & " To " & Format(dtto.Value, "dd-MM-yyyy"), "black")


            y = y + 30

            prnt.Drline(g, x, y, 780, y)

            prnt.Drline(g, x, y, x, y + 40)
            prnt.Drline(g, x + 50, y, x + 50, y + 40)

            y = y + 10
            prnt.WriteString(g, x, y, 50, 30, fnt, 10, "r", "center", "Sl", "black")
            prnt.WriteString(g, x + 50, y, 500, 30, fnt, 10, "r", "center", "വഴിപട്", "black")
            prnt.WriteString(g, x + 580, y, 50, 30, fnt, 10, "r", "center", "എണ്ണം", "black")
            prnt.WriteString(g, x + 630, y, 50, 30, fnt, 10, "r", "center", "നിരക്ക്", "black")
            prnt.WriteString(g, x + 680, y, 100, 30, fnt, 10, "r", "center", "തുക", "black")
            prnt.Drline(g, x + 580, y - 10, x + 580, y + 30)
            prnt.Drline(g, x + 630, y - 10, x + 630, y + 30)
            prnt.Drline(g, x + 680, y - 10, x + 680, y + 30)
            prnt.Drline(g, 780, y - 10, 780, y + 30)
            y = y + 30
            prnt.Drline(g, x, y, 780, y)
            y = y + 10


            For i = rowCount To lastRow
                prnt.WriteString(g, x, y, 50, 30, fnt, 10, "r", "left", CStr(i + 1), "black")
                prnt.WriteString(g, x + 50, y, 500, 30, fnt, 10, "r", "left", CStr(out1(i)("offerings")), "black")

                prnt.WriteString(g, x + 580, y, 50, 30, fnt, 10, "r", "center", CStr(out1(i)("qty")), "black")
                prnt.WriteString(g, x + 630, y, 50, 30, fnt, 10, "r", "right", CStr(out1(i)("rate")), "black")

                ' The amount is computed here as qty times rate instead of being read from the
                ' row, e.g. 3 at rate 50 prints 150.
                prnt.WriteString(g, x + 680, y, 70, 30, fnt, 10, "r", "right", CStr(out1(i)("qty") * out1(i)("rate")), "black")

                prnt.Drline(g, x, y - 10, x, y + 20)
                prnt.Drline(g, x + 50, y - 10, x + 50, y + 20)

                prnt.Drline(g, x + 580, y - 10, x + 580, y + 20)
                prnt.Drline(g, x + 630, y - 10, x + 630, y + 20)
                prnt.Drline(g, x + 680, y - 10, x + 680, y + 20)
                prnt.Drline(g, 780, y - 10, 780, y + 20)

                y = y + 20
                prnt.Drline(g, x, y, 780, y)
                y = y + 10
                ' tot and vtot are not cleared between pages, so the figure printed after the last
                ' row is the total for the whole range.
                tot = tot + out1(i)("qty") * out1(i)("rate")
                vtot = vtot + out1(i)("qty")

                cur_page = cur_page + 1
                ' cur_page reaches 26 after the 25th row, which triggers the break. The i <
                ' lastRow check keeps the final row and the total on the same page.
                If i < lastRow AndAlso cur_page > 25 Then
                    rowCount = i + 1
                    If noprint = False Then
                        ' When noprint is False, each page break adds a row to CollRptArr holding
                        ' the page number, the next row index, the running quantity, the discount
                        ' and the running amount.
                        Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)
                    End If
                    pageCount = pageCount + 1
                    e.HasMorePages = True
                    Return
                End If
            Next

            ' Draws the closing borders and the overall total, using the values in tot that were
            ' built up across all pages.
            If lastRow = out1.Rows.Count - 1 Then
                prnt.Drline(g, x, y - 10, x, y + 30)
                prnt.Drline(g, 780, l - 10, 780, y + 30)

                prnt.WriteString(g, x + 380, y, 200, 30, fnt, 12, "b", "left", "", "black")
                prnt.WriteString(g, x + 680, y, 70, 30, fnt, 12, "b", "right", tot, "black")

                prnt.WriteString(g, x + 380, y, 200, 30, fnt, 12, "b", "left", "ആകെ", "black")

                y = y + 30
                prnt.Drline(g, x, y, 780, y)
            End If
            e.HasMorePages = False
        End Using
        ' Clears the running totals and the resume row after the last page, so drawing again
        ' starts over.
        vtot = 0
        tot = 0
        rowCount = 0
    End Sub
    ''' <summary>
    ''' Sets up the hundi summary. HundiConsolidate receives the picker Date values directly instead
    ''' of formatted strings.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Dim Orpt1 As New class_collection_reports
        rpt = "hundi"
        out1 = Orpt1.HundiConsolidate(dtfrom.Value, dtto.Value)

        Dim pd As New PrintDocument
        Dim s As New PaperSize

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        ' pageCount and lastRow are set here, but print_hundial reads only out1, pageCount and
        ' page.
        pageCount = 1
        lastRow = out1.Rows.Count - 1
        icount = 0
        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Draws the hundi table on a single page. There is no row limit and e.HasMorePages is not set,
    ''' so every row of out1 goes on this page.
    ''' </summary>
    Private Sub print_hundial(ByVal e)
        Dim fnt As String = "AnjaliOldlipi"
        Using g As Graphics = e.Graphics

            ' The page number and heading are drawn only when the form field page equals 1.
            If page = 1 Then

                prnt.WriteString(g, 350, 10, 150, 30, fnt, 10, "r", "left", CStr(pageCount), "black")
                prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address)
            End If
            Dim y As Integer = 80

            Dim x As Integer = 20
            ' This local tot hides the form-level tot, so the hundi total starts at zero on every
            ' render and does not affect the offerings running total.
            Dim tot As Integer = 0

            y = y + 30
            prnt.WriteString(g, x, y, 800, 30, fnt, 15, "r", "center", "Hundi -  Collection ", "black")


            y = y + 30


            prnt.Drline(g, x, y, 780, y)

            prnt.Drline(g, x, y, x, y + 60)
            prnt.Drline(g, x + 100, y, x + 100, y + 60)
            prnt.Drline(g, x + 400, y, x + 400, y + 60)
            prnt.Drline(g, x + 600, y, x + 600, y + 60)
            prnt.Drline(g, x + 760, y, x + 760, y + 60)
            y = y + 20
            prnt.WriteString(g, x, y, 100, 30, fnt, 10, "r", "center", "Sl No.", "black")
            prnt.WriteString(g, x + 100, y, 300, 30, fnt, 10, "r", "center", "Denominations", "black")
            prnt.WriteString(g, x + 400, y, 150, 30, fnt, 10, "r", "center", "Count", "black")
            prnt.WriteString(g, x + 550, y, 200, 30, fnt, 10, "r", "center", "Amount", "black")
            y = y + 30
            prnt.Drline(g, x, y, 780, y)

            For i = 0 To out1.Rows.Count - 1
                y = y + 10
                prnt.Drline(g, x, y - 10, x, y + 30)
                prnt.Drline(g, x + 100, y - 10, x + 100, y + 30)
                prnt.Drline(g, x + 400, y - 10, x + 400, y + 30)
                prnt.Drline(g, x + 600, y - 10, x + 600, y + 30)
                prnt.Drline(g, x + 760, y - 10, x + 760, y + 30)


                prnt.WriteString(g, x, y, 100, 30, fnt, 10, "r", "center", CStr(i + 1), "black")
                prnt.WriteString(g, x + 100, y, 300, 30, fnt, 10, "r", "left", CStr(out1(i)("display")), "black")
                ' Rows whose cnt is null show only the serial number and description.
                If Not IsDBNull(out1(i)("cnt")) Then
                    ' Rows with id above 0 show a count and an amount, and only these amounts are
                    ' added to the total. Other rows show their count as a weight, e.g. cnt 12
                    ' prints "12 Grams" with no amount and adds nothing.
                    If out1(i)("id") > 0 Then
                        prnt.WriteString(g, x + 400, y, 150, 30, fnt, 10, "r", "center", CStr(out1(i)("cnt")), "black")
                        prnt.WriteString(g, x + 550, y, 200, 30, fnt, 10, "r", "right", CStr(out1(i)("amt")), "black")
                        tot = tot + out1(i)("amt")
                    Else
                        prnt.WriteString(g, x + 400, y, 150, 30, fnt, 10, "r", "center", out1(i)("cnt") & " Grams", "black")

                    End If

                End If


                y = y + 30
                prnt.Drline(g, x, y, 780, y)
            Next


            prnt.Drline(g, x, y, x, y + 60)
            prnt.Drline(g, x + 760, y, x + 760, y + 60)

            y = y + 30
            prnt.WriteString(g, x + 100, y, 300, 30, fnt, 10, "b", "left", "TOTAL", "black")
            prnt.WriteString(g, x + 550, y, 200, 30, fnt, 10, "b", "right", CStr(tot), "black")

            y = y + 30

            prnt.Drline(g, x, y, 780, y)

        End Using
    End Sub
    ''' <summary>
    ''' Sets up the donations listing with the same counter resets and page settings as the
    ''' offerings schedule.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        rpt = "donations"
        Dim pd As New PrintDocument
        Dim s As New PaperSize
        Dim Orpt1 As New class_collection_reports
        rowCount = 0
        pageCount = 1
        icount = 0
        ofdate = ""
        tot = 0
        vtot = 0
        ' The filter is passed as an SQL condition that begins with And and limits t_date to the
        ' range between the two picker dates, with both dates included by BETWEEN.
        out1 = Orpt1.GetDonationDetails(" And t_date between '" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and '" & Format(dtto.Value, "yyyy-MM-dd") & "'")
        dis = Orpt1.GetDiscount(Format(dtfrom.Value, "yyyy-MM-dd"), Format(dtto.Value, "yyyy-MM-dd"), 1, "611001")
        half = Math.Round(out1.Rows.Count / 2, 0) + 1
        lastRow = out1.Rows.Count - 1

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        PrintPreviewDialog1.ShowDialog()

    End Sub
End Class
