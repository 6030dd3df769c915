''' <summary>
''' Shows temple offering and package reports on this form and prints them through one
''' PrintDocument, whose PrintPage handler picks a renderer by the doc field. Each print button
''' loads rows into out, resets the paging fields and opens the preview. The renderer walks out from
''' rowCount to lastRow. When a page fills, or the date changes, it saves the next start row in
''' rowCount and asks for another page. During preview each page break is logged to
''' Orpt1.CollRptArr, and the custom print button reads that log back to turn a chosen page range
''' into a row range before printing for real.
''' </summary>
Public Class Report_offerings
    Dim prnt As New printClass
    ''' <summary>
    ''' Rows of the report currently being printed. Each print or grid button replaces them, so the
    ''' renderers read whichever table was loaded last.
    ''' </summary>
    Dim out As New DataTable
    ''' <summary>
    ''' One more than the rows drawn so far on the current details page. It is set to 1 at each
    ''' row-limit break, so PrintDetails draws a top border on the first row of a continued page.
    ''' </summary>
    Dim page = 0
    ''' <summary>
    ''' Index in out of the first row the next PrintPage call draws. It is saved at each page break
    ''' and reset to 0 when the last page is done.
    ''' </summary>
    Dim rowCount = 0
    ''' <summary>
    ''' Date (dd-MM-yyyy) of the last row drawn in PrintDetails. A row whose date differs gets a
    ''' fresh date heading and column header.
    ''' </summary>
    Dim ofdate = ""
    Dim pageCount = 1
    Dim linecount = 1
    ''' <summary>
    ''' Index of the last row to print, normally out.Rows.Count - 1, and narrowed by
    ''' PrintPreview_PrintClick for a page range. For an empty table it is -1, so the row loops do
    ''' not run.
    ''' </summary>
    Dim lastRow = 0
    Dim out1 As New DataTable
    ''' <summary>
    ''' Its CollRptArr table gets one entry per page break, holding the page number just finished
    ''' and the row index where the next page begins.
    ''' </summary>
    Dim Orpt1 As New class_collection_reports
    ''' <summary>
    ''' True only while PrintPreview_PrintClick is printing, so rendering the pages again does not
    ''' log the same page breaks a second time.
    ''' </summary>
    Dim noprint = False
    ''' <summary>
    ''' Selects the renderer in PrintDocument1_PrintPage: "details", "package", "packageoffer" or
    ''' "individual".
    ''' </summary>
    Dim doc = ""
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        fillgrid()
    End Sub
    ''' <summary>
    ''' Switches the form to the all-offerings grid, hiding the package controls, and fills it with
    ''' one grid row per offering in the picked date range.
    ''' </summary>
    Private Sub fillgrid()
        btnpack.Visible = False
        grid_display.Visible = False
        txtphone.Visible = False
        btnsearch.Visible = False
        gridAllOff.Visible = True
        btn_allOffPrint.Visible = True
        Dim from_roff, to_roff As String
        Dim orpt As New class_offering_reports
        ' Dates go to the query as yyyy-MM-dd, while the grid shows them as dd-MM-yyyy.
        from_roff = Format(dtrptofferfrom.Value, "yyyy-MM-dd")
        to_roff = Format(dtrptoffto.Value, "yyyy-MM-dd")

        Dim d As DataTable = orpt.GetDailyOfferings(from_roff, to_roff, "")

        ' Cleared first so repeated calls, including those from Activated, do not append duplicate
        ' rows.
        gridAllOff.Rows.Clear()
        For i As Integer = 0 To d.Rows.Count - 1
            Dim index As Integer = gridAllOff.Rows.Add()

            gridAllOff.Rows(index).Cells("rpt_no").Value = d.Rows(i)("rpt_no")
            gridAllOff.Rows(index).Cells("rpt_date").Value = Format(d.Rows(i)("t_date"), "dd-MM-yyyy")
            gridAllOff.Rows(index).Cells("devatha").Value = d.Rows(i)("dev_name")
            gridAllOff.Rows(index).Cells("offering").Value = d.Rows(i)("offering_name")
            gridAllOff.Rows(index).Cells("devotee").Value = d.Rows(i)("devotee")
            ' The devotee value fills both the devotee and devotee2 columns.
            gridAllOff.Rows(index).Cells("devotee2").Value = d.Rows(i)("devotee")
            gridAllOff.Rows(index).Cells("tid").Value = d.Rows(i)("t_id")
            ' A null star leaves the cell empty instead of writing DBNull into it.
            If Not IsDBNull(d(i)("s_name")) Then
                gridAllOff.Rows(index).Cells("star").Value = d.Rows(i)("s_name")
            End If
            gridAllOff.Rows(index).Cells("id").Value = d.Rows(i)("id")
            gridAllOff.Rows(index).Cells("qty").Value = d.Rows(i)("qty")
            ' gridAllOff_CellClick looks for this "SHOW" text before opening the edit form.
            gridAllOff.Rows(index).Cells("edit").Value = "SHOW"
        Next
    End Sub
    ''' <summary>
    ''' Prepares the details report: resets paging to row 0 and page 1, sets doc so PrintPage routes
    ''' to PrintDetails, reloads the rows for the picked dates and shows a modal A4 portrait
    ''' preview.
    ''' </summary>
    Private Sub PrintRprt()
        Dim PrnDoc As New Printing.PrintDocument
        Dim size As New Printing.PaperSize
        Dim from_roff, to_roff As String
        Dim orpt As New class_offering_reports
        page = 1
        rowCount = 0
        pageCount = 1
        doc = "details"
        ' An empty ofdate makes the first row of the run always start with a date heading.
        ofdate = ""

        from_roff = Format(dtrptofferfrom.Value, "yyyy-MM-dd")
        to_roff = Format(dtrptoffto.Value, "yyyy-MM-dd")
        out = orpt.GetDailyOfferings(from_roff, to_roff, "")
        ' For an empty result lastRow is -1, and PrintDetails draws only the page heading and a
        ' closing line.
        lastRow = out.Rows.Count - 1
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
            PrintPreviewDialog1.ShowDialog()
        End With
    End Sub


    ''' <summary>
    ''' Runs once per page. The same handler serves both preview and real printing, so the shared
    ''' paging fields must be back at their start values between runs; the renderers reset them
    ''' after their last page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If doc = "details" Then
            PrintDetails(e)
        ElseIf doc = "package" Then
            PrintPackage(e)
        ElseIf doc = "packageoffer" Then
            PrintPackage(e)
        ElseIf doc = "individual" Then
            PrintPackageindividual(e)
        End If
    End Sub
    ''' <summary>
    ''' Draws one page of the details report, starting at row rowCount. A page ends after 30 rows or
    ''' when the next row has a different offering date, so each date starts on a new page. The page
    ''' number, heading and title repeat on every page.
    ''' </summary>
    Private Sub PrintDetails(ByVal e As Printing.PrintPageEventArgs)
        Dim font = "AnjaliOldlipi"

        Using g As Graphics = e.Graphics
            prnt.WriteString(g, 350, 10, 150, 30, font, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 20, 750, 30, 15, "Blue", Address())
            prnt.WriteString(g, 50, 100, 700, 30, font, 15, "r", "center", "വിശദമായ വഴിപട് റിപോർട്ട് ", "black")
            Dim top = 100
            Dim lnstartx = 50
            Dim lastdev = ""
            Dim lastoff = ""
            ' linecount counts rows on this page from 1, and the page breaks once it passes 30.
            ' Example: starting at rowCount 0, row 29 pushes linecount to 31, so the next page
            ' resumes at row 30 with pageCount 2.
            linecount = 1
            top = top + 40
            ' The loop runs to lastRow rather than the table end, so a partial print stops after
            ' the requested page.
            For i = rowCount To lastRow Step 1
                ' A date change draws the date and a boxed column header 50 units high before the
                ' row.
                If Format(out(i)("off_date"), "dd-MM-yyyy") <> ofdate Then
                    prnt.WriteString(g, lnstartx, top, 700, 30, font, 15, "r", "center", Format(out(i)("off_date"), "dd-MM-yyyy"), "black")
                    top = top + 20

                    prnt.Drline(g, lnstartx, top, 780, top)
                    prnt.Drline(g, lnstartx, top, lnstartx, top + 50)
                    prnt.Drline(g, lnstartx + 150, top, lnstartx + 150, top + 50)
                    prnt.Drline(g, lnstartx + 350, top, lnstartx + 350, top + 50)
                    prnt.Drline(g, lnstartx + 500, top, lnstartx + 500, top + 50)
                    prnt.Drline(g, lnstartx + 650, top, lnstartx + 650, top + 50)
                    prnt.Drline(g, 780, top, 780, top + 50)
                    prnt.WriteString(g, lnstartx, top, 150, 30, font, 15, "r", "left", "ദേവത", "black")
                    prnt.WriteString(g, lnstartx + 150, top, 200, 30, font, 15, "r", "left", "വഴിപട്", "black")
                    ' ChrW(&H200C) is a zero-width non-joiner appended to the heading text.
                    prnt.WriteString(g, lnstartx + 350, top, 200, 30, font, 15, "r", "left", "പേര്" & ChrW(&H200C), "black")
                    prnt.WriteString(g, lnstartx + 500, top, 200, 30, font, 15, "r", "left", "നക്ഷത്രം", "black")
                    prnt.WriteString(g, lnstartx + 650, top, 100, 30, font, 15, "r", "left", "എണ്ണം", "black")
                    top = top + 20
                    prnt.Drline(g, lnstartx, top, 780, top)

                    top = top + 30

                ElseIf page = 1 Then
                    ' The first row of a page that continues the same date gets no column header,
                    ' so only a top border is drawn above it.
                    prnt.Drline(g, lnstartx, top, 780, top)

                End If
                ' Vertical borders for the five columns, 30 units high per row.
                prnt.Drline(g, lnstartx, top, lnstartx, top + 30)
                prnt.Drline(g, lnstartx + 150, top, lnstartx + 150, top + 30)
                prnt.Drline(g, lnstartx + 350, top, lnstartx + 350, top + 30)
                prnt.Drline(g, lnstartx + 500, top, lnstartx + 500, top + 30)
                prnt.Drline(g, lnstartx + 650, top, lnstartx + 650, top + 30)
                prnt.Drline(g, 780, top, 780, top + 30)


                ' The devatha and offering names print only when they differ from the row above,
                ' so a run shows each name once; lastoff holds dev_name and lastdev holds
                ' offering_name. Both start empty on each page, so the names repeat at the top of
                ' a page.
                If lastoff <> out(i)("dev_name") Then
                    prnt.WriteString(g, lnstartx, top, 150, 30, font, 15, "r", "left", out(i)("dev_name"), "black")
                End If
                If lastdev <> out(i)("offering_name") Then
                    prnt.WriteString(g, lnstartx + 150, top, 200, 30, font, 15, "r", "left", out(i)("offering_name"), "black")

                End If
                lastoff = out(i)("dev_name")
                lastdev = out(i)("offering_name")
                prnt.WriteString(g, lnstartx + 350, top, 200, 30, font, 15, "r", "left", out(i)("devotee"), "black")
                If Not IsDBNull(out(i)("s_name")) Then
                    prnt.WriteString(g, lnstartx + 500, top, 200, 30, font, 15, "r", "left", out(i)("s_name"), "black")

                End If
                ' The quantity prints only when it is positive; otherwise the cell stays blank.
                If out(i)("qty") > 0 Then
                    prnt.WriteString(g, lnstartx + 650, top, 100, 30, font, 15, "r", "left", out(i)("qty"), "black")
                End If

                ' Kept for the date test on the next row and on the next page.
                ofdate = Format(out(i)("off_date"), "dd-MM-yyyy")
                top = top + 30
                ' Separators look ahead to the next row. A full-width line is drawn when the
                ' devatha changes, and a line from the offering column when the offering changes.
                ' Otherwise a line from the name column is drawn if the next quantity is non-zero,
                ' so repeated names read as merged cells.
                If i < out.Rows.Count - 1 Then

                    If lastoff <> out(i + 1)("dev_name") Then
                        prnt.Drline(g, lnstartx, top, 780, top)

                    End If
                    If lastdev <> out(i + 1)("offering_name") Then
                        prnt.Drline(g, lnstartx + 150, top, 780, top)

                    ElseIf out(i + 1)("qty") <> 0 Then
                        prnt.Drline(g, lnstartx + 350, top, 780, top)
                    End If
                End If


                rowCount = rowCount + 1

                ' A date change on the next row ends the page before the 30-row check runs. The
                ' break is logged unless reprinting, the table is closed and another page is
                ' requested.
                If i < lastRow Then
                    Dim ofdate1 = Format(out(i + 1)("off_date"), "dd-MM-yyyy")
                    If ofdate <> ofdate1 Then
                        ' i + 1 is the row where the new date begins, and the next page resumes
                        ' there.
                        rowCount = i + 1
                        If noprint = False Then
                            Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, 0, 0, 0)
                        End If

                        prnt.Drline(g, lnstartx, top, 780, top)
                        pageCount = pageCount + 1

                        e.HasMorePages = True
                        Return

                    End If

                End If
                page = page + 1
                linecount = linecount + 1
                If i < lastRow Then
                    If i < out.Rows.Count - 1 Then
                        If linecount > 30 Then
                            rowCount = i + 1

                            If noprint = False Then
                                Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, 0, 0, 0)
                            End If

                            prnt.Drline(g, lnstartx, top, 780, top)

                            ' Only pages ended by the row limit get a footer; date-break pages and
                            ' the final page do not.
                            prnt.Footer(g, 20, top + 20)
                            ' Resetting page makes the next page draw a top border on its first
                            ' row.
                            page = 1
                            pageCount = pageCount + 1

                            e.HasMorePages = True
                            Return
                        End If
                    End If
                End If
            Next
            ' Reached after lastRow is drawn. Resetting rowCount and pageCount lets the next run,
            ' such as printing after the preview, start again from the first row.
            prnt.Drline(g, lnstartx, top, 780, top)
            e.HasMorePages = False
            rowCount = 0
            pageCount = 1
        End Using
    End Sub

    ''' <summary>
    ''' Handles the print button placed in the preview toolbar. It shows the print dialog and, when
    ''' a page range is chosen, maps those pages onto rows using the breaks logged during preview.
    ''' </summary>
    Private Sub PrintPreview_PrintClick(sender As Object, e As EventArgs)
        Try

            PrintDialog1.Document = PrintDocument1

            PrintDialog1.AllowSomePages = True
            Dim i As Integer
            If PrintDialog1.ShowDialog = DialogResult.OK Then ' show print dialog box, when OK set print select by printDialog1.PrinterSettings
                ' Each logged entry means page pgno ended and the next page starts at row rno. For
                ' From F, the entry for page F-1 gives the start row. For To T, the entry for page
                ' T gives the first row after T, so lastRow is one less. Example: breaks (1,30)
                ' and (2,60) on 75 rows; pages 2 to 2 give rowCount 30, pageCount 2 and lastRow
                ' 59.
                out1 = Orpt1.CollRptArr
                ' Starts from the full table, so a range ending on the last page, which has no
                ' logged break, prints to the end.
                lastRow = out.Rows.Count - 1
                For i = 0 To out1.Rows.Count - 1
                    ' Without SomePages the loop exits at once, so the paging values left by the
                    ' preview's last page are used.
                    If PrintDialog1.PrinterSettings.PrintRange <> Drawing.Printing.PrintRange.SomePages Then Exit For
                    ' From page 1 has no entry for page 0, so rowCount keeps the 0 the preview's
                    ' final page reset it to.
                    If out1(i)("pgno") = PrintDialog1.PrinterSettings.FromPage - 1 Then
                        rowCount = out1(i)("rno")
                        pageCount = PrintDialog1.PrinterSettings.FromPage
                    ElseIf out1(i)("pgno") = PrintDialog1.PrinterSettings.ToPage Then
                        lastRow = out1(i)("rno") - 1
                    End If
                Next
                ' When the computed end is not after the start, everything from the start row to
                ' the table end is printed instead.
                If lastRow <= rowCount Then
                    lastRow = out.Rows.Count - 1
                End If
                ' A ToPage of 0 also prints to the end of the table.
                If PrintDialog1.PrinterSettings.ToPage = 0 Then
                    lastRow = out.Rows.Count - 1
                End If
                ' noprint stops the renderers from logging the breaks again while the real print
                ' draws its pages.
                noprint = True
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
                noprint = False
                out1.Dispose()
            End If

        Catch ex As Exception
            ' Restores noprint after a failure, so later previews log their breaks again.
            noprint = False
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each time the form is activated, the all-offerings grid is reloaded unless the package grid
    ''' is showing. btnpack and the all-offerings print button are then hidden again; the print
    ''' button comes back when Button1 refills the grid.
    ''' </summary>
    Private Sub Report_offerings_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If grid_display.Visible Then Return
        fillgrid()
        btnpack.Visible = False
        btn_allOffPrint.Visible = False
    End Sub

    Private Sub Report_offerings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Custom pickers with no format of their own show the short date under .NET and nothing under Mono.
        dtrptofferfrom.CustomFormat = "dd-MM-yyyy"
        dtrptoffto.CustomFormat = "dd-MM-yyyy"
        ' Replaces the first item of the preview toolbar with a button that calls
        ' PrintPreview_PrintClick, reusing that toolbar's first image. Printing from the preview
        ' then goes through the page-range logic. When Controls(1) is not a ToolStrip, the
        ' printClass helper is given the same handler.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            Dim printbut As New ToolStripButton()
            printbut.Image = CType(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
            printbut.ToolTipText = "Print"
            printbut.DisplayStyle = ToolStripItemDisplayStyle.Image
            AddHandler printbut.Click, AddressOf PrintPreview_PrintClick
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, printbut)
        Else
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If

        PrintPreviewDialog1.Document = PrintDocument1
        ' With OriginAtMargins False, drawing coordinates are measured from the page corner rather
        ' than the margin.
        PrintDocument1.OriginAtMargins = False
        ' When temple_id is not 2, the package buttons and the all-offerings print button are
        ' hidden.
        If temple_id <> 2 Then
            Button2.Visible = False
            Button3.Visible = False
            Button4.Visible = False
            btn_allOffPrint.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Prints the package list for the current doc ("package" or "packageoffer") in A4 landscape.
    ''' It re-queries the picked dates, so a phone search shown in the grid does not change what is
    ''' printed.
    ''' </summary>
    Private Sub btnpack_Click(sender As Object, e As EventArgs) Handles btnpack.Click
        Dim PrnDoc As New Printing.PrintDocument
        Dim size As New Printing.PaperSize
        Dim orpt As New class_offering_reports
        page = 1
        rowCount = 0
        pageCount = 1
        If doc = "package" Then
            out = orpt.GetPackageDetails(Format(dtrptofferfrom.Value, "yyyy-MM-dd"), Format(dtrptoffto.Value, "yyyy-MM-dd"))
        ElseIf doc = "packageoffer" Then
            out = orpt.GetPackageOfferings(Format(dtrptofferfrom.Value, "yyyy-MM-dd"), Format(dtrptoffto.Value, "yyyy-MM-dd"))
        End If
        lastRow = out.Rows.Count - 1
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = True
            PrintPreviewDialog1.ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Prints one booking on an envelope-sized page: booking details come from the first row, then
    ''' one line per offering date with the GetDay value beside it. It never sets HasMorePages, so
    ''' the document has a single page.
    ''' </summary>
    Private Sub PrintPackageindividual(ByVal e As Printing.PrintPageEventArgs)
        Dim font = "AnjaliOldlipi"

        Using g As Graphics = e.Graphics
            prnt.Heading(g, 0, 50, 400, 30, 12, "Black", "")
            prnt.WriteString(g, 0, 80, 400, 30, font, 12, "r", "center", "Package booking details", "black")
            Dim top = 100
            Dim lnstartx = 10
            prnt.Drline(g, lnstartx - 50, top, 400, top)
            top = top + 10
            prnt.WriteString(g, lnstartx, top, 100, 30, font, 10, "r", "left", "Booked by  :", "black")
            prnt.WriteString(g, lnstartx + 100, top, 150, 30, font, 10, "r", "left", out(0)("bookedby"), "black")
            top = top + 20
            prnt.WriteString(g, lnstartx, top, 100, 30, font, 10, "r", "left", "Receipt No  :", "black")
            prnt.WriteString(g, lnstartx + 100, top, 150, 30, font, 10, "r", "left", out(0)("rpt_no"), "black")
            top = top + 20
            prnt.WriteString(g, lnstartx, top, 100, 30, font, 10, "r", "left", "Booked date  :", "black")
            prnt.WriteString(g, lnstartx + 100, top, 200, 30, font, 10, "r", "left", out(0)("t_date"), "black")
            top = top + 20
            prnt.WriteString(g, lnstartx, top, 100, 30, font, 10, "r", "left", "Address  :", "black")
            prnt.WriteString(g, lnstartx + 100, top, 300, 60, font, 10, "r", "left", out(0)("address"), "black")
            top = top + 30
            prnt.WriteString(g, lnstartx, top, 300, 30, font, 10, "r", "left", "Phone  :", "black")
            prnt.WriteString(g, lnstartx + 100, top, 300, 30, font, 10, "r", "left", out(0)("mob"), "black")
            top = top + 30
            prnt.Drline(g, lnstartx - 50, top, 400, top)

            prnt.WriteString(g, lnstartx, top, 300, 60, font, 12, "r", "center", out(0)("pack_name"), "black")
            top = top + 40
            ' Devotee, star and birth month are joined with " - " on one centred line.
            prnt.WriteString(g, lnstartx, top, 300, 60, font, 12, "r", "center", out(0)("devotee") + " - " + out(0)("s_name") + " - " + out(0)("birth_month"), "black")
            top = top + 50
            Dim start_date = ""

            For i = 0 To out.Rows.Count - 1 Step 1
                ' GetDay receives the date as yyyy-MM-dd, and its result goes in the second
                ' column.
                start_date = GetDay(Format(out(i)("off_date"), "yyyy-MM-dd"))
                prnt.WriteString(g, lnstartx, top, 150, 60, font, 12, "r", "left", out(i)("off_date"), "black")
                prnt.WriteString(g, lnstartx + 150, top, 150, 60, font, 12, "r", "left", start_date, "black")

                top = top + 30

            Next

            prnt.Drline(g, lnstartx - 50, top, 400, top)
            top = top + 30

            prnt.Footer(g, 20, top + 40)
        End Using
    End Sub
    ''' <summary>
    ''' Draws one landscape page of the package list, starting at rowCount, ten rows per page. The
    ''' page number, heading and date-range title appear only on page 1, while the column header
    ''' repeats on every page.
    ''' </summary>
    Private Sub PrintPackage(ByVal e As Printing.PrintPageEventArgs)
        Dim font = "AnjaliOldlipi"

        Using g As Graphics = e.Graphics
            Dim hdr As String = ""
            If doc = "package" Then
                hdr = "Package booked from "
            ElseIf doc = "packageoffer" Then
                hdr = "Package offerings to be done from "
            End If
            ' pageCount is 1 only on the first page of a run, because it rises at each break.
            If pageCount = 1 Then
                prnt.WriteString(g, 450, 20, 150, 30, font, 10, "r", "left", pageCount, "black")
                prnt.Heading(g, 70, 50, 950, 30, 25, "Black", "")
                prnt.WriteString(g, 50, 100, 950, 30, font, 15, "r", "center", hdr & dtrptofferfrom.Text & " To " & dtrptoffto.Text, "black")
            End If
            Dim top = 100
            Dim lnstartx = 50
            linecount = 1
            top = top + 20

            prnt.Drline(g, lnstartx, top, 1150, top)
            prnt.Drline(g, lnstartx, top, lnstartx, top + 50)
            prnt.Drline(g, lnstartx + 50, top, lnstartx + 50, top + 50)
            prnt.Drline(g, lnstartx + 120, top, lnstartx + 120, top + 50)
            prnt.Drline(g, lnstartx + 220, top, lnstartx + 220, top + 50)
            prnt.Drline(g, lnstartx + 340, top, lnstartx + 340, top + 50)
            prnt.Drline(g, lnstartx + 590, top, lnstartx + 590, top + 50)
            prnt.Drline(g, lnstartx + 720, top, lnstartx + 720, top + 50)
            prnt.Drline(g, lnstartx + 850, top, lnstartx + 850, top + 50)
            prnt.Drline(g, lnstartx + 950, top, lnstartx + 950, top + 50)
            prnt.Drline(g, 1150, top, 1150, top + 50)
            top = top + 20
            prnt.WriteString(g, lnstartx, top, 50, 30, font, 12, "r", "left", "Sl.", "black")
            prnt.WriteString(g, lnstartx + 50, top, 70, 30, font, 12, "r", "left", "Receipt", "black")
            prnt.WriteString(g, lnstartx + 120, top, 100, 30, font, 12, "r", "left", "Date", "black")
            prnt.WriteString(g, lnstartx + 220, top, 120, 30, font, 12, "r", "left", "Mobile", "black")
            prnt.WriteString(g, lnstartx + 340, top, 250, 30, font, 12, "r", "left", "Devotee", "black")
            prnt.WriteString(g, lnstartx + 590, top, 130, 30, font, 12, "r", "left", "Birth month", "black")
            prnt.WriteString(g, lnstartx + 720, top, 130, 30, font, 12, "r", "left", "Star", "black")
            prnt.WriteString(g, lnstartx + 850, top, 100, 30, font, 12, "r", "left", "Start Date", "black")
            prnt.WriteString(g, lnstartx + 950, top, 100, 30, font, 12, "r", "left", "End Date", "black")

            ' lastcat starts empty on every page, so the first row of each page repeats its
            ' package heading.
            Dim lastcat = ""
            For i = rowCount To lastRow Step 1
                top = top + 30

                prnt.Drline(g, lnstartx, top, 1150, top)
                ' A change in pack_name inserts a bold "Package -" line, 60 units tall in all,
                ' above the row's grid lines.
                If lastcat <> out(i)("pack_name") Then
                    top = top + 30
                    prnt.WriteString(g, lnstartx, top, 400, 30, font, 15, "b", "left", "Package -   " + out(i)("pack_name"), "black")
                    top = top + 30
                End If
                lastcat = out(i)("pack_name")

                prnt.Drline(g, lnstartx, top, 1150, top)
                prnt.Drline(g, lnstartx, top, lnstartx, top + 40)

                prnt.Drline(g, lnstartx + 50, top, lnstartx + 50, top + 40)
                prnt.Drline(g, lnstartx + 120, top, lnstartx + 120, top + 40)
                prnt.Drline(g, lnstartx + 220, top, lnstartx + 220, top + 40)
                prnt.Drline(g, lnstartx + 340, top, lnstartx + 340, top + 40)
                prnt.Drline(g, lnstartx + 590, top, lnstartx + 590, top + 40)
                prnt.Drline(g, lnstartx + 720, top, lnstartx + 720, top + 40)
                prnt.Drline(g, lnstartx + 850, top, lnstartx + 850, top + 40)
                prnt.Drline(g, lnstartx + 950, top, lnstartx + 950, top + 40)
                prnt.Drline(g, 1150, top, 1150, top + 40)
                top = top + 10
                ' The serial number is the row index plus one, so it keeps counting across pages
                ' and packages.
                prnt.WriteString(g, lnstartx, top, 50, 30, font, 12, "r", "left", i + 1, "black")
                prnt.WriteString(g, lnstartx + 50, top, 70, 30, font, 12, "r", "left", out(i)("rpt_no"), "black")
                prnt.WriteString(g, lnstartx + 120, top, 100, 30, font, 12, "r", "left", out(i)("t_date"), "black")
                prnt.WriteString(g, lnstartx + 220, top, 120, 30, font, 12, "r", "left", out(i)("mob"), "black")
                prnt.WriteString(g, lnstartx + 340, top, 250, 30, font, 12, "r", "left", out(i)("devotee"), "black")
                prnt.WriteString(g, lnstartx + 590, top, 130, 30, font, 12, "r", "left", out(i)("birth_month"), "black")
                prnt.WriteString(g, lnstartx + 720, top, 130, 30, font, 12, "r", "left", out(i)("s_name"), "black")
                prnt.WriteString(g, lnstartx + 850, top, 100, 30, font, 12, "r", "left", out(i)("first_date"), "black")
                prnt.WriteString(g, lnstartx + 950, top, 100, 30, font, 12, "r", "left", out(i)("last_date"), "black")

                rowCount = rowCount + 1
                page = page + 1
                linecount = linecount + 1
                If i < lastRow Then
                    If i < out.Rows.Count - 1 Then
                        ' linecount starts at 1, so the page breaks after the tenth row. Example:
                        ' starting at row 0, row 9 makes linecount 11 and page 2 resumes at row
                        ' 10.
                        If linecount > 10 Then
                            rowCount = i + 1
                            ' Logged as in PrintDetails so a print range can be mapped later;
                            ' skipped while reprinting.
                            If noprint = False Then
                                Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, 0, 0, 0)
                            End If
                            prnt.Drline(g, lnstartx, top + 30, 1150, top + 30)

                            prnt.Footer(g, 20, top + 40)
                            page = 1

                            pageCount = pageCount + 1

                            e.HasMorePages = True
                            Return
                        End If
                    End If
                End If
            Next

            ' Closes the table under the last row, adds the footer and resets paging for the next
            ' run.
            top = top + 30
            prnt.Drline(g, lnstartx, top, 1150, top)

            prnt.Footer(g, 20, top + 40)

            e.HasMorePages = False
            rowCount = 0
            pageCount = 1

        End Using
    End Sub

    ''' <summary>
    ''' Loads package bookings for the picked dates into out with doc set to "package", then shows
    ''' the package grid and its search controls. When there are no rows it shows a message and
    ''' returns before touching the package grid.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        gridAllOff.Visible = False
        btn_allOffPrint.Visible = False
        doc = "package"
        Dim orpt As New class_offering_reports

        out = orpt.GetPackageDetails(Format(dtrptofferfrom.Value, "yyyy-MM-dd"), Format(dtrptoffto.Value, "yyyy-MM-dd"))
        If out.Rows.Count = 0 Then
            MsgBox("No Data")
            Return
        End If
        grid_display.Visible = True
        btnpack.Visible = True
        txtphone.Visible = True
        btnsearch.Visible = True
        fillgrid(out)
    End Sub
    ''' <summary>
    ''' Fills the package grid from any table with the booking columns; used both for date queries
    ''' and for the phone search. Serial numbers start at 1, the last date is shown as dd-MM-yyyy
    ''' and the first date as the query returns it.
    ''' </summary>
    Private Sub fillgrid(ByVal out As DataTable)
        grid_display.Rows.Clear()
        If out.Rows.Count <> 0 Then


            For i As Integer = 0 To out.Rows.Count - 1
                Dim index As Integer = grid_display.Rows.Add()
                grid_display.Rows(index).Cells("sl_no").Value = i + 1
                grid_display.Rows(index).Cells("divotee_name").Value = out(i)("devotee")
                grid_display.Rows(index).Cells("mob").Value = out(i)("mob")
                grid_display.Rows(index).Cells("divotee_name").Value = out(i)("devotee")
                grid_display.Rows(index).Cells("b_month").Value = out(i)("birth_month")
                grid_display.Rows(index).Cells("star_name").Value = out(i)("s_name")
                grid_display.Rows(index).Cells("f_day").Value = out(i)("first_date")
                grid_display.Rows(index).Cells("l_day").Value = Format(out(i)("last_date"), "dd-MM-yyyy")
                ' grid_display_CellContentClick reads t_id back to load that booking.
                grid_display.Rows(index).Cells("t_id").Value = out(i)("t_id")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Works like Button2, but loads the package offerings due in the range and sets doc to
    ''' "packageoffer", which changes the title PrintPackage prints.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        gridAllOff.Visible = False
        btn_allOffPrint.Visible = False
        doc = "packageoffer"
        Dim orpt As New class_offering_reports

        out = orpt.GetPackageOfferings(Format(dtrptofferfrom.Value, "yyyy-MM-dd"), Format(dtrptoffto.Value, "yyyy-MM-dd"))
        If out.Rows.Count = 0 Then
            MsgBox("No Data")
            Return
        End If
        grid_display.Visible = True
        btnpack.Visible = True
        txtphone.Visible = True
        btnsearch.Visible = True
        fillgrid(out)
    End Sub

    Private Sub ToolTip1_Popup(sender As Object, e As PopupEventArgs) Handles ToolTip1.Popup

    End Sub

    Private Sub btnpack_MouseHover(sender As Object, e As EventArgs) Handles btnpack.MouseHover
        ToolTip1.Show("Click on Name for getting individual report", btnpack)
    End Sub

    ''' <summary>
    ''' Clicking cell content in the package grid prints that row's booking. The row's t_id goes
    ''' into an "ob.t_id=" condition for the query, doc becomes "individual" and the preview uses
    ''' envelope paper.
    ''' </summary>
    Private Sub grid_display_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_display.CellContentClick
        Dim tid = grid_display.CurrentRow.Cells("t_id").Value
        Dim corpt As New class_offering_reports
        out = corpt.GetIndividualpackBooking("ob.t_id=" & tid)
        Dim PrnDoc As New Printing.PrintDocument
        Dim size As New Printing.PaperSize

        page = 1
        rowCount = 0
        pageCount = 1
        doc = "individual"

        lastRow = out.Rows.Count - 1
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "envelope")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
            PrintPreviewDialog1.ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Searches package offerings by mobile number, doubling any single quotes so the text stays
    ''' inside the quoted value of the filter fragment. Results go into a local table, so out and
    ''' the print paths keep the date-range data.
    ''' </summary>
    Private Sub Btnsearch_Click(sender As Object, e As EventArgs) Handles btnsearch.Click
        Dim corpt As New class_offering_reports
        Dim str = ""
        str = " and mob= '" + txtphone.Text.Replace("'", "''") + "'"
        ' The filter is built before this check but is only sent when the box has text.
        If txtphone.Text = "" Then
            MsgBox("Please enter Mobile No.")
            Return
        End If
        Dim out As DataTable = corpt.GetPackageOfferingsSearch(str)
        If out.Rows.Count = 0 Then
            MsgBox("No Data")
            ' Clears the box when nothing matches; the grid keeps its earlier rows.
            txtphone.Text = ""
        Else
            fillgrid(out)
        End If
    End Sub

    ''' <summary>
    ''' Shows the package grid and search box without loading anything, so the grid keeps whatever
    ''' rows it last had.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        gridAllOff.Visible = False
        btn_allOffPrint.Visible = False
        grid_display.Visible = True
        txtphone.Visible = True
        btnsearch.Visible = True
    End Sub

    ''' <summary>
    ''' Only a cell whose text is "SHOW", as set by fillgrid, opens offering_edit. That form gets
    ''' the row's t_id and its receipt number.
    ''' </summary>
    Private Sub gridAllOff_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridAllOff.CellClick
        If Convert.ToString(gridAllOff.CurrentCell.Value) <> "SHOW" Then
            Exit Sub
        End If

        offering_edit.lbl_id.Text = gridAllOff.CurrentRow.Cells("tid").Value
        offering_edit.lblrpt.Text = gridAllOff.CurrentRow.Cells("rpt_no").Value
        offering_edit.txt_rpt_no.Text = gridAllOff.CurrentRow.Cells("rpt_no").Value

        offering_edit.Show()
    End Sub

    Private Sub gridAllOff_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridAllOff.CellContentClick

    End Sub

    ''' <summary>
    ''' Prints the all-offerings details report for the picked dates.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btn_allOffPrint.Click
        PrintRprt()
    End Sub
End Class
