' Builds a daily offerings report for the date in dt_from: a summary grid of offerings and
' quantities, a detail grid of devotee entries for ticked offerings, and paginated A4 print
' previews of either view. Data flows from the report classes into the DataTable out, and the
' PrintPage handler walks it from rowCount to lastRow, drawing one page per event. The class-level
' counters and the printType switch are shared between the buttons that set up a print and the
' page-drawing methods that consume them, so each print button resets them before showing the
' preview. While previewing, each page's row span is recorded in Orpt1.RptArr, and the custom
' Print button later uses that table to turn a chosen page range back into rows.
Imports System.Drawing.Printing
Public Class Report_Offerings_new
    Dim pageCount = 0
    Dim prnt As New printClass
    Dim Orpt1 As New class_collection_reports
    ''' <summary>
    ''' rowCount is the index of the next row of out to draw and carries over from one PrintPage
    ''' event to the next. noprint is True only during a real print, so the page map built during
    ''' preview is kept as it is.
    ''' </summary>
    Dim rowCount = 0, printType = "", noprint = False
    ''' <summary>
    ''' firstRow holds the row at which the page being drawn began, and it is recorded into the page
    ''' map as that page's start.
    ''' </summary>
    Dim linecount = 1, lastRow = 0, firstRow = 0
    ''' <summary>
    ''' out holds the rows being printed, and out1 points at the page map while a page range is
    ''' resolved.
    ''' </summary>
    Dim out, out1, out2 As DataTable
    ''' <summary>
    ''' Unticking chk_all first fires its CheckedChanged handler, which unticks the old rows before
    ''' the grid is refilled. The elnemex count is loaded only when chk_elnemex is ticked. Every
    ''' other path loads the consolidated offerings.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        chk_all.Checked = False
        If (chk_elnemex.Checked) Then
            If (chk_elnemex.Checked = True) Then
                FillOffGridElnemex()
            Else
                FillOffGrid()
            End If
        Else
            FillOffGrid()
        End If

    End Sub

    ''' <summary>
    ''' Replaces the first button on the preview dialog's toolstrip, so that printing from the
    ''' preview goes through PrintPreview_PrintClick and its page-range dialog. The new button
    ''' borrows image 0 of the toolstrip's ImageList.
    ''' </summary>
    Private Sub Report_Offerings_new_Load(sender As Object, e As EventArgs) Handles Me.Load
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            Dim p As New ToolStripButton
            p.Image = CType(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
            p.ToolTipText = "Print"
            p.DisplayStyle = ToolStripItemDisplayStyle.Image
            AddHandler p.Click, New EventHandler(AddressOf PrintPreview_PrintClick)
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, p)
        Else
            ' When Controls(1) is not a ToolStrip, the shared printClass helper is asked to make
            ' the same replacement.
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If

        dt_from.Format = DateTimePickerFormat.Custom
        dt_from.CustomFormat = "dd-MM-yyyy"
        ' The elnemex option is offered only when temple_id is 13 or 1. Elsewhere it is hidden and
        ' disabled, and every Enabled check below then takes the ordinary offerings path.
        If temple_id = 13 Then
            chk_elnemex.Visible = True
            chk_elnemex.Enabled = True
        ElseIf temple_id = 1 Then
            chk_elnemex.Visible = True
            chk_elnemex.Enabled = True
        Else
            chk_elnemex.Visible = False
            chk_elnemex.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the grid before it checks for rows, so a date with no offerings leaves the grid empty
    ''' and not stale. Each row keeps offering_id in "code" and dev_code in "dev_id", for GetOffIds
    ''' to read later.
    ''' </summary>
    Private Sub FillOffGrid()
        Dim obj As New class_offering_reports
        Dim dt As DataTable = obj.GetConsolidatedOfferings(dt_from.Value)
        grid_off.Rows.Clear()
        If (dt.Rows.Count = 0) Then Return

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim n As Integer = grid_off.Rows.Add
            grid_off.Rows(n).Cells("code").Value = dt(i)("offering_id")
            grid_off.Rows(n).Cells("dev_id").Value = dt(i)("dev_code")
            grid_off.Rows(n).Cells("off_name").Value = dt(i)("offering_name") + " - " + dt(i)("dev_name")
            grid_off.Rows(n).Cells("qty").Value = dt(i)("qty")

        Next
    End Sub
    ''' <summary>
    ''' Same layout as FillOffGrid but fed from class_Ararhi.GetOfferingCount. The name column shows
    ''' only offering_name, with no dev_name suffix.
    ''' </summary>
    Private Sub FillOffGridElnemex()
        Dim obja As New class_Ararhi
        Dim dt As DataTable = obja.GetOfferingCount(dt_from.Value)
        grid_off.Rows.Clear()
        If (dt.Rows.Count = 0) Then Return

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim n As Integer = grid_off.Rows.Add
            grid_off.Rows(n).Cells("code").Value = dt(i)("offering_id")
            grid_off.Rows(n).Cells("dev_id").Value = dt(i)("dev_code")
            grid_off.Rows(n).Cells("off_name").Value = dt(i)("offering_name")
            grid_off.Rows(n).Cells("qty").Value = dt(i)("qty")

        Next
    End Sub


    ''' <summary>
    ''' Copies the state of chk_all into the chk cell of every current row. Rows added later start
    ''' unticked.
    ''' </summary>
    Private Sub chk_all_CheckedChanged(sender As Object, e As EventArgs) Handles chk_all.CheckedChanged

        For i As Integer = 0 To grid_off.Rows.Count - 1
            If (chk_all.Checked = True) Then
                grid_off.Rows(i).Cells("chk").Value = True
            Else
                grid_off.Rows(i).Cells("chk").Value = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills the detail grid for the ticked offerings of the chosen date.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim obj As New class_offering_reports
        Dim dt As DataTable
        Dim offIds As String = GetOffIds()
        If (offIds = "") Then
            MsgBox("പ്രിൻറ്റ് ചെയ്യാനുള്ള വഴിപാട് ടിക്ക് ചെയ്യുക")
            Return
        End If
        ' chk_elnemex.Enabled is True only for the temples enabled at load. In elnemex mode the
        ' details are fetched for the whole date, not the ticked ids, but at least one tick is
        ' still required.
        If (chk_elnemex.Enabled = True) Then

            If (chk_elnemex.Checked = True) Then
                Dim objA As New class_Ararhi
                dt = objA.GetDatewiseOfferingDetails(dt_from.Value, "")
            Else
                ' The extra clause is appended to the query's condition, for example ticked codes
                ' 4 and 9 give " and  offering_id in(4,9)".
                dt = obj.GetDailyOfferingsOnly(dt_from.Value, " and  offering_id in(" & offIds & ")")
            End If
        Else
            dt = obj.GetDailyOfferingsOnly(dt_from.Value, " and  offering_id in(" & offIds & ")")
        End If


        ' The grid is cleared before the empty check, so no matches leaves it blank.
        grid_det.Rows.Clear()
        If (dt.Rows.Count = 0) Then Return
        ' The offering name is written only on the first row of each run of equal offering_id.
        ' Rows of one offering must therefore come together, or the name is repeated. For ids 5,
        ' 5, 7 the name appears on rows 0 and 2. Starting at 0, the first row always gets a name
        ' unless its id is 0.
        Dim oldOff As Integer = 0
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim n As Integer = grid_det.Rows.Add
            If (oldOff <> dt(i)("offering_id")) Then
                grid_det.Rows(n).Cells("offering").Value = dt(i)("offering_name")
                oldOff = dt(i)("offering_id")
            End If

            grid_det.Rows(n).Cells("devotee").Value = dt(i)("devotee")
            grid_det.Rows(n).Cells("star").Value = dt(i)("s_name")
            grid_det.Rows(n).Cells("nos").Value = dt(i)("qty")

        Next

    End Sub
    ''' <summary>
    ''' Returns the codes of the ticked rows as a comma-separated list in grid order, or an empty
    ''' string when nothing is ticked. A chk cell that was never set converts to False through CBool
    ''' and counts as unticked.
    ''' </summary>
    Private Function GetOffIds() As String
        Dim offIds As String = ""
        Dim devId As String = ""
        Dim offDevId As String = ""
        For i As Integer = 0 To grid_off.Rows.Count - 1
            If (CBool(grid_off.Rows(i).Cells("chk").Value)) Then
                If (offIds = "") Then
                    offIds = grid_off.Rows(i).Cells("code").Value
                    offDevId = grid_off.Rows(i).Cells("dev_id").Value
                    devId = grid_off.Rows(i).Cells("dev_id").Value.ToString
                Else
                    offIds = offIds & "," & grid_off.Rows(i).Cells("code").Value
                    ' The dev id is appended only when it differs from the previous ticked row's,
                    ' so runs collapse: dev ids 2, 2, 3 build "2,3".
                    If (devId <> grid_off.Rows(i).Cells("dev_id").Value.ToString) Then
                        offDevId = offDevId & "," & grid_off.Rows(i).Cells("dev_id").Value
                        devId = grid_off.Rows(i).Cells("dev_id").Value.ToString
                    End If
                End If
            End If
        Next
        Return offIds

    End Function

    ''' <summary>
    ''' Sets up the detailed print. Resetting rowCount and pageCount and clearing the page map makes
    ''' the preview render from the first row and rebuild the map.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim hh As New System.Drawing.Printing.PrintDocument
        Dim pkSize As New PaperSize
        Dim obj As New class_offering_reports
        rowCount = 0
        out = New DataTable
        pageCount = 1
        Orpt1.RptArr.Rows.Clear()
        printType = "Detail"
        Dim offIds As String = GetOffIds()
        If (offIds = "") Then
            MsgBox("പ്രിൻറ്റ് ചെയ്യാനുള്ള വഴിപാട്   ടിക്ക് ചെയ്യുക")
            Return
        End If
        If (chk_elnemex.Enabled = True) Then

            If (chk_elnemex.Checked = True) Then
                Dim objA As New class_Ararhi
                out = objA.GetDatewiseOfferingDetails(dt_from.Value, "")
            Else
                out = obj.GetDailyOfferingsOnly(dt_from.Value, " and  offering_id in(" & offIds & ")")
            End If
        Else
            out = obj.GetDailyOfferingsOnly(dt_from.Value, " and  offering_id in(" & offIds & ")")
        End If

        ' An empty table gives lastRow = -1, so the row loop in Print_detailed draws no rows, only
        ' the heading and footer.
        lastRow = out.Rows.Count - 1

        ' A4 portrait with a zero top margin. All drawing coordinates in the print methods assume
        ' this page.
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        ' Showing the preview raises PrintPage for every page, and this is what fills
        ' Orpt1.RptArr.
        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Maps the page range chosen in the print dialog to rows of out, then prints with the page map
    ''' frozen.
    ''' </summary>
    Private Sub PrintPreview_PrintClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' if the user clicks OK

            PrintDialog1.Document = PrintDocument1
            PrintDialog1.AllowSomePages = True
            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                ' print the document

                out1 = Orpt1.RptArr
                ' The map entry whose pgno equals FromPage gives the starting row, and the one
                ' equal to ToPage gives the last row. row_end is stored after rowCount has moved
                ' past the page's last row, hence the minus one. Example: FromPage = ToPage = 2
                ' with entry (2, 26, 52) prints rows 26 to 51, labelled page 2.
                For intRow As Integer = 0 To out1.Rows.Count - 1
                    If (out1(intRow)("pgno") = PrintDialog1.PrinterSettings.FromPage) Then
                        rowCount = out1(intRow)("row_start")
                        pageCount = PrintDialog1.PrinterSettings.FromPage
                    End If
                    If (out1(intRow)("pgno") = PrintDialog1.PrinterSettings.ToPage) Then
                        lastRow = out1(intRow)("row_end") - 1
                    End If
                Next
                ' With no page range chosen (not SomePages, or a FromPage or ToPage of 0), printing
                ' starts at row 0 and page 1 or runs to the final row.
                If (PrintDialog1.PrinterSettings.FromPage = 0 OrElse PrintDialog1.PrinterSettings.PrintRange <> PrintRange.SomePages) Then
                    rowCount = 0
                    pageCount = 1
                End If
                If (PrintDialog1.PrinterSettings.ToPage = 0 OrElse PrintDialog1.PrinterSettings.PrintRange <> PrintRange.SomePages) Then
                    lastRow = out.Rows.Count - 1
                End If
                ' noprint stays True for the whole Print call, so the pages printed now do not add
                ' duplicate entries to the preview's page map.
                noprint = True
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
                noprint = False

            End If
        Catch ex As Exception
            ' Cleared on failure as well, so a later preview still records its pages.
            noprint = False
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' printType, set by the button that opened the preview, picks the layout. Any other value
    ''' draws nothing.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If (printType = "Detail") Then Print_detailed(e)
        If (printType = "Consolidated") Then Print_consolidated(e)

    End Sub

    ''' <summary>
    ''' Draws one detailed page starting at rowCount. The parameter is untyped, so its members are
    ''' late-bound. Returning with HasMorePages True makes the printing system call again for the
    ''' next page, continuing from the updated rowCount.
    ''' </summary>
    Private Sub Print_detailed(e)

        Dim printFontStar As String = ""
        Dim offName As String = ""


        If (chk_elnemex.Enabled = True) Then
            If (chk_elnemex.Checked = True) Then
                ' Elnemex star names are drawn in ML-TTKarthika. All other text stays in
                ' AnjaliOldlipi.
                printFontStar = "ML-TTKarthika"
                offName = "ആരതി - "
            Else
                printFontStar = "AnjaliOldlipi"
            End If
        Else
            printFontStar = "AnjaliOldlipi"
        End If

        ' printFont is used for every string except the star column, which uses printFontStar.
        Dim printFont As String = "AnjaliOldlipi"

        Using g As Graphics = e.Graphics
            prnt.WriteString(g, 350, 10, 150, 30, printFont, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address())
            ' toppos is the vertical drawing cursor. This local linecount, not the class field,
            ' counts the lines on the page.
            Dim toppos = 60, leftpos = 30, linecount = 1, prevOffering = ""
            prnt.WriteString(g, leftpos, toppos + 20, 700, 70, printFont, 13, "r", "center", offName + "വഴിപട്  റിപോർട്ട് " + Format(dt_from.Value, "dd/MM/yyyy"), "black")
            toppos = toppos + 50
            ' The vertical lines mark columns at x = 30, 130, 230, 530, 680 and 780, and the rows
            ' below reuse these positions.
            prnt.Drline(g, leftpos, toppos, 780, toppos)
            prnt.Drline(g, leftpos, toppos, leftpos, toppos + 40)
            prnt.Drline(g, leftpos + 100, toppos, leftpos + 100, toppos + 40)
            prnt.Drline(g, leftpos + 200, toppos, leftpos + 200, toppos + 40)
            prnt.Drline(g, leftpos + 500, toppos, leftpos + 500, toppos + 40)
            prnt.Drline(g, leftpos + 650, toppos, leftpos + 650, toppos + 40)
            prnt.Drline(g, 780, toppos, 780, toppos + 40)
            toppos = toppos + 10
            prnt.WriteString(g, leftpos, toppos, 100, 30, printFont, 13, "r", "left", "രശീത്", "black")
            prnt.WriteString(g, leftpos + 100, toppos, 100, 30, printFont, 13, "r", "left", "തിയ്യതി", "black")
            ' ChrW(&H200C) appends a zero-width non-joiner, which changes how the final Malayalam
            ' cluster of the word is shaped.
            prnt.WriteString(g, leftpos + 200, toppos, 300, 30, printFont, 13, "r", "left", "പേര്" & ChrW(&H200C), "black")
            prnt.WriteString(g, leftpos + 500, toppos, 150, 30, printFont, 13, "r", "left", "നക്ഷത്രം", "black")
            prnt.WriteString(g, leftpos + 650, toppos, 70, 30, printFont, 13, "r", "left", "എണ്ണം", "black")

            toppos = toppos + 30
            linecount = 1
            firstRow = rowCount
            For rowIndex As Object = rowCount To lastRow
                ' A red sub-heading is drawn whenever the offering name plus dev_name changes, and
                ' it uses a line of the page's budget. Rows must be grouped by both values, or
                ' headings repeat.
                If (prevOffering <> (out(rowIndex)("offering_name") + out(rowIndex)("dev_name"))) Then
                    prnt.Drline(g, leftpos, toppos, 780, toppos)
                    toppos = toppos + 20
                    prnt.SubHeading(g, 40, toppos, 700, 30, 13, out(rowIndex)("offering_name") + "  -  " + out(rowIndex)("dev_name"), "Red")
                    prevOffering = out(rowIndex)("offering_name") + out(rowIndex)("dev_name")
                    linecount = linecount + 1
                    toppos = toppos + 30
                End If


                prnt.Drline(g, leftpos, toppos, 780, toppos)
                prnt.Drline(g, leftpos, toppos, leftpos, toppos + 30)
                prnt.Drline(g, leftpos + 100, toppos, leftpos + 100, toppos + 30)
                prnt.Drline(g, leftpos + 200, toppos, leftpos + 200, toppos + 30)
                prnt.Drline(g, leftpos + 500, toppos, leftpos + 500, toppos + 30)
                prnt.Drline(g, leftpos + 650, toppos, leftpos + 650, toppos + 30)
                prnt.Drline(g, 780, toppos, 780, toppos + 30)
                prnt.WriteString(g, leftpos, toppos + 10, 100, 30, printFont, 15, "r", "left", out(rowIndex)("rpt_no").ToString(), "black")
                prnt.WriteString(g, leftpos + 100, toppos + 10, 100, 30, printFont, 13, "r", "left", Format(out(rowIndex)("t_date"), "dd/MM/yy"), "black")
                prnt.WriteString(g, leftpos + 200, toppos + 10, 300, 30, printFont, 13, "r", "left", out(rowIndex)("devotee"), "black")
                ' The star cell is left blank when s_name is DBNull.
                If (Not IsDBNull(out(rowIndex)("s_name"))) Then prnt.WriteString(g, leftpos + 500, toppos + 10, 150, 30, printFontStar, 13, "r", "left", out(rowIndex)("s_name"), "black")
                prnt.WriteString(g, leftpos + 650, toppos + 10, 70, 30, printFont, 13, "r", "center", out(rowIndex)("qty"), "black")
                prnt.Drline(g, leftpos, toppos, 780, toppos)
                rowCount = rowCount + 1

                ' The page breaks after the row at which linecount exceeds 25, headings included.
                ' With no headings, page 1 holds rows 0 to 25 and is recorded as (1, 0, 26).
                If (linecount > 25) Then
                    e.HasMorePages = True
                    prnt.Drline(g, leftpos, toppos + 30, 780, toppos + 30)
                    If (noprint = False) Then Orpt1.RptArr.Rows.Add(pageCount, firstRow, rowCount)
                    ' If the break falls exactly on the last row, printing stops here without
                    ' drawing the footer.
                    If (lastRow = rowIndex) Then e.HasMorePages = False
                    pageCount = pageCount + 1
                    Return
                End If
                linecount = linecount + 1
                toppos = toppos + 30
            Next
            ' Records the final page, then resets the counters so the next rendering of the
            ' document (the real print after the preview) starts again from the first row.
            If (noprint = False) Then Orpt1.RptArr.Rows.Add(pageCount, firstRow, rowCount)
            lastRow = 0
            rowCount = 0
            pageCount = 1
            prnt.Drline(g, leftpos, toppos, 780, toppos)
            prnt.Footer(g, 10, toppos + 10)

        End Using

        e.HasMorePages = False
        lastRow = 0

    End Sub
    ''' <summary>
    ''' Draws one consolidated page: one line per offering with a serial number and quantity,
    ''' breaking after more than 20 rows, with no group headings. It keeps the same counters and
    ''' page map as Print_detailed, so page ranges resolve the same way.
    ''' </summary>
    Private Sub Print_consolidated(e)
        Dim printFont As String = "AnjaliOldlipi"
        Using g As Graphics = e.Graphics
            prnt.WriteString(g, 350, 10, 150, 30, printFont, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address())
            Dim toppos = 60, leftpos = 30, linecount = 1, prevOffering = ""
            prnt.WriteString(g, leftpos, toppos, 700, 30, printFont, 15, "r", "center", "വഴിപട്  റിപോർട്ട് " + Format(dt_from.Value, "dd-MM-yyyy"), "black")
            toppos = toppos + 50
            prnt.Drline(g, leftpos, toppos, 780, toppos)
            prnt.Drline(g, leftpos, toppos, leftpos, toppos + 80)
            prnt.Drline(g, leftpos + 50, toppos, leftpos + 50, toppos + 80)
            prnt.Drline(g, leftpos + 550, toppos, leftpos + 550, toppos + 80)

            prnt.Drline(g, 780, toppos, 780, toppos + 80)
            prnt.WriteString(g, leftpos, toppos, 50, 30, printFont, 15, "r", "left", "", "black")
            prnt.WriteString(g, leftpos + 50, toppos, 500, 30, printFont, 15, "r", "left", "പേര്" & ChrW(&H200C), "black")
            prnt.WriteString(g, leftpos + 550, toppos, 100, 30, printFont, 15, "r", "left", "എണ്ണം", "black")
            toppos = toppos + 40
            prnt.Drline(g, leftpos, toppos, 780, toppos)
            linecount = 1
            firstRow = rowCount
            For rowIndex As Object = rowCount To lastRow

                prnt.Drline(g, leftpos, toppos, leftpos, toppos + 40)
                prnt.Drline(g, leftpos + 50, toppos, leftpos + 50, toppos + 40)
                prnt.Drline(g, leftpos + 550, toppos, leftpos + 550, toppos + 40)
                prnt.Drline(g, 780, toppos, 780, toppos + 40)
                ' The serial is rowIndex + 1, so numbering continues across pages and does not
                ' restart at 1.
                prnt.WriteString(g, leftpos, toppos + 10, 50, 30, printFont, 15, "r", "left", rowIndex + 1, "black")
                prnt.WriteString(g, leftpos + 50, toppos + 10, 500, 30, printFont, 15, "r", "left", out(rowIndex)("offering_name") + "  -  " + out(rowIndex)("dev_name"), "black")
                prnt.WriteString(g, leftpos + 650, toppos + 10, 70, 30, printFont, 15, "r", "center", out(rowIndex)("qty"), "black")

                ' Each row advances toppos by 30 here and by 10 more at the end of the loop, 40 in
                ' all, matching the 40-high vertical lines.
                toppos = toppos + 30
                prnt.Drline(g, leftpos, toppos + 10, 780, toppos + 10)

                rowCount = rowCount + 1


                ' The comparison sits after rowCount is advanced, so the recorded row_end is
                ' exclusive, as PrintPreview_PrintClick expects.
                If (linecount > 20) Then
                    e.HasMorePages = True
                    If (noprint = False) Then Orpt1.RptArr.Rows.Add(pageCount, firstRow, rowCount)
                    If (lastRow = rowIndex) Then e.HasMorePages = False
                    pageCount = pageCount + 1
                    Return
                End If
                linecount = linecount + 1
                toppos = toppos + 10
            Next
            If (noprint = False) Then Orpt1.RptArr.Rows.Add(pageCount, firstRow, rowCount)
            ' lastRow is not reset here but after the Using block, which leaves the state the same
            ' as after Print_detailed.
            rowCount = 0
            pageCount = 1
            prnt.Drline(g, leftpos, toppos, 780, toppos)
            prnt.Footer(g, 10, toppos + 10)

        End Using

        e.HasMorePages = False
        lastRow = 0

    End Sub

    ''' <summary>
    ''' Sets up the consolidated print. Unlike the detailed print, it needs no ticked rows and
    ''' covers every offering of the date.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim hh As New System.Drawing.Printing.PrintDocument
        Dim pkSize As New PaperSize
        Dim obj As New class_offering_reports
        rowCount = 0
        out = New DataTable
        pageCount = 1
        Orpt1.RptArr.Rows.Clear()
        printType = "Consolidated"
        Dim offIds As String = GetOffIds()
        Dim objG As New class_offering_reports

        If (chk_elnemex.Enabled = True) Then

            If (chk_elnemex.Checked = True) Then
                Dim objA As New class_Ararhi
                out = objA.GetOfferingCount(dt_from.Value)
            Else
                out = objG.GetConsolidatedOfferings(dt_from.Value)
            End If
        Else
            out = objG.GetConsolidatedOfferings(dt_from.Value)
        End If

        ' As in the detailed print, an empty result makes lastRow -1, and only the heading and
        ' footer are drawn.
        lastRow = out.Rows.Count - 1

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        PrintPreviewDialog1.ShowDialog()
    End Sub
End Class
