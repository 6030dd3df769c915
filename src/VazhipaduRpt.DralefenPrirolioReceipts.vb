' Prints multi-row offering receipts on a print page, using rows of the shared `out` table and the
' shared cursor `pg1`, so a print job calls these methods once per page until `HasMorePages` stays
' false. Each call prints rows starting at `pg1` and advances it by one per printed row, so the
' next page resumes at the first unprinted row. The running total `tot` carries across pages and
' is printed and reset only on the page that reaches the last row.
Imports System.Data.SqlClient
Imports System.Drawing.Printing


Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a new page when the next row's deity (`dev_name`) differs from `devath`, when its
    ''' offering date differs from `dt2`, or after five rows.
    ''' </summary>
    Private Sub multiPrint_Dralefen(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Using graphics = e.Graphics
            Dim obj As New printClass()
            n1 = 0
            Dim y As Integer = 80
            Dim yb As Integer = 330
            Dim x As Integer = 0
            Dim sty As String = "bold"
            Dim sty2 As String = "regular"
            Dim ali As String = "right"
            Dim alil As String = "left"
            Dim alic As String = "center"
            Dim font As String = "AnjaliOldLipi"
            Dim c As Integer = 1

            ' The receipt number and transaction date in the header always come from row 0,
            ' whatever row the page starts at.
            y = y + 10
            obj.WriteString(graphics, x + 130, y, 100, 20, font, 10, sty, alil, "A :" & out(0)("rpt_no"), "black")

            ' dt2 changes on a deity or date break, so the first page shows whatever it held before
            ' printing began.
            obj.WriteString(graphics, x + 180, y, 300, 20, font, 12, sty, ali, dt2, "black")


            obj.WriteString(graphics, x + 530, y, 100, 20, font, 10, sty, ali, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            y = y + 30

            For m = pg1 To out.Rows.Count - 1
                Dim offdate = Format(out(m)("off_date"), "dd/MM/yyyy")


                obj.WriteString(graphics, 5, y, 170, 25, font, 10, sty2, alil, out(m)("devotee").ToString(), "black")
                Dim sname As String = ""
                ' A null `s_name` prints as an empty cell; `devotee`, `offering_name` and
                ' `dev_name` go through ToString.
                If Not IsDBNull(out(m)("s_name")) Then
                    sname = out(m)("s_name")
                End If
                obj.WriteString(graphics, x + 175, y, 100, 40, font, 10, sty2, alil, sname, "black")

                obj.WriteString(graphics, x + 275, y, 150, 40, font, 10, sty2, alil, out(m)("offering_name").ToString, "black")
                obj.WriteString(graphics, x + 425, y, 100, 40, font, 10, sty2, alil, out(m)("dev_name").ToString, "black")
                obj.WriteString(graphics, x + 525, y, 40, 40, font, 10, sty2, alic, out(m)("qty").ToString, "black")
                ' The amount column is `qty` times `rate`, for example 2 × 50 prints 100, and the
                ' same product is added to `tot`.
                obj.WriteString(graphics, x + 545, y, 100, 40, font, 10, sty2, ali, out(m)("qty") * out(m)("rate"), "black")
                tot = tot + out(m)("qty") * out(m)("rate")
                y = y + 20

                devotee = out(m)("devotee")
                ' `pg1` is advanced before any break test, so the row just printed is never
                ' printed again on the next page.
                pg1 = pg1 + 1
                ' Break tests look only at the following row, so they are skipped for the last row
                ' and the loop ends normally.
                If m < out.Rows.Count - 1 Then

                    Dim offdate2 = Format(out(m + 1)("off_date"), "dd/MM/yyyy")

                    ' Deity is tested first; when deity and date both change, devath and dt2
                    ' are both updated.
                    If out(m + 1)("dev_name") <> devath Then
                        e.HasMorePages = True
                        devath = out(m + 1)("dev_name")
                        dt2 = offdate2

                        Exit Sub
                    End If

                    If dt2 <> offdate2 Then
                        e.HasMorePages = True
                        dt2 = offdate2
                        Exit Sub
                    End If

                End If


                ' `c` starts at 1 and is tested before it is incremented, so with c > 4 the page
                ' breaks after the fifth row unless that row is the last.
                If c > 4 AndAlso m < out.Rows.Count - 1 Then
                    c = 0
                    e.HasMorePages = True
                    Exit Sub
                End If
                c = c + 1
            Next
            ' Reached only when the loop runs past the last row, so the total appears on the final
            ' page and covers every page of the job.
            obj.WriteString(graphics, x + 545, yb - 5, 100, 25, font, 10, sty2, ali, tot, "black")
            tot = 0
            offid = 0
            offName = ""
            devotee = ""

        End Using
    End Sub

    ''' <summary>
    ''' Prints the same row columns as the Dralefen layout but breaks pages only by row count, then
    ''' lists every offering date from `out2` in the footer.
    ''' </summary>
    Private Sub multiPrint_Prirolio(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Using graphics = e.Graphics
            Dim obj As New printClass()
            n1 = 0
            Dim y As Integer = 80
            Dim yb As Integer = 330
            Dim x As Integer = 0
            Dim sty As String = "bold"
            Dim sty2 As String = "regular"
            Dim ali As String = "right"
            Dim alil As String = "left"
            Dim alic As String = "center"
            Dim font As String = "AnjaliOldLipi"
            Dim c As Integer = 1

            obj.WriteString(graphics, x + 155, y - 10, 100, 20, font, 10, sty, alil, "A :" & out(0)("rpt_no"), "black")

            obj.WriteString(graphics, x + 500, y - 10, 100, 20, font, 10, sty, ali, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            y = y + 40


            For m = pg1 To out.Rows.Count - 1
                y = y + 10
                obj.WriteString(graphics, 7, y, 170, 40, font, 10, sty2, alil, out(m)("devotee").ToString(), "black")
                Dim sname As String = ""
                If Not IsDBNull(out(m)("s_name")) Then
                    sname = out(m)("s_name")
                End If
                obj.WriteString(graphics, x + 200, y, 100, 40, font, 10, sty2, alil, sname, "black")

                obj.WriteString(graphics, x + 285, y, 150, 40, font, 10, sty2, alil, out(m)("offering_name").ToString, "black")
                obj.WriteString(graphics, x + 435, y, 100, 40, font, 10, sty2, ali, out(m)("dev_name").ToString, "black")
                obj.WriteString(graphics, x + 525, y, 40, 40, font, 10, sty2, alic, out(m)("qty").ToString, "black")
                obj.WriteString(graphics, x + 545, y, 100, 40, font, 10, sty2, ali, out(m)("qty") * out(m)("rate"), "black")
                tot = tot + out(m)("qty") * out(m)("rate")
                y = y + 20

                Dim offdate2 = Format(out2(0)("off_date"), "dd/MM/yyyy")
                devotee = out(m)("devotee")
                pg1 = pg1 + 1
                ' `c` restarts at 1 on each call, and `m` is an absolute row index, so from row 5
                ' on each page holds six rows and the break is skipped when the sixth row is the
                ' last.
                If c > 5 AndAlso m > 3 Then
                    c = 0
                    If m < out.Rows.Count - 1 Then
                        e.HasMorePages = True
                        Exit Sub
                    End If

                End If
                c = c + 1
            Next
            ' Joins the `off_date` of every `out2` row with commas, for example two dates give
            ' "d1,d2", and prints them in a box below the rows.
            strdt = out2(0)("off_date")
            If out2.Rows.Count > 1 Then
                For m = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(m)("off_date")
                Next

            End If

            obj.WriteString(graphics, x + 10, yb + 5, 400, 80, font, 10, sty2, alil, strdt, "black")

            obj.WriteString(graphics, x + 540, yb, 100, 25, font, 10, sty2, ali, tot, "black")
            ' Resetting the totals and names here lets the next receipt start from zero.
            tot = 0
            offid = 0
            offName = ""
            devotee = ""

        End Using


    End Sub
    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint

    End Sub

End Class
