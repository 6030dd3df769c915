' Prepares and prints date-range reports from a form whose button handlers each set the report key
' rpt, reset the shared paging fields, load a DataTable into out1 for the dtfrom–dtto range,
' choose the paper size and open the print preview for PrintDocument1. PrintPayments draws one
' page of the payments report from out1, starting at rowCount and adding each payment to tot.
' Because rowCount, pageCount and tot live in fields, a handler must reset them before the
' preview, and PrintPayments carries them from one page to the next.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Partial Public Class annual_acc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the rows for parent_code 52 in the selected date range under the OtherIncome report
    ''' key and previews them on portrait A4.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim document As New PrintDocument
        Dim ps As New PaperSize
        rpt = "OtherIncome"
        rowCount = 0
        pageCount = 1
        icount = 0
        out1 = Orpt1.GetIncomeForCollectionStatement(" and parent_code=52 and t_date between '" & Format(dtfrom.Value, "yyyy-MM-dd") & "' And '" & Format(dtto.Value, "yyyy-MM-dd") & "'")
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        ' half is the row count halved, rounded and plus one: 7 rows gives Math.Round(3.5) = 4
        ' under banker's rounding, so half is 5; 5 rows gives Math.Round(2.5) = 2, so half is 3.
        half = Math.Round(out1.Rows.Count / 2, 0) + 1

        lastRow = out1.Rows.Count - 1

        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
            PrintPreviewDialog1.ShowDialog()
        End With


    End Sub

    ''' <summary>
    ''' Previews the cheque_issued report in landscape; ofdate, tot and vtot are cleared so earlier
    ''' totals do not carry into this report.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        rpt = "cheque_issued"
        Dim document As New PrintDocument
        Dim ps As New PaperSize
        Dim acc As New class_accounts
        rowCount = 0
        pageCount = 1
        icount = 0
        ofdate = ""
        tot = 0
        vtot = 0

        out1 = acc.GetChequeIssued(" and t_date between '" & Format(dtfrom.Value, "yyyy-MM-dd") & "' and '" + Format(dtto.Value, "yyyy-MM-dd") & "'")
        ' The rad_leg option selects legal paper; otherwise the page is A4.
        If rad_leg.Checked = True Then
            paper_size = "legal"
        Else
            paper_size = "A4"
        End If

        lastRow = out1.Rows.Count - 1

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, paper_size)
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = True
            PrintPreviewDialog1.ShowDialog()
        End With
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    ''' <summary>
    ''' Loads the day-wise payments for the range into out1; PrintPayments reads these rows by index
    ''' through lastRow.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        rpt = "payments"
        Dim document As New PrintDocument
        Dim ps As New PaperSize
        Dim report As New class_report
        rowCount = 0
        pageCount = 1
        icount = 0
        ofdate = ""
        tot = 0
        vtot = 0
        out1 = report.GetDaywisePayments(Format(dtfrom.Value, "yyyy-MM-dd"), Format(dtto.Value, "yyyy-MM-dd"))
        half = Math.Round(out1.Rows.Count / 2, 0) + 1

        lastRow = out1.Rows.Count - 1

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintPreviewDialog1.Document = PrintDocument1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
            PrintPreviewDialog1.ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Draws the page header and column grid, then prints rows from rowCount with 30 rows to a
    ''' page, and adds the grand total after the last row.
    ''' </summary>
    Private Sub PrintPayments(ByVal e)
        Dim fi As String = "AnjaliOldlipi"
        Using g As Graphics = e.Graphics
            Dim y As Integer

            prnt.WriteString(g, 350, 10, 150, 30, fi, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address())

            y = 30
            Dim x As Integer = 20
            Dim datecolCount As Integer = 1

            y = y + 30
            prnt.WriteString(g, x, y, 700, 30, fi, 15, "r", "center", "ചെലവ് വിവര റിപ്പോർട്ട് " + Format(dtfrom.Value, "dd-MM-yyyy") + " To " + Format(dtto.Value, "dd-MM-yyyy"), "black")

            y = y + 30
            ' These lines box the header: the vertical lines at x, x+100, x+220, x+420, x+650 and
            ' 780 are the same column borders that each data row redraws.
            prnt.Drline(g, x, y, 780, y)
            prnt.Drline(g, x, y, x, y + 40)
            prnt.Drline(g, x + 100, y, x + 100, y + 40)
            prnt.Drline(g, x + 220, y, x + 220, y + 40)
            prnt.Drline(g, x + 420, y, x + 420, y + 40)
            prnt.Drline(g, x + 650, y, x + 650, y + 40)
            prnt.Drline(g, 780, y, 780, y + 40)
            y = y + 10

            prnt.WriteString(g, x, y, 100, 30, fi, 10, "r", "center", "തിയ്യതി", "black")
            prnt.WriteString(g, x + 120, y, 100, 30, fi, 10, "r", "center", "വൗച്ചർ നമ്പർ", "black")
            prnt.WriteString(g, x + 200, y, 250, 30, fi, 10, "r", "center", "പേര്", "black")
            prnt.WriteString(g, x + 420, y, 230, 30, fi, 10, "r", "left", "തരം", "black")
            prnt.WriteString(g, x + 650, y, 100, 30, fi, 10, "r", "center", "തുക", "black")
            y = y + 30
            prnt.Drline(g, x, y, 780, y)
            y = y + 10

            ' The sentinel date makes the first row on each page print its date, unless that row
            ' falls on the sentinel date.
            Dim ofd As String = "01-01-1990"
            For i = rowCount To lastRow
                If ofd <> Format(out1(i)("t_date"), "dd-MM-yyyy") Then

                    prnt.WriteString(g, x, y, 100, 30, fi, 10, "r", "left", Format(out1(i)("t_date"), "dd-MM-yyyy"), "black")
                    prnt.Drline(g, x, y - 10, 780, y - 10)
                Else
                    ' Rows with the same date get a separator only from x+100 onward, which leaves
                    ' the date cell open so the day reads as one group.
                    prnt.Drline(g, x + 100, y - 10, 780, y - 10)
                End If
                ofd = Format(out1(i)("t_date"), "dd-MM-yyyy")
                prnt.WriteString(g, x + 120, y, 100, 30, fi, 10, "r", "left", out1(i)("voucher_no").ToString(), "black")
                ' A null payee_name leaves the name cell blank.
                If Not IsDBNull(out1(i)("payee_name")) Then prnt.WriteString(g, x + 220, y, 200, 30, fi, 10, "r", "left", out1(i)("payee_name"), "black")
                prnt.WriteString(g, x + 420, y, 230, 30, fi, 10, "r", "left", out1(i)("acc_name"), "black")
                prnt.WriteString(g, x + 650, y, 100, 30, fi, 10, "r", "right", out1(i)("payment"), "black")

                prnt.Drline(g, x, y - 20, x, y + 20)
                prnt.Drline(g, x + 100, y - 20, x + 100, y + 20)
                prnt.Drline(g, x + 220, y - 20, x + 220, y + 20)
                prnt.Drline(g, x + 420, y - 20, x + 420, y + 20)
                prnt.Drline(g, x + 650, y - 20, x + 650, y + 20)
                prnt.Drline(g, 780, y - 20, 780, y + 20)
                y = y + 30
                ' tot is a field, so the running total carries across pages until it is reset
                ' after the final page.
                tot = tot + out1(i)("payment")
                rowCount = rowCount + 1
                datecolCount = datecolCount + 1

                ' datecolCount starts at 1 and rises once per row, so it passes 30 after the 30th
                ' row; the page breaks there unless that row is the last one.
                If i < lastRow AndAlso datecolCount > 30 Then
                    rowCount = i + 1
                    If noprint = False Then
                        ' When noprint is False, the page number, next start row and running
                        ' totals are recorded in CollRptArr before the break.
                        Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)

                    End If
                    pageCount = pageCount + 1
                    ' Setting HasMorePages raises the page event again, and Exit Sub skips the
                    ' resets below, so the next page resumes at rowCount.
                    e.HasMorePages = True
                    prnt.Drline(g, x, y - 10, 780, y - 10)
                    Exit Sub
                End If
            Next
            prnt.Drline(g, x, y - 10, 780, y - 10)

            If lastRow = out1.Rows.Count - 1 Then
                prnt.Drline(g, x, y - 10, x, y + 30)
                prnt.Drline(g, 780, y - 10, 780, y + 30)
                prnt.WriteString(g, x + 380, y, 200, 30, fi, 12, "b", "left", "", "black")
                prnt.WriteString(g, x + 380, y, 200, 30, fi, 12, "b", "left", "ആകെ", "black")

                ' Prints the grand total to two decimals in the right-hand amount column.
                prnt.WriteString(g, x + 600, y, 150, 30, fi, 12, "b", "right", FormatNumber(tot, 2), "black")
                y = y + 30

                prnt.Drline(g, x, y, 780, y)
            End If
            e.HasMorePages = False
        End Using
        ' Clearing these fields lets a later print of the same preview start again from the first
        ' row with a zero total.
        vtot = 0
        tot = 0
        rowCount = 0
    End Sub

End Class
