Imports System.Drawing.Printing

Partial Public Class Report_collection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the hundi denomination table: a header row, one row per entry of out, then a TOTAL
    ''' row. It never sets HasMorePages, so the print job ends after this page.
    ''' </summary>
    Private Sub prntHundiDoc_PrintPage(sender As Object, e As PrintPageEventArgs) Handles prntHundiDoc.PrintPage
        Dim fName As String = "AnjaliOldlipi"
        Using g As Graphics = e.Graphics
            ' The page number and the address heading are drawn only while the page field is 1.
            If page = 1 Then
                prnt.WriteString(g, 350, 10, 150, 30, fName, 10, "r", "left", pageCount, "black")
                prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address())
            End If
            Dim sy As Integer = 80
            Dim sx As Integer = 20

            ' This local Decimal hides the form's tot field, so the hundi total never changes the
            ' running totals the other reports share.
            Dim tot As Decimal = 0
            sy += 30
            prnt.WriteString(g, sx, sy, 800, 30, fName, 15, "r", "center", hundi_name & " -  Collection Report ", "black")
            sy += 30
            prnt.Drline(g, sx, sy, 780, sy)
            prnt.Drline(g, sx, sy, sx, sy + 60)
            prnt.Drline(g, sx + 100, sy, sx + 100, sy + 60)

            prnt.Drline(g, sx + 400, sy, sx + 400, sy + 60)

            prnt.Drline(g, sx + 600, sy, sx + 600, sy + 60)

            prnt.Drline(g, sx + 760, sy, sx + 760, sy + 60)
            sy += 20
            prnt.WriteString(g, sx, sy, 100, 30, fName, 10, "r", "center", "Sl No.", "black")
            prnt.WriteString(g, sx + 100, sy, 300, 30, fName, 10, "r", "center", "Denominations", "black")

            prnt.WriteString(g, sx + 400, sy, 150, 30, fName, 10, "r", "center", "Count", "black")
            prnt.WriteString(g, sx + 550, sy, 200, 30, fName, 10, "r", "center", "Amount", "black")
            sy += 30
            prnt.Drline(g, sx, sy, 780, sy)

            Dim i As Integer
            ' Each row moves sy down by 40, which is 10 before the row's text and 30 after it. The
            ' serial number is i + 1.
            For i = 0 To out.Rows.Count - 1             ' for printing report 

                sy += 10
                prnt.Drline(g, sx, sy - 10, sx, sy + 30)
                prnt.Drline(g, sx + 100, sy - 10, sx + 100, sy + 30)

                prnt.Drline(g, sx + 400, sy - 10, sx + 400, sy + 30)

                prnt.Drline(g, sx + 600, sy - 10, sx + 600, sy + 30)

                prnt.Drline(g, sx + 760, sy - 10, sx + 760, sy + 30)
                prnt.WriteString(g, sx, sy, 100, 30, fName, 10, "r", "center", (i + 1), "black")
                prnt.WriteString(g, sx + 100, sy, 300, 30, fName, 10, "r", "left", out(i).Item("display"), "black")
                ' A null count leaves the count and amount cells empty and adds nothing to the
                ' total.
                If Not IsDBNull(out(i).Item("cnt")) Then
                    ' When deno_id is positive, the amount is cnt × value / 100 and is added to
                    ' the total. For example, cnt 4 with value 500 prints 20. Otherwise the count
                    ' prints with " Grams", and no amount or total is recorded.
                    If out(i).Item("deno_id") > 0 Then
                        prnt.WriteString(g, sx + 400, sy, 150, 30, fName, 10, "r", "center", out(i).Item("cnt"), "black")
                        prnt.WriteString(g, sx + 550, sy, 200, 30, fName, 10, "r", "right", out(i).Item("cnt") * out(i).Item("value") / 100, "black")
                        tot += (out(i).Item("cnt") * out(i).Item("value") / 100)
                    Else
                        prnt.WriteString(g, sx + 400, sy, 150, 30, fName, 10, "r", "center", out(i).Item("cnt") & " Grams", "black")
                    End If
                End If

                sy += 30
                prnt.Drline(g, sx, sy, 780, sy)

            Next

            ' These side lines close the TOTAL row below the last data row.
            prnt.Drline(g, sx, sy, sx, sy + 60)

            prnt.Drline(g, sx + 760, sy, sx + 760, sy + 60)

            sy += 30
            prnt.WriteString(g, sx + 100, sy, 300, 30, fName, 10, "b", "left", "TOTAL", "black")

            prnt.WriteString(g, sx + 550, sy, 200, 30, fName, 10, "b", "right", tot, "black")
            sy += 30
            prnt.Drline(g, sx, sy, 780, sy)

        End Using
    End Sub
    ''' <summary>
    ''' For a page range, this restores from CollRptArr the state saved when the preview drew the
    ''' page before FromPage. printCashwiseDocument can then start mid-report with the right running
    ''' totals.
    ''' </summary>
    Private Sub PrintCashWise_PrintClick(sender As Object, e As EventArgs)
        Try
            PrintDialog1.Document = printCashwiseDocument
            PrintDialog1.AllowSomePages = True
            If PrintDialog1.ShowDialog = DialogResult.OK Then
                out1 = Orpt1.CollRptArr
                ' The default is the whole of out. It applies when no page range is chosen or no
                ' saved row matches.
                lastRow = out.Rows.Count - 1
                For i = 0 To out1.Rows.Count - 1
                    ' Without SomePages the loop exits at once, and rowCount and the totals keep
                    ' their current values.
                    If PrintDialog1.PrinterSettings.PrintRange <> PrintRange.SomePages Then Exit For
                    ' A row is added when page pgno breaks, and its rno is the first row of page
                    ' pgno + 1. Matching pgno to FromPage − 1 therefore gives the start of
                    ' FromPage. For example, FromPage 3 uses the row saved when page 2 ended.
                    If out1(i).Item("pgno") = (PrintDialog1.PrinterSettings.FromPage - 1) Then
                        rowCount = out1(i).Item("rno")
                        cashtot = out1(i).Item("cashtot")
                        banktot = out1(i).Item("banktot")
                        chequetot = out1(i).Item("chequetot")
                        pageCount = PrintDialog1.PrinterSettings.FromPage
                    ElseIf out1(i).Item("pgno") = PrintDialog1.PrinterSettings.ToPage Then
                        lastRow = out1(i).Item("rno") - 1
                    End If
                Next
                ' This falls back to the end of out when the computed end does not come after the
                ' start row.
                If lastRow <= rowCount Then lastRow = out.Rows.Count - 1
                ' A ToPage of 0 means no upper page was given, so printing runs to the end.
                If PrintDialog1.PrinterSettings.ToPage = 0 Then lastRow = out.Rows.Count - 1

                ' While noprint is True, the page handlers do not append rows to CollRptArr again
                ' during the real print. It is cleared afterwards and in the Catch, so the next
                ' preview records pages again.
                noprint = True
                PrintDialog1.Document = printCashwiseDocument
                PrintDialog1.Document.Print()
                noprint = False
            End If
        Catch ex As Exception
            noprint = False
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' This is the same page-range restore for PrintDocument1. The page handlers pass vtot, dis and
    ''' tot to Rows.Add after the page and row numbers, and here they are read back from the
    ''' cashtot, banktot and chequetot columns.
    ''' </summary>
    Private Sub Print_PrintClick(sender As Object, e As EventArgs)
        Try
            PrintDialog1.Document = PrintDocument1
            PrintDialog1.AllowSomePages = True
            If PrintDialog1.ShowDialog = DialogResult.OK Then
                out1 = Orpt1.CollRptArr
                lastRow = out.Rows.Count - 1
                For i = 0 To out1.Rows.Count - 1
                    If PrintDialog1.PrinterSettings.PrintRange <> PrintRange.SomePages Then Exit For
                    If out1(i).Item("pgno") = (PrintDialog1.PrinterSettings.FromPage - 1) Then
                        rowCount = out1(i).Item("rno")
                        ' These totals must be restored before Print, because the page handlers
                        ' keep adding to them from these values.
                        vtot = out1(i).Item("cashtot")
                        dis = out1(i).Item("banktot")
                        tot = out1(i).Item("chequetot")
                        pageCount = PrintDialog1.PrinterSettings.FromPage
                    ElseIf out1(i).Item("pgno") = PrintDialog1.PrinterSettings.ToPage Then
                        lastRow = out1(i).Item("rno") - 1
                    End If
                Next
                If lastRow <= rowCount Then lastRow = out.Rows.Count - 1
                If PrintDialog1.PrinterSettings.ToPage = 0 Then lastRow = out.Rows.Count - 1

                noprint = True
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
                noprint = False
            End If
        Catch ex As Exception
            noprint = False
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' This is the same page-range restore and print sequence, aimed at prntHundiDoc, and it also
    ''' restores vtot, dis and tot.
    ''' </summary>
    Private Sub PrintHundi_PrintClick(sender As Object, e As EventArgs)
        Try
            PrintDialog1.Document = prntHundiDoc
            PrintDialog1.AllowSomePages = True
            If PrintDialog1.ShowDialog = DialogResult.OK Then
                out1 = Orpt1.CollRptArr
                lastRow = out.Rows.Count - 1
                For i = 0 To out1.Rows.Count - 1
                    If PrintDialog1.PrinterSettings.PrintRange <> PrintRange.SomePages Then Exit For
                    If out1(i).Item("pgno") = (PrintDialog1.PrinterSettings.FromPage - 1) Then
                        rowCount = out1(i).Item("rno")
                        vtot = out1(i).Item("cashtot")
                        dis = out1(i).Item("banktot")
                        tot = out1(i).Item("chequetot")
                        pageCount = PrintDialog1.PrinterSettings.FromPage
                    ElseIf out1(i).Item("pgno") = PrintDialog1.PrinterSettings.ToPage Then
                        lastRow = out1(i).Item("rno") - 1
                    End If
                Next
                If lastRow <= rowCount Then lastRow = out.Rows.Count - 1
                If PrintDialog1.PrinterSettings.ToPage = 0 Then lastRow = out.Rows.Count - 1

                noprint = True
                PrintDialog1.Document = prntHundiDoc
                PrintDialog1.Document.Print()
                noprint = False
            End If
        Catch ex As Exception
            noprint = False
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub printCashwiseDialog_Load(sender As Object, e As EventArgs) Handles printCashwiseDialog.Load
    End Sub

    Private Sub gvhundi_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvhundi.CellContentClick
    End Sub

    ''' <summary>
    ''' With the aarti box checked, this returns before the cashier and hundi panels are closed and
    ''' before Active is changed.
    ''' </summary>
    Private Sub btn_income_Click(sender As Object, e As EventArgs) Handles btn_income.Click
        If chk_elnemex.Checked = True Then MsgBox("ആരതി റിപ്പോർട്ട് കിട്ടാൻ ALL എന്ന ബട്ടൺ അമർത്തുക") : Return

        Dim pr As New PrintDocument, pagesettings As New PaperSize

        Dim Orpt = New class_collection_reports
        cashierwiseclose()
        hundiclose()
        ' Active tells the shared page handler which report layout PrintDocument1 should draw.
        Active = "OtherIncome"
        rowCount = 0
        pageCount = 1
        icount = 0
        ' The filter clause starts with " and". It limits rows to parent_code 52 and to the date
        ' range, and BETWEEN includes both ends.
        out = Orpt.GetIncomeForCollectionStatement(" and parent_code=52 and t_date between '" & Format(dtcollfrom.Value, "yyyy-MM-dd") & "' And '" & Format(dtcollto.Value, "yyyy-MM-dd") & "'")

        ' Temple ids 12 and 8 get legal paper, and every other temple gets A4.
        If temple_id = 12 Then
            PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "legal")
        ElseIf temple_id = 8 Then
            PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "legal")
        Else
            PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        End If

        PrintPreviewDialog1.Document = PrintDocument1

        ' lastRow becomes -1 when the query returns no rows.
        half = Math.Round((out.Rows.Count / 2), 0) + 1
        lastRow = out.Rows.Count - 1
        With PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With

        PrintPreviewDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Draws one page of the donation report per call. rowCount, pageCount and tot are fields, so a
    ''' later call resumes at the next row with the running total intact. e is taken as Object, so
    ''' its Graphics and HasMorePages members are resolved at run time.
    ''' </summary>
    Private Sub PrintDonations(e As Object)
        Dim fName As String = "AnjaliOldlipi"
        Dim g As Graphics
        g = e.Graphics
        Using g
            prnt.WriteString(g, 350, 10, 150, 30, fName, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address())
            Dim ty As Integer = 30
            Dim tx As Integer = 180
            Dim sx As Integer = 20
            Dim l As Integer = 1
            ty += 30
            prnt.WriteString(g, sx, ty, 700, 30, fName, 15, "r", "center", "സംഭാവന റിപ്പോർട്ട് " & Format(dtcollfrom.Value, "dd-MM-yyyy") & " TO " & Format(dtcollto.Value, "dd-MM-yyyy"), "black")
            ty += 30
            prnt.Drline(g, sx, ty, 780, ty)
            prnt.Drline(g, sx, ty, sx, ty + 40) ' left verticle line
            prnt.Drline(g, sx + 100, ty, sx + 100, ty + 40)
            prnt.Drline(g, sx + 220, ty, sx + 220, ty + 40)
            prnt.Drline(g, sx + 420, ty, sx + 420, ty + 40)
            prnt.Drline(g, sx + 650, ty, sx + 650, ty + 40)
            prnt.Drline(g, 780, ty, 780, ty + 40)
            ty += 10
            prnt.WriteString(g, sx, ty, 100, 30, fName, 10, "r", "center", "തിയ്യതി", "black")
            prnt.WriteString(g, sx + 120, ty, 100, 30, fName, 10, "r", "center", "രസീത്" & ChrW(&H200C) & " നമ്പർ", "black")
            prnt.WriteString(g, sx + 200, ty, 250, 30, fName, 10, "r", "center", "പേര്", "black")

            prnt.WriteString(g, sx + 420, ty, 230, 30, fName, 10, "r", "left", "തരം", "black")
            prnt.WriteString(g, sx + 650, ty, 100, 30, fName, 10, "r", "center", "തുക", "black")

            ty += 30
            prnt.Drline(g, sx, ty, 780, ty)
            ty += 10

            ' fdate is a local starting value, so the first row of every page prints its date,
            ' unless that date equals this value.
            Dim fdate As String = "01-01-1990"
            For i As Object = rowCount To lastRow
                ' A date prints only when it differs from the previous row's. A repeated date
                ' draws its separator from sx + 100, which leaves the date cell open so the
                ' receipts group under one date.
                If (fdate <> Format(out(i).Item("t_date"), "dd-MM-yyyy")) Then
                    prnt.WriteString(g, sx, ty, 100, 30, fName, 10, "r", "left", Format(out(i).Item("t_date"), "dd-MM-yyyy"), "black")
                    prnt.Drline(g, sx, ty - 10, 780, ty - 10)
                Else
                    prnt.Drline(g, sx + 100, ty - 10, 780, ty - 10)
                End If
                ' fdate stores the formatted date so that the next row compares in the same
                ' dd-MM-yyyy form.
                fdate = Format(out(i).Item("t_date"), "dd-MM-yyyy")

                ' The receipt cell joins r_type and the receipt number, for example a type and
                ' number 25 print as "type - 25".
                prnt.WriteString(g, sx + 120, ty, 100, 30, fName, 10, "r", "left", out(i).Item("r_type") + " - " + out(i).Item("rpt_no").ToString, "black")
                prnt.WriteString(g, sx + 220, ty, 200, 30, fName, 10, "r", "left", out(i).Item("ent_name"), "black")

                prnt.WriteString(g, sx + 420, ty, 230, 30, fName, 10, "r", "left", out(i).Item("description"), "black")
                prnt.WriteString(g, sx + 650, ty, 100, 30, fName, 10, "r", "right", out(i).Item("amount"), "black")
                prnt.Drline(g, sx, ty - 20, sx, ty + 40)
                prnt.Drline(g, sx + 100, ty - 20, sx + 100, ty + 40)
                prnt.Drline(g, sx + 220, ty - 20, sx + 220, ty + 40)
                prnt.Drline(g, sx + 420, ty - 20, sx + 420, ty + 40)
                prnt.Drline(g, sx + 650, ty - 20, sx + 650, ty + 40)
                prnt.Drline(g, 780, ty - 20, 780, ty + 40)
                ' Each donation row takes 50 units, fewer rows than the offering reports fit on a
                ' page.
                ty += 50
                tot += out(i).Item("amount")
                rowCount += 1
                l += 1
                ' l starts at 1 and rises after each row, so "l > 18" breaks after 18 rows. The
                ' check runs only while rows remain after this one.
                If i < lastRow Then
                    If l > 18 Then
                        ' The next page starts at the following row. This overrides the rowCount
                        ' += 1 above, which gives the same value.
                        rowCount = i + 1
                        If noprint = False Then Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)
                        pageCount += 1
                        e.HasMorePages = True
                        ' This closing line is drawn before returning because the line after the
                        ' loop is skipped on a page break.
                        prnt.Drline(g, sx, ty - 10, 780, ty - 10)
                        ' Returning skips the resets at the end, so tot keeps accumulating for the
                        ' grand total on the last page.
                        Return
                    End If
                End If
            Next
            prnt.Drline(g, sx, ty - 10, 780, ty - 10)
            ' The grand total prints only when this call's range reaches the final row of out. A
            ' range that ends earlier prints no total.
            If lastRow = out.Rows.Count - 1 Then  ' for last page extra row by row count
                prnt.Drline(g, sx, ty - 10, sx, ty + 30)
                prnt.Drline(g, 780, ty - 10, 780, ty + 30)
                prnt.WriteString(g, sx + 380, ty, 200, 30, fName, 12, "b", "left", "", "black")
                prnt.WriteString(g, sx + 380, ty, 200, 30, fName, 12, "b", "left", "ആകെ", "black")
                prnt.WriteString(g, sx + 600, ty, 150, 30, fName, 12, "b", "right", FormatNumber(tot, 2), "black")
                ty += 30
                prnt.Drline(g, sx, ty, 780, ty)
            End If
            e.HasMorePages = False
        End Using
        ' These run only after the final page, so the next print starts at row 0 on page 1.
        ' cashtot, banktot and dis are not reset here.
        vtot = 0
        tot = 0
        rowCount = 0
        pageCount = 1
    End Sub

End Class
