''' <summary>
''' Builds a stock register for the dates in dt1 and dt2. fillgrid lists every item's opening stock,
''' receipts, issues and closing balance, and a row's SHOW cell opens a printable ledger for that
''' one item. print loads the item's opening stock and transactions into the form fields stock,
''' openingStock, out and lastRow before it shows the preview. PrintDocument1_PrintPage then draws
''' the ledger with a running balance across pages, using rowCount as the resume index between page
''' events. The printout reads the item name from the grid's current row, so that selection must
''' stay unchanged while printing.
''' </summary>
Public Class Stock_reg
    Dim rpt = ""
    Dim prn As New System.Drawing.Printing.PrintDocument
    Dim prnt As New printClass
    Dim out As New DataTable
    Dim stock As Double
    Dim openingStock As Double
    Dim rowCount = 0, lastRow = 0
    Private Sub Stock_reg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mono's preview dialog has a ToolBar, not a ToolStrip, in that place.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
        Dim tbtnPrint As New ToolStripButton
        tbtnPrint.Image = DirectCast(DirectCast(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0), Image)
        tbtnPrint.ToolTipText = "Print"
        tbtnPrint.DisplayStyle = ToolStripItemDisplayStyle.Image
        AddHandler tbtnPrint.Click, AddressOf PrintPreview_PrintClick
        DirectCast(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
        DirectCast(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, tbtnPrint)
        Else
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If
        ' Both pickers show day-month-year, the same format the printed heading and rows use.
        dt1.Format = DateTimePickerFormat.Custom
        dt2.Format = DateTimePickerFormat.Custom
        dt1.CustomFormat = "dd-MM-yyyy"
        dt2.CustomFormat = "dd-MM-yyyy"
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        fillgrid()
    End Sub
    Private Sub fillgrid()
        Dim obj As New class_trans
        Dim dt As DataTable
        ' Each returned row carries one item's totals for the range, and this method only reads
        ' them.
        dt = obj.GetConsolidatedStockTrans(dt1.Value, dt2.Value)
        ' Clearing first keeps rows from an earlier search from mixing with the new ones.
        mat_grid.Rows.Clear()
        For i = 0 To dt.Rows.Count - 1
            Dim rw As Integer = mat_grid.Rows.Add()
            mat_grid.Rows(rw).Cells("sl").Value = i + 1
            mat_grid.Rows(rw).Cells("mat_id").Value = dt(i).Item("item_id")
            mat_grid.Rows(rw).Cells("mat_name").Value = dt(i).Item("item_name")
            mat_grid.Rows(rw).Cells("ob").Value = dt(i).Item("stock")
            mat_grid.Rows(rw).Cells("receipt").Value = dt(i).Item("stock_in")
            mat_grid.Rows(rw).Cells("issue").Value = dt(i).Item("stock_out")
            ' The closing balance is worked out here rather than read from the result. For
            ' example, an opening stock of 10 with 5 received and 3 issued gives 10 + 5 - 3 = 12.
            mat_grid.Rows(rw).Cells("balance").Value = dt(i).Item("stock") + dt(i).Item("stock_in") - dt(i).Item("stock_out")
            mat_grid.Rows(rw).Cells("shows").Value = "SHOW"
        Next
    End Sub

    Private Sub dt1_ValueChanged(sender As Object, e As EventArgs) Handles dt1.ValueChanged
        ' Changing either date clears the grid, so it never shows totals for a range other than
        ' the one selected.
        mat_grid.Rows.Clear()
    End Sub

    Private Sub dt2_ValueChanged(sender As Object, e As EventArgs) Handles dt2.ValueChanged
        mat_grid.Rows.Clear()
    End Sub

    Private Sub mat_grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles mat_grid.CellClick
        ' Only a click on the cell holding the SHOW text opens a ledger, and header clicks (row
        ' index -1) are ignored.
        If e.RowIndex >= 0 AndAlso mat_grid.CurrentCell.Value.ToString = "SHOW" Then
            print(mat_grid.CurrentRow.Cells("mat_id").Value)
        End If
    End Sub
    ''' <summary>
    ''' Loads the shared fields that PrintPage reads, then opens the preview, which runs PrintPage
    ''' for each page.
    ''' </summary>
    Private Sub print(ByVal mat_id As Integer)

        Dim obj As New class_trans
        ' This is the balance carried into dt1 for this item. It is kept in openingStock because
        ' stock is changed as rows are drawn.
        stock = obj.GetOpeingStock(dt1.Value, mat_id)
        openingStock = stock
        out = obj.GetStockTrans(mat_id, dt1.Value, dt2.Value)
        ' With no transactions lastRow is -1, so the row loop in PrintPage does not run and only
        ' the opening balance is printed.
        lastRow = out.Rows.Count - 1
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        prn = PrintDocument1
        prn.DefaultPageSettings.Margins.Top = 0
        prn.DefaultPageSettings.Landscape = False
        ' The preview renders every page, and the rowCount reset at the end of PrintPage lets a
        ' later print start again from the first row.
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Wired to the replacement preview button in the Load handler. It asks for a printer and then
    ''' prints the whole document again through PrintPage.
    ''' </summary>
    Private Sub PrintPreview_PrintClick(sender As Object, e As EventArgs)
        Try

            Dim objCT As New Brivaria.class_trans
            PrintDialog1.Document = PrintDocument1
            PrintDialog1.AllowSomePages = False
            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                PrintDocument1.Print()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub mat_grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles mat_grid.CellContentClick

    End Sub

    ''' <summary>
    ''' Draws one page. The columns run date 20–120, description 120–470, receipt 470–570, issue
    ''' 570–670 and balance 670–780, all in absolute page units.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim font = "AnjaliOldlipi"
        Dim marginTop, marginLeft, pageRows As Integer
        Using gr As Graphics = e.Graphics
            prnt.Heading(gr, 40, 20, 700, 30, 15, "Blue", Address())
            marginTop = 40
            marginLeft = 20
            pageRows = 0
            marginTop = marginTop + 30
            ' The heading shows the selected date range, and the next line shows the name of the
            ' item in the grid's current row.
            prnt.WriteString(gr, marginLeft, marginTop, 700, 30, font, 15, "r", "center", "സ്റ്റോക്ക് രജിസ്റ്റർ " + Format(dt1.Value, "dd-MM-yyyy") + " TO " + Format(dt2.Value, "dd-MM-yyyy"), "black")
            marginTop = marginTop + 20
            prnt.WriteString(gr, marginLeft, marginTop, 700, 30, font, 15, "r", "center", mat_grid.CurrentRow.Cells("mat_name").Value, "black")
            marginTop = marginTop + 30
            prnt.Drline(gr, marginLeft, marginTop, 780, marginTop)

            ' These lines and the ones below draw the column header box, with vertical rules at
            ' the column borders and a horizontal rule under it.
            prnt.Drline(gr, marginLeft, marginTop, marginLeft, marginTop + 40)
            prnt.Drline(gr, marginLeft + 100, marginTop, marginLeft + 100, marginTop + 40)
            marginTop = marginTop + 10
            prnt.WriteString(gr, marginLeft, marginTop, 100, 30, font, 10, "r", "center", "തിയ്യതി", "black")
            prnt.WriteString(gr, marginLeft + 50, marginTop, 300, 30, font, 10, "r", "center", "വിവരണം", "black")
            prnt.WriteString(gr, marginLeft + 450, marginTop, 100, 30, font, 10, "r", "center", "വരവ്", "black")
            prnt.WriteString(gr, marginLeft + 550, marginTop, 100, 30, font, 10, "r", "center", "ഉപയോഗം", "black")
            prnt.WriteString(gr, marginLeft + 650, marginTop, 100, 30, font, 10, "r", "center", "ബാക്കി", "black")
            prnt.Drline(gr, marginLeft + 450, marginTop - 10, marginLeft + 450, marginTop + 30)
            prnt.Drline(gr, marginLeft + 550, marginTop - 10, marginLeft + 550, marginTop + 30)
            prnt.Drline(gr, marginLeft + 650, marginTop - 10, marginLeft + 650, marginTop + 30)
            prnt.Drline(gr, 780, marginTop - 10, 780, marginTop + 30)
            marginTop = marginTop + 30
            prnt.Drline(gr, marginLeft, marginTop, 780, marginTop)
            marginTop = marginTop + 10

            ' These are the vertical rules for the opening-balance row.
            prnt.Drline(gr, marginLeft, marginTop - 10, marginLeft, marginTop + 40)
            prnt.Drline(gr, marginLeft + 100, marginTop - 10, marginLeft + 100, marginTop + 40)
            prnt.Drline(gr, marginLeft + 450, marginTop - 10, marginLeft + 450, marginTop + 30)
            prnt.Drline(gr, marginLeft + 550, marginTop - 10, marginLeft + 550, marginTop + 30)
            prnt.Drline(gr, marginLeft + 650, marginTop - 10, marginLeft + 650, marginTop + 30)
            prnt.Drline(gr, 780, marginTop - 10, 780, marginTop + 30)
            ' rowCount is 0 only on the first page, so the opening balance row appears once.
            ' Resetting stock here also restarts the running balance on each new print run.
            If rowCount = 0 Then
                stock = openingStock
                prnt.WriteString(gr, marginLeft, marginTop, 100, 30, font, 10, "r", "center", Format(dt1.Value, "dd-MM-yyyy"), "black")
                prnt.WriteString(gr, marginLeft + 100, marginTop, 300, 30, font, 10, "r", "left", "Opening balance", "black")
                prnt.WriteString(gr, marginLeft + 650, marginTop, 100, 30, font, 10, "r", "right", stock, "black")

            End If

            Dim desc As String
            desc = ""
            ' This loop resumes at rowCount, so later pages continue where the previous page
            ' stopped.
            For j = rowCount To lastRow
                prnt.Drline(gr, marginLeft, marginTop - 10, marginLeft, marginTop + 40)
                prnt.Drline(gr, marginLeft + 100, marginTop - 10, marginLeft + 100, marginTop + 40)
                prnt.Drline(gr, marginLeft + 450, marginTop - 10, marginLeft + 450, marginTop + 30)
                prnt.Drline(gr, marginLeft + 550, marginTop - 10, marginLeft + 550, marginTop + 30)
                prnt.Drline(gr, marginLeft + 650, marginTop - 10, marginLeft + 650, marginTop + 30)
                prnt.Drline(gr, 780, marginTop - 10, 780, marginTop + 30)

                ' The transaction type picks the description. Type 20 adds the party name and
                ' invoice number, type 2 adds the party name and receipt number, and type 9 is
                ' labelled Issue.
                If out.Rows(j).Item("t_type") = 20 Then

                    desc = "Purchases"
                    If Not IsDBNull(out.Rows(j).Item("ent_name")) Then
                        desc = desc + " - " + out.Rows(j).Item("ent_name")
                    End If
                    If Not IsDBNull(out.Rows(j).Item("invoice_no")) Then
                        desc = desc + " - Inv No. " + out.Rows(j).Item("invoice_no")
                    End If

                ElseIf out.Rows(j).Item("t_type") = 2 Then
                    desc = "Donation"
                    If Not IsDBNull(out.Rows(j).Item("ent_name")) Then
                        desc = desc + " - " + out.Rows(j).Item("ent_name")
                    End If
                    If Not IsDBNull(out.Rows(j).Item("r_type")) Then
                        ' The receipt reference is printed as r_type, a slash, then rpt_no.
                        desc = desc + " - Rpt No." + out.Rows(j).Item("r_type") + "/" + out.Rows(j).Item("rpt_no").ToString
                    End If

                ElseIf out.Rows(j).Item("t_type") = 9 Then
                    desc = "Issue"
                End If
                ' Each transaction row sits 40 units below the previous one.
                marginTop = marginTop + 40
                prnt.WriteString(gr, marginLeft, marginTop, 100, 30, font, 10, "r", "center", Format(out.Rows(j).Item("t_date"), "dd-MM-yyyy"), "black")
                prnt.WriteString(gr, marginLeft + 100, marginTop, 350, 30, font, 10, "r", "left", desc, "black")
                ' Only positive quantities are printed and applied to the running balance, so a
                ' zero leaves its column blank.
                If out.Rows(j).Item("stock_in") > 0 Then
                    prnt.WriteString(gr, marginLeft + 450, marginTop, 100, 30, font, 10, "r", "right", out.Rows(j).Item("stock_in"), "black")
                    stock = stock + out.Rows(j).Item("stock_in")
                End If
                If out.Rows(j).Item("stock_out") > 0 Then
                    prnt.WriteString(gr, marginLeft + 550, marginTop, 100, 30, font, 10, "r", "right", out.Rows(j).Item("stock_out"), "black")
                    stock = stock - out.Rows(j).Item("stock_out")
                End If


                ' The balance after this row carries on to the next row, and through the field to
                ' the next page.
                prnt.WriteString(gr, marginLeft + 650, marginTop, 100, 30, font, 10, "r", "right", stock, "black")
                pageRows += 1
                ' A page holds 19 transaction rows. After the 19th, when rows remain, the page's box
                ' is closed, the next index is saved and another page is requested.
                If pageRows > 18 AndAlso j < lastRow Then
                    ' For example, with 45 rows (lastRow 44), page one draws rows 0–18 and saves
                    ' 19. Page two draws rows 19–37 and saves 38. Page three draws rows 38–44 and
                    ' then resets rowCount.
                    e.HasMorePages = True
                    Me.rowCount = j + 1
                    prnt.Drline(gr, marginLeft, marginTop - 10, marginLeft, marginTop + 30)
                    prnt.Drline(gr, marginLeft + 100, marginTop - 10, marginLeft + 100, marginTop + 30)
                    prnt.Drline(gr, marginLeft + 450, marginTop - 10, marginLeft + 450, marginTop + 30)
                    prnt.Drline(gr, marginLeft + 550, marginTop - 10, marginLeft + 550, marginTop + 30)
                    prnt.Drline(gr, marginLeft + 650, marginTop - 10, marginLeft + 650, marginTop + 30)
                    prnt.Drline(gr, 780, marginTop - 10, 780, marginTop + 30)
                    prnt.Drline(gr, marginLeft, marginTop + 30, 780, marginTop + 30)
                    Exit Sub

                End If

            Next
            ' The reset lets the next preview or print start again with the first row and the
            ' opening balance.
            Me.rowCount = 0

            ' These lines close the table under the last row drawn.
            prnt.Drline(gr, marginLeft, marginTop - 10, marginLeft, marginTop + 30)
            prnt.Drline(gr, marginLeft + 100, marginTop - 10, marginLeft + 100, marginTop + 30)
            prnt.Drline(gr, marginLeft + 450, marginTop - 10, marginLeft + 450, marginTop + 30)
            prnt.Drline(gr, marginLeft + 550, marginTop - 10, marginLeft + 550, marginTop + 30)
            prnt.Drline(gr, marginLeft + 650, marginTop - 10, marginLeft + 650, marginTop + 30)
            prnt.Drline(gr, 780, marginTop - 10, 780, marginTop + 30)
            prnt.Drline(gr, marginLeft, marginTop + 30, 780, marginTop + 30)
        End Using
    End Sub
End Class
