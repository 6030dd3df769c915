' Draws receipt pages from the shared table out, and from out2 for date lists, with one call per
' PrintPageEventArgs page. The class-level pg1 holds the next row to draw, and tot sums qty times
' rate across calls. A page ends by setting HasMorePages and returning, and the next call resumes
' the loop at pg1. Totals and date lists are drawn only when a call finishes its loop, after which
' the shared values are reset. The two single layouts differ only in where things sit, while the
' multi layout also breaks pages by offering date and handles packs.
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    Private Sub singlePrint_valvilio(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Using g As Graphics = e.Graphics
            Dim pc As New printClass
            n1 = 0

            ' tc is the running vertical position, bc is the fixed y for the footer, and fc is a
            ' horizontal offset added to x positions, zero here.
            Dim tc, bc, fc As Integer
            tc = 75
            bc = 230
            fc = 0
            Dim p1, p2, r, l, f As String
            p1 = "bold" : p2 = "regular" : r = "right" : l = "left" : f = "AnjaliOldLipi"
            Dim ct1 As Integer = 1


            ' After this tc is 105, so the header line drawn at tc - 30 lands at y 75.
            tc = tc + 30

            'rpt_no
            pc.WriteString(g, 40 + fc, tc - 30, 200, 20, f, 10, p1, l, "A :" & out(0).Item("rpt_no"), "black")
            pc.WriteString(g, 400 + fc, tc - 30, 100, 25, f, 10, p2, l, Format(out(0).Item("t_date"), "dd/MM/yyyy"), "black")
            pc.WriteString(g, 240 + fc, tc - 30, 100, 20, f, 10, p1, r, Format(out(0).Item("off_date"), "dd/MM/yyyy"), "black")

            ''BODY
            For i As Object = pg1 To out.Rows.Count - 1
                tc = tc + 10
                ' devotee is a class field that is cleared only at the end, so a name that runs
                ' across a page break is not drawn again on the next page.
                If devotee <> out(i).Item("devotee") Then
                    pc.WriteString(g, 10, tc, 200, 25, f, 10, p2, l, out(i).Item("devotee"), "black")
                End If
                Dim sname As String = ""
                ' Only s_name is guarded against DBNull, and a null becomes an empty string.
                If Not IsDBNull(out(i).Item("s_name")) Then
                    sname = out(i).Item("s_name")
                End If
                pc.WriteString(g, 150 + fc, tc, 100, 40, f, 10, p2, l, sname, "black")
                pc.WriteString(g, 230 + fc, tc, 150, 25, f, 10, p2, l, out(i).Item("offering_name"), "black")
                pc.WriteString(g, 380 + fc, tc, 100, 25, f, 10, p2, l, out(i).Item("qty"), "black")
                ' The amount is qty times rate, right-aligned in a box ending at x 490; for
                ' example, qty 2 and rate 25 gives 50.
                pc.WriteString(g, 390 + fc, tc, 100, 25, f, 10, p2, r, out(i).Item("qty") * out(i).Item("rate"), "black")
                tot = tot + out(i).Item("qty") * out(i).Item("rate")
                ' Each row advances tc by 25 in total, 10 before and 15 after.
                tc = tc + 15
                devotee = out(i).Item("devotee")
                pg1 = pg1 + 1
                ' ct1 starts at 1 and is checked before it is increased, so the fifth row on a
                ' page triggers the break when rows remain. The Return skips the dates and total
                ' until the final page.
                If ct1 > 4 AndAlso pg1 < out.Rows.Count Then
                    ct1 = 0
                    e.HasMorePages = True
                    Return
                End If
                ct1 = ct1 + 1
            Next

            'Pack
            If Not IsDBNull(out(0).Item("pack_name")) Then
                If out(0).Item("pack_name") <> "" Then

                End If
            End If


            ' Indexes out2(0) with no count check, so an empty out2 throws here; the remaining
            ' rows are appended with commas.
            strdt = out2(0).Item("off_date")
            If out2.Rows.Count > 1 Then
                For i As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(i).Item("off_date")
                Next
            End If

            pc.WriteString(g, 10 + fc, bc - 10, 400, 80, f, 10, p2, l, strdt, "black")
            pc.WriteString(g, 390 + fc, bc, 100, 25, f, 10, p2, r, tot, "black")

            ' Clears the running total and the devotee for the next receipt, while pg1 is left as
            ' it is.
            tot = 0 : offid = 0 : offName = "" : devotee = ""
        End Using
    End Sub

    Private Sub singlePrint_welnevel(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Using g As Graphics = e.Graphics
            Dim pc As New printClass
            n1 = 0

            Dim tc, bc, fc As Integer
            tc = 80
            bc = 330
            fc = 0
            Dim p1, p2, r, l, f As String
            p1 = "bold" : p2 = "regular" : r = "right" : l = "left" : f = "AnjaliOldLipi"
            Dim ct1 As Integer = 1


            ' After this tc is 110, so the date list goes at y 130, the receipt number at y 129
            ' and t_date at y 110.
            tc = tc + 30
            ' strdt is built from this receipt's dates before it is drawn above the rows.
            strdt = out2(0).Item("off_date")
            If out2.Rows.Count > 1 Then
                For i As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(i).Item("off_date")
                Next
            End If
            pc.WriteString(g, 5 + fc, tc + 20, 400, 80, f, 10, p2, l, strdt, "black")
            'rpt_no
            pc.WriteString(g, 340 + fc, tc + 19, 200, 20, f, 12, p1, l, "A :" & out(0).Item("rpt_no"), "black")
            pc.WriteString(g, 330 + fc, tc, 100, 20, f, 10, p1, r, Format(out(0).Item("t_date"), "dd/MM/yyyy"), "black")

            ' The body starts at tc 170, so rows sit at y 180, 210, 240, 270 and 300, each 30
            ' apart.
            tc = tc + 60
            ''BODY
            For i As Object = pg1 To out.Rows.Count - 1
                tc = tc + 10
                If devotee <> out(i).Item("devotee") Then
                    pc.WriteString(g, 2, tc, 170, 25, f, 12, p2, l, out(i).Item("devotee"), "black")
                End If
                Dim sname As String = ""
                If Not IsDBNull(out(i).Item("s_name")) Then
                    sname = out(i).Item("s_name")
                End If
                pc.WriteString(g, 160 + fc, tc, 100, 40, f, 12, p2, l, sname, "black")
                pc.WriteString(g, 250 + fc, tc, 150, 40, f, 12, p2, l, out(i).Item("offering_name"), "black")
                pc.WriteString(g, 400 + fc, tc, 25, 25, f, 10, p2, l, out(i).Item("qty"), "black")
                pc.WriteString(g, 425 + fc, tc, 50, 25, f, 10, p2, r, out(i).Item("qty") * out(i).Item("rate"), "black")
                tot = tot + out(i).Item("qty") * out(i).Item("rate")
                tc = tc + 20
                devotee = out(i).Item("devotee")
                pg1 = pg1 + 1
                ' The same five-rows-per-page rule as the valvilio layout applies.
                If ct1 > 4 AndAlso pg1 < out.Rows.Count Then
                    ct1 = 0
                    e.HasMorePages = True
                    Return
                End If
                ct1 = ct1 + 1
            Next
            ' After five rows tc reaches 320, and the bold total goes at a fixed y 335 just below
            ' them.
            pc.WriteString(g, 425 + fc, bc + 5, 50, 25, f, 11, p1, r, tot, "black")
            tot = 0 : offid = 0 : offName = "" : devotee = ""

        End Using
    End Sub

    Private Sub multiPrint_valvilio(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Using g As Graphics = e.Graphics
            Dim pc As New printClass
            n1 = 0

            Dim tc, bc, fc As Integer
            tc = 80
            bc = 230
            fc = 0
            Dim p1, p2, r, l, f As String
            p1 = "bold" : p2 = "regular" : r = "right" : l = "left" : f = "AnjaliOldLipi"
            ' These locals hide the class-level devotee, and dt is local too, so each page draws
            ' the first row's name and dates again.
            Dim devotee As String = ""
            Dim dt As String = ""
            ' ct1 starts at 0 and is increased before the check, so the size limit ends a page
            ' after six rows.
            Dim ct1 As Integer = 0

            tc = tc + 30

            'rpt_no
            pc.WriteString(g, 40 + fc, tc - 30, 200, 20, f, 10, p1, l, "A :" & out(0).Item("rpt_no"), "black")

            ''BODY
            For i As Object = pg1 To out.Rows.Count - 1
                ' Because dt is empty at the start of each call, the first row always draws the
                ' dates at y 80, which is tc 110 minus 30.
                If dt <> Format(out(i).Item("off_date"), "dd/MM/yyyy") Then
                    pc.WriteString(g, 400 + fc, tc - 30, 100, 25, f, 10, p2, l, Format(out(i).Item("t_date"), "dd/MM/yyyy"), "black")
                End If
                If dt <> Format(out(i).Item("off_date"), "dd/MM/yyyy") Then
                    pc.WriteString(g, 240 + fc, tc - 30, 100, 20, f, 10, p1, r, Format(out(i).Item("off_date"), "dd/MM/yyyy"), "black")
                End If

                tc = tc + 10
                If devotee <> out(i).Item("devotee") Then
                    pc.WriteString(g, 10, tc, 200, 25, f, 10, p2, l, out(i).Item("devotee"), "black")
                End If
                Dim sname As String = ""
                If Not IsDBNull(out(i).Item("s_name")) Then
                    sname = out(i).Item("s_name")
                End If
                pc.WriteString(g, 150 + fc, tc, 100, 40, f, 10, p2, l, sname, "black")
                pc.WriteString(g, 230 + fc, tc, 150, 25, f, 10, p2, l, out(i).Item("offering_name"), "black")
                pc.WriteString(g, 380 + fc, tc, 100, 25, f, 10, p2, l, out(i).Item("qty"), "black")
                pc.WriteString(g, 390 + fc, tc, 100, 25, f, 10, p2, r, out(i).Item("qty") * out(i).Item("rate"), "black")
                tot = tot + out(i).Item("qty") * out(i).Item("rate")
                tc = tc + 20
                dt = Format(out(i).Item("off_date"), "dd/MM/yyyy")
                devotee = out(i).Item("devotee")
                pg1 = pg1 + 1
                ct1 = ct1 + 1
                ' The pack test reads pack_id from row 0 only, not from the current row.
                If IsDBNull(out.Rows(0).Item("pack_id")) = True Then
                    ' Without a pack, the page ends when the next row's offering date differs;
                    ' rows dated 01/05, 01/05 and 02/05 give two rows on page one and one on page
                    ' two.
                    If out.Rows.Count - 1 > i Then
                        Dim dt2 As String = Format(out(i + 1).Item("off_date"), "dd/MM/yyyy")
                        If dt <> dt2 Then
                            e.HasMorePages = True
                            Return
                        End If
                    End If
                Else
                    ' Setting the loop variable to the last index ends the loop after this row, so
                    ' a pack draws one row and then the date list and total.
                    i = out.Rows.Count - 1
                End If

                If ct1 > 5 Then
                    ct1 = 0
                    e.HasMorePages = True
                    Return
                End If
            Next

            'Pack
            If Not IsDBNull(out.Rows(0).Item("pack_id")) Then
                Dim dt1 As String = ""
                Dim dt2 As String = ""
                For i = 0 To out.Rows.Count - 1
                    ' The raw value is compared with the previous one, so only adjacent repeats
                    ' are dropped; 01/05, 01/05, 03/05 yields two dates.
                    If dt1 <> CStr(out.Rows(i).Item("off_date")) Then
                        If i = 0 Then
                            dt2 = Format(out(i).Item("off_date"), "dd/MM/yyyy")
                        Else
                            dt2 = dt2 + "," + Format(out(i).Item("off_date"), "dd/MM/yyyy")
                        End If
                        dt1 = out.Rows(i).Item("off_date")
                    End If
                Next
                ' The joined dates are right-aligned in a box 500 wide at y 170, above the total.
                pc.WriteString(g, 0 + fc, bc - 60, 500, 60, f, 10, p2, r, dt2, "black")
            End If

            pc.WriteString(g, 390 + fc, bc, 100, 25, f, 10, p2, r, tot, "black")

            ' Only tot needs clearing here, because devotee and dt are locals.
            tot = 0

        End Using
    End Sub

End Class
