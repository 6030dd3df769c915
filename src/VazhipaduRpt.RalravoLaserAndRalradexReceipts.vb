' Prints two layouts of an offering receipt from rows shared on the form: out holds one row per
' offering and out2 holds the offering dates. Each method is called once per printed page and
' draws through a printClass helper. Paging works through shared fields: pg1 keeps the next row to
' print across calls, and tot and devotee carry the running total and last devotee between pages.
' Each method sets e.HasMorePages and returns early to ask for another page. The first method
' draws a ruled grid; the second writes only text at fixed positions.
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page of the ruled receipt. It prints at most five offering rows, then either asks
    ''' for another page or writes the date line and grand total.
    ''' </summary>
    Private Sub LaserPrint_ralravo_subrhamanya(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Using g As Graphics = e.Graphics

            Dim p As New printClass
            n1 = 0
            Dim lineheight = 30
            Dim topMargin = 340
            Dim leftMargin = 30

            Dim bold = "bold"
            Dim reg = "regular"
            Dim Rto = "right"
            Dim Lto = "left"
            Dim center = "center"
            Dim font = "AnjaliOldLipi"
            Dim p_cnt = 1
            ' The heading band sits between y=30 and y=70, so the receipt number and date below
            ' are written 30 units above the new lineheight.
            p.Drline(g, leftMargin, lineheight, 770, lineheight)
            p.Bill_Heading(g, 0, lineheight, 770, 40, 13, "Blue")
            lineheight += 40

            p.WriteString(g, leftMargin, lineheight, 770, 20, font, 12, bold, center, "വഴിപാട്‌ രശീത്‌", "black")
            lineheight += 30

            p.WriteString(g, leftMargin, lineheight - 30, 300, 20, font, 10, bold, Lto, "രശീത്‌ നം. " & cmt_id & "-A:" & (out(0)("rpt_no")), "black")
            p.WriteString(g, leftMargin + 600, lineheight - 30, 200, 25, font, 10, reg, Lto, "തീയതി. " & Format(out(0)("t_date"), "dd/MM/yyyy"), "black")

            p.Drline(g, leftMargin, lineheight, 770, lineheight)

            ' The outer borders and the quantity/amount divider run from the top rule at y=30 down
            ' to topMargin+50 to enclose the footer. The inner column dividers stop at
            ' topMargin-5, just above the footer rule.
            p.Drline(g, leftMargin, lineheight - 70, leftMargin, topMargin + 50)
            p.Drline(g, leftMargin + 200, lineheight, leftMargin + 200, topMargin - 5)
            p.Drline(g, leftMargin + 300, lineheight, leftMargin + 300, topMargin - 5)
            p.Drline(g, leftMargin + 500, lineheight, leftMargin + 500, topMargin - 5)
            p.Drline(g, leftMargin + 600, lineheight, leftMargin + 600, topMargin - 5)
            p.Drline(g, leftMargin + 650, lineheight, leftMargin + 650, topMargin + 50)
            p.Drline(g, 770, lineheight - 70, 770, topMargin + 50)
            lineheight += 5

            p.WriteString(g, leftMargin, lineheight, 200, 25, font, 10, reg, Lto, "പേര്", "black")
            p.WriteString(g, leftMargin + 200, lineheight, 100, 40, font, 10, reg, Lto, "നക്ഷത്രം", "black")
            p.WriteString(g, leftMargin + 300, lineheight, 200, 40, font, 10, reg, Lto, "വഴിപാട്‌", "black")
            p.WriteString(g, leftMargin + 500, lineheight, 100, 40, font, 10, reg, Lto, "പ്രതിഷ്ഠ", "black")
            p.WriteString(g, leftMargin + 600, lineheight, 50, 40, font, 10, reg, center, "എണ്ണം", "black")
            p.WriteString(g, leftMargin + 650, lineheight, 75, 40, font, 10, reg, center, "തുക", "black")
            lineheight += 20
            p.Drline(g, leftMargin, lineheight, 770, lineheight)

            Dim k1
            ' Starts at pg1 instead of 0, so a later PrintPage call resumes after the last row the
            ' previous page printed.
            For k1 = pg1 To out.Rows.Count - 1 Step 1
                Dim devname = ""
                If Not IsDBNull(out(k1)("s_name")) Then
                    devname = out(k1)("s_name")
                End If
                ' devotee is a shared field, so the name and star are printed only on the first of
                ' consecutive rows for the same devotee. This holds across a page break too.
                If devotee <> out(k1)("devotee") Then
                    p.WriteString(g, leftMargin, lineheight, 200, 25, font, 10, reg, Lto, out(k1)("devotee"), "black")
                    p.WriteString(g, leftMargin + 200, lineheight, 100, 40, font, 10, reg, Lto, devname, "black")
                End If

                p.WriteString(g, leftMargin + 300, lineheight, 225, 25, font, 10, reg, Lto, out(k1)("offering_name"), "black")
                p.WriteString(g, leftMargin + 525, lineheight, 100, 25, font, 8, reg, Lto, out(k1)("dev_name"), "black")
                p.WriteString(g, leftMargin + 625, lineheight, 25, 25, font, 10, reg, center, out(k1)("qty"), "black")
                p.WriteString(g, leftMargin + 650, lineheight, 75, 25, font, 10, reg, Rto, out(k1)("qty") * out(k1)("rate"), "black")
                ' Rows start at y=125 with a 30-unit pitch, so the fifth row ends at 275, below
                ' the footer rule at topMargin=340.
                lineheight = lineheight + 30

                ' tot is not reset per page, so the footer on the last page shows the total of
                ' every row on the receipt.
                tot += out(k1)("qty") * out(k1)("rate")
                devotee = out(k1)("devotee")
                pg1 = pg1 + 1
                ' p_cnt starts at 1 on each page, so the page breaks after its fifth row when rows
                ' remain. With pg1=0 and 7 rows, page one prints rows 0–4 and page two prints rows
                ' 5–6 and the total. With exactly 5 rows there is no break, because pg1 reaches
                ' Rows.Count.
                If p_cnt > 4 AndAlso pg1 < out.Rows.Count Then

                    p.Drline(g, leftMargin, topMargin, 770, topMargin)
                    p.WriteString(g, leftMargin, topMargin + 20, 200, 25, font, 10, reg, Lto, "അടുത്ത പേജിലേക്ക്‌", "black")
                    p.Drline(g, leftMargin, topMargin + 50, 770, topMargin + 50)
                    p_cnt = 0

                    e.HasMorePages = True
                    Return
                End If
                p_cnt += 1

            Next
            p.Drline(g, leftMargin, topMargin, 770, topMargin)

            If Not IsDBNull(out(0)("pack_name")) Then
                If out(0)("pack_name") <> "" Then

                End If

            End If
            ' Reads out2(0) without a count check, so out2 must hold at least one date row. Later
            ' dates are appended comma-separated.
            strdt = "വഴിപാട്‌ തീയതി " + out2(0)("off_date")


            If out2.Rows.Count > 1 Then
                For i1 = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(i1)("off_date")
                Next
            End If
            p.WriteString(g, leftMargin + 30, topMargin + 10, 500, 60, font, 10, reg, Lto, strdt, "black")

            p.WriteString(g, leftMargin + 650, topMargin + 10, 75, 25, font, 12, reg, Rto, tot, "black")
            lineheight += 55

            p.Drline(g, leftMargin, topMargin + 50, 770, topMargin + 50)
            ' Clears the shared running state so the next receipt printed through this form starts
            ' from zero.
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using


    End Sub

    ''' <summary>
    ''' Prints one page of the text-only layout. A page holds at most six rows, or only the rows of
    ''' one offering date when there is no package.
    ''' </summary>
    Private Sub multiPrint_ralradex_Subrhamanya(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Using g As Graphics = e.Graphics
            Dim p As New printClass
            n1 = 0
            Dim lineheight = 90
            Dim topMargin = 340
            ' Resets tot here, so the amount written at the end is the sum of this page's rows
            ' only.
            tot = 0
            Dim leftMargin = 30

            Dim bold = "bold"
            Dim reg = "regular"
            Dim Rto = "right"
            Dim Lto = "left"
            Dim font = "AnjaliOldLipi"
            ' This local devotee hides the shared field. The first row on every page therefore
            ' always prints the devotee name.
            Dim devotee = ""
            Dim off_date = ""
            Dim cnt = 0
            lineheight = lineheight + 30
            p.WriteString(g, leftMargin + 150, lineheight - 30, 200, 20, font, 12, bold, Lto, cmt_id & "-A :" & (out(0)("rpt_no")), "black")

            For k1 As Object = pg1 To out.Rows.Count - 1
                ' off_date starts empty, so the first row of every page triggers this. t_date is
                ' written above the row and the row moves down 30 units.
                If off_date <> Format(out(k1)("off_date"), "dd/MM/yyyy") Then
                    p.WriteString(g, leftMargin + 520, lineheight - 30, 100, 25, font, 12, reg, Lto, Format(out(k1)("t_date"), "dd/MM/yyyy"), "black")
                    lineheight += 30

                End If


                If devotee <> out(k1)("devotee") Then p.WriteString(g, leftMargin, lineheight, 200, 25, font, 10, reg, Lto, out(k1)("devotee"), "black")

                Dim devname = ""
                If Not IsDBNull(out(k1)("s_name")) Then
                    devname = out(k1)("s_name")
                End If
                p.WriteString(g, leftMargin + 180, lineheight, 100, 40, font, 10, reg, Lto, devname, "black")
                p.WriteString(g, leftMargin + 280, lineheight, 150, 25, font, 10, reg, Lto, out(k1)("offering_name"), "black")
                p.WriteString(g, leftMargin + 435, lineheight, 75, 25, font, 10, reg, Lto, out(k1)("dev_name"), "black")
                p.WriteString(g, leftMargin + 520, lineheight, 100, 25, font, 10, reg, Lto, out(k1)("qty"), "black")
                p.WriteString(g, leftMargin + 530, lineheight, 100, 25, font, 10, reg, Rto, out(k1)("qty") * out(k1)("rate"), "black")
                tot += out(k1)("qty") * out(k1)("rate")
                lineheight += 30
                ' This is checked again before off_date is updated below, so the same date change
                ' also writes the offering date at the bottom-left position.
                If off_date <> Format(out(k1)("off_date"), "dd/MM/yyyy") Then
                    p.WriteString(g, leftMargin + 120, topMargin, 100, 20, font, 12, bold, Rto, Format(out(k1)("off_date"), "dd/MM/yyyy"), "black")
                End If

                off_date = Format(out(k1)("off_date"), "dd/MM/yyyy")
                devotee = out(k1)("devotee")
                pg1 = pg1 + 1
                cnt = cnt + 1
                ' A null pack_id on the first row means no package. The page then ends whenever
                ' the next row has a different offering date, giving one page per date.
                If IsDBNull(out.Rows(0)("pack_id")) Then
                    If out.Rows.Count - 1 > k1 Then
                        Dim dte = Format(out(k1 + 1)("off_date"), "dd/MM/yyyy")

                        If off_date <> dte Then
                            e.HasMorePages = True
                            Return
                        End If
                    End If
                Else
                    ' Setting the counter to the last index makes Next end the loop after this
                    ' row. HasMorePages stays unset.
                    k1 = out.Rows.Count - 1
                End If

                ' cnt reaches 6 after the sixth row, so the page breaks there if rows remain.
                If cnt > 5 AndAlso pg1 < out.Rows.Count Then
                    cnt = 0

                    e.HasMorePages = True
                    Return

                End If
            Next
            If Not IsDBNull(out.Rows(0)("pack_id")) Then
                Dim oldpackdate = ""
                Dim pack_date = ""

                ' Walks every row, not just this page's rows, and appends each offering date that
                ' differs from the one before it. Rows sorted by date give a list of distinct
                ' dates.
                For k2 As Integer = 0 To out.Rows.Count - 1
                    If oldpackdate <> CStr(out.Rows(k2)("off_date")) Then
                        If k2 = 0 Then
                            pack_date = Format(out(k2)("off_date"), "dd/MM/yyyy")
                        Else
                            pack_date = pack_date & "," & Format(out(k2)("off_date"), "dd/MM/yyyy")
                        End If
                        oldpackdate = out.Rows(k2)("off_date")
                    End If


                Next
                p.WriteString(g, leftMargin + 30, topMargin - 60, 500, 60, font, 10, reg, Rto, pack_date, "black")
            End If
            ' Writes the page total at the bottom, on the same line as the offering date written
            ' above.
            p.WriteString(g, leftMargin + 530, topMargin, 100, 25, font, 12, reg, Rto, tot, "black")

        End Using
    End Sub
End Class
