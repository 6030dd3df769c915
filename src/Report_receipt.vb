''' <summary>
''' Builds receipt-book reports for a date range and draws them page by page into PrintDocument1,
''' which is shown in a print preview. A button or grid click sets rpt to a report key and either
''' fills a grid or calls PrintReport directly; PrintReport loads the DataTable out and sets the
''' paper. PrintPage then picks one drawing routine per report by looking at rpt. Those routines
''' keep their place across pages in the shared fields rowCount, ln, tot, pageCount, sl, e_id and
''' ent, and they set HasMorePages and return when a page is full. Each routine clears that state
''' after its last row, so a later pass, such as printing from the preview, starts again at row
''' zero.
''' </summary>
Public Class Report_receipt
    ''' <summary>
    ''' Report key set by the buttons and read by PrintDocument1_PrintPage to choose the drawing
    ''' routine. The values used are receipt_holders, datewise_collection, bookwise_collection,
    ''' purpose_wise and receiptwise.
    ''' </summary>
    Dim rpt = ""

    Dim prn As New Drawing.Printing.PrintDocument()
    ''' <summary>
    ''' Drawing helper that all the page routines below use for text, lines, headings, footers and
    ''' paper size.
    ''' </summary>
    Dim prnt As New printClass
    ''' <summary>
    ''' Rows of the report being printed. PrintReport or Button1_Click fills it, and the page
    ''' routines read it by index over several PrintPage calls, so one pass sees the same table on
    ''' every page.
    ''' </summary>
    Dim out As New DataTable


    Private Sub Report_receipt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When the preview's second control is a tool strip, its first item is removed and a
        ' button with the strip's first image is put in its place. That button routes printing
        ' through PrintPreview_PrintClick, so the user gets a printer and page-range dialog first.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            Dim butt As New ToolStripButton
            butt.Image = CType(PrintPreviewDialog1.Controls(1), System.Windows.Forms.ToolStrip).ImageList.Images(0)
            butt.ToolTipText = "Print"
            butt.DisplayStyle = ToolStripItemDisplayStyle.Image
            AddHandler butt.Click, AddressOf PrintPreview_PrintClick
            CType(PrintPreviewDialog1.Controls(1), System.Windows.Forms.ToolStrip).Items.RemoveAt(0)
            CType(PrintPreviewDialog1.Controls(1), System.Windows.Forms.ToolStrip).Items.Insert(0, butt)
        Else
            ' Otherwise the same replacement is handed to printClass.ReplacePreviewPrintButton,
            ' using the same handler.
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If

        ' Both pickers show day-month-year; PrintReport and the grid fills reformat their values
        ' to yyyy-MM-dd before putting them into the query fragments.
        dt_from.Format = DateTimePickerFormat.Custom
        dt_to.Format = DateTimePickerFormat.Custom
        dt_from.CustomFormat = "dd-MM-yyyy"
        dt_to.CustomFormat = "dd-MM-yyyy"
        ' The range starts at whatever GetAccountingYearOpening returns for the current time.
        dt_from.Value = GetAccountingYearOpening(Now)
        lbl_tot.Text = ""
    End Sub

    ''' <summary>
    ''' Handler of the replaced preview button. It shows PrintDialog1 bound to PrintDocument1 and
    ''' prints on OK. Printing raises PrintPage again from the first page, so the end-of-report
    ''' resets in the page routines decide where this pass begins.
    ''' </summary>
    Private Sub PrintPreview_PrintClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            PrintDialog1.Document = PrintDocument1
            ' Lets the dialog offer a page range; the choices the user makes are written to the
            ' document's PrinterSettings.
            PrintDialog1.AllowSomePages = True

            If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
            End If
        Catch ex As Exception
            ' Any error raised while printing is shown in a message box instead of leaving the
            ' click handler.
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Loads out for the report named by rpt and opens the preview. Each filter is an SQL fragment
    ''' in which both picker values, formatted as yyyy-MM-dd, go into a between clause. The
    ''' date-wise and book-wise reports also take their key from grid_entitywise.CurrentRow, so a
    ''' grid row must be current when they run.
    ''' </summary>
    Private Sub PrintReport(rpt As String)
        Dim prn As New Drawing.Printing.PrintDocument()
        Dim rptclss As New class_report()
        If rpt = "receipt_holders" Then
            ' pageCount is the number written at the top of a page; the routines advance it on
            ' each page break.
            pageCount = 1
            out = rptclss.GetReceiptBookHoders(" and dm.dm_date between '" & Format(dt_from.Value, "yyyy-MM-dd") & "' and '" & Format(dt_to.Value, "yyyy-MM-dd") & "' order by ri.ent_id,batch_id,book_no")
            ' An empty result shows a message and opens no preview for this report.
            If out.Rows.Count = 0 Then
                MsgBox("No data")
                Exit Sub
            End If
            sl = 0
            ' Seeding e_id with the first row's ent_id makes row 0 count as a continuation, so the
            ' loop never reads out(i - 1) at i = 0; PrintReceiptHolders seeds it again for the next
            ' pass.
            e_id = out(0)("ent_id")
            ' Landscape A4 gives room for the 1100-unit wide holder table drawn by
            ' PrintReceiptHolders.
            PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
            PrintDocument1.DefaultPageSettings.Landscape = True
        ElseIf rpt = "datewise_collection" Then
            pageCount = 1
            ' Limited to the t_id of the clicked grid row, inside the chosen date range.
            out = rptclss.GetTidWiseReceiptCollection(" and t_date between '" & Format(dt_from.Value, "yyyy-MM-dd") & "' and '" & Format(dt_to.Value, "yyyy-MM-dd") & "' and t_id=" & grid_entitywise.CurrentRow.Cells("t_id").Value)
            PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
            PrintDocument1.DefaultPageSettings.Landscape = False

        ElseIf rpt = "bookwise_collection" Then
            pageCount = 1
            ' Limited to the book_id of the clicked grid row, inside the chosen date range.
            out = rptclss.GetBookWiseCollection(" and t_date between '" & Format(dt_from.Value, "yyyy-MM-dd") & "' and '" & Format(dt_to.Value, "yyyy-MM-dd") & "' and book_id=" & grid_entitywise.CurrentRow.Cells("book_id").Value)
            PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
            PrintDocument1.DefaultPageSettings.Landscape = False
        ElseIf rpt = "purpose_wise" Then
            pageCount = 1
            ' The purpose text of the current grid_purp row is passed as its own argument, with
            ' the date clause as the second argument.
            out = rptclss.GetPurpWiseCollection(grid_purp.CurrentRow.Cells("purpose").Value, " and t_date between '" & Format(dt_from.Value, "yyyy-MM-dd") & "' and '" & Format(dt_to.Value, "yyyy-MM-dd") & "' ")
            PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
            PrintDocument1.DefaultPageSettings.Landscape = False
        End If
        ' ShowDialog renders the preview by raising PrintPage repeatedly until a routine leaves
        ' HasMorePages false.
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Margins.Top = 0

        End With
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends each page request to the routine for rpt. page is set to 1 before every call, so the
    ''' routines' page = 1 blocks run on every page, not only the first. Each routine goes on from
    ''' rowCount, the next row not yet drawn.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If rpt = "receipt_holders" Then
            page = 1
            PrintReceiptHolders(e)
        ElseIf rpt = "datewise_collection" Then
            page = 1
            PrintTidwiseCollection(e)
        ElseIf rpt = "bookwise_collection" Then
            page = 1
            PrintBookwiseCollection(e)
        ElseIf rpt = "purpose_wise" Then
            page = 1
            PrintPurpwiseCollection(e)
        ElseIf rpt = "receiptwise" Then
            page = 1
            rsptwisePrint(e)
        End If
    End Sub
    ''' <summary>
    ''' tot sums the amounts drawn so far in the current pass. page holds the flag the routines
    ''' test, pageCount is the printed page number, and rowCount is the index of the next row of out
    ''' to draw. All four live across PrintPage calls.
    ''' </summary>
    Dim tot = 0
    Dim page = 0
    Dim pageCount = 1
    Dim rowCount As Object = 0
    ''' <summary>
    ''' Receipt-wise report laid out in two side-by-side columns, each 350 wide: the left one at x
    ''' 20 and the right one at x 400. A purpose heading appears whenever the purpose changes. ln
    ''' counts the rows and headings on the page; at 42 the layout moves to the right column, and
    ''' above 82 the page ends.
    ''' </summary>
    Private Sub rsptwisePrint(e As Object)
        Dim f1 As String = "AnjaliOldlipi"
        Dim y As Integer = 0
        Dim l As Integer = 50
        Dim x As Integer = 20
        Dim ln As Integer = 1
        ' Advanced before it is written, so the number at the top of each page counts this call as
        ' well.
        pageCount = pageCount + 1
        Using g As Graphics = e.Graphics

            Dim ent_class As New class_entity
            prnt.WriteString(g, x, 10, 750, 30, f1, 10, "r", "left", pageCount, "black")
            prnt.WriteString(g, x, 20, 600, 30, f1, 15, "r", "center", "രശീത് വരവ്" & ChrW(&H200C) & "  " & Format(dt_from.Value, "dd-MM-yyyy") & " to " & Format(dt_to.Value, "dd-MM-yyyy"), "black")

            ' Header rule at y 50, which is also l, the top of the vertical dividers. Next come
            ' the column titles, a second rule at y 70, and the first row at y 80.
            y = y + 50
            prnt.Drline(g, x, y, x + 350, y)
            prnt.Drline(g, x + 380, y, x + 730, y)

            prnt.WriteString(g, x + 10, y, 50, 30, f1, 10, "r", "left", "ര.നം", "black")
            prnt.WriteString(g, x + 50, y, 200, 30, f1, 10, "r", "left", "പേര്", "black")
            prnt.WriteString(g, x + 270, y, 70, 30, f1, 10, "r", "right", "തുക", "black")

            prnt.WriteString(g, x + 400, y, 50, 30, f1, 10, "r", "left", "ര.നം", "black")
            prnt.WriteString(g, x + 450, y, 200, 30, f1, 10, "r", "left", "പേര്", "black")
            prnt.WriteString(g, x + 650, y, 70, 30, f1, 10, "r", "right", "തുക", "black")
            y = y + 20
            prnt.Drline(g, x, y, x + 350, y)
            prnt.Drline(g, x + 380, y, x + 730, y)
            ' Starts empty on each page, so the first row of a page gets its purpose heading again
            ' unless that purpose is empty.
            Dim purp As String = ""
            y = y + 10
            For i = rowCount To out.Rows.Count - 1

                ' Once the left column is full, drawing continues in the right column at y 80,
                ' just under its header rule.
                If ln >= 42 AndAlso x = 20 Then
                    x = 400
                    y = 80
                End If

                If i < out.Rows.Count Then
                    If purp <> out(i)("purpose") Then
                        prnt.WriteString(g, x, y, 400, 30, f1, 15, "b", "center", out(i)("purpose"), "black")
                        ln = ln + 1
                        y = y + 25
                    End If
                End If
                purp = out(i)("purpose")

                prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "center", out(i)("rpt_no"), "black")
                ' The payee is cut to its first 31 characters to fit the name cell.
                prnt.WriteString(g, x + 50, y, 250, 30, f1, 10, "r", "left", Mid(out(i)("payee"), 1, 31), "black")
                prnt.WriteString(g, x + 270, y, 70, 30, f1, 10, "r", "right", out(i)("amount"), "black")
                tot = tot + out(i)("amount")
                y = y + 15
                prnt.Drline(g, x, y, x + 350, y)
                y = y + 10
                ' Advanced before any page break, so the next page starts at the following row.
                rowCount = rowCount + 1
                ln = ln + 1
                ' After the last row the total is drawn, and the current column's dividers are
                ' closed from l down to the total line.
                If i = out.Rows.Count - 1 Then
                    prnt.WriteString(g, x + 50, y, 300, 30, f1, 10, "r", "left", "TOTAL", "black")
                    prnt.WriteString(g, x + 240, y, 100, 30, f1, 10, "r", "right", tot, "black")
                    y = y + 20
                    prnt.Drline(g, x, y, x + 350, y)
                    prnt.Drline(g, x, l, x, y)
                    prnt.Drline(g, x + 50, l, x + 50, y)
                    prnt.Drline(g, x + 270, l, x + 270, y)
                    prnt.Drline(g, x + 350, l, x + 350, y)
                End If
                'page line 82

                If ln > 82 Then

                    ' The page is full: the dividers of both columns are closed just above the
                    ' current y, and another page is requested. The loop then resumes at rowCount.
                    x = 20
                    prnt.Drline(g, x, l, x, y - 10)
                    prnt.Drline(g, x + 50, l, x + 50, y - 10)
                    prnt.Drline(g, x + 270, l, x + 270, y - 10)
                    prnt.Drline(g, x + 350, l, x + 350, y - 10)

                    x = 400
                    prnt.Drline(g, x, l, x, y - 10)
                    prnt.Drline(g, x + 50, l, x + 50, y - 10)
                    prnt.Drline(g, x + 270, l, x + 270, y - 10)
                    prnt.Drline(g, x + 350, l, x + 350, y - 10)

                    e.hasMorePages = True
                    Return
                End If
            Next

            ' Reached only after the last row, so rowCount is reset here for the next pass, such
            ' as printing from the preview.
            y = y + 20
            rowCount = 0


            y = y + 50
            ' Footer at a fixed position near the bottom of the page.
            prnt.Footer(g, 20, 1150)
        End Using
        ' tot and pageCount are cleared only after the whole report, so the total covers every
        ' page.
        tot = 0


        pageCount = 0

    End Sub
    ''' <summary>
    ''' Purpose-wise collection table, 700 wide at x 50, with Sl, Book, Rpt, Name and amount columns
    ''' and one 30-unit row per receipt. ln starts at 1 on each page, and the check runs before ln
    ''' is advanced, so the page breaks after the 32nd row. Serial numbers come from the row index,
    ''' so they continue across pages.
    ''' </summary>
    Private Sub PrintPurpwiseCollection(e As Object)
        Dim f1 As String = "AnjaliOldlipi"
        Dim ent As New class_entity

        Dim name As String = ent.GetEntName(out(0)("collected_by"))
        Dim y As Integer = 10
        Dim x As Integer = 50
        Dim l As Integer
        Using g As Graphics = e.Graphics
            ln = 1


            If page = 1 Then
                prnt.WriteString(g, 350, y, 150, 30, f1, 10, "r", "left", pageCount, "black")
                y = y + 10
                ' The heading comes from Address() at y 20, and the title follows at y 90.
                prnt.Heading(g, 40, y, 800, 30, 15, "Blue", Address())
                y = y + 70

                ' An empty purpose in the first row gives the general-purpose title; any other
                ' purpose is shown after RemoveDoubleSpace.
                If out(0)("purpose") = "" Then
                    prnt.WriteString(g, 10, y, 800, 30, f1, 12, "r", "center", "Receipt Book Collection For General Purpose", "black")
                Else
                    prnt.WriteString(g, 10, y, 800, 30, f1, 12, "r", "center", "Receipt Book Collection For " & RemoveDoubleSpace(out(0)("purpose")), "black")
                End If

            End If

            y = y + 40
            ' l marks the table's top rule, where every vertical divider starts.
            l = y
            prnt.Drline(g, x, y, x + 700, y)
            y = y + 10

            prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "center", "Sl No.", "black")
            prnt.WriteString(g, x + 50, y, 100, 30, f1, 10, "r", "center", "Book No.", "black")
            prnt.WriteString(g, x + 150, y, 100, 30, f1, 10, "r", "center", "Rpt No.", "black")
            prnt.WriteString(g, x + 250, y, 350, 30, f1, 10, "r", "left", "Name", "black")
            prnt.WriteString(g, x + 600, y, 100, 30, f1, 10, "r", "center", "amount", "black")

            y = y + 20
            prnt.Drline(g, x, y, x + 700, y)



            For i = rowCount To out.Rows.Count - 1
                y = y + 10
                prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "center", i + 1, "black")
                prnt.WriteString(g, x + 50, y, 100, 30, f1, 10, "r", "center", out(i)("book_no"), "black")
                prnt.WriteString(g, x + 150, y, 100, 30, f1, 10, "r", "center", out(i)("rpt_no"), "black")
                prnt.WriteString(g, x + 250, y, 350, 30, f1, 10, "r", "left", out(i)("payee"), "black")
                prnt.WriteString(g, x + 600, y, 100, 30, f1, 10, "r", "center", out(i)("amount"), "black")
                tot = tot + out(i)("amount")
                y = y + 20
                prnt.Drline(g, x, y, x + 700, y)
                rowCount = rowCount + 1
                'page line 30
                If ln > 31 Then
                    ' On a full page the six dividers are drawn from the current row's bottom rule
                    ' up to l before another page is requested.
                    prnt.Drline(g, x, y, x, l)
                    prnt.Drline(g, x + 50, y, x + 50, l)
                    prnt.Drline(g, x + 150, y, x + 150, l)
                    prnt.Drline(g, x + 250, y, x + 250, l)
                    prnt.Drline(g, x + 600, y, x + 600, l)
                    prnt.Drline(g, x + 700, y, x + 700, l)
                    ' The page number is advanced at the break and reset to 0 at the end of the
                    ' report.
                    pageCount = pageCount + 1
                    e.hasMorePages = True
                    Return
                End If
                ln = ln + 1

            Next

            ' Total row: if the last data rule is at Y, TOTAL is written at Y + 20 and y ends at Y
            ' + 50. The inner dividers stop at y - 50, which is Y, so the total row is open across
            ' the Sl to Name cells while the amount column stays boxed.
            y = y + 20

            prnt.Drline(g, x, y, x, l)
            prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "left", "", "black")
            prnt.WriteString(g, x + 50, y, 100, 30, f1, 15, "r", "left", "TOTAL", "black")
            prnt.WriteString(g, x + 150, y, 150, 30, f1, 10, "r", "left", "", "black")
            prnt.WriteString(g, x + 250, y, 350, 30, f1, 10, "r", "left", "", "black")
            prnt.WriteString(g, x + 600, y, 100, 30, f1, 15, "r", "center", tot, "black")
            y = y + 30
            prnt.Drline(g, x, y, x, l)
            prnt.Drline(g, x + 50, y - 50, x + 50, l)
            prnt.Drline(g, x + 150, y - 50, x + 150, l)
            prnt.Drline(g, x + 250, y - 50, x + 250, l)
            prnt.Drline(g, x + 600, y, x + 600, l)
            prnt.Drline(g, x + 700, y, x + 700, l)
            prnt.Drline(g, x, y, x + 700, y)

            ' Clearing the cursor fields here lets a printer pass started from the preview redraw
            ' from the first row with a fresh total.
            e.hasMorePages = False
            rowCount = 0
            pageCount = 0
            tot = 0
            ln = 0
        End Using


    End Sub

    ''' <summary>
    ''' Book-wise collection table for one book, with the same paging as PrintPurpwiseCollection: 32
    ''' rows per page, serials from the row index, and a page number advanced at each break. The
    ''' title gives the first row's book number and the collector's name.
    ''' </summary>
    Private Sub PrintBookwiseCollection(e As Object)
        Dim f1 As String = "AnjaliOldlipi"
        Dim ent As New class_entity

        ' The collector is looked up from the first row's collected_by, so out must hold at least
        ' one row here.
        Dim name As String = ent.GetEntName(out(0)("collected_by"))
        Dim y As Integer = 10
        Dim x As Integer = 50
        Dim l As Integer

        Using g As Graphics = e.Graphics
            ln = 1


            If page = 1 Then
                prnt.WriteString(g, 350, y, 150, 30, f1, 10, "r", "left", pageCount, "black")
                y = y + 10
                prnt.Heading(g, 40, y, 800, 30, 15, "Blue", Address())
                y = y + 70
                prnt.WriteString(g, 10, y, 800, 30, f1, 12, "r", "center", "Receipt Book No. " & out(0)("book_no").ToString & "   Collected  by " & RemoveDoubleSpace(name), "black")

            End If

            y = y + 40
            l = y
            prnt.Drline(g, x, y, x + 700, y)
            y = y + 10

            ' The column edges sit at offsets 0, 50, 100, 350, 600 and 700 from x; the dividers
            ' below use the same offsets.
            prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "left", "Sl No.", "black")
            prnt.WriteString(g, x + 50, y, 100, 30, f1, 10, "r", "left", "Rpt No.", "black")
            prnt.WriteString(g, x + 100, y, 250, 30, f1, 10, "r", "left", "Name", "black")
            prnt.WriteString(g, x + 350, y, 250, 30, f1, 10, "r", "left", "Purpose", "black")
            prnt.WriteString(g, x + 600, y, 100, 30, f1, 10, "r", "center", "amount", "black")

            y = y + 20
            prnt.Drline(g, x, y, x + 700, y)


            For i = rowCount To out.Rows.Count - 1


                y = y + 10
                prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "left", i + 1, "black")
                prnt.WriteString(g, x + 50, y, 100, 30, f1, 10, "r", "left", out(i)("rpt_no"), "black")
                prnt.WriteString(g, x + 100, y, 250, 30, f1, 10, "r", "left", out(i)("payee"), "black")
                prnt.WriteString(g, x + 350, y, 250, 30, f1, 10, "r", "left", out(i)("purpose"), "black")
                prnt.WriteString(g, x + 600, y, 100, 30, f1, 10, "r", "center", out(i)("amount"), "black")

                tot = tot + out(i)("amount")

                y = y + 20
                prnt.Drline(g, x, y, x + 700, y)
                rowCount = rowCount + 1
                'page line 30
                If ln > 31 Then
                    ' A full page closes all six dividers from the current bottom rule up to l.
                    prnt.Drline(g, x, y, x, l)
                    prnt.Drline(g, x + 50, y, x + 50, l)
                    prnt.Drline(g, x + 100, y, x + 100, l)
                    prnt.Drline(g, x + 350, y, x + 350, l)
                    prnt.Drline(g, x + 600, y, x + 600, l)
                    prnt.Drline(g, x + 700, y, x + 700, l)
                    pageCount = pageCount + 1
                    e.hasMorePages = True
                    Return
                End If
                ln = ln + 1

            Next

            ' As in PrintPurpwiseCollection, the inner dividers end at y - 50, so the TOTAL row
            ' spans the Sl to Purpose cells.
            y = y + 20

            prnt.Drline(g, x, y, x, l)
            prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "left", "", "black")
            prnt.WriteString(g, x + 50, y, 100, 30, f1, 15, "r", "left", "TOTAL", "black")
            prnt.WriteString(g, x + 100, y, 250, 30, f1, 10, "r", "left", "", "black")
            prnt.WriteString(g, x + 350, y, 250, 30, f1, 10, "r", "left", "", "black")
            prnt.WriteString(g, x + 600, y, 100, 30, f1, 15, "r", "center", tot, "black")
            y = y + 30
            prnt.Drline(g, x, y, x, l)
            prnt.Drline(g, x + 50, y - 50, x + 50, l)
            prnt.Drline(g, x + 100, y - 50, x + 100, l)
            prnt.Drline(g, x + 350, y - 50, x + 350, l)
            prnt.Drline(g, x + 600, y, x + 600, l)
            prnt.Drline(g, x + 700, y, x + 700, l)
            prnt.Drline(g, x, y, x + 700, y)

            ' Resets the cursor, page number and total for the next pass.
            e.hasMorePages = False
            rowCount = 0
            pageCount = 0
            ln = 0
            tot = 0
        End Using


    End Sub

    ''' <summary>
    ''' Collection table for one t_id, using the same columns, paging and total row as
    ''' PrintBookwiseCollection.
    ''' </summary>
    Private Sub PrintTidwiseCollection(e As Object)
        Dim f1 As String = "AnjaliOldlipi"
        Dim ent As New class_entity

        Dim name As String = ent.GetEntName(out(0)("collected_by"))
        Dim y As Integer = 10
        Dim x As Integer = 50
        Dim l As Integer

        Using g As Graphics = e.Graphics
            ln = 1


            If page = 1 Then
                prnt.WriteString(g, 350, y, 150, 30, f1, 10, "r", "left", pageCount, "black")
                y = y + 10
                prnt.Heading(g, 40, y, 800, 30, 15, "Blue", Address())
                y = y + 70
                ' The title shows the first row's t_date; PrintReport has already limited the rows
                ' to the t_id of the clicked grid row.
                prnt.WriteString(g, 10, y, 800, 30, f1, 12, "r", "center", "Receipt Collection on " & Format(out(0)("t_date"), "dd-MM-yyyy") & " by " & RemoveDoubleSpace(name), "black")

            End If

            y = y + 40
            l = y
            prnt.Drline(g, x, y, x + 700, y)
            y = y + 10

            prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "left", "Sl No.", "black")
            prnt.WriteString(g, x + 50, y, 100, 30, f1, 10, "r", "left", "Rpt No.", "black")
            prnt.WriteString(g, x + 100, y, 250, 30, f1, 10, "r", "left", "Name", "black")
            prnt.WriteString(g, x + 350, y, 250, 30, f1, 10, "r", "left", "Purpose", "black")
            prnt.WriteString(g, x + 600, y, 100, 30, f1, 10, "r", "center", "amount", "black")

            y = y + 20
            prnt.Drline(g, x, y, x + 700, y)


            For i = rowCount To out.Rows.Count - 1


                y = y + 10
                prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "left", i + 1, "black")
                prnt.WriteString(g, x + 50, y, 100, 30, f1, 10, "r", "left", out(i)("rpt_no"), "black")
                prnt.WriteString(g, x + 100, y, 250, 30, f1, 10, "r", "left", out(i)("payee"), "black")
                prnt.WriteString(g, x + 350, y, 250, 30, f1, 10, "r", "left", out(i)("purpose"), "black")
                prnt.WriteString(g, x + 600, y, 100, 30, f1, 10, "r", "center", out(i)("amount"), "black")

                tot = tot + out(i)("amount")

                y = y + 20
                prnt.Drline(g, x, y, x + 700, y)
                rowCount = rowCount + 1
                'page line 30
                If ln > 31 Then
                    prnt.Drline(g, x, y, x, l)
                    prnt.Drline(g, x + 50, y, x + 50, l)
                    prnt.Drline(g, x + 100, y, x + 100, l)
                    prnt.Drline(g, x + 350, y, x + 350, l)
                    prnt.Drline(g, x + 600, y, x + 600, l)
                    prnt.Drline(g, x + 700, y, x + 700, l)
                    pageCount = pageCount + 1
                    e.hasMorePages = True
                    Return
                End If
                ln = ln + 1

            Next

            y = y + 20

            prnt.Drline(g, x, y, x, l)
            prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "left", "", "black")
            prnt.WriteString(g, x + 50, y, 100, 30, f1, 15, "r", "left", "TOTAL", "black")
            prnt.WriteString(g, x + 100, y, 250, 30, f1, 10, "r", "left", "", "black")
            prnt.WriteString(g, x + 350, y, 250, 30, f1, 10, "r", "left", "", "black")
            prnt.WriteString(g, x + 600, y, 100, 30, f1, 15, "r", "center", tot, "black")
            y = y + 30
            prnt.Drline(g, x, y, x, l)
            prnt.Drline(g, x + 50, y - 50, x + 50, l)
            prnt.Drline(g, x + 100, y - 50, x + 100, l)
            prnt.Drline(g, x + 350, y - 50, x + 350, l)
            prnt.Drline(g, x + 600, y, x + 600, l)
            prnt.Drline(g, x + 700, y, x + 700, l)
            prnt.Drline(g, x, y, x + 700, y)

            ' Resets the shared state so the next pass starts at row zero with a fresh total.
            e.hasMorePages = False
            rowCount = 0
            pageCount = 0
            ln = 0
            tot = 0
        End Using


    End Sub
    ''' <summary>
    ''' e_id holds the ent_id of the holder whose books are being gathered, and sl is the serial
    ''' number of holders drawn so far. ln counts lines on the current page and is shared with the
    ''' other routines.
    ''' </summary>
    Dim e_id As Object = 0
    Dim sl As Object = 0
    Dim ln As Object = 0
    ' The book numbers of the holder not yet drawn, kept across a page break.
    Dim ent As String = ""
    ''' <summary>
    ''' Receipt-book holders table, landscape and 1100 wide. PrintReport orders out by ent_id, so
    ''' consecutive rows with the same ent_id fold into one line, with their book numbers gathered
    ''' in ent. A line is drawn when ent_id changes. Each holder drawn adds 1 to ln, and the page
    ''' ends once ln passes 11.
    ''' </summary>
    Private Sub PrintReceiptHolders(e As Object)
        Dim f1 As String = "AnjaliOldlipi"

        Using g As Graphics = e.Graphics
            ln = 1

            If page = 1 Then
                prnt.WriteString(g, 350, 10, 150, 30, f1, 10, "r", "left", pageCount, "black")
                prnt.Heading(g, 40, 20, 1100, 30, 15, "Blue", Address())
                prnt.WriteString(g, 10, 90, 1100, 30, f1, 12, "r", "center", "Receipt Books Issued From " & Format(dt_from.Value, "dd-MM-yyyy") & "  To  " & Format(dt_to.Value, "dd-MM-yyyy"), "black")
                Dim y = 120
                Dim x = 10
                Dim l = y

                prnt.Drline(g, x, y, x + 1100, y)
                y = y + 20
                prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "left", "Sl No.", "black")
                prnt.WriteString(g, x + 50, y, 200, 30, f1, 10, "r", "left", "Name", "black")
                prnt.WriteString(g, x + 250, y, 200, 30, f1, 10, "r", "left", "Address", "black")
                prnt.WriteString(g, x + 450, y, 100, 30, f1, 10, "r", "left", "Phone", "black")
                prnt.WriteString(g, x + 550, y, 500, 30, f1, 10, "r", "center", "Book Numbers", "black")
                y = y + 20
                Dim s As Integer = 0
                y = y + 10
                For i = rowCount To out.Rows.Count - 1

                    ' For example, take ent_ids 5, 5, 7 with books 10, 11, 12. Rows 0 and 1 build
                    ' ent as "10, 11, ". At row 2 the id changes, so holder 5 is drawn with that
                    ' list and ent becomes "12, ". Because row 2 is the last row, holder 7 is then
                    ' drawn with "12, ".
                    If e_id = out(i)("ent_id") Then
                        ent = ent & out(i)("book_no").ToString & ", "

                        e_id = out(i)("ent_id")
                    Else
                        ' s is the left edge of the book-number text, 10 units inside the x + 550
                        ' divider.
                        s = 570
                        sl = sl + 1
                        prnt.Drline(g, x, y, x + 1100, y)
                        y = y + 10
                        prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "center", sl, "black")
                        ' Name, address and phone come from row i - 1, the last row of the holder
                        ' just finished.
                        prnt.WriteString(g, x + 50, y, 200, 30, f1, 10, "r", "left", out(i - 1)("ent_name"), "black")
                        prnt.WriteString(g, x + 250, y, 200, 30, f1, 10, "r", "left", RemoveDoubleSpace(out(i - 1)("address")), "black")
                        prnt.WriteString(g, x + 450, y, 100, 30, f1, 10, "r", "left", out(i - 1)("mob"), "black")
                        e_id = out(i)("ent_id")
                        ' The list is drawn in a 500 by 50 box, so several lines of book numbers
                        ' fit in the 50-unit row.
                        prnt.WriteString(g, s, y, 500, 50, f1, 10, "r", "left", ent, "black")
                        ent = ""
                        ' The current row's book starts the next holder's list.
                        ent = ent & out(i)("book_no").ToString & ", "

                        ln = ln + 1
                        y = y + 50

                        prnt.Drline(g, x, y, x + 1100, y)
                        ' The dividers are redrawn from l after each holder, so the grid is
                        ' complete even if the page stops here.
                        prnt.Drline(g, x, l, x, y)
                        prnt.Drline(g, x + 50, l, x + 50, y)
                        prnt.Drline(g, x + 250, l, x + 250, y)
                        prnt.Drline(g, x + 450, l, x + 450, y)
                        prnt.Drline(g, x + 550, l, x + 550, y)
                        prnt.Drline(g, x + 1100, l, x + 1100, y)
                    End If

                    ' The last row flushes the holder it has just started or extended in the
                    ' branch above.
                    If i = out.Rows.Count - 1 Then
                        s = 570
                        sl = sl + 1
                        prnt.Drline(g, x, y, x + 1100, y)
                        y = y + 10
                        prnt.WriteString(g, x, y, 50, 30, f1, 10, "r", "center", sl, "black")
                        prnt.WriteString(g, x + 50, y, 200, 30, f1, 10, "r", "left", out(i)("ent_name"), "black")
                        prnt.WriteString(g, x + 250, y, 200, 30, f1, 10, "r", "left", RemoveDoubleSpace(out(i)("address")), "black")
                        prnt.WriteString(g, x + 450, y, 100, 30, f1, 10, "r", "left", out(i)("mob"), "black")
                        e_id = out(i)("ent_id")
                        prnt.WriteString(g, s, y, 500, 50, f1, 10, "r", "left", ent, "black")
                        ent = ""

                        ln = ln + 1
                        y = y + 50


                    End If

                    ' rowCount advances before the page check, so a continued page resumes at the
                    ' next row, while ent and e_id keep the holder that is still in progress.
                    rowCount = rowCount + 1
                    ' Checked after each row; a row that both finishes one holder and is the last
                    ' row adds 2 to ln.
                    If ln > 11 Then
                        e.hasMorePages = True
                        Return
                    End If
                Next

                ' The closing rule and all six dividers are drawn from l, followed by the footer
                ' just below the table.
                prnt.Drline(g, x, y, x + 1100, y)
                prnt.Drline(g, x, l, x, y)
                prnt.Drline(g, x + 50, l, x + 50, y)
                prnt.Drline(g, x + 250, l, x + 250, y)
                prnt.Drline(g, x + 450, l, x + 450, y)
                prnt.Drline(g, x + 550, l, x + 550, y)
                prnt.Drline(g, x + 1100, l, x + 1100, y)


                prnt.Footer(g, x, y)

                e.hasMorePages = False
                rowCount = 0
                ln = 0
                ' The printer's pass after the preview's starts as the preview's did.
                sl = 0
                e_id = out(0)("ent_id")
            End If

        End Using

    End Sub

    ''' <summary>
    ''' The holders report prints at once; the grid is only cleared, since this report puts no rows
    ''' in it.
    ''' </summary>
    Private Sub btn_rpt_holders_Click(sender As Object, e As EventArgs) Handles btn_rpt_holders.Click
        rpt = "receipt_holders"
        lbl_tot.Text = ""

        grid_purp.Visible = False
        grid_entitywise.Visible = True
        grid_entitywise.Rows.Clear()
        PrintReport(rpt)
    End Sub

    ''' <summary>
    ''' Lists entity-wise collections in the grid; printing waits for a click on a row's Print cell.
    ''' </summary>
    Private Sub btn_coll_Click(sender As Object, e As EventArgs) Handles btn_coll.Click
        lbl_tot.Text = ""
        tot = 0
        grid_purp.Visible = False
        grid_entitywise.Visible = True
        rpt = "datewise_collection"
        fillGridEntwise()
    End Sub
    ''' <summary>
    ''' The local out and tot hide the fields of the same names, so filling the grid leaves the
    ''' printing table and the running total alone. The t_id and book_id cells filled here are what
    ''' PrintReport later filters by.
    ''' </summary>
    Private Sub fillGridEntwise()
        Dim rptc As New class_report
        grid_entitywise.Rows.Clear()
        Dim out As DataTable = rptc.GetEntityWiseReceiptCollection(" and t_date between '" & Format(dt_from.Value, "yyyy-MM-dd") & "' and '" & Format(dt_to.Value, "yyyy-MM-dd") & "'")
        Dim tot As Double = 0
        If out.Rows.Count <> 0 Then
            grid_entitywise.Columns("t_date").Visible = True
            For i = 0 To out.Rows.Count - 1

                Dim rowindex As Integer = grid_entitywise.Rows.Add
                grid_entitywise.Rows(rowindex).Cells("ent_id").Value = out(i)("ent_id")
                grid_entitywise.Rows(rowindex).Cells("t_date").Value = Format(out(i)("t_date"), "dd-MM-yyyy")
                grid_entitywise.Rows(rowindex).Cells("book_id").Value = out(i)("book_id")
                grid_entitywise.Rows(rowindex).Cells("book_no").Value = out(i)("book_no")
                grid_entitywise.Rows(rowindex).Cells("ent_name").Value = out(i)("ent_name")
                grid_entitywise.Rows(rowindex).Cells("addrss").Value = out(i)("address")
                grid_entitywise.Rows(rowindex).Cells("amt").Value = out(i)("amount")
                grid_entitywise.Rows(rowindex).Cells("t_id").Value = out(i)("t_id")
                grid_entitywise.Rows(rowindex).Cells("detail").Value = "Print"
                tot = tot + out(i)("amount")
            Next
            ' The label shows the sum of the listed amounts.
            lbl_tot.Text = "TOTAL : " & tot.ToString
        End If
    End Sub

    ''' <summary>
    ''' Acts only on a cell whose value is "Print"; Object.Equals returns False for an empty cell
    ''' instead of throwing. The page number and total restart before the report is built from the
    ''' current row.
    ''' </summary>
    Private Sub grid_entitywise_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_entitywise.CellClick
        If grid_entitywise.Rows.Count <> 0 Then
            If Object.Equals(grid_entitywise.CurrentCell.Value, "Print") Then
                If rpt = "datewise_collection" Then
                    pageCount = 1
                    tot = 0
                    PrintReport(rpt)
                ElseIf rpt = "bookwise_collection" Then
                    pageCount = 1
                    tot = 0
                    PrintReport(rpt)
                End If
            End If
        End If
    End Sub

    Private Sub grid_entitywise_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_entitywise.CellContentClick

    End Sub

    ''' <summary>
    ''' Lists book-wise collections in the same grid and sets rpt so a Print click builds the
    ''' book-wise report.
    ''' </summary>
    Private Sub btn_bookwise_Click(sender As Object, e As EventArgs) Handles btn_bookwise.Click
        lbl_tot.Text = ""
        tot = 0
        grid_purp.Visible = False
        grid_entitywise.Visible = True
        rpt = "bookwise_collection"
        fillGridBookwise()
    End Sub
    ''' <summary>
    ''' The t_date column is hidden and t_id is left blank; the book-wise print reads only book_id
    ''' from the row.
    ''' </summary>
    Private Sub fillGridBookwise()
        Dim rptc As New class_report
        grid_entitywise.Rows.Clear()
        Dim out As DataTable = rptc.GetBookWiseReceiptCollection(" and t_date between '" & Format(dt_from.Value, "yyyy-MM-dd") & "' and '" & Format(dt_to.Value, "yyyy-MM-dd") & "'")
        Dim tot As Double = 0
        If out.Rows.Count <> 0 Then
            grid_entitywise.Columns("t_date").Visible = False

            For i = 0 To out.Rows.Count - 1

                Dim rowindex As Integer = grid_entitywise.Rows.Add
                grid_entitywise.Rows(rowindex).Cells("ent_id").Value = out(i)("ent_id")
                grid_entitywise.Rows(rowindex).Cells("book_id").Value = out(i)("book_id")
                grid_entitywise.Rows(rowindex).Cells("book_no").Value = out(i)("book_no")
                grid_entitywise.Rows(rowindex).Cells("ent_name").Value = out(i)("ent_name")
                grid_entitywise.Rows(rowindex).Cells("addrss").Value = out(i)("address")
                grid_entitywise.Rows(rowindex).Cells("amt").Value = out(i)("amount")
                grid_entitywise.Rows(rowindex).Cells("t_id").Value = ""
                grid_entitywise.Rows(rowindex).Cells("detail").Value = "Print"
                tot = tot + out(i)("amount")
            Next
            lbl_tot.Text = "TOTAL : " & tot.ToString
        End If
    End Sub

    ''' <summary>
    ''' Shows the purpose totals grid in place of the entity grid; a Print click then builds the
    ''' purpose-wise report.
    ''' </summary>
    Private Sub btn_purpose_Click(sender As Object, e As EventArgs) Handles btn_purpose.Click
        rpt = "purpose_wise"
        tot = 0
        grid_entitywise.Visible = False
        grid_purp.Visible = True
        grid_purp.Rows.Clear()
        FillGridPurp()
    End Sub
    ''' <summary>
    ''' Null and empty purposes both show as "General". IsDBNull is tested first, so the string
    ''' comparison never receives a DBNull value.
    ''' </summary>
    Private Sub FillGridPurp()
        lbl_tot.Text = ""
        Dim tot As Double = 0
        grid_purp.Rows.Clear()
        Dim rptc As New class_report
        Dim out As DataTable = rptc.GetPurposeWiseTotal(" and t_date between '" & Format(dt_from.Value, "yyyy-MM-dd") & "' and '" & Format(dt_to.Value, "yyyy-MM-dd") & "'")
        If out.Rows.Count <> 0 Then
            For i = 0 To out.Rows.Count - 1
                Dim rowindex = grid_purp.Rows.Add
                grid_purp.Rows(rowindex).Cells("sl_no").Value = i + 1
                If IsDBNull(out.Rows(i)("purpose")) Then
                    grid_purp.Rows(rowindex).Cells("purpose").Value = "General"
                Else
                    If out.Rows(i)("purpose") = "" Then
                        grid_purp.Rows(rowindex).Cells("purpose").Value = "General"
                    Else
                        grid_purp.Rows(rowindex).Cells("purpose").Value = out(i)("purpose")
                    End If
                End If

                grid_purp.Rows(rowindex).Cells("purp_amt").Value = out(i)("amount")
                grid_purp.Rows(rowindex).Cells("det").Value = "Print"
                tot = tot + out(i)("amount")
            Next
            lbl_tot.Visible = True
            lbl_tot.Text = "TOTAL :" & tot.ToString
        End If

    End Sub

    Private Sub grid_purp_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_purp.CellClick
        If grid_purp.Rows.Count <> 0 Then
            ' The printed total is built from zero.
            tot = 0
            ' Only a row's Print cell starts the report, which reads the purpose from the current
            ' row.
            If Object.Equals(grid_purp.CurrentCell.Value, "Print") Then
                PrintReport(rpt)
            End If
        End If
    End Sub

    Private Sub grid_purp_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_purp.CellContentClick

    End Sub

    ''' <summary>
    ''' Receipt-wise report over the date range. Its filter starts with where rather than and, and
    ''' it fixes cmt_id to C2. tot and pageCount are not set here, so they keep what the last
    ''' finished pass left. The paper is portrait A4 for the two-column layout of rsptwisePrint.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim prn As New Drawing.Printing.PrintDocument()
        Dim vz As New class_vazhipadu
        Dim rptc As New class_report
        rpt = "receiptwise"
        out = rptc.GetReceoptWiseReceiptBookCollection(" where t_date between '" & Format(dt_from.Value, "yyyy-MM-dd") & "'  and '" & Format(dt_to.Value, "yyyy-MM-dd") & "' and cmt_id='C2'")
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Margins.Top = 0

        End With
        PrintPreviewDialog1.ShowDialog()
    End Sub
End Class
