' Builds a date-range offering collection report and shows it in a print preview. Button1 runs
' cashierwiseclose and hundiclose, sets the `Active` mode, loads category or collection rows into
' the shared `out` table (and a discount into `dis`), then opens the preview. Each PrintPage event
' dispatches on `Active` to one print routine. Paging counters (pageCount, tt, linecount) are form
' fields, so each PrintPage call resumes where the previous page stopped. The constructor gives
' `det` one Double column per category name returned by GetCommissionEmployees, between a name
' column, a count column and a total column.
Imports System.Drawing.Printing

Partial Public Class Report_collection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The header and grid in PrintTaltadorOfferings are drawn only while this equals 1.
    ''' </summary>
    Dim page = 1
    ''' <summary>
    ''' These are form-level so they persist across PrintPage events; Button1 resets rowCount and
    ''' pageCount before each preview.
    ''' </summary>
    Dim rowCount = 0, pageCount = 1, linecount = 1, lastRow = 0
    Dim tot1 As Double = 0
    Dim icount = 0
    Dim ofdate = ""
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Both helper calls run before the checkbox test, so they run even when the handler exits
        ' early.
        cashierwiseclose()
        hundiclose()
        Active = "Offerings"
        offeringOnly = True
        ' The elnemex report is only built through the ALL button, so the handler stops here before
        ' any state is reset.
        If chk_elnemex.Checked = True Then
            MsgBox("ആരതി റിപ്പോർട്ട് കിട്ടാൻ ALL എന്ന ബട്ടൺ അമർത്തുക")
            Exit Sub
        End If
        Dim pd As New PrintDocument
        Dim paper As New PaperSize
        Dim coll As New class_collection_reports()

        ' Reset before every preview so a repeated preview starts from a clean count and totals.
        rowCount = 0
        pageCount = 1
        icount = 0
        ofdate = ""
        tot = 0
        vtot = 0
        If temple_id = 20 Then
            ValvadorOfferings()
        Else
            If chk_elnemex.Enabled Then
                If chk_elnemex.Checked = True Then
                    Dim elnemex As New class_Ararhi
                    out = elnemex.ElnemexCollectionFromOfferings(dtcollfrom.Value, dtcollto.Value)
                Else
                    ' Dates go to the report class as yyyy-MM-dd strings; the arguments 1 and
                    ' "611001" are passed to GetDiscount as they stand.
                    out = coll.GetOfferingCollection(Format(dtcollfrom.Value, "yyyy-MM-dd"), Format(dtcollto.Value, "yyyy-MM-dd"))
                    dis = coll.GetDiscount(Format(dtcollfrom.Value, "yyyy-MM-dd"), Format(dtcollto.Value, "yyyy-MM-dd"), 1, "611001")
                End If
            Else
                If temple_id <> 20 Then
                    out = coll.GetOfferingCollection(Format(dtcollfrom.Value, "yyyy-MM-dd"), Format(dtcollto.Value, "yyyy-MM-dd"))
                End If
                dis = coll.GetDiscount(Format(dtcollfrom.Value, "yyyy-MM-dd"), Format(dtcollto.Value, "yyyy-MM-dd"), 1, "611001")

            End If

        End If

        ' Midpoint of the row list, e.g. 25 rows gives 25/2 = 12.5, which Math.Round rounds to
        ' even as 12, plus 1 = 13; 24 rows also gives 13.
        half = Math.Round((out.Rows.Count / 2), 0) + 1 '25/2=12.5+1
        ' Zero-based index of the last row, so 25 rows give 24.
        lastRow = out.Rows.Count - 1 '24
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, paper_size)
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        ' ShowDialog raises PrintPage events on PrintDocument1 until a handler leaves HasMorePages
        ' False.
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Column order is name, count, categories in returned order, then total.
    ''' PrintTaltadorOfferings looks up det cells by each `out` row's category_name, so those names
    ''' must match the columns added here. The categories table is disposed once its names have been
    ''' copied.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Dim report As New class_report
        Dim categories As DataTable = report.GetCommissionEmployees()
        det.Columns.Add("വഴിപാട്", GetType(String))
        det.Columns.Add("എണ്ണം", GetType(Integer))
        For index As Integer = 0 To categories.Rows.Count - 1
            Dim category As Object = categories.Rows(index)("category_name")
            det.Columns.Add(CStr(category), GetType(Double))
        Next
        det.Columns.Add("ആകെ", GetType(Double))
        categories.Dispose()
    End Sub

    Dim out As New DataTable
    Dim prnt As New printClass
    Dim hundi_name = ""
    Dim out1 As New DataTable
    Dim Orpt1 As New class_collection_reports()
    Dim noprint = False


    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' An `Active` value matching none of these strings draws nothing and leaves HasMorePages
        ' False, so the preview ends with one blank page.
        If Active = "Offerings" Then

            If temple_id = 20 Then
                If offeringOnly = True Then
                    PrintTaltadorOfferings(e)
                Else
                    PrintOfferings(e)
                End If
            Else
                PrintOfferings(e)
            End If

        ElseIf Active = "OtherIncome" Then
            PrintOtherIncome(e)
        ElseIf Active = "donations" Then
            PrintDonations(e)
        ElseIf Active = "OfferingsRptWIse" Then
            PrintOfferingsRptWise(e)
        ElseIf Active = "OfferingsRptWIseDelete" Then
            PrintOfferingsRptWiseDelete(e)
        ElseIf Active = "Groupwise" Then
            PrintGrouWiseCollection(e)
        End If

    End Sub
    ''' <summary>
    ''' `Active` must equal one of the strings tested in PrintPage for anything to print.
    ''' </summary>
    Dim Active = "", cashier_cash = 0, cashier_bank = 0, cashier_cheque = 0, ttid = 0
    Dim det As New DataTable
    Dim prn As New PrintDocument

    ''' <summary>
    ''' tt is the index of the next det row to print and survives between pages; cnt holds the
    ''' number of category columns.
    ''' </summary>
    Dim tt As Integer = 0, cnt As Integer = 0
    Dim offeringOnly As Object = True

    ''' <summary>
    ''' Draws a grid with a title, a heading per `out` category and one row per det row from tt
    ''' onward. Each row shows name, count, per-category amounts and the row's sum. After more than
    ''' 21 rows it closes the vertical lines and requests another page.
    ''' </summary>
    Private Sub PrintTaltadorOfferings(ByVal e As Object)
        Dim font As String = "AnjaliOldlipi"
        Dim c As Integer
        Dim linesOnPage As Integer
        Using gr As Graphics = e.Graphics
            Dim xpos = 20
            Dim i = 10
            Dim ycount = 600
            ' 110 is the top y of every vertical grid line.
            Dim lineheight As Integer = i + 100
            linecount = 1
            If page = 1 Then
                prnt.WriteString(gr, 350, i, 150, 30, font, 10, "r", "left", pageCount, "black")
                prnt.Heading(gr, 40, i, 800, 30, 15, "Blue", Address())
                prnt.WriteString(gr, 0, 90, 800, 30, font, 12, "r", "center", "വഴിപാട്  കളക്ഷൻ " & Format(dtcollfrom.Value, "dd-MM-yyyy") & "  മുതൽ  " & Format(dtcollto.Value, "dd-MM-yyyy") & " വരെ", "black")

                i += 100
                prnt.Drline(gr, xpos, i, xpos + 600, i)
                i += 20
                prnt.WriteString(gr, xpos, i, 300, 50, "AnjaliOldlipi", 10, "r", "center", "വഴിപാട്", "black")
                prnt.WriteString(gr, 210, i, 300, 50, "AnjaliOldlipi", 10, "r", "center", "എണ്ണം", "black")

                ' Category headings start at x 400, 105 apart; with 3 categories they land at 400,
                ' 505 and 610, xpos ends at 715 and ycount becomes 710, the right end of the
                ' horizontal rules.
                xpos = 400
                For index As Integer = 0 To out.Rows.Count - 1
                    prnt.WriteString(gr, xpos, i, 100, 50, "AnjaliOldlipi", 10, "r", "center", out(index)("category_name"), "black")
                    xpos += 105

                Next

                ycount = xpos - 5
                xpos = xpos - xpos
                i -= 20
                xpos += 20
                prnt.Drline(gr, xpos, i, ycount, i)
                i += 60
                prnt.Drline(gr, xpos, i, ycount, i)
                xpos += 10
                i += 20

                cnt = out.Rows.Count

                ' Starting at tt lets a following page continue with the first row not yet
                ' printed.
                For index = tt To det.Rows.Count - 1

                    ' tt has already been advanced past the last printed row, so returning here
                    ' with HasMorePages True resumes at the right row.
                    If linesOnPage > 21 Then
                        prnt.Drline(gr, xpos - 10, lineheight, xpos - 10, i - 25)
                        prnt.Drline(gr, xpos + 300, lineheight, xpos + 300, i - 25)
                        xpos = 395
                        ' Runs cnt + 1 times, drawing lines at x 395, 500, … that bound the cnt
                        ' category columns.
                        For columnindex As Integer = 0 To cnt
                            prnt.Drline(gr, xpos, lineheight, xpos, i - 25)
                            xpos += 105
                        Next
                        pageCount += 1
                        e.HasMorePages = True
                        Return
                    End If

                    prnt.WriteString(gr, xpos, i, 300, 20, "AnjaliOldlipi", 9, "r", "left", det(index)("വഴിപാട്"), "black")
                    ' With xpos at 30, c becomes 330 and then 380, the x of the first amount cell;
                    ' cells are 110 wide, right-aligned and 105 apart.
                    c = xpos + 300


                    If IsDBNull(det(index)("എണ്ണം")) = False Then
                        prnt.WriteString(gr, 310, i, 50, 20, "AnjaliOldlipi", 9, "r", "right", det(index)("എണ്ണം"), "black")
                    End If
                    c = c + 50
                    Dim vtot As Double = 0


                    For xiter As Integer = 0 To cnt - 1
                        Dim cv As Double = 0
                        ' A DBNull or empty cell counts as 0 and prints blank; other values are
                        ' added to the row sum.
                        If IsDBNull(det(index)(out(xiter)("category_name"))) = False Then
                            Dim chk As Object = det(index)(out(xiter)("category_name"))


                            If chk.ToString <> "" Then
                                cv = det(index)(out(xiter)("category_name"))
                                vtot += cv
                            End If

                        Else
                            cv = 0
                        End If

                        If cv = 0 Then
                            prnt.WriteString(gr, c, i, 110, 20, "AnjaliOldlipi", 9, "r", "right", "", "black")
                        Else
                            prnt.WriteString(gr, c, i, 110, 20, "AnjaliOldlipi", 9, "r", "right", FormatNumber(cv, 2), "black")
                        End If

                        c += 105

                    Next
                    ' The row sum is written at c - 105, the x of the last cell written by the
                    ' loop.
                    prnt.WriteString(gr, c - 105, i, 110, 20, "AnjaliOldlipi", 9, "r", "right", FormatNumber(vtot, 2), "black")
                    i = i + 20
                    ' Each row takes 20 units, then a rule to x 815, then a 10-unit gap.
                    prnt.Drline(gr, xpos - 10, i, 815, i)
                    i += 10
                    linesOnPage += 1
                    tt = tt + 1
                Next

                ' After the last row the vertical lines stop at i - 10 instead of the page-break
                ' value i - 25.
                prnt.Drline(gr, xpos - 10, lineheight, xpos - 10, i - 10)
                prnt.Drline(gr, xpos + 300, lineheight, xpos + 300, i - 10)
                xpos = 395
                For columnindex As Integer = 0 To cnt
                    prnt.Drline(gr, xpos, lineheight, xpos, i - 10)
                    xpos += 105
                Next

                ' Disposing `out` and resetting tt and pageCount lets the next preview rebuild the
                ' data and start again from the first row.
                out.Dispose()
                tt = 0
                pageCount = 1

                e.HasMorePages = False
            End If

        End Using


    End Sub


End Class
