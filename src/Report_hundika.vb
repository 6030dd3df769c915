' Builds printable reports about hundis: a landscape list of holders issued or returned in a date
' range, a grid of counted hundis with a denomination receipt for each, and full and two-column
' lists of counted amounts. Each button handler sets rpttype, loads rows into the shared out table
' through class_dm or class_trans, sizes PrintDocument1 and opens PrintPreviewDialog1. The preview
' then raises PrintPage once per page, and PrintDocument1_PrintPage picks the renderer by rpttype.
' Multi-page renderers keep their place in rowCount, pageCount and tot between calls and set them
' back to zero after the last page, so the same document can be drawn again when printed from the
' preview.
Imports System.Drawing.Printing
Public Class Report_hundika

    ''' <summary>
    ''' Rows for whichever report was loaded last. Every renderer reads this table, so loading a new
    ''' report replaces the data the previous one drew from.
    ''' </summary>
    Dim out As DataTable
    ''' <summary>
    ''' Non-cash items for the receipt. Only ReceiptPrint reads it, and only when it has rows.
    ''' </summary>
    Dim out2 As DataTable
    ''' <summary>
    ''' Receipt number fetched in ShowHundiReport for the selected grid row and printed on the
    ''' denomination receipt.
    ''' </summary>
    Dim rptno = ""
    Dim prn As New PrintDocument
    ''' <summary>
    ''' Supplies the drawing helpers WriteString, Heading, Drline and Footer, and the A4 paper size
    ''' that the loading methods apply to PrintDocument1.
    ''' </summary>
    Dim prnt As New printClass
    ''' <summary>
    ''' Paging state shared across PrintPage calls: rowCount is the index of the next row of out to
    ''' draw, and pageCount is the number printed at the top of each page. The list renderers reset
    ''' both to 0 after their last page.
    ''' </summary>
    Dim pageCount = 0, lastRow = 0, rowCount = 0, page = 1
    ''' <summary>
    ''' Chooses the renderer in PrintDocument1_PrintPage: count, rpt, count_list or
    ''' count_list_short, with any other value (issue, return or empty) giving the holders list.
    ''' </summary>
    Dim rpttype = ""
    ''' <summary>
    ''' tot is the running amount total of the two counted-hundi lists. It builds up across pages
    ''' and goes back to 0 once the total has been printed.
    ''' </summary>
    Dim icount = 0, tot = 0

    ''' <summary>
    ''' Swaps the preview's print button as described below and shows both date pickers as
    ''' day-month-year. The from date starts at what GetAccountingYearOpening returns for the
    ''' current moment, and the to date keeps its default.
    ''' </summary>
    Private Sub Report_hundika_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The first button of the preview toolbar is replaced by one that opens the print dialog,
        ' so a printer and page range can be chosen before printing. Its image comes from the
        ' toolbar's own image list, so it looks like the button it replaces. Controls(1) is the
        ' preview's ToolStrip under .NET; under Mono printClass swaps its ToolBar button.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            Dim customButton As New ToolStripButton()
            ' Set properties for the custom button.
            customButton.Image = DirectCast(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
            customButton.ToolTipText = "Print"
            customButton.DisplayStyle = ToolStripItemDisplayStyle.Image
            ' Add an event handler for the custom button's Click event.
            AddHandler customButton.Click, AddressOf PrintPreview_PrintClick
            ' Find the toolbar in the PrintPreviewDialog.
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, customButton)
        Else
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If

        dt_hundi_from.Format = DateTimePickerFormat.Custom
        dt_hundi_to.Format = DateTimePickerFormat.Custom
        dt_hundi_from.CustomFormat = "dd-MM-yyyy"
        dt_hundi_to.CustomFormat = "dd-MM-yyyy"
        dt_hundi_from.Value = GetAccountingYearOpening(Now())

    End Sub
    ''' <summary>
    ''' Runs from the swapped preview button. Printing raises PrintPage again from the first page,
    ''' which works because each renderer zeroed rowCount and pageCount when the preview finished
    ''' its last page. Any error from the dialog or from printing is shown in a message box rather
    ''' than thrown.
    ''' </summary>
    Private Sub PrintPreview_PrintClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            PrintDialog1.Document = PrintDocument1
            PrintDialog1.AllowSomePages = True
            If (PrintDialog1.ShowDialog() = DialogResult.OK) Then
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads holder rows for the given condition and opens the preview on landscape A4. The
    ''' condition goes unchanged to GetHundiHolders and, as the callers build it, begins with " and
    ''' ". The report title depends on rpttype, which the caller must set before calling.
    ''' </summary>
    Private Sub PrintHundiHolders(Optional condition As String = "")
        Dim prn As New PrintDocument
        Dim vz As New class_vazhipadu
        Dim cd As New class_dm
        out = cd.GetHundiHolders(condition)

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(Me.PrintDocument1, "A4")
        ' Landscape A4 is about 1169 hundredths of an inch wide, which fits the table's right edge
        ' at x + 1100 = 1120.
        PrintDocument1.DefaultPageSettings.Landscape = True

        With PrintPreviewDialog1
            .Document = PrintDocument1
        End With


        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Margins.Top = 0

        End With
        ' ShowDialog blocks until the preview closes, and PrintPage runs during it, after out has
        ' been filled above.
        PrintPreviewDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Lists hundis issued between the two picked dates, filtered on dm.dm_date, with both dates
    ''' written as yyyy-MM-dd in quotes. The controls that belong only to the counted view are
    ''' hidden first.
    ''' </summary>
    Private Sub btn_hundi_holders_Click(sender As Object, e As EventArgs) Handles btn_hundi_holders.Click
        grid_hundi_count.Visible = False
        rpttype = "issue"
        lbl_tot.Visible = False
        btn_hundilist.Visible = False

        PrintHundiHolders(" and dm.dm_date between '" + Format(dt_hundi_from.Value, "yyyy-MM-dd") + "' and '" + Format(dt_hundi_to.Value, "yyyy-MM-dd") + "'")

    End Sub

    ''' <summary>
    ''' Called by the print system for each page, in preview and again when printing.
    ''' PrintHundiCountedList(e) and PrintHundiCountedListShort(e) resolve to the Object overloads
    ''' because e is not a String. The button handlers pass a String and so reach the overloads that
    ''' load data.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If (rpttype = "count") Then
            PrintHundiCount(e)
        ElseIf (rpttype = "rpt") Then
            ReceiptPrint(e)
        ElseIf rpttype = "count_list" Then
            PrintHundiCountedList(e)
        ElseIf rpttype = "count_list_short" Then
            PrintHundiCountedListShort(e)
        Else
            ' Any other rpttype, including issue, return and the empty value set by a non-Receipt
            ' grid click, prints the holders list.
            PrintHundikaHolders(e)
        End If
    End Sub
    ''' <summary>
    ''' Draws one landscape page of the holders list, at most 20 rows, starting at row rowCount. The
    ''' header rule sits at t = 120 and the first row at t = 170. Each row takes 30 units, so a full
    ''' page ends at t = 770.
    ''' </summary>
    Private Sub PrintHundikaHolders(e As Object)

        Dim fname = "AnjaliOldlipi"
        Dim t As Integer = 0
        Dim y As Integer = 120
        Dim x As Integer = 20
        Dim n As Integer = 1
        ' Incremented per page and printed top left. The first page shows 1 because the previous
        ' run left the value at 0.
        pageCount += 1
        Using g As Graphics = e.Graphics
            Dim ent As New class_entity

            prnt.WriteString(g, x, 10, 1050, 30, fname, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 20, 1050, 30, 15, "Blue", Address())

            ' Only issue and return get a title line; any other rpttype reaches this point with no
            ' title.
            If rpttype = "issue" Then
                prnt.WriteString(g, x, 90, 1050, 30, fname, 15, "r", "center", "ഭണ്ഡാരം കൈവശം ഉള്ളവരുടെ ലിസ്റ്റ്  " & Format(dt_hundi_from.Value, "dd-MM-yyyy") & " to " & Format(dt_hundi_to.Value, "dd-MM-yyyy"), "black")
            ElseIf rpttype = "return" Then
                prnt.WriteString(g, x, 90, 1050, 30, fname, 15, "r", "center", "ഭണ്ഡാരം തിരിച്ച്" & ChrW(&H200C) & " തന്നവരുടെ ലിസ്റ്റ്  " & Format(dt_hundi_from.Value, "dd-MM-yyyy") & " to " & Format(dt_hundi_to.Value, "dd-MM-yyyy"), "black")

            End If

            t = t + 120

            prnt.Drline(g, x, t, x + 1100, t)

            t = t + 10
            prnt.WriteString(g, x, t, 50, 30, fname, 10, "r", "left", "ക്ര.നം", "black")
            prnt.WriteString(g, x + 50, t, 300, 30, fname, 10, "r", "left", "പേര്", "black")
            prnt.WriteString(g, x + 350, t, 400, 30, fname, 10, "r", "left", "വിലാസം", "black")
            prnt.WriteString(g, x + 750, t, 100, 30, fname, 10, "r", "left", "ഫോൺ", "black")
            prnt.WriteString(g, x + 850, t, 100, 30, fname, 10, "r", "left", "നമ്പർ", "black")
            prnt.WriteString(g, x + 950, t, 100, 30, fname, 10, "r", "left", "മടക്ക തീയതി", "black")

            t = t + 20
            prnt.Drline(g, x, t, x + 1100, t)
            t = t + 20
            ' Resumes where the previous page stopped; on the first page rowCount is 0.
            For i = rowCount To out.Rows.Count - 1

                ' The serial number is the row index plus one, so numbering continues across
                ' pages.
                prnt.WriteString(g, x, t, 50, 30, fname, 10, "r", "center", i + 1, "black")
                prnt.WriteString(g, x + 50, t, 300, 30, fname, 10, "r", "left", out(i)("ent_name"), "black")
                prnt.WriteString(g, x + 350, t, 400, 30, fname, 10, "r", "left", RemoveDoubleSpace(out(i)("address")), "black")
                prnt.WriteString(g, x + 750, t, 100, 30, fname, 10, "r", "left", out(i)("mob"), "black")
                prnt.WriteString(g, x + 850, t, 100, 30, fname, 10, "r", "left", out(i)("hundi_code"), "black")
                ' A missing return date leaves that cell blank.
                If Not IsDBNull(out(i)("return_date")) Then
                    prnt.WriteString(g, x + 950, t, 150, 30, fname, 10, "r", "left", out(i)("return_date"), "black")

                End If
                t = t + 20
                prnt.Drline(g, x, t, x + 1100, t)
                t = t + 10
                rowCount = rowCount + 1

                n = n + 1
                ' n is 1 before the first row and goes up after each one, so after 20 rows this
                ' breaks the page, but only if rows remain. A final page of exactly 20 rows falls
                ' through to the closing code instead of starting an empty page.
                If n > 20 AndAlso i < out.Rows.Count - 1 Then
                    ' Column dividers run from the header rule at y = 120 down to the last row's
                    ' line at t - 10.
                    prnt.Drline(g, x, y, x, t - 10)
                    prnt.Drline(g, x + 50, y, x + 50, t - 10)
                    prnt.Drline(g, x + 350, y, x + 350, t - 10)
                    prnt.Drline(g, x + 750, y, x + 750, t - 10)
                    prnt.Drline(g, x + 850, y, x + 850, t - 10)
                    prnt.Drline(g, x + 950, y, x + 950, t - 10)
                    prnt.Drline(g, x + 1100, y, x + 1100, t - 10)
                    ' Leaving with HasMorePages set makes the print system call PrintPage again,
                    ' and rowCount already points at the next row.
                    e.HasMorePages = True
                    Exit Sub
                End If
            Next
            prnt.Drline(g, x, y, x, t - 10)
            prnt.Drline(g, x + 50, y, x + 50, t - 10)
            prnt.Drline(g, x + 350, y, x + 350, t - 10)
            prnt.Drline(g, x + 750, y, x + 750, t - 10)
            prnt.Drline(g, x + 850, y, x + 850, t - 10)
            prnt.Drline(g, x + 950, y, x + 950, t - 10)
            prnt.Drline(g, x + 1100, y, x + 1100, t - 10)
            ' Reset so a later render of the same document, such as printing from the preview,
            ' begins at the first row.
            rowCount = 0
            prnt.Footer(g, x, t)
        End Using
        pageCount = 0
    End Sub

    ''' <summary>
    ''' Lists hundis returned between the two dates: rows with rpt_t_id above zero whose tm.t_date
    ''' falls in the range.
    ''' </summary>
    Private Sub btn_hundi_return_Click(sender As Object, e As EventArgs) Handles btn_hundi_return.Click
        grid_hundi_count.Visible = False
        lbl_tot.Visible = False
        btn_hundilist.Visible = False
        rpttype = "return"
        PrintHundiHolders(" and rpt_t_id>0  and tm.t_date between '" + Format(dt_hundi_from.Value, "yyyy-MM-dd") + "' and '" + Format(dt_hundi_to.Value, "yyyy-MM-dd") + "'")
    End Sub

    ''' <summary>
    ''' Shows the counted-hundi grid with its total label, list button and short-print button. It
    ''' then fills the grid for counts whose tm.t_date is in range and whose booked_t_id is above
    ''' zero.
    ''' </summary>
    Private Sub btn_hundi_count_Click(sender As Object, e As EventArgs) Handles btn_hundi_count.Click
        grid_hundi_count.Visible = True
        lbl_tot.Visible = True
        btn_hundilist.Visible = True
        shortprint.Visible = True
        FillGridCount(" and booked_t_id>0  and tm.t_date between '" + Format(dt_hundi_from.Value, "yyyy-MM-dd") + "' and '" + Format(dt_hundi_to.Value, "yyyy-MM-dd") + "'")

    End Sub
    ''' <summary>
    ''' Refills the grid from GetCountedHundies and sums the amount column into the total label.
    ''' Each grid row keeps the booked_t_id in booked_id, which ShowHundiReport later reads from the
    ''' current row, and carries Details and Receipt as cell texts.
    ''' </summary>
    Private Sub FillGridCount(condition As String)
        Dim cd As New class_dm
        out = cd.GetCountedHundies(condition)
        grid_hundi_count.Rows.Clear()
        ' Set before the empty check, so an empty result shows a zero total instead of the
        ' previous total.
        lbl_tot.Text = "TOTAL : 0"
        If out.Rows.Count = 0 Then Exit Sub

        Dim i As Integer, t = 0.0
        For i = 0 To out.Rows.Count - 1
            Dim rindex = grid_hundi_count.Rows.Add
            grid_hundi_count.Rows(rindex).Cells("sl").Value = i + 1
            ' Name and address are joined with a dash; the denomination receipt later prints this
            ' cell after "Name:".
            grid_hundi_count.Rows(rindex).Cells("ent_name").Value = out(i)("ent_name") + "-" + out(i)("address")
            grid_hundi_count.Rows(rindex).Cells("hundi_no").Value = out(i)("hundi_code")
            grid_hundi_count.Rows(rindex).Cells("booked_id").Value = out(i)("booked_t_id")
            grid_hundi_count.Rows(rindex).Cells("amt").Value = out(i)("amount")
            grid_hundi_count.Rows(rindex).Cells("print").Value = "Details"
            grid_hundi_count.Rows(rindex).Cells("rpt").Value = "Receipt"
            ' t is a Double, so amounts 150 and 2500.5 give "TOTAL : 2650.5".
            t += out(i)("amount")

        Next
        lbl_tot.Text = "TOTAL : " + t.ToString
    End Sub

    ''' <summary>
    ''' A click on a cell whose value equals the text Receipt opens the denomination receipt for
    ''' that row. Any other click, including on Details, clears rpttype, so a later preview would
    ''' use the holders list layout.
    ''' </summary>
    Private Sub grid_hundi_count_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_hundi_count.CellClick
        If Object.Equals(grid_hundi_count.CurrentCell.Value, "Receipt") Then
            rpttype = "count"
            ShowHundiReport()
        Else
            rpttype = ""
        End If
    End Sub
    ''' <summary>
    ''' Loads the counted rows and opens a portrait A4 preview for the two-column short list.
    ''' rpttype must already be count_list_short.
    ''' </summary>
    Private Sub PrintHundiCountedListShort(Optional condition As String = "")
        Dim prn As New PrintDocument
        Dim vz As New class_vazhipadu
        Dim cd As New class_dm
        out = cd.GetCountedHundies(condition)

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(Me.PrintDocument1, "A4")
        ' Portrait A4 is about 827 hundredths of an inch wide, room for the right column ending at
        ' 400 + 350 = 750.
        PrintDocument1.DefaultPageSettings.Landscape = False

        With PrintPreviewDialog1
            .Document = PrintDocument1
        End With


        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Margins.Top = 0

        End With
        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Loads the booked hundi details and its non-cash assets for one transaction id into out and
    ''' out2, then previews them on portrait A4. ReceiptPrint reads only the first row of out, and
    ''' tid is joined into both condition texts as given.
    ''' </summary>
    Private Sub ShowReceipt(tid)
        Dim ct As New class_trans
        out = ct.GetBookedHundiDetails(" and booked_t_id=" & tid)
        out2 = ct.GetAssetsFromHundis(" and tm.t_id=" & tid)
        Dim prn As New PrintDocument

        Dim pagesize As New PaperSize
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(Me.PrintDocument1, "A4")
        PrintDocument1.DefaultPageSettings.Landscape = False

        With PrintPreviewDialog1
            .Document = PrintDocument1
        End With


        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0

        End With
        pageCount = 1
        lastRow = out.Rows.Count - 1
        icount = 0
        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Loads the denomination rows for the booked_id of the grid's current row and previews them on
    ''' a custom page. If no rows come back, nothing is shown and rpttype stays count.
    ''' </summary>
    Private Sub ShowHundiReport()
        Dim cd As New class_dm
        out = cd.GetExternalHundiCountDetails(grid_hundi_count.CurrentRow.Cells("booked_id").Value)
        Dim ct As New class_trans
        ' The receipt number is looked up before the empty check, so rptno changes even when no
        ' denomination rows are found.
        rptno = ct.GetReceiptNo(grid_hundi_count.CurrentRow.Cells("booked_id").Value)

        If out.Rows.Count = 0 Then Exit Sub
        Dim prn As New PrintDocument
        Dim ps As New PaperSize
        With PrintPreviewDialog1
            .Document = PrintDocument1
        End With


        With PrintDocument1
            ' PaperSize measures in hundredths of an inch, so this page is 8 by 6 inches, wide
            ' enough for the receipt's rules ending at x = 780.
            ps.Height = 600 ' Setting the value for the height
            ps.Width = 800  ' Setting the value for the width
            .DefaultPageSettings.PaperSize = ps
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False

        End With
        pageCount = 1
        lastRow = out.Rows.Count - 1
        icount = 0
        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Draws the one-page denomination receipt for the grid's current row. It indexes rows 0 to 15
    ''' directly: rows 0 to 7 fill the left block, rows 8 to 15 the middle block, and any rows from
    ''' 16 on appear in the right block by weight only. Name and hundi number are read from the grid
    ''' again, so the same row must stay selected while the preview prints.
    ''' </summary>
    Private Sub PrintHundiCount(e As Object)

        Dim fname = "AnjaliOldlipi"

        Using g As Graphics = e.Graphics
            Dim ent As New class_entity

            If page = 1 Then
                prnt.WriteString(g, 350, 10, 150, 30, fname, 10, "r", "left", pageCount, "black")
                prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address())

            End If
            Dim t As Integer = 80
            Dim x As Integer = 20
            ' Local total of money rows only; rows counted in grams never add to it.
            Dim tot = 0.0
            Dim d As Date
            ' The last row with a t_date wins. If no row has one, d keeps the default Date value,
            ' and that is what "Counted on" shows.
            For i = 0 To out.Rows.Count - 1
                If Not IsDBNull(out(i)("t_date")) Then
                    d = CDate(out(i)("t_date"))
                End If
            Next
            prnt.WriteString(g, x, t, 750, 30, fname, 15, "r", "center", "ഗൃഹ ഭണ്ഡാരം രശീതി", "black")
            t = t + 30
            prnt.Drline(g, x, t, x + 760, t)


            t = t + 20
            prnt.WriteString(g, x, t, 500, 60, fname, 10, "r", "left", "Name: " & RemoveDoubleSpace(grid_hundi_count.CurrentRow.Cells("ent_name").Value), "black")
            prnt.WriteString(g, x + 500, t, 200, 60, fname, 10, "r", "right", "Receipt No. :" & rptno.ToString, "black")

            t = t + 40
            prnt.WriteString(g, x, t, 500, 60, fname, 10, "r", "left", "Hundi No :" + grid_hundi_count.CurrentRow.Cells("hundi_no").Value, "black")
            ' d is joined with &, so it prints in the current culture's date format.
            prnt.WriteString(g, x + 500, t, 200, 60, fname, 10, "r", "right", "Counted on :" & d, "black")
            t = t + 20
            prnt.Drline(g, x, t, x + 760, t)
            prnt.Drline(g, x, t, x, t + 60)
            prnt.Drline(g, x + 50, t, x + 50, t + 30)
            prnt.Drline(g, x + 150, t, x + 150, t + 30)
            prnt.Drline(g, x + 200, t, x + 200, t + 30)
            prnt.Drline(g, x + 275, t, x + 275, t + 30)
            t = t + 10

            prnt.WriteString(g, x, t, 50, 30, fname, 10, "r", "center", "Sl No.", "black")
            prnt.WriteString(g, x + 50, t, 100, 30, fname, 10, "r", "center", "Denomination", "black")
            prnt.WriteString(g, x + 150, t, 50, 30, fname, 10, "r", "center", "Count", "black")
            prnt.WriteString(g, x + 200, t, 75, 30, fname, 10, "r", "center", "Amount", "black")
            ' y1 keeps the header text line so the middle block can put its header on the same
            ' line.
            Dim y1 = t
            t = t + 20
            prnt.Drline(g, x, t, x + 760, t)
            ' Each row advances t by 25 (10 before drawing, 15 after), so eight rows take 200
            ' units below the header rule.
            For i = 0 To 7

                t = t + 10
                prnt.Drline(g, x, t - 10, x, t + 15)
                prnt.Drline(g, x + 50, t - 10, x + 50, t + 15)
                prnt.Drline(g, x + 150, t - 10, x + 150, t + 15)
                prnt.Drline(g, x + 200, t - 10, x + 200, t + 15)
                prnt.Drline(g, x + 275, t - 10, x + 275, t + 15)
                prnt.WriteString(g, x, t, 50, 30, fname, 8, "r", "center", i + 1, "black")
                prnt.WriteString(g, x + 50, t, 100, 30, fname, 8, "r", "left", out(i)("display"), "black")
                If Not IsDBNull(out(i)("cnt")) Then
                    ' A deno_id above zero marks a money denomination, whose amount is cnt * value
                    ' / 100. For example, cnt 3 with value 50000 prints 1500 and adds it to tot.
                    ' Other rows print the count followed by Grams in the column to the right.
                    If out(i)("deno_id") > 0 Then
                        prnt.WriteString(g, x + 150, t, 50, 30, fname, 8, "r", "center", FormatNumber(out(i)("cnt"), 0), "black")
                        prnt.WriteString(g, x + 200, t, 75, 30, fname, 8, "r", "right", out(i)("cnt") * out(i)("value") / 100, "black")
                        tot += out(i)("cnt") * out(i)("value") / 100
                    Else
                        prnt.WriteString(g, x + 275, t, 150, 30, fname, 8, "r", "center", out(i)("cnt") & " Grams", "black")
                    End If
                End If

                t = t + 15
                prnt.Drline(g, x, t, 570, t)
            Next
            ' The middle block starts at x = 295, just right of the left block, which ends at 20 +
            ' 275.
            x = 295
            t = y1 + 5
            prnt.Drline(g, x + 50, t - 15, x + 50, t + 30)
            prnt.Drline(g, x + 150, t - 15, x + 150, t + 30)
            prnt.Drline(g, x + 200, t - 15, x + 200, t + 30)
            prnt.Drline(g, x + 275, t - 15, x + 275, t + 30)
            prnt.WriteString(g, x, t, 50, 30, fname, 8, "r", "center", "Sl No.", "black")
            prnt.WriteString(g, x + 50, t, 100, 30, fname, 8, "r", "center", "Denomination", "black")
            prnt.WriteString(g, x + 150, t, 50, 30, fname, 8, "r", "center", "Count", "black")
            prnt.WriteString(g, x + 200, t, 100, 30, fname, 8, "r", "center", "Amount", "black")
            Dim y2 = t
            t = t + 15
            ' Same row layout and amount rule as the left block, for rows 8 to 15.
            For i = 8 To 15

                t = t + 10
                prnt.Drline(g, x, t - -10, x, t + 15)
                prnt.Drline(g, x + 50, t - 10, x + 50, t + 15)
                prnt.Drline(g, x + 150, t - 10, x + 150, t + 15)
                prnt.Drline(g, x + 200, t - 10, x + 200, t + 15)
                prnt.Drline(g, x + 275, t - 10, x + 275, t + 15)
                prnt.WriteString(g, x, t, 50, 30, fname, 8, "r", "center", i + 1, "black")
                prnt.WriteString(g, x + 50, t, 100, 30, fname, 8, "r", "left", out(i)("display"), "black")
                If Not IsDBNull(out(i)("cnt")) Then
                    If out(i)("deno_id") > 0 Then
                        prnt.WriteString(g, x + 150, t, 50, 30, fname, 8, "r", "center", FormatNumber(out(i)("cnt"), 0), "black")
                        prnt.WriteString(g, x + 200, t, 75, 30, fname, 8, "r", "right", out(i)("cnt") * out(i)("value") / 100, "black")
                        tot += out(i)("cnt") * out(i)("value") / 100
                    Else
                        prnt.WriteString(g, x + 275, t, 150, 30, fname, 8, "r", "center", out(i)("cnt") & " Grams", "black")
                    End If
                End If

                t = t + 15
            Next
            ' The right block at x = 570 has no amount column, so its rows show only the count
            ' with Grams.
            x = 570
            t = y2
            prnt.Drline(g, x + 50, t - 15, x + 50, t + 30)
            prnt.Drline(g, x + 150, t - 15, x + 150, t + 30)
            prnt.Drline(g, x + 210, t - 15, x + 210, t + 30)

            prnt.WriteString(g, x, t, 50, 30, fname, 8, "r", "center", "Sl No.", "black")
            prnt.WriteString(g, x + 50, t, 100, 30, fname, 8, "r", "center", "Denomination", "black")
            prnt.WriteString(g, x + 150, t, 50, 30, fname, 8, "r", "center", "Count", "black")
            t = t + 15
            For i = 16 To out.Rows.Count - 1

                t = t + 10

                prnt.Drline(g, x, t - 10, x, t + 15)
                prnt.Drline(g, x + 50, t - 10, x + 50, t + 15)
                prnt.Drline(g, x + 150, t - 10, x + 150, t + 15)
                prnt.Drline(g, x + 210, t - 10, x + 210, t + 15)

                prnt.WriteString(g, x, t, 50, 30, fname, 8, "r", "center", i + 1, "black")
                prnt.WriteString(g, x + 50, t, 100, 30, fname, 8, "r", "left", out(i)("display"), "black")
                If Not IsDBNull(out(i)("cnt")) Then
                    prnt.WriteString(g, x + 150, t, 50, 30, fname, 8, "r", "center", out(i)("cnt") & " Grams", "black")
                End If

                t = t + 15
                ' Row rules here always span x = 570 to 780.
                prnt.Drline(g, 570, t, 780, t)
            Next
            prnt.Drline(g, x + 210, t - 10, x + 210, t + 100)

            prnt.Drline(g, x + 760, t, x + 760, t + 60)
            t = t + 70
            ' x is still 570 here, so TOTAL and its amount sit under the right block.
            prnt.WriteString(g, x + 20, t, 70, 30, fname, 10, "b", "left", "TOTAL", "black")
            prnt.WriteString(g, x + 70, t, 100, 30, fname, 10, "b", "right", "Rs. " + tot.ToString, "black")
            t = t + 30
            prnt.Drline(g, x, t, 780, t)
            t = t + 20
            ' tot goes to AmountInWords, and the result is placed between Rupees and only.
            prnt.WriteString(g, 10, t, 500, 30, fname, 8, "r", "left", " Rupees" + AmountInWords(tot) + " only", "black")
            t = t + 20
            prnt.WriteString(g, 10, t, 500, 30, fname, 8, "r", "left", "*** ലോഹങ്ങളുടെ മൂല്യം പരിശുദ്ദിക്ക്" & ChrW(&H200C) & " വിധേയം", "black")
            t = t + 40
            prnt.WriteString(g, 10, t, 700, 30, fname, 10, "r", "right", "General Convenor", "black")
            t = t + 30
            prnt.Footer(g, 20, t + 10)
        End Using
    End Sub
    ''' <summary>
    ''' Draws one portrait page of the short counted list in two columns of up to 41 rows each: the
    ''' left at x = 20 and the right at x = 400. Each row is 25 units tall, starting at t = 80. tot
    ''' carries over pages and is printed after the last row; then tot, rowCount and pageCount
    ''' return to 0.
    ''' </summary>
    Private Sub PrintHundiCountedListShort(e As Object)

        Dim fname = "AnjaliOldlipi"
        Dim t As Integer = 0
        Dim y As Integer = 50
        Dim leftEnd As Integer = 0
        Dim x As Integer = 20
        Dim n As Integer = 1
        pageCount += 1
        Using g As Graphics = e.Graphics
            Dim ent As New class_entity

            prnt.WriteString(g, x, 10, 750, 30, fname, 10, "r", "left", pageCount, "black")
            prnt.WriteString(g, x, 20, 600, 30, fname, 15, "r", "center", "ഗൃഹ ഭണ്ഡാരം വരവ്" & ChrW(&H200C) & "  " & Format(dt_hundi_from.Value, "dd-MM-yyyy") & " to " & Format(dt_hundi_to.Value, "dd-MM-yyyy"), "black")

            ' The header rule sits at t = 50, which equals y, the top of the column dividers.
            t = t + 50

            prnt.Drline(g, x, t, x + 350, t)
            prnt.Drline(g, x + 380, t, x + 730, t)

            prnt.WriteString(g, x + 10, t, 50, 30, fname, 10, "r", "left", "ക്ര.നം", "black")
            prnt.WriteString(g, x + 50, t, 200, 30, fname, 10, "r", "left", "പേര്", "black")
            prnt.WriteString(g, x + 270, t, 70, 30, fname, 10, "r", "right", "തുക", "black")
            prnt.WriteString(g, x + 400, t, 50, 30, fname, 10, "r", "left", "ക്ര.നം", "black")
            prnt.WriteString(g, x + 450, t, 200, 30, fname, 10, "r", "left", "പേര്", "black")
            prnt.WriteString(g, x + 650, t, 70, 30, fname, 10, "r", "right", "തുക", "black")

            t = t + 20
            prnt.Drline(g, x, t, x + 350, t)
            prnt.Drline(g, x + 380, t, x + 730, t)
            t = t + 10
            ' Resumes at rowCount, while n, x and t start over on each page.
            For i = rowCount To out.Rows.Count - 1
                ' n is 42 once 41 rows are drawn, so the next row starts the right column at t =
                ' 80, level with the first left row. leftEnd keeps the left column's last rule as
                ' the bottom of its dividers.
                If n = 42 Then
                    leftEnd = t - 10
                    x = 400
                    t = 80
                End If
                prnt.WriteString(g, x, t, 50, 30, fname, 10, "r", "center", i + 1, "black")
                prnt.WriteString(g, x + 50, t, 250, 30, fname, 10, "r", "left", out(i)("ent_name"), "black")
                ' Added to the field tot rather than a local, so the sum spans every page of the
                ' list.
                prnt.WriteString(g, x + 270, t, 70, 30, fname, 10, "r", "right", out(i)("amount"), "black")
                tot += out(i)("amount")


                t = t + 15
                prnt.Drline(g, x, t, x + 350, t)
                t = t + 10
                rowCount = rowCount + 1

                n = n + 1
                ' After the last data row, a TOTAL line goes under whichever column that row
                ' landed in, and that column's dividers are closed. If the right column was used,
                ' the left one is also closed at leftEnd.
                If i = out.Rows.Count - 1 Then
                    prnt.WriteString(g, x + 50, t, 300, 30, fname, 10, "r", "left", "TOTAL", "black")
                    prnt.WriteString(g, x + 240, t, 100, 30, fname, 10, "r", "right", tot, "black")
                    t = t + 20
                    prnt.Drline(g, x, t, x + 350, t)
                    prnt.Drline(g, x, y, x, t)
                    prnt.Drline(g, x + 50, y, x + 50, t)
                    prnt.Drline(g, x + 270, y, x + 270, t)
                    prnt.Drline(g, x + 350, y, x + 350, t)
                    If x = 400 Then
                        prnt.Drline(g, 20, y, 20, leftEnd)
                        prnt.Drline(g, 20 + 50, y, 20 + 50, leftEnd)
                        prnt.Drline(g, 20 + 270, y, 20 + 270, leftEnd)
                        prnt.Drline(g, 20 + 350, y, 20 + 350, leftEnd)
                    End If
                End If
                ' After 82 rows (41 per column) the page breaks if rows remain. Both columns are
                ' full then, so dividers are drawn for both, down to the last rule.
                If n > 82 AndAlso i < out.Rows.Count - 1 Then
                    x = 20
                    prnt.Drline(g, x, y, x, t - 10)
                    prnt.Drline(g, x + 50, y, x + 50, t - 10)
                    prnt.Drline(g, x + 270, y, x + 270, t - 10)
                    prnt.Drline(g, x + 350, y, x + 350, t - 10)

                    x = 400
                    prnt.Drline(g, x, y, x, t - 10)
                    prnt.Drline(g, x + 50, y, x + 50, t - 10)
                    prnt.Drline(g, x + 270, y, x + 270, t - 10)
                    prnt.Drline(g, x + 350, y, x + 350, t - 10)

                    e.HasMorePages = True
                    Exit Sub
                End If
            Next
            t = t + 20
            ' Reached only after the last row; rowCount is cleared here so a later render starts
            ' from the top.
            rowCount = 0


            t = t + 50
            prnt.Footer(g, 20, t)
        End Using
        tot = 0
        pageCount = 0
    End Sub
    ''' <summary>
    ''' Draws a single-column denomination table for the grid's current row. Every row of out gets
    ''' its own 40-unit line, with money rows priced as cnt * value / 100 and added to tot and other
    ''' rows shown in grams, followed by a TOTAL line.
    ''' </summary>
    Private Sub PrintHundiCount_1(e As Object)

        Dim fname = "AnjaliOldlipi"

        Using g As Graphics = e.Graphics
            Dim ent As New class_entity

            If page = 1 Then
                prnt.WriteString(g, 350, 20, 150, 30, fname, 10, "r", "left", pageCount, "black")
                prnt.Heading(g, 40, 50, 700, 30, 15, "Black", "")

            End If
            Dim t As Integer = 80
            Dim x As Integer = 20
            Dim tot = 0
            Dim d As Date
            For i = 0 To out.Rows.Count - 1
                If Not IsDBNull(out(i)("t_date")) Then
                    d = CDate(out(i)("t_date"))
                End If
            Next
            ' The title combines the grid name, the hundi number and the last non-empty t_date,
            ' found the same way as in PrintHundiCount.
            prnt.WriteString(g, x, t, 800, 60, fname, 15, "r", "center", RemoveDoubleSpace(grid_hundi_count.CurrentRow.Cells("ent_name").Value) + " - ഭണ്ഡാരം- " + grid_hundi_count.CurrentRow.Cells("hundi_no").Value + "- Counted on " + d, "black")
            t = t + 60
            prnt.Drline(g, x, t, x + 760, t)
            prnt.Drline(g, x, t, x, t + 60)
            prnt.Drline(g, x + 100, t, x + 100, t + 60)
            prnt.Drline(g, x + 400, t, x + 400, t + 60)
            prnt.Drline(g, x + 600, t, x + 600, t + 60)
            prnt.Drline(g, x + 760, t, x + 760, t + 60)
            t = t + 20

            prnt.WriteString(g, x, t, 100, 30, fname, 10, "r", "center", "Sl No.", "black")
            prnt.WriteString(g, x + 100, t, 300, 30, fname, 10, "r", "center", "Denominations", "black")
            prnt.WriteString(g, x + 400, t, 150, 30, fname, 10, "r", "center", "Count", "black")
            prnt.WriteString(g, x + 550, t, 200, 30, fname, 10, "r", "center", "Amount", "black")
            t = t + 30
            prnt.Drline(g, x, t, x + 760, t)
            For i = 0 To out.Rows.Count - 1

                t = t + 10
                prnt.Drline(g, x, t - 10, x, t + 30)
                prnt.Drline(g, x + 100, t - 10, x + 100, t + 30)
                prnt.Drline(g, x + 400, t - 10, x + 400, t + 30)
                prnt.Drline(g, x + 600, t - 10, x + 600, t + 30)
                prnt.Drline(g, x + 760, t - 10, x + 760, t + 30)
                prnt.WriteString(g, x, t, 100, 30, fname, 10, "r", "center", i + 1, "black")
                prnt.WriteString(g, x + 100, t, 300, 30, fname, 10, "r", "left", out(i)("display"), "black")

                If Not IsDBNull(out(i)("cnt")) Then
                    If out(i)("deno_id") > 0 Then
                        prnt.WriteString(g, x + 400, t, 150, 30, fname, 10, "r", "center", out(i)("cnt"), "black")
                        prnt.WriteString(g, x + 550, t, 200, 30, fname, 10, "r", "right", out(i)("cnt") * out(i)("value") / 100, "black")
                        tot += out(i)("cnt") * out(i)("value") / 100
                    Else
                        prnt.WriteString(g, x + 400, t, 150, 30, fname, 10, "r", "center", out(i)("cnt") & " Grams", "black")
                    End If
                End If

                prnt.Drline(g, x, t, x + 760, t)
                t = t + 30
            Next
            prnt.Drline(g, x, t, x, t + 60)
            prnt.Drline(g, x + 760, t, x + 760, t + 100)
            t = t + 30
            prnt.WriteString(g, x + 100, t, 300, 30, fname, 10, "b", "left", "TOTAL", "black")
            prnt.WriteString(g, x + 550, t, 200, 30, fname, 10, "b", "right", tot, "black")
            t = t + 30
            prnt.Drline(g, x, t, x + 760, t)
            prnt.Footer(g, 20, t + 10)
        End Using
    End Sub

    Private Sub grid_hundi_count_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_hundi_count.CellContentClick

    End Sub

    ''' <summary>
    ''' Draws the collection receipt from the first row of out and the asset rows in out2, both
    ''' loaded by ShowReceipt. The receipt number is r_type and rpt_no joined by a dash.
    ''' </summary>
    Private Sub ReceiptPrint(e As Object)
        Using g As Graphics = e.Graphics

            Dim fname = "AnjaliOldlipi"
            Dim t As Integer = 30
            Dim x As Integer = 30

            Dim cg As New class_general
            prnt.Heading(g, 0, t, 750, 40, 13, "Blue", "")
            t = t + 30
            prnt.WriteString(g, 0, t, 750, 30, fname, 12, "r", "center", "Hundika Collection Receipt", "Blue")

            t = t + 20
            prnt.Drline(g, x, t, x + 670, t)


            t = t + 20
            prnt.WriteString(g, 300, t, 400, 30, fname, 10, "r", "right", "Receipt No :  " + out(0)("r_type") + "-" + CStr(out(0)("rpt_no")), "black")
            t = t + 20
            prnt.WriteString(g, 300, t, 400, 30, fname, 10, "r", "right", "Date : " + Format(out(0)("t_date"), "dd-MM-yyyy"), "black")

            t = t + 30
            prnt.WriteString(g, x, t, 150, 30, fname, 10, "r", "left", "Received from  :", "Blue")
            prnt.WriteString(g, x + 100, t, 500, 30, fname, 10, "r", "left", " Mr/Mrs " + RemoveDoubleSpace(out(0)("ent_name")) + ", " + RemoveDoubleSpace(out(0)("address")), "black")

            t = t + 20
            prnt.WriteString(g, x, t, 150, 30, fname, 10, "r", "left", "Account head: ", "Blue")

            prnt.WriteString(g, x + 100, t, 500, 30, fname, 10, "r", "left", "External hundika No. " + RemoveDoubleSpace(out(0)("hundi_code")), "black")

            t = t + 20
            prnt.WriteString(g, x, t, 150, 30, fname, 10, "r", "left", "Amount: ", "Blue")

            ' The amount appears as digits followed by its AmountInWords text in brackets.
            prnt.WriteString(g, x + 100, t, 500, 30, fname, 10, "r", "left", out(0)("amount") & "(Rupees" & AmountInWords(out(0)("amount")) & " only)", "black")

            t = t + 20
            prnt.WriteString(g, x, t, 150, 30, fname, 10, "r", "left", "On account of: ", "Blue")

            prnt.WriteString(g, x + 100, t, 500, 30, fname, 10, "r", "left", "External hundika collection", "black")
            t = t + 30
            prnt.WriteString(g, x, t, 200, 60, fname, 10, "r", "left", "Receipt other than cash: ", "Blue")
            ' Each asset adds "metal - qty - unit , ", so two rows give "Metal like(A - 5 - g , B
            ' - 10 - g , )" before the purity note. With no asset rows, nothing is printed after
            ' the label.
            Dim met = "Metal like("
            If out2.Rows.Count > 0 Then
                For i = 0 To out2.Rows.Count - 1
                    met = met + out2(i)("metal") + " - " + out2(i)("qty").ToString + " - " + out2(i)("unit") + " , "
                Next
                prnt.WriteString(g, x + 150, t, 700, 60, fname, 10, "r", "left", met + ")  valid only on verification of purity", "black")
            End If


            t = t + 40
            prnt.Drline(g, x, t, x + 670, t)

            prnt.WriteString(g, x + 500, t, 300, 30, fname, 10, "r", "left", "Received By", "Blue")
            Dim cu As New class_user
            ' The name under Received By is whatever GetUserName returns for uid.
            Dim uname = cu.GetUserName(uid)
            t = t + 50
            prnt.WriteString(g, x, t, 150, 30, fname, 10, "r", "left", "Secretary", "Blue")
            prnt.WriteString(g, x + 500, t, 300, 30, fname, 10, "r", "left", uname, "Blue")
            t = t + 20
            prnt.Footer(g, 20, t + 20)
        End Using
    End Sub

    Private Sub PrintPreviewDialog1_Load(sender As Object, e As EventArgs) Handles PrintPreviewDialog1.Load

    End Sub

    ''' <summary>
    ''' Loads the counted rows and opens a landscape A4 preview for the full counted list. The
    ''' button handler sets rpttype to count_list first.
    ''' </summary>
    Private Sub PrintHundiCountedList(Optional condition As String = "")
        Dim prn As New PrintDocument
        Dim vz As New class_vazhipadu
        Dim cd As New class_dm
        out = cd.GetCountedHundies(condition)

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(Me.PrintDocument1, "A4")
        PrintDocument1.DefaultPageSettings.Landscape = True

        With PrintPreviewDialog1
            .Document = PrintDocument1
        End With


        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Margins.Top = 0

        End With
        PrintPreviewDialog1.ShowDialog()

    End Sub

    Private Sub btn_hundilist_Click(sender As Object, e As EventArgs) Handles btn_hundilist.Click
        rpttype = "count_list"
        PrintHundiCountedList(" and booked_t_id>0  and tm.t_date between '" + Format(dt_hundi_from.Value, "yyyy-MM-dd") + "' and '" + Format(dt_hundi_to.Value, "yyyy-MM-dd") + "'")
    End Sub

    ''' <summary>
    ''' Draws one landscape page of the full counted list, with the holders list columns but an
    ''' amount in place of the return date. Pages hold up to 19 rows of 30 units each. tot adds each
    ''' amount across pages and is printed in a closing TOTAL row.
    ''' </summary>
    Private Sub PrintHundiCountedList(e As Object)

        Dim fname = "AnjaliOldlipi"
        Dim t As Integer = 0
        Dim y As Integer = 120
        Dim x As Integer = 20
        Dim n As Integer = 1
        pageCount += 1
        Using g As Graphics = e.Graphics
            Dim ent As New class_entity

            prnt.WriteString(g, x, 10, 1050, 30, fname, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 20, 1050, 30, 15, "Blue", Address())


            prnt.WriteString(g, x, 90, 1050, 30, fname, 15, "r", "center", "ഗൃഹ ഭണ്ഡാരം വരവ്" & ChrW(&H200C) & "  " & Format(dt_hundi_from.Value, "dd-MM-yyyy") & " to " & Format(dt_hundi_to.Value, "dd-MM-yyyy"), "black")


            t = t + 120

            prnt.Drline(g, x, t, x + 1100, t)

            t = t + 10
            prnt.WriteString(g, x, t, 50, 30, fname, 10, "r", "left", "ക്ര.നം", "black")
            prnt.WriteString(g, x + 50, t, 300, 30, fname, 10, "r", "left", "പേര്", "black")
            prnt.WriteString(g, x + 350, t, 400, 30, fname, 10, "r", "left", "വിലാസം", "black")
            prnt.WriteString(g, x + 750, t, 100, 30, fname, 10, "r", "left", "ഫോൺ", "black")
            prnt.WriteString(g, x + 850, t, 100, 30, fname, 10, "r", "left", "നമ്പർ", "black")
            prnt.WriteString(g, x + 950, t, 100, 30, fname, 10, "r", "left", "തുക", "black")

            t = t + 20
            prnt.Drline(g, x, t, x + 1100, t)
            t = t + 20
            ' Resumes at rowCount, so numbering and the running total continue from the previous
            ' page.
            For i = rowCount To out.Rows.Count - 1

                prnt.WriteString(g, x, t, 50, 30, fname, 10, "r", "center", i + 1, "black")
                prnt.WriteString(g, x + 50, t, 300, 30, fname, 10, "r", "left", out(i)("ent_name"), "black")
                prnt.WriteString(g, x + 350, t, 400, 30, fname, 10, "r", "left", RemoveDoubleSpace(out(i)("address")), "black")
                prnt.WriteString(g, x + 750, t, 100, 30, fname, 10, "r", "left", out(i)("mob"), "black")
                prnt.WriteString(g, x + 850, t, 100, 30, fname, 10, "r", "left", out(i)("hundi_code"), "black")
                prnt.WriteString(g, x + 950, t, 150, 30, fname, 10, "r", "right", out(i)("amount"), "black")
                tot += out(i)("amount")
                t = t + 20
                prnt.Drline(g, x, t, x + 1100, t)
                t = t + 10
                rowCount = rowCount + 1

                n = n + 1
                ' n reaches 20 after 19 rows, which breaks the page whether or not rows remain;
                ' the next call resumes at rowCount.
                If n > 19 Then
                    prnt.Drline(g, x, y, x, t - 10)
                    prnt.Drline(g, x + 50, y, x + 50, t - 10)
                    prnt.Drline(g, x + 350, y, x + 350, t - 10)
                    prnt.Drline(g, x + 750, y, x + 750, t - 10)
                    prnt.Drline(g, x + 850, y, x + 850, t - 10)
                    prnt.Drline(g, x + 950, y, x + 950, t - 10)
                    prnt.Drline(g, x + 1100, y, x + 1100, t - 10)
                    e.HasMorePages = True
                    Exit Sub
                End If
            Next
            ' Empty strings keep the other cells of the TOTAL row blank.
            prnt.WriteString(g, x, t, 50, 30, fname, 10, "r", "center", "", "black")
            prnt.WriteString(g, x + 50, t, 300, 30, fname, 10, "r", "left", "TOTAL", "black")
            prnt.WriteString(g, x + 350, t, 400, 30, fname, 10, "r", "left", "", "black")
            prnt.WriteString(g, x + 750, t, 100, 30, fname, 10, "r", "left", "", "black")
            prnt.WriteString(g, x + 850, t, 100, 30, fname, 10, "r", "left", "", "black")
            prnt.WriteString(g, x + 950, t, 150, 30, fname, 10, "r", "right", tot, "black")
            t = t + 20
            prnt.Drline(g, x, t, x + 1100, t)
            ' The outer dividers and the amount divider run through the TOTAL row. The inner ones
            ' stop at t - 30, so the TOTAL label spans those columns.
            prnt.Drline(g, x, y, x, t)
            prnt.Drline(g, x + 50, y, x + 50, t - 30)
            prnt.Drline(g, x + 350, y, x + 350, t - 30)
            prnt.Drline(g, x + 750, y, x + 750, t - 30)
            prnt.Drline(g, x + 850, y, x + 850, t - 30)
            prnt.Drline(g, x + 950, y, x + 950, t)
            prnt.Drline(g, x + 1100, y, x + 1100, t)
            rowCount = 0
            t = t + 50
            prnt.Footer(g, x, t)
        End Using
        ' Cleared after the total so the next render starts counting from zero.
        tot = 0
        pageCount = 0
    End Sub

    ''' <summary>
    ''' Opens the two-column short list for the same date range and booked_t_id filter as the
    ''' counted grid.
    ''' </summary>
    Private Sub shortprint_Click(sender As Object, e As EventArgs) Handles shortprint.Click
        rpttype = "count_list_short"
        PrintHundiCountedListShort(" and booked_t_id>0  and tm.t_date between '" + Format(dt_hundi_from.Value, "yyyy-MM-dd") + "' and '" + Format(dt_hundi_to.Value, "yyyy-MM-dd") + "'")
    End Sub
End Class
