' Draws printed receipt pages for the form's report rows in three layouts that share one flow.
' Each layout takes the receipt number and date from the first row of out, then writes the rows of
' out from pg1 onward through printClass.WriteString, one line per row, and adds qty times rate
' into tot. When a page fills, it sets HasMorePages and returns, leaving pg1, tot and devotee in
' the form's fields so the next PrintPage call resumes at the next row. On the last page it prints
' the comma-joined off_date values of out2 and the total. It then resets tot, offid, offName and
' devotee for the next print job.
Imports System.Drawing.Printing
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out four rows per page. w starts at 1 on each call, and the test w &gt; 3 first passes
    ''' on the fourth row, so rows 0–3 go on page one, 4–7 on page two, and so on.
    ''' </summary>
    Private Sub singlePrint_misarex(e As PrintPageEventArgs)
        Dim w As Integer

        Using g As Graphics = e.Graphics
            Dim p As New printClass
            Dim i, j, k As Integer
            n1 = 0
            ' i is the running vertical position, j the fixed y of the closing date and total
            ' line, and k a left offset added to the column positions.
            i = 80
            j = 340
            k = 30
            Dim b As String = "bold"
            Dim s As String = "regular"
            Dim rht As String = "right"
            Dim lf As String = "left"
            Dim ctr As String = "center"
            Dim fn As String = "AnjaliOldLipi"
            w = 1
            i = i + 30

            ' The header reads only row 0 of out, so out must hold at least one row.
            p.WriteString(g, k + 122, i - 30, 200, 20, fn, 12, b, lf, cmt_id + "-A:" & out(0)("rpt_no"), "black")
            p.WriteString(g, k + 472, i - 30, 100, 25, fn, 12, s, lf, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            i = i + 40

            ' Starts at pg1 rather than 0 so that a follow-on page resumes after the last row
            ' drawn on the previous page.
            For x As Object = pg1 To out.Rows.Count - 1
                Dim dev As String = ""
                If Not IsDBNull(out(x)("s_name")) Then
                    dev = Me.out(x)("s_name")
                End If

                p.WriteString(g, k - 30, i, 50, 25, fn, 10, s, ctr, x + 1, "black")
                ' The devotee and s_name columns are drawn only when the devotee differs from the
                ' previous row's, so consecutive rows for one devotee show the name once. Because
                ' devotee is a form field, this also holds across a page break.
                If devotee <> Me.out(x)("devotee") Then
                    p.WriteString(g, k + 12, i, 210, 40, fn, 12, s, lf, out(x)("devotee"), "black")
                    p.WriteString(g, k + 170, i, 100, 40, fn, 12, s, rht, dev, "black")
                End If

                p.WriteString(g, k + 284, i, 180, 40, fn, 13, s, lf, Me.out(x)("offering_name"), "black")
                p.WriteString(g, k + 450, i, 100, 40, fn, 10, s, lf, Me.out(x)("dev_name"), "black")
                p.WriteString(g, k + 528, i, 100, 40, fn, 12, s, lf, Me.out(x)("qty"), "black")
                ' The printed line amount and the sum added to tot below both use qty times rate,
                ' so the line amounts add up to the printed total.
                p.WriteString(g, k + 510, i, 100, 40, fn, 12, s, rht, Me.out(x)("qty") * Me.out(x)("rate"), "black")
                i = i + 40
                tot = tot + Me.out(x)("qty") * Me.out(x)("rate")
                devotee = Me.out(x)("devotee")
                pg1 = pg1 + 1
                ' The pg1 < Count test lets the final row fall through to the totals instead of
                ' requesting an empty page. Returning here leaves tot, devotee and pg1 as they
                ' are, so the total keeps growing and is printed only on the last page.
                If w > 3 AndAlso pg1 < out.Rows.Count Then
                    w = 0
                    e.HasMorePages = True
                    Return
                Else
                    w = w + 1
                End If
            Next
            If Not IsDBNull(out(0)("pack_name")) Then
                If out(0)("pack_name") <> "" Then

                End If
            End If
            ' Joins every off_date in out2 with commas, so three rows give "d1,d2,d3". out2 needs
            ' at least one row.
            strdt = out2(0)("off_date")
            If out2.Rows.Count > 1 Then
                For i3 As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(i3)("off_date")
                Next
            End If
            p.WriteString(g, k + 100, j + 5, 500, 60, fn, 12, s, lf, strdt, "black")
            p.WriteString(g, k + 510, j + 2, 100, 25, fn, 12, s, rht, tot, "black")
            ' Reset so the next print job starts from a zero total and prints the first devotee's
            ' name.
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using
    End Sub

    Private Sub singlePrint_cyvevio(e As PrintPageEventArgs)
        Dim w As Integer
        Using g As Graphics = e.Graphics
            Dim p As New printClass
            Dim i, j, k As Integer
            n1 = 0
            i = 75
            j = 330
            k = 0
            Dim b As String = "bold"
            Dim s As String = "regular"
            Dim rht As String = "right"
            Dim lf As String = "left"
            Dim fn As String = "AnjaliOldLipi"
            w = 1
            i = i + 30

            p.WriteString(g, k + 150, i - 32, 200, 20, fn, 10, b, lf, "A :" & out(0)("rpt_no"), "black")
            p.WriteString(g, k + 500, i - 30, 100, 20, fn, 10, b, rht, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")

            i = i + 30

            For x As Object = pg1 To out.Rows.Count - 1
                ' Each row advances i by 25 in all: 10 before the text and 15 after.
                i = i + 10
                p.WriteString(g, 25, i, 200, 25, fn, 10, s, lf, x + 1, "black")
                If devotee <> Me.out(x)("devotee") Then
                    p.WriteString(g, 40, i, 200, 25, fn, 10, s, lf, out(x)("devotee"), "black")
                End If
                Dim dev As String = ""
                If Not IsDBNull(out(x)("s_name")) Then
                    dev = Me.out(x)("s_name")
                End If
                p.WriteString(g, k + 230, i, 100, 40, fn, 10, s, lf, dev, "black")
                p.WriteString(g, k + 330, i, 150, 25, fn, 10, s, lf, Me.out(x)("offering_name"), "black")
                p.WriteString(g, k + 450, i, 75, 25, fn, 10, s, lf, Me.out(x)("dev_name"), "black")
                p.WriteString(g, k + 540, i, 100, 25, fn, 10, s, lf, Me.out(x)("qty"), "black")
                p.WriteString(g, k + 545, i, 100, 25, fn, 10, s, rht, Me.out(x)("qty") * Me.out(x)("rate"), "black")
                tot = tot + Me.out(x)("qty") * Me.out(x)("rate")
                i = i + 15
                devotee = Me.out(x)("devotee")
                pg1 = pg1 + 1
                ' The x > 6 test only matters on the first page, where w equals x+1. At x=6 (w=7)
                ' the test fails, so the page takes one more row and breaks at x=7 after 8 rows.
                ' Later pages start with x of 8 or more, so they break when w reaches 7, giving 7
                ' rows per page.
                If w > 6 AndAlso x > 6 AndAlso pg1 < out.Rows.Count Then
                    w = 0
                    e.HasMorePages = True
                    Return
                Else
                    w = w + 1
                End If
            Next
            strdt = out2(0)("off_date")
            If out2.Rows.Count > 1 Then
                For i3 As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(i3)("off_date")
                Next
            End If
            p.WriteString(g, k + 120, j + 15, 400, 80, fn, 10, s, lf, strdt, "black")
            p.WriteString(g, k + 535, j + 5, 100, 25, fn, 10, s, rht, tot, "black")
            i = j + 30
            ' The footer goes 30 units below the total line and is drawn only on the last page.
            p.Footer(g, 20, i)
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using
    End Sub

    ''' <summary>
    ''' This layout draws the devotee on every row, not only when it changes, and places the date
    ''' list and total just above j.
    ''' </summary>
    Private Sub singlePrint_DrasaFen(e As PrintPageEventArgs)
        Dim w As Integer
        Using g As Graphics = e.Graphics
            Dim p As New printClass
            Dim i, j, k As Integer
            n1 = 0
            i = 65
            j = 330
            k = 0
            Dim b As String = "bold"
            Dim s As String = "regular"
            Dim rht As String = "right"
            Dim lf As String = "left"
            Dim ctr As String = "center"
            Dim fn As String = "AnjaliOldLipi"
            w = 1
            i = i + 30

            p.WriteString(g, k + 80, i + 4, 200, 20, fn, 10, b, lf, "A :" & out(0)("rpt_no"), "black")
            p.WriteString(g, k + 404, i + 4, 100, 20, fn, 10, b, rht, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            i = i + 40

            For x As Object = pg1 To out.Rows.Count - 1
                ' Each row advances i by 30 in all.
                i = i + 10
                p.WriteString(g, k, i, 138, 40, fn, 10, s, lf, Me.out(x)("devotee"), "black")
                Dim stnm As String = ""
                If Not IsDBNull(out(x)("s_name")) Then
                    stnm = Me.out(x)("s_name")
                End If
                p.WriteString(g, k + 130, i, 100, 40, fn, 10, s, lf, stnm, "black")
                p.WriteString(g, k + 230, i, 200, 40, fn, 10, s, lf, Me.out(x)("offering_name"), "black")
                p.WriteString(g, k + 390, i, 50, 40, fn, 10, s, ctr, Me.out(x)("qty"), "black")
                p.WriteString(g, k + 405, i, 100, 40, fn, 10, s, rht, Me.out(x)("qty") * Me.out(x)("rate"), "black")
                tot = tot + Me.out(x)("qty") * Me.out(x)("rate")
                i = i + 20
                Dim datat As String = Format(out(x)("off_date"), "dd/MM/yyyy")

                devotee = Me.out(x)("devotee")
                pg1 = pg1 + 1
                ' On the first page w equals x+1, so both tests first pass at x=4, after 5 rows.
                ' Later pages start with x of 5 or more and break when w reaches 5, so every page
                ' holds 5 rows.
                If w > 4 AndAlso x > 3 AndAlso pg1 < out.Rows.Count Then
                    w = 0
                    e.HasMorePages = True
                    Return
                Else
                    w = w + 1
                End If
            Next
            ' Builds the same comma-joined list of out2 off_date values as the other layouts.
            strdt = out2(0)("off_date")
            If out2.Rows.Count > 1 Then
                For i3 As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(i3)("off_date")
                Next
            End If
            p.WriteString(g, k, j - 10, 400, 80, fn, 10, s, lf, strdt, "black")
            p.WriteString(g, k + 405, j - 10, 100, 25, fn, 10, s, rht, tot, "black")
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using
    End Sub

End Class
