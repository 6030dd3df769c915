' Two print-page handlers draw receipts from the rows of `out`, using `out2` for the offering
' dates, and place text at fixed coordinates through `printClass.WriteString`. Both resume from
' the row index `pg1`, and both carry the running total `tot` and the last printed `devotee`
' across calls. For that reason they must keep being called for the same print job until
' `HasMorePages` is left False. The first breaks after a fixed row count and ends with a list of
' all dates, the grand total and a footer. The second also starts a new page whenever the next
' row's date changes. On the last page both clear the shared totals and names.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing

Imports System.Windows.Forms
Imports System.Windows.Forms.PrintPreviewDialog
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the header, then item rows from `pg1` onward; if the page fills, it returns with
    ''' `HasMorePages` set, and the next call continues at the row after the last one printed.
    ''' </summary>
    Private Sub singlePrint_Telvenex(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim idx As Object
        Using g As Graphics = e.Graphics

            Dim p As New printClass
            Dim ypos, ypos2, ypos3 As Integer
            Dim pagecount As Integer
            Dim s1, s2, align1, align2 As String

            Dim fontfamily As String

            n1 = 0
            ypos = -2
            ypos2 = 250
            ypos3 = 0
            s1 = "bold"
            s2 = "regular"
            align1 = "right"
            align2 = "left"
            fontfamily = "AnjaliOldLipi"

            pagecount = 1

            ypos += 30
            p.WriteString(g, ypos3 + 480, ypos - 29, 200, 20, fontfamily, 10, s1, align2, "Mob : 0123456789", "black")
            ypos += 43
            p.WriteString(g, ypos3 + 155, ypos - 40, 200, 20, fontfamily, 10, s1, align2, "A :" & out(0)("rpt_no"), "black")
            p.WriteString(g, ypos3 + 400, ypos - 35, 100, 25, fontfamily, 10, s2, align2, Format(out2(0)("off_date"), "dd/MM/yyyy"), "black")
            p.WriteString(g, ypos3 + 560, ypos - 40, 100, 20, fontfamily, 10, s1, align1, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")

            ' `pg1` is advanced once per printed row, so each later page picks up exactly where
            ' the previous one stopped.
            For idx = pg1 To (out.Rows.Count - 1)

                ypos += 10
                ' The devotee name is printed only when it differs from the previous row's.
                ' Because `devotee` lives outside this method, the comparison also carries across
                ' page breaks.
                If devotee <> out(idx)("devotee") Then
                    p.WriteString(g, ypos3 + 25, ypos, 200, 40, fontfamily, 10, s2, align2, out(idx)("devotee"), "black")
                End If
                Dim sname As String = ""
                ' A null `s_name` is shown as an empty string rather than passed to `WriteString`.
                If Not IsDBNull(out(idx)("s_name")) Then
                    sname = out(idx)("s_name")
                End If
                p.WriteString(g, ypos3 + 270, ypos, 100, 40, fontfamily, 10, s2, align1, sname, "black")
                p.WriteString(g, ypos3 + 380, ypos, 200, 40, fontfamily, 10, s2, align2, out(idx)("offering_name"), "black")
                p.WriteString(g, ypos3 + 520, ypos, 70, 40, fontfamily, 10, s2, align1, out(idx)("qty"), "black")
                ' The amount column is quantity times rate, for example qty 2 at rate 50 prints
                ' 100, and the same product is added to the running `tot`.
                p.WriteString(g, ypos3 + 580, ypos, 100, 40, fontfamily, 10, s2, align1, (out(idx)("qty") * out(idx)("rate")), "black")
                tot += out(idx)("qty") * out(idx)("rate")
                ypos += 30
                devotee = out(idx)("devotee")
                pg1 += 1


                ' `pagecount` starts at 1 and is checked before it is incremented, so it first
                ' exceeds 4 on the fifth row. Each page therefore holds five rows, unless that row
                ' is the last one.
                If pagecount > 4 AndAlso idx < (out.Rows.Count - 1) Then
                    pagecount = 0
                    e.HasMorePages = True

                    Return

                End If
                pagecount = pagecount + 1
            Next

            ' Joins every date in `out2` with commas, for example three rows give "d1,d2,d3". The
            ' list is printed at a fixed height, `ypos2 + 35`, whatever the row position.
            strdt = out2(0)("off_date")
            If out2.Rows.Count > 1 Then
                For a As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(a)("off_date")
                Next
            End If


            p.WriteString(g, ypos3 + 60, ypos2 + 35, 400, 80, fontfamily, 10, s2, align2, strdt, "black")
            p.WriteString(g, ypos3 + 580, ypos2 + 35, 100, 25, fontfamily, 10, s2, align1, tot, "black")
            ypos = ypos2 + 30

            p.Footer(g, 20, ypos)
            ' These are cleared only after the final page, so the next receipt starts with a zero
            ' total and no remembered devotee.
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using
    End Sub

    Private Sub MultiPrint_Shivangal(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim idx As Object
        Using g As Graphics = e.Graphics

            Dim p As New printClass
            Dim ypos, ypos2, ypos3 As Integer
            Dim pagecount As Integer
            Dim s1, s2, align1, align2 As String

            Dim fontfamily, tdate As String
            n1 = 0
            ypos = -2
            ypos2 = 250
            ypos3 = 0
            s1 = "bold"
            s2 = "regular"
            align1 = "right"
            align2 = "left"
            fontfamily = "AnjaliOldLipi"
            tdate = ""

            pagecount = 1
            ' The header sits 5 units lower on continuation pages than on the first page: 33
            ' versus 38 after the adjustment.
            If pg1 = 0 Then
                ypos += 35
            Else
                ypos += 40
            End If


            p.WriteString(g, ypos3 + 480, ypos - 29, 200, 20, fontfamily, 10, s1, align2, "Mob : 0123456789", "black")
            ypos += 43
            p.WriteString(g, ypos3 + 155, ypos - 40, 200, 20, fontfamily, 10, s1, align2, "A :" & out(0)("rpt_no"), "black")
            p.WriteString(g, ypos3 + 560, ypos - 40, 100, 20, fontfamily, 10, s1, align1, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")

            For idx = pg1 To (out.Rows.Count - 1)
                ' Each date is printed once, at the point where it first appears, and pushes the
                ' rows down by 20.
                If tdate <> Format(out(idx)("off_date"), "dd/MM/yyyy") Then
                    p.WriteString(g, ypos3 + 400, ypos - 40, 100, 25, fontfamily, 10, s2, align2, Format(out(idx)("off_date"), "dd/MM/yyyy"), "black")
                    ypos += 20
                End If
                tdate = Format(out(idx)("off_date"), "dd/MM/yyyy")
                If devotee <> out(idx)("devotee") Then
                    p.WriteString(g, ypos3 + 25, ypos, 200, 40, fontfamily, 10, s2, align2, out(idx)("devotee"), "black")
                End If
                Dim sname As String = ""
                If Not IsDBNull(out(idx)("s_name")) Then
                    sname = out(idx)("s_name")
                End If
                p.WriteString(g, ypos3 + 270, ypos, 100, 40, fontfamily, 10, s2, align1, sname, "black")
                p.WriteString(g, ypos3 + 380, ypos, 200, 40, fontfamily, 10, s2, align2, out(idx)("offering_name"), "black")
                p.WriteString(g, ypos3 + 520, ypos, 70, 40, fontfamily, 10, s2, align1, out(idx)("qty"), "black")
                p.WriteString(g, ypos3 + 580, ypos, 100, 40, fontfamily, 10, s2, align1, (out(idx)("qty") * out(idx)("rate")), "black")
                tot += out(idx)("qty") * out(idx)("rate")
                ypos += 30
                devotee = out(idx)("devotee")
                pg1 += 1
                ' If the next row carries a different date, the page ends here, so each page holds
                ' a single offering date.
                If out.Rows.Count - 1 > idx Then
                    If tdate <> Format(out(idx + 1)("off_date"), "dd/MM/yyyy") Then
                        e.HasMorePages = True
                        Return
                    End If
                End If

                ' Here the count must exceed 5, so a page holds at most six rows even when all
                ' share one date.
                If pagecount > 5 AndAlso idx < (out.Rows.Count - 1) Then
                    pagecount = 0
                    e.HasMorePages = True

                    Return
                End If
                pagecount = pagecount + 1
            Next

            strdt = out2(0)("off_date")
            If out2.Rows.Count > 1 Then
                For a As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(a)("off_date")
                Next
            End If

            ' Only the grand total is printed on the last page, at the same fixed position as in
            ' the single-receipt layout.
            p.WriteString(g, ypos3 + 580, ypos2 + 35, 100, 25, fontfamily, 10, s2, align1, tot, "black")
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using
    End Sub

End Class
