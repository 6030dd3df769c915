''' <summary>
''' Lists fixed deposits up to the picked date for one bank or for all banks, either in a grid or as
''' a printed register broken into pages. The date picker and bank combo feed
''' class_report.GetFDDetails. Fillgrid copies the result into grid_fd, while PrintRprt stores it in
''' the form-level out table and opens the preview. Each page event calls PrintDetails, which draws
''' rows rowCount through lastRow and keeps rowCount, pageCount, bankid, linecount and tot in fields
''' between pages, so these must be reset before every print run. The replaced preview button opens
''' a print dialog whose page range is turned into row indexes using the page/row table from
''' class_collection_reports.
''' </summary>
Public Class Report_FD_Register
    Dim prnt As New printClass()
    Dim out As New DataTable
    Dim page = 0
    ''' <summary>
    ''' Index of the next row of out to draw; it carries over from one PrintPage call to the next.
    ''' </summary>
    Dim rowCount = 0
    ''' <summary>
    ''' Bank of the last drawn row; when a row's bank_id differs, a new bank heading and column
    ''' header are drawn.
    ''' </summary>
    Dim bankid = 0
    Dim pageCount = 1
    ''' <summary>
    ''' Running sum of amt across all pages; it is printed and cleared only after the last row.
    ''' </summary>
    Dim tot As Double = 0.0
    Dim linecount = 1
    ''' <summary>
    ''' Inclusive index of the final row to print.
    ''' </summary>
    Dim lastRow = 0
    Dim out1 As New DataTable
    Dim Orpt1 As New class_collection_reports
    Dim noprint = False
    Dim doc = ""
    Private Sub Report_FD_Register_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When the preview's second control is its toolbar, the first button is swapped for one
        ' wired to PrintPreview_PrintClick, so a print dialog with page-range choice opens instead
        ' of printing at once.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            Dim Print As New ToolStripButton
            Print.Image = CType(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
            Print.ToolTipText = "Print"
            Print.DisplayStyle = ToolStripItemDisplayStyle.Image
            AddHandler Print.Click, AddressOf PrintPreview_PrintClick
            'The 1st item is the existing print button, I just replaced its image with my own
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
            'Add my new Print button into the PrintPreviewDialog's toolstrip 
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, Print)
        Else
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If
        ' With OriginAtMargins off, the coordinates in PrintDetails are measured from the paper's
        ' top-left corner, not from the margins.
        PrintPreviewDialog1.Document = PrintDocument1
        PrintDocument1.OriginAtMargins = False
        dtfd.Format = DateTimePickerFormat.Custom
        dtfd.CustomFormat = "dd-MM-yyyy"
        Dim rpt As New class_report
        Dim out = rpt.GetFDBanks()
        Dim gen As New class_general
        ' Fillgrid and PrintRprt both treat index 0 of this combo as having no bank filter.
        gen.fillCombo(cmb_fd_banks, CType(out, DataTable), "ent_name", "ent_id", 0)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call Fillgrid()
    End Sub
    Private Sub Fillgrid()
        Dim rpt As New class_report
        Dim out As New DataTable

        ' With no filter the bank column is shown; with one bank every row has the same bank, so
        ' the column is hidden and a condition is appended with its single quotes doubled.
        If cmb_fd_banks.SelectedIndex = 0 Then
            grid_fd.Columns("bank").Visible = True
            out = rpt.GetFDDetails(dtfd.Value, "")
        Else
            grid_fd.Columns("bank").Visible = False
            out = rpt.GetFDDetails(dtfd.Value, " and ent_id='" & Convert.ToString(cmb_fd_banks.SelectedValue).Replace("'", "''") & "'")

        End If

        ' Clearing first stops repeated clicks from adding rows twice.
        grid_fd.Rows.Clear()
        For i As Integer = 0 To out.Rows.Count - 1
            Dim indx = grid_fd.Rows.Add()
            grid_fd.Rows(indx).Cells("sl").Value = i + 1
            grid_fd.Rows(indx).Cells("dt").Value = Format(out(i)("t_date"), "dd-MM-yyyy")
            grid_fd.Rows(indx).Cells("bank").Value = out(i)("ent_name")
            grid_fd.Rows(indx).Cells("fd_no").Value = out(i)("ac_no")
            grid_fd.Rows(indx).Cells("amt").Value = (out(i)("amt"))
            grid_fd.Rows(indx).Cells("int").Value = (out(i)("interest"))
            grid_fd.Rows(indx).Cells("maturity").Value = Format(out(i)("maturity"), "dd-MM-yyyy")
        Next
    End Sub

    Private Sub cmb_fd_banks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_fd_banks.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Empties the grid so the rows on screen never belong to a different bank than the one
    ''' selected.
    ''' </summary>
    Private Sub cmb_fd_banks_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_fd_banks.SelectedValueChanged
        grid_fd.Rows.Clear()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
    Private Sub PrintRprt()
        Dim prntdoc As New Drawing.Printing.PrintDocument
        Dim Psize = New Drawing.Printing.PaperSize
        Dim rpt As New class_report
        ' Pagination state is reset for a new run, and lastRow defaults to the last index, e.g. 40
        ' rows gives 39, so the whole table prints.
        page = 1
        rowCount = 0
        pageCount = 1
        doc = "details"
        bankid = 0
        Dim por = ""

        If cmb_fd_banks.SelectedIndex = 0 Then
            por = ""
        Else
            por = " and bank_id='" & Convert.ToString(cmb_fd_banks.SelectedValue).Replace("'", "''") & "'"

        End If
        ' The rows go into the form-level out table, which PrintDetails reads one page at a time.
        out = rpt.GetFDDetails(Format(dtfd.Value, ""), por)
        lastRow = out.Rows.Count - 1
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        ' The preview renders its pages through PrintPage, and the last page resets rowCount,
        ' pageCount and tot, so a later print starts from row 0 again.
        PrintPreviewDialog1.ShowDialog()
    End Sub
    Private Sub PrintPreview_PrintClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            PrintDialog1.Document = PrintDocument1
            PrintDialog1.AllowSomePages = True
            If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Each map row pairs a page number pgno with a row index rno. For pages 3 to 4, an
                ' entry with pgno 2 and rno 32 starts printing at row 32 labelled page 3, and an
                ' entry with pgno 4 and rno 64 gives lastRow 63.
                out1 = Orpt1.CollRptArr
                If PrintDialog1.PrinterSettings.PrintRange = Drawing.Printing.PrintRange.SomePages Then
                For i As Integer = 0 To out1.Rows.Count - 1
                    If out1(i)("pgno") = PrintDialog1.PrinterSettings.FromPage - 1 Then
                        rowCount = out1(i)("rno")
                        pageCount = PrintDialog1.PrinterSettings.FromPage
                    ElseIf out1(i)("pgno") = PrintDialog1.PrinterSettings.ToPage Then
                        lastRow = out1(i)("rno") - 1
                    End If
                Next
                End If
                ' A range that produced an empty or reversed span falls back to printing through
                ' the end of the table.
                If lastRow <= rowCount Then
                    lastRow = out.Rows.Count - 1
                End If
                If PrintDialog1.PrinterSettings.ToPage = 0 OrElse PrintDialog1.PrinterSettings.PrintRange <> Drawing.Printing.PrintRange.SomePages Then
                    lastRow = out.Rows.Count - 1

                End If
                noprint = True
                ' Clearing bankid makes the first printed row open with its bank heading.
                bankid = 0
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
                noprint = False
                out1.Dispose()
            End If


        Catch ex As Exception
            noprint = False
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub PrintDetails(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim font = "AnjaliOldlipi"

        '-- Use a graphics object for drawing
        Using g As Graphics = e.Graphics
            ' Page number at the top of each page, taken from pageCount.
            prnt.WriteString(g, 350, 10, 150, 30, font, 10, "r", "left", pageCount, "black")
            '----------------Heading---------------------------------------------------/
            prnt.Heading(g, 40, 40, 750, 30, 15, "Blue", Address())
            prnt.WriteString(g, 50, 80, 700, 30, font, 15, "r", "center", "ഫിക്സഡ് ഡെപ്പോസിറ്റ് രജിസ്റ്റർ ", "black")
            Dim ypos As Integer = 100
            Dim xpos As Integer = 50

            ' Line budget restarts on each page, and rows begin at y 120.
            linecount = 1
            ypos += 20
            For i = rowCount To lastRow
                ' A bank change costs two lines for the heading and draws a boxed column header.
                ' Rows that continue the same bank on a new page draw no heading.
                If out(i)("bank_id") <> bankid Then
                    prnt.Drline(g, xpos, ypos, 780, ypos)
                    ypos += 20
                    prnt.WriteString(g, xpos, ypos, 700, 30, font, 15, "r", "center", out(i)("ent_name"), "black")
                    linecount += 2
                    ypos += 30
                    prnt.Drline(g, xpos, ypos, 780, ypos)
                    prnt.Drline(g, xpos, ypos, xpos, ypos + 50)
                    prnt.Drline(g, xpos + 150, ypos, xpos + 150, ypos + 50)
                    prnt.Drline(g, xpos + 150, ypos, xpos + 150, ypos + 50)
                    prnt.Drline(g, xpos + 350, ypos, xpos + 350, ypos + 50)
                    prnt.Drline(g, xpos + 500, ypos, xpos + 500, ypos + 50)
                    prnt.Drline(g, xpos + 600, ypos, xpos + 600, ypos + 50)
                    prnt.Drline(g, 780, ypos, 780, ypos + 50)

                    ypos += 10
                    prnt.WriteString(g, xpos, ypos, 150, 30, font, 15, "r", "left", "Date", "black")
                    prnt.WriteString(g, xpos + 150, ypos, 200, 30, font, 15, "r", "left", "Account No.", "black")
                    prnt.WriteString(g, xpos + 350, ypos, 150, 30, font, 15, "r", "left", "Amount", "black")
                    prnt.WriteString(g, xpos + 500, ypos, 100, 30, font, 15, "r", "left", "Interest", "black")
                    prnt.WriteString(g, xpos + 600, ypos, 100, 30, font, 15, "r", "left", "Maturity", "black")
                    ypos += 30
                    prnt.Drline(g, xpos, ypos, 780, ypos)
                    ypos += 10
                Else
                    If page = 1 Then
                        prnt.Drline(g, xpos, ypos, 780, ypos)
                    End If

                End If
                '-----------vertical lines--------------------------------------/
                prnt.Drline(g, xpos, ypos, xpos, ypos + 60)
                prnt.Drline(g, xpos + 150, ypos, xpos + 150, ypos + 60)
                prnt.Drline(g, xpos + 350, ypos, xpos + 350, ypos + 60)
                prnt.Drline(g, xpos + 500, ypos, xpos + 500, ypos + 60)
                prnt.Drline(g, xpos + 600, ypos, xpos + 600, ypos + 60)

                prnt.Drline(g, 780, ypos, 780, ypos + 60)

                ypos += 20
                prnt.WriteString(g, xpos, ypos, 150, 30, font, 15, "r", "left", Format(out(i)("t_date"), "dd-MM-yyyy"), "black")
                prnt.WriteString(g, xpos + 150, ypos, 200, 30, font, 15, "r", "left", out(i)("ac_no"), "black")
                prnt.WriteString(g, xpos + 350, ypos, 150, 30, font, 15, "r", "right", out(i)("amt"), "black")
                ' A null interest cell is left blank.
                If Not (IsDBNull(out(i)("interest"))) Then
                    prnt.WriteString(g, xpos + 500, ypos, 100, 30, font, 15, "r", "center", out(i)("interest"), "black")
                End If
                prnt.WriteString(g, xpos + 600, ypos, 150, 30, font, 15, "r", "left", Format(out(i)("maturity"), "dd-MM-yyyy"), "black")
                ' The amount is summed before the page-break check, so the row that ends a page is
                ' still counted.
                tot += out(i)("amt")
                bankid = out(i)("bank_id")

                ypos += 40

                ' Once more than 15 lines are used, the page is closed and rowCount moves past
                ' this row, so the next PrintPage call resumes there. A page that opens with a
                ' bank heading fits 14 rows, and a continuation page fits 16.
                If linecount > 15 Then
                    prnt.Drline(g, xpos, ypos, 780, ypos)
                    e.HasMorePages = True
                    linecount = 0
                    rowCount += 1
                    pageCount += 1
                    Return
                End If

                rowCount += 1
                linecount += 1
            Next
            ' Total row after the last row; rowCount, pageCount and tot are cleared afterwards,
            ' but bankid is cleared only by PrintRprt and PrintPreview_PrintClick.
            prnt.Drline(g, xpos, ypos, 780, ypos)
            ypos += 10
            prnt.WriteString(g, xpos + 150, ypos, 200, 30, font, 15, "b", "left", "TOTAL", "black")
            prnt.WriteString(g, xpos + 350, ypos, 150, 30, font, 15, "b", "right", FormatNumber(tot, 2), "black")
            prnt.Drline(g, xpos, ypos - 10, xpos, ypos + 50)
            prnt.Drline(g, xpos + 350, ypos - 10, xpos + 350, ypos + 50)
            prnt.Drline(g, xpos + 500, ypos - 10, xpos + 500, ypos + 50)
            prnt.Drline(g, 780, ypos - 10, 780, ypos + 50)
            ypos += 50
            prnt.Drline(g, xpos, ypos, 780, ypos)
            e.HasMorePages = False
            rowCount = 0
            pageCount = 1
            tot = 0.0
        End Using
    End Sub
    ''' <summary>
    ''' Every page request is handled by PrintDetails, which sets HasMorePages.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        PrintDetails(e)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call PrintRprt()
    End Sub
End Class
