' Prints account ledgers from a form. FillGrid lists the accounts. A Show click loads one
' account's transactions into the shared out table and opens the print preview. PrintPage then
' hands each page to one of three routines, chosen by rpt_type. Those routines walk out from
' rowCount to lastRow and carry running debit and credit totals in dtot and crtot across pages. At
' each page break they add a checkpoint row (page, next row, debit total, credit total) to the
' table from Orpt1.CollLdgrArr(), which PrintPreview_PrintClick reads to restart a chosen page
' range.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Drawing.Printing
Public Class Report_ledger

    ''' <summary>
    ''' Transactions being printed. Each Show click replaces it, and every page routine and the
    ''' page-range logic read it by row index.
    ''' </summary>
    Dim out As New DataTable
    ''' <summary>
    ''' Holds the subsidiary codes after FillGridSub, but PrintPreview_PrintClick reuses it for the
    ''' page checkpoint rows, so its contents depend on which ran last.
    ''' </summary>
    Dim out1 As New DataTable
    Dim prnt As New printClass
    Dim pageCount = 0
    ''' <summary>
    ''' pageCount is the number of the page being drawn. rowCount is the first row of out for the
    ''' next page, and lastRow is the last row to print. dtot and crtot are running debit and credit
    ''' totals that survive between PrintPage calls and are zeroed after a report's final page.
    ''' </summary>
    Dim lastRow = 0, rowCount = 0, page = 1, dtot = 0, crtot = 0
    Dim d As Date = #01/01/2000#
    Dim Orpt1 As New class_collection_reports
    ''' <summary>
    ''' rpt_type is set to "ledger" or "sub_ledger" by the two grid click handlers, and PrintPage
    ''' uses it to pick the page routine.
    ''' </summary>
    Dim noprint = False, rpt_type = ""
    ''' <summary>
    ''' Account code of the last ledger row shown, passed to ledgerdetailed for its opening-balance
    ''' test.
    ''' </summary>
    Dim a_code As Integer

    Private Sub Report_ledger_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Custom pickers with no format of their own show the short date under .NET and nothing under Mono.
        dtfrom.CustomFormat = "dd-MM-yyyy"
        dtto.CustomFormat = "dd-MM-yyyy"
        ' Replaces the preview dialog's own first toolbar button with one that calls
        ' PrintPreview_PrintClick, so printing from the preview goes through the page-range logic.
        ' When the second control is the toolbar, the first item is swapped in place, reusing the
        ' first image of its list. Otherwise printClass does the replacement.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            Dim btn As New ToolStripButton
            btn.Image = CType(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
            btn.ToolTipText = "Print"
            btn.DisplayStyle = ToolStripItemDisplayStyle.Image
            AddHandler btn.Click, AddressOf PrintPreview_PrintClick
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, btn)
        Else
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If

        PrintPreviewDialog1.Document = Me.PrintDocument1
        PrintDocument1.OriginAtMargins = False
        ' The From date defaults to whatever GetAccountingYearOpening returns for today.
        dtfrom.Value = GetAccountingYearOpening(Now())
    End Sub

    ''' <summary>
    ''' Lists accounts with entries on or before the To date; the date goes into the filter clause
    ''' as yyyy-MM-dd text. When nothing matches, the grid keeps its previous rows.
    ''' </summary>
    Private Sub FillGrid()
        Dim ora As New class_accounts
        Dim out As DataTable = ora.GetActiveAccountsForLedger(" and t_date <= '" & Format(dtto.Value, "yyyy-MM-dd") & "'")

        If out.Rows.Count = 0 Then
            MsgBox("No data")
            Exit Sub
        End If

        Dim mname As String = ""
        grid_ledger.Rows.Clear()

        For i As Integer = 0 To out.Rows.Count - 1

            Dim RowIndex As Integer = grid_ledger.Rows.Add()
            ' Shows the main name alone when there is none or it equals the account name; for main
            ' "A" and account "B" the cell reads "A - B".
            If Not IsDBNull(out(i)("main_name")) Then
                If out(i)("main_name") = out(i)("acc_name") Then
                    mname = out(i)("main_name")
                Else
                    mname = out(i)("main_name") & " - " & out(i)("acc_name")
                End If
            Else
                mname = out(i)("acc_name")
            End If

            grid_ledger.Rows(RowIndex).Cells("acc_code").Value = out(i)("a_code")
            grid_ledger.Rows(RowIndex).Cells("acc_name").Value = mname
            grid_ledger.Rows(RowIndex).Cells("btn_show").Value = "Show"
            ' The click handler tests for the text "Subsidiary", so an empty cell means the row
            ' offers no subsidiary list.
            If IsDBNull(out(i)("has_subcode")) Then
                grid_ledger.Rows(RowIndex).Cells("btn_sub").Value = ""
            Else
                grid_ledger.Rows(RowIndex).Cells("btn_sub").Value = "Subsidiary"
            End If
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FillGrid()
    End Sub

    Private Sub grid_ledger_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_ledger.CellClick

    End Sub

    Private Sub grid_ledger_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_ledger.CellContentClick
        rpt_type = "ledger"
        grid_sub.Rows.Clear()
        ' rpt_type is already "ledger" and grid_sub is already cleared even when the click was on
        ' a non-button cell and the handler exits here.
        If grid_ledger.CurrentCell.Value <> "Show" AndAlso grid_ledger.CurrentCell.Value <> "Subsidiary" Then Exit Sub

        Dim ora As New class_report

        ' The subsidiary list is refilled whenever the row has subcodes, whichever of its two
        ' buttons was clicked.
        If grid_ledger.CurrentRow.Cells("btn_sub").Value = "Subsidiary" Then
            FillGridSub()
        End If

        If grid_ledger.CurrentCell.Value = "Show" Then
            ' Account 511001 uses the consolidated query; PrintPage sends the same code to
            ' LedgerNonDetaild for layout.
            If grid_ledger.CurrentRow.Cells("acc_code").Value = 511001 Then
                out = ora.ConsolidatedTransForLedger(dtfrom.Value, dtto.Value, grid_ledger.CurrentRow.Cells("acc_code").Value, "")
            Else
                out = ora.GetTransactionForLedger(dtfrom.Value, dtto.Value, grid_ledger.CurrentRow.Cells("acc_code").Value, "", "")
            End If

            If out.Rows.Count = 0 Then
                MsgBox("No data...")
                Exit Sub
            End If

            ' Starts from the full range and empties the checkpoint table, so the preview
            ' rendering that follows fills it again page by page for PrintPreview_PrintClick.
            lastRow = out.Rows.Count - 1
            Orpt1.CollLdgrArr().Rows.Clear()
            Dim pgs As New PrintDocument
            Dim pgsize As New PaperSize
            Dim acode = grid_ledger.CurrentRow.Cells("acc_code").Value
            a_code = grid_ledger.CurrentRow.Cells("acc_code").Value

            PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
            PrintPreviewDialog1.Document = PrintDocument1
            With PrintDocument1
                .DefaultPageSettings.Margins.Top = 0
                .DefaultPageSettings.Landscape = False
            End With
            ' Showing the preview renders all pages through PrintDocument1_PrintPage before the
            ' user can choose to print.
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Lists the clicked account's subcodes with a Show button each; grid_sub_CellContentClick
    ''' reads the ac and sub_acc cells from these rows. No subcodes leaves grid_sub empty.
    ''' </summary>
    Private Sub FillGridSub()
        grid_sub.Rows.Clear()
        Dim ora1 As New class_accounts
        out1 = ora1.GetActiveSubCodes(" and a_code=" & grid_ledger.CurrentRow.Cells("acc_code").Value)

        If out1.Rows.Count <= 0 Then
            Exit Sub
        End If

        For i As Integer = 0 To out1.Rows.Count - 1
            Dim RowIndex As Integer = grid_sub.Rows.Add()
            grid_sub.Rows(RowIndex).Cells("btn_sub_show").Value = "Show"
            grid_sub.Rows(RowIndex).Cells("ac").Value = out1(i)("a_code")
            grid_sub.Rows(RowIndex).Cells("sub_acc").Value = out1(i)("sub_code")
            grid_sub.Rows(RowIndex).Cells("sub_name").Value = out1(i)("ent_name")
        Next
    End Sub

    ''' <summary>
    ''' Prints with an optional page range. Each checkpoint row records the page that just ended,
    ''' the first row of the next page and the totals so far. Restarting at FromPage therefore means
    ''' loading the checkpoint of page FromPage - 1, and stopping at ToPage means ending one row
    ''' before the checkpoint of page ToPage.
    ''' </summary>
    Private Sub PrintPreview_PrintClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            PrintDialog1.Document = Me.PrintDocument1
            PrintDialog1.AllowSomePages = True
            If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                lastRow = out.Rows.Count - 1
                out1 = Orpt1.CollLdgrArr()
                For i = 0 To out1.Rows.Count - 1
                    ' For all pages or a selection, the range stays at every row and at whatever
                    ' rowCount and totals the last rendering left.
                    If PrintDialog1.PrinterSettings.PrintRange <> PrintRange.SomePages Then Exit For
                    ' With 25 rows per page, pages 1 and 2 end with rno 25 and 50. For pages 2 to
                    ' 2, the pgno 1 row gives rowCount 25 and pageCount 1, and the pgno 2 row
                    ' gives lastRow 49, so rows 25 through 49 print as page 2.
                    If out1(i)("pgno") = PrintDialog1.PrinterSettings.FromPage - 1 Then
                        rowCount = out1(i)("rno")
                        dtot = out1(i)("dtot")
                        crtot = out1(i)("crtot")
                        pageCount = PrintDialog1.PrinterSettings.FromPage - 1
                    ElseIf out1(i)("pgno") = PrintDialog1.PrinterSettings.ToPage Then
                        lastRow = out1(i)("rno") - 1
                    End If
                Next

                ' A ToPage that is the last page has no checkpoint of its own. If the computed end
                ' is not past the start, printing runs to the final row instead.
                If lastRow <= rowCount Then
                    lastRow = out.Rows.Count - 1
                End If

                If PrintDialog1.PrinterSettings.ToPage = 0 Then
                    lastRow = out.Rows.Count - 1
                End If

                ' noprint stays true only while Print() runs.
                noprint = True
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
                noprint = False
            End If
        Catch ex As Exception
            ' Zeroes the carried state so the next rendering begins again at page 1, row 0.
            noprint = False
            dtot = 0 : crtot = 0 : rowCount = 0 : pageCount = 0
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once per page. Which routine draws it depends on rpt_type and on the cells current in
    ''' the two grids at that moment. If no branch matches, nothing is drawn.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If rpt_type = "ledger" Then
            If grid_ledger.CurrentRow.Cells("acc_code").Value = "511001" Then
                LedgerNonDetaild(e)
            ElseIf grid_ledger.CurrentCell.Value = "Show" Then
                ledgerdetailed(e, a_code)
            End If
        ElseIf rpt_type = "sub_ledger" Then
            If grid_sub.CurrentCell.Value = "Show" Then
                LedgerSubsidiary(e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compact ledger for the consolidated account: one 30-unit row per transaction, a page break
    ''' after 25 rows, and totals only when the range reaches the last row of out.
    ''' </summary>
    Private Sub LedgerNonDetaild(ByVal e As Object)
        Dim FName As String = "AnjaliOldlipi"
        Dim YAxis As Integer = 0
        Dim XAxis As Integer = 20
        Dim pline As Integer = 1
        Dim i As Object
        pageCount += 1

        Using g As Graphics = e.Graphics
            ' Page number at the top, taken from pageCount after this call increments it.
            prnt.WriteString(g, 350, 20, 150, 30, FName, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 50, 700, 30, 15, "Black", "")
            prnt.WriteString(g, 50, 90, 700, 30, FName, 15, "r", "center", "LEDGER ", "black")
            prnt.WriteString(g, 50, 120, 700, 30, FName, 15, "r", "center", "From  " & Format(dtfrom.Value, "dd-MM-yyyy") & " to " & Format(dtto.Value, "dd-MM-yyyy"), "black")
            prnt.WriteString(g, 50, 150, 700, 30, FName, 15, "r", "center", grid_ledger.CurrentRow.Cells("acc_code").Value + " - " + grid_ledger.CurrentRow.Cells("acc_name").Value, "black")
            ' Title block takes 180 units, the column header 40, and rows start 10 below that.
            YAxis += 180
            verticalCellLines(g, YAxis, 40)
            prnt.Drline(g, XAxis, YAxis, 780, YAxis)
            YAxis = YAxis + 10
            prnt.WriteString(g, XAxis, YAxis, 100, 30, FName, 10, "r", "center", "Date", "black")
            prnt.WriteString(g, (XAxis + 100), YAxis, 400, 30, FName, 10, "r", "center", "Particulars", "black")
            prnt.WriteString(g, (XAxis + 480), YAxis, 70, 30, FName, 10, "r", "center", "Rpt/Vr", "black")
            prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 10, "r", "center", "Debit", "black")
            prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 10, "r", "center", "Credit", "black")

            YAxis = YAxis + 30
            prnt.Drline(g, XAxis, YAxis, 780, YAxis)
            verticalCellLines(g, YAxis, 40)
            YAxis = YAxis + 10
            For i = rowCount To lastRow
                verticalCellLines(g, YAxis, 30)
                prnt.WriteString(g, XAxis, YAxis, 100, 30, FName, 11, "r", "center", out.Rows.Item(i)("t_date"), "black")
                Dim paymod As String = ""
                Dim pay As Object = out.Rows.Item(i)("pay_mode")
                ' Payment mode codes become a word appended to the description; a code outside
                ' this list adds nothing.
                If pay = 1 Then
                    paymod = "Cash"
                ElseIf pay = 2 Then
                    paymod = "Bank"
                ElseIf pay = 3 Then
                    paymod = "Card"
                ElseIf pay = 4 Then
                    paymod = "Cheque"
                ElseIf pay = 5 Then
                    paymod = "Online"
                ElseIf pay = 6 Then
                    paymod = "UPI"
                ElseIf pay = 7 Then
                    paymod = "Credit"
                ElseIf pay = 11 Then
                    paymod = "Goods"
                End If

                prnt.WriteString(g, (XAxis + 100), YAxis, 380, 30, FName, 11, "r", "left", out.Rows.Item(i)("description") + paymod, "black")

                ' A debit flag of 1 puts the amount in the Debit column and dtot; any other value
                ' puts it in Credit and crtot.
                If out.Rows.Item(i)("debit") = 1 Then
                    prnt.WriteString(g, (XAxis + 500), YAxis, 150, 30, FName, 11, "r", "right", out.Rows.Item(i)("amount"), "black")
                    dtot = dtot + out.Rows.Item(i)("amount")
                Else
                    prnt.WriteString(g, (XAxis + 600), YAxis, 150, 30, FName, 11, "r", "right", out.Rows.Item(i)("amount"), "black")
                    crtot = crtot + out.Rows.Item(i)("amount")
                End If

                YAxis = YAxis + 30
                ' pline starts at 1 and is tested before it is incremented, so the 25th row on a
                ' page triggers the break. rowCount then points at the next row and the checkpoint
                ' keeps the totals for a later range print.
                If i < lastRow AndAlso pline = 25 Then
                    e.HasMorePages = True
                    rowCount = i + 1
                    Orpt1.CollLdgrArr().Rows.Add(pageCount, rowCount, dtot, crtot)
                    prnt.Drline(g, XAxis, YAxis, 780, YAxis)
                    Return
                End If
                pline += 1
            Next
            ' Shows only one figure: the debit total when positive, otherwise the credit total.
            If lastRow = out.Rows.Count - 1 Then
                prnt.Drline(g, XAxis, YAxis, 780, YAxis)
                YAxis = YAxis + 10
                prnt.WriteString(g, XAxis, YAxis, 400, 30, FName, 11, "r", "center", "total", "black")
                If dtot > 0 Then
                    prnt.WriteString(g, (XAxis + 500), YAxis, 150, 30, FName, 11, "r", "right", FormatNumber(dtot, 2), "black")
                Else
                    prnt.WriteString(g, (XAxis + 600), YAxis, 150, 30, FName, 11, "r", "right", FormatNumber(crtot, 2), "black")
                End If
            End If

            YAxis = YAxis + 30
            prnt.Drline(g, XAxis, YAxis, 780, YAxis)

            ' Clears the carried state so a later preview or print starts again at row 0.
            dtot = 0 : crtot = 0 : rowCount = 0 : pageCount = 0
            e.HasMorePages = False
        End Using
    End Sub

    ''' <summary>
    ''' Detailed ledger. It adds an opening balance on page 1, wraps long particulars over several
    ''' lines, and closes with a balance carried down or a plain total. The page breaks once 20 line
    ''' slots are used.
    ''' </summary>
    Private Sub ledgerdetailed(ByVal e As Object, ByVal a_code As Object)
        Dim FName As String = "AnjaliOldlipi"
        Dim YAxis As Integer = 0
        Dim XAxis As Integer = 20
        Dim pline As Integer = 1
        Dim vchno As String = ""
        Dim i As Object
        pageCount += 1

        Using g As Graphics = e.Graphics
            prnt.WriteString(g, 350, 20, 150, 30, FName, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 50, 700, 30, 15, "Black", "")
            prnt.WriteString(g, 50, 90, 700, 30, FName, 15, "r", "center", "LEDGER ", "black")
            prnt.WriteString(g, 50, 120, 700, 30, FName, 15, "r", "center", "From  " & Format(dtfrom.Value, "dd-MM-yyyy") & " to " & Format(dtto.Value, "dd-MM-yyyy"), "black")
            prnt.WriteString(g, 50, 150, 700, 30, FName, 15, "r", "center", grid_ledger.CurrentRow.Cells("acc_code").Value + " - " + grid_ledger.CurrentRow.Cells("acc_name").Value, "black")
            YAxis += 180
            verticalCellLines(g, YAxis, 50)
            prnt.Drline(g, XAxis, YAxis, 780, YAxis)
            YAxis = YAxis + 10
            prnt.WriteString(g, XAxis, YAxis, 100, 30, FName, 10, "r", "center", "Date", "black")
            prnt.WriteString(g, (XAxis + 100), YAxis, 380, 30, FName, 10, "r", "center", "Particulars", "black")
            prnt.WriteString(g, (XAxis + 480), YAxis, 70, 30, FName, 10, "r", "center", "Rpt/Vr", "black")
            prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 10, "r", "center", "Debit", "black")
            prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 10, "r", "center", "Credit", "black")

            YAxis = YAxis + 30
            prnt.Drline(g, XAxis, YAxis, 780, YAxis)
            verticalCellLines(g, YAxis - 10, 30)

            Dim headCode As Long = CLng(Mid(out.Rows.Item(0)("a_code"), 1, 3))
            Dim ora As class_trans
            Dim outrt As Double
            ' The opening balance is drawn only on page 1. A range print that starts later
            ' restores dtot from a checkpoint, which already includes it. The test reads the first
            ' two digits of the code, e.g. 310005 gives 31, below 51.
            If pageCount = 1 Then
                If CDbl(Mid(a_code, 1, 2)) < 51 Then   'balance at the begining
                    ora = New class_trans
                    outrt = ora.GetAccBalance(a_code, "0", Format(dtfrom.Value, "yyyy-MM-dd"), "ob")
                    prnt.WriteString(g, (XAxis), YAxis + 10, 400, 30, FName, 11, "r", "center", "Opening balance", "black")
                    prnt.WriteString(g, (XAxis + 550), YAxis + 10, 100, 30, FName, 11, "r", "right", outrt, "black")
                    ' The balance is always shown in the Debit column and added to dtot as
                    ' returned, so a negative value lowers the debit total.
                    dtot += outrt
                    YAxis = YAxis + 30
                End If
            End If

            YAxis = YAxis + 10

            For i = rowCount To lastRow
                vchno = ""
                ' The Rpt/Vr column uses the voucher number, falling back to the receipt number,
                ' then to blank.
                If Not IsDBNull(out.Rows.Item(i)("voucher_no")) Then
                    vchno = out.Rows.Item(i)("voucher_no")
                ElseIf Not IsDBNull(out.Rows.Item(i)("rpt_no")) Then
                    vchno = out.Rows.Item(i)("rpt_no")
                Else
                    vchno = ""
                End If
                Dim partyn As String = ""

                ' The party name comes from the entity name, then payee, then payee_name.
                If IsDBNull(out.Rows.Item(i)("ent_name")) Then
                    If Not IsDBNull(out.Rows.Item(i)("payee")) Then
                        partyn = out.Rows.Item(i)("payee")
                    ElseIf Not IsDBNull(out.Rows.Item(i)("payee_name")) Then
                        partyn = out.Rows.Item(i)("payee_name")
                    Else
                        partyn = ""
                    End If
                Else
                    partyn = out.Rows.Item(i)("ent_name")
                End If
                Dim l As String = ""
                ' The count of 20-unit text lines equals length \ 50 + 1. The 0.51 keeps the value
                ' off an exact .5, so 49 characters give 1, 50 give 2 and 120 give 3. The length
                ' is measured on description plus ent_name.
                Dim fct As Double = Math.Round(Len(out.Rows.Item(i)("description") + "  " + l + out.Rows.Item(i)("ent_name")) / 50 + 0.51)

                verticalCellLines(g, YAxis - 20, (40 * fct) - 1)

                prnt.WriteString(g, XAxis, YAxis, 100, 30, FName, 11, "r", "center", out.Rows.Item(i)("t_date"), "black")

                If out.Rows.Item(i)("debit") = 1 Then
                    prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 11, "r", "right", out.Rows.Item(i)("amount"), "black")
                    dtot = dtot + out.Rows.Item(i)("amount")
                Else
                    prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 11, "r", "right", out.Rows.Item(i)("amount"), "black")
                    crtot = crtot + out.Rows.Item(i)("amount")
                End If

                prnt.WriteString(g, (XAxis + 480), YAxis, 70, 30, FName, 11, "r", "center", vchno, "black")


                ' Over 40 characters the text box grows to 20 units per line. For fct 3, YAxis
                ' moves 60 here plus 20 below, and pline gains 2 here plus 1 at the loop end,
                ' using three slots.
                If Len(out.Rows.Item(i)("description") + "  " + l + out.Rows.Item(i)("ent_name")) > 40 Then
                    Dim pn As Double = 20 * fct

                    prnt.WriteString(g, (XAxis + 100), YAxis, 380, CInt(pn), FName, 11, "r", "left", partyn + " - " + out.Rows.Item(i)("description") + "  " + l, "black")
                    YAxis = YAxis + (20 * fct)

                    pline = pline + fct - 1
                Else
                    prnt.WriteString(g, (XAxis + 100), YAxis, 380, 30, FName, 11, "r", "left", partyn + " - " + out.Rows.Item(i)("description") + "  " + l, "black")
                    YAxis = YAxis + 20
                End If

                YAxis = YAxis + 20

                ' The closing block is tied to the true last row of out, not to lastRow, so a
                ' range that stops earlier prints no totals.
                If i = out.Rows.Count - 1 Then
                    pline = pline + 2
                    verticalCellLines(g, YAxis - 40, 60)
                    ' Codes below 500000 (judged from the first row) get a balance carried down on
                    ' the lighter side. For debits 1500 and credits 1000, 500.00 goes under
                    ' Credit, and then both columns show 1,500.00.
                    If CLng(out.Rows.Item(0)("a_code")) < 500000 Then
                        prnt.WriteString(g, XAxis, YAxis, 400, 30, FName, 11, "r", "center", "Balance c/d", "black")
                        If dtot > crtot Then
                            prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 11, "r", "right", FormatNumber(dtot - crtot, 2), "black")
                        ElseIf dtot < crtot Then
                            prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 11, "r", "right", FormatNumber(crtot - dtot, 2), "black")
                        End If
                        YAxis = YAxis + 40
                        prnt.Drline(g, XAxis, YAxis, 780, YAxis)

                        YAxis = YAxis + 20
                        If dtot > crtot Then
                            prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 11, "r", "right", FormatNumber(dtot, 2), "black")
                            prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 11, "r", "right", FormatNumber(dtot, 2), "black")
                        Else
                            prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 11, "r", "right", FormatNumber(crtot, 2), "black")
                            prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 11, "r", "center", FormatNumber(crtot, 2), "black")
                        End If
                    Else
                        ' For other codes there is a single total: the debit total if positive,
                        ' otherwise the credit total.
                        prnt.Drline(g, XAxis, YAxis, 780, YAxis)
                        YAxis = YAxis + 10
                        prnt.WriteString(g, XAxis, YAxis, 400, 30, FName, 11, "r", "right", "total", "black")
                        If dtot > 0 Then
                            prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 11, "r", "right", FormatNumber(dtot, 2), "black")
                        Else
                            prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 11, "r", "right", FormatNumber(crtot, 2), "black")
                        End If
                    End If
                End If

                ' Breaks once pline passes 19 with rows still left. The checkpoint stores the next
                ' row and the running totals.
                If i < lastRow AndAlso pline > 19 Then
                    verticalCellLines(g, YAxis - 40, 40)
                    prnt.Drline(g, XAxis, YAxis, 780, YAxis)
                    e.HasMorePages = True
                    rowCount = i + 1
                    Orpt1.CollLdgrArr.Rows.Add(pageCount, rowCount, dtot, crtot)
                    Return
                End If
                pline += 1
            Next
            verticalCellLines(g, YAxis - 40, 80)

            YAxis = YAxis + 40

            prnt.Drline(g, XAxis, YAxis, 780, YAxis)

            ' Clears the carried state, including pline, for the next rendering.
            dtot = 0 : crtot = 0 : rowCount = 0 : pageCount = 0 : pline = 0
            e.HasMorePages = False
        End Using
    End Sub

    ''' <summary>
    ''' Draws the six column borders from y down to y + h at the fixed x positions the page routines
    ''' use for Date, Particulars, Rpt/Vr, Debit and Credit.
    ''' </summary>
    Private Sub verticalCellLines(ByVal oGraphics As Graphics, ByVal y As Long, ByVal h As Short)
        Dim prnt1 As New printClass
        prnt.Drline(oGraphics, 20, y, 20, y + h)
        prnt.Drline(oGraphics, 120, y, 120, y + h)
        prnt.Drline(oGraphics, 500, y, 500, y + h)
        prnt.Drline(oGraphics, 570, y, 570, y + h)
        prnt.Drline(oGraphics, 680, y, 680, y + h)
        prnt.Drline(oGraphics, 780, y, 780, y + h)
    End Sub

    Private Sub grid_sub_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_sub.CellClick

    End Sub

    Private Sub grid_sub_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_sub.CellContentClick
        Dim ora As New class_accounts
        ' Set before the Show test, so a click on any other cell of grid_sub still switches
        ' PrintPage to the subsidiary routine.
        rpt_type = "sub_ledger"
        If grid_sub.CurrentCell.Value = "Show" Then
            out = ora.GetTransactions(dtfrom.Value, dtto.Value, grid_sub.CurrentRow.Cells("ac").Value, grid_sub.CurrentRow.Cells("sub_acc").Value, "")

            ' An empty result gives lastRow -1, so the row loop is skipped. Because lastRow still
            ' equals Count - 1, the closing balance block prints with only the opening balance.
            lastRow = out.Rows.Count - 1
            Orpt1.CollLdgrArr().Rows.Clear()
            Dim pgs As New PrintDocument
            Dim pgsize As New PaperSize
            Dim acode = grid_ledger.CurrentRow.Cells("acc_code").Value
            PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
            PrintPreviewDialog1.Document = PrintDocument1
            With PrintDocument1
                .DefaultPageSettings.Margins.Top = 0
                .DefaultPageSettings.Landscape = False
            End With
            PrintPreviewDialog1.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Subsidiary ledger for one subcode of the selected account. It has a signed opening balance,
    ''' separate debit and credit columns per row, a break once pline passes 25, and a balance
    ''' carried down at the end.
    ''' </summary>
    Private Sub LedgerSubsidiary(ByVal e As Object)
        Dim FName As String = "AnjaliOldlipi"
        Dim YAxis As Integer = 0
        Dim XAxis As Integer = 20
        Dim pline As Integer = 1
        Dim i As Object
        Dim cve As class_entity
        pageCount += 1

        Using g As Graphics = e.Graphics
            cve = New class_entity
            prnt.WriteString(g, 350, 20, 150, 30, FName, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 50, 700, 30, 15, "Black", "")
            prnt.WriteString(g, 50, 90, 700, 30, FName, 15, "r", "center", "LEDGER ", "black")
            prnt.WriteString(g, 50, 120, 700, 30, FName, 15, "r", "center", "From  " & Format(dtfrom.Value, "dd-MM-yyyy") & " to " & Format(dtto.Value, "dd-MM-yyyy"), "black")
            ' The heading pairs the account name from grid_ledger with the entity name looked up
            ' from the subcode.
            prnt.WriteString(g, 50, 150, 700, 30, FName, 15, "r", "center", grid_ledger.CurrentRow.Cells("acc_name").Value + " - " + cve.GetEntName(grid_sub.CurrentRow.Cells("sub_acc").Value), "black")
            YAxis += 180
            verticalCellLines(g, YAxis, 50)
            prnt.Drline(g, XAxis, YAxis, 780, YAxis)
            YAxis = YAxis + 10
            prnt.WriteString(g, XAxis, YAxis, 100, 30, FName, 10, "r", "center", "Date", "black")
            prnt.WriteString(g, (XAxis + 100), YAxis, 400, 30, FName, 10, "r", "center", "Particulars", "black")
            prnt.WriteString(g, (XAxis + 480), YAxis, 70, 30, FName, 10, "r", "center", "Rpt/Vr", "black")
            prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 10, "r", "center", "Debit", "black")
            prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 10, "r", "center", "Credit", "black")

            YAxis = YAxis + 30
            prnt.Drline(g, XAxis, YAxis, 780, YAxis)
            verticalCellLines(g, YAxis, 40)

            Dim CodeNo As String = ""
            Dim ora As class_trans
            Dim outrt As Double
            ' Only on page 1, and only for account codes below 500000. A negative balance is shown
            ' as a positive credit: -250 prints 250 under Credit and adds 250 to crtot.
            If pageCount = 1 Then
                ora = New class_trans
                If grid_sub.CurrentRow.Cells("ac").Value < 500000 Then
                    outrt = ora.GetAccBalance(grid_sub.CurrentRow.Cells("ac").Value, grid_sub.CurrentRow.Cells("sub_acc").Value, Format(dtfrom.Value, "yyyy-MM-dd"), "ob")
                    YAxis = YAxis + 20
                    verticalCellLines(g, YAxis, 40)
                    prnt.WriteString(g, (XAxis), (YAxis), 400, 30, FName, 11, "r", "center", "Opening balance", "black")
                    If outrt < 0 Then
                        prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 11, "r", "right", outrt * -1, "black")
                        crtot = crtot + (outrt * -1)
                    Else
                        prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 11, "r", "right", outrt, "black")
                        dtot = dtot + outrt
                    End If
                End If
            End If

            YAxis = YAxis + 30

            For i = rowCount To lastRow

                Dim invNo As String = ""

                ' An invoice number, when present, is appended to the particulars and counts
                ' toward the wrap length.
                If Not IsDBNull(out.Rows.Item(i)("invoice_no")) Then
                    invNo = " Invoice no - " + out.Rows.Item(i)("invoice_no")
                End If

                ' Same line count as the detailed ledger: length \ 50 + 1, so 75 characters give 2
                ' lines.
                Dim qty As Double = Math.Round(Len(out.Rows.Item(i)("description") + "  " + invNo) / 50 + 0.51)
                verticalCellLines(g, YAxis, CShort(40 * qty - 1))

                prnt.WriteString(g, XAxis, YAxis, 100, 30, FName, 11, "r", "center", out.Rows.Item(i)("t_date"), "black")

                If Not IsDBNull(out.Rows.Item(i)("description")) Then
                    ' Over 50 characters the box and YAxis grow by 20 units per line, and pline
                    ' gains qty plus the 1 at the loop end.
                    If Len(out.Rows.Item(i)("description") + "  " + invNo) > 50 Then
                        Dim pn As Double = 20 * qty
                        prnt.WriteString(g, (XAxis + 100), YAxis, 380, CInt(pn), FName, 11, "r", "left", out.Rows.Item(i)("description") + "  " + invNo, "black")
                        YAxis = YAxis + (20 * qty)
                        pline = pline + qty
                    Else
                        prnt.WriteString(g, (XAxis + 100), YAxis, 380, 30, FName, 11, "r", "left", out.Rows.Item(i)("description") + "  " + invNo, "black")
                    End If
                End If

                If Not IsDBNull(out.Rows.Item(i)("voucher_no")) Then
                    CodeNo = out.Rows.Item(i)("voucher_no")
                ElseIf Not IsDBNull(out.Rows.Item(i)("rpt_no")) Then
                    CodeNo = out.Rows.Item(i)("rpt_no")
                Else
                    CodeNo = ""
                End If

                prnt.WriteString(g, (XAxis + 480), YAxis, 70, 30, FName, 11, "r", "center", CodeNo, "black")

                ' Debit and credit are separate columns tested independently, so a row can add to
                ' both totals or to neither.
                If out.Rows.Item(i)("debit") > 0 Then
                    prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 11, "r", "right", out.Rows.Item(i)("debit"), "black")
                    dtot = dtot + out.Rows.Item(i)("debit")
                End If
                If out.Rows.Item(i)("credit") > 0 Then
                    prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 11, "r", "right", out.Rows.Item(i)("credit"), "black")
                    crtot = crtot + out.Rows.Item(i)("credit")
                End If

                YAxis = YAxis + 30
                If i < lastRow AndAlso pline > 25 Then
                    e.HasMorePages = True
                    rowCount = i + 1
                    Orpt1.CollLdgrArr.Rows.Add(pageCount, rowCount, dtot, crtot)
                    Return
                End If
                pline += 1
            Next
            ' The closing block prints only when the range reaches the final row. The difference
            ' goes on the lighter side, then the larger total is shown in both columns.
            If lastRow = out.Rows.Count - 1 Then
                prnt.WriteString(g, XAxis, YAxis, 400, 30, FName, 11, "r", "center", "Balance c/d", "black")
                If dtot > crtot Then
                    prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 11, "r", "right", FormatNumber(dtot - crtot, 2), "black")
                ElseIf dtot < crtot Then
                    prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 11, "r", "right", FormatNumber(crtot - dtot, 2), "black")
                End If
                YAxis = YAxis + 40
                prnt.Drline(g, XAxis, YAxis, 780, YAxis)
                If dtot > crtot Then
                    YAxis = YAxis + 10
                    prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 11, "r", "right", FormatNumber(dtot, 2), "black")
                    prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 11, "r", "right", FormatNumber(dtot, 2), "black")
                Else
                    YAxis = YAxis + 10
                    prnt.WriteString(g, (XAxis + 550), YAxis, 100, 30, FName, 11, "r", "right", FormatNumber(crtot, 2), "black")
                    prnt.WriteString(g, (XAxis + 650), YAxis, 100, 30, FName, 11, "r", "center", FormatNumber(crtot, 2), "black")
                End If
            End If

            ' Closes the borders and the bottom rule, then clears the carried state for the next
            ' rendering.
            verticalCellLines(g, YAxis - 40, 80)

            YAxis = YAxis + 40
            prnt.Drline(g, XAxis, YAxis, 780, YAxis)

            dtot = 0 : crtot = 0 : rowCount = 0 : pageCount = 0
            e.HasMorePages = False
        End Using
    End Sub

End Class
