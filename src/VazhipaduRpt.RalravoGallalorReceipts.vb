' Draws two receipt layouts onto a print page, each called with the page's PrintPageEventArgs.
' Both read item rows from out starting at row pg1, draw one line per row and add qty times rate
' into tot. They stop early with HasMorePages set, so the next call resumes at the advanced pg1.
' The form-level fields pg1, tot and devotee carry state across pages: tot and devotee are reset
' only after the last page, and pg1 is not reset in these methods. out and out2 must each hold at
' least one row, since row 0 of each is read without a check.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    Private Sub singlePrint_ralravo_subrhamanya(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Using g As System.Drawing.Graphics = e.Graphics
            Dim objPrint As New printClass
            n1 = 0
            Dim XCord As Integer = 90
            Dim YCord As Integer = 340
            Dim leftMargin As Integer = 0
            Dim boldFont As [String] = "bold"
            Dim regularFont As [String] = "regular"
            Dim rightsight As [String] = "right"
            Dim leftsight As [String] = "left"
            Dim f1 As [String] = "AnjaliOldLipi"
            Dim prnt As String
            Dim sts As Integer = 1
            prnt = ""
            ' A prnt_no above 1 appends the duplicate marker to the receipt number heading.
            If prnt_no > 1 Then
                prnt = "(Duplicate)"
            Else
                prnt = ""
            End If

            ' XCord is raised to 120 and the heading is drawn at XCord - 30, which is 90; the item
            ' rows then start at 120 + 40 = 160.
            XCord = XCord + 30
            objPrint.WriteString(g, leftMargin + 145, XCord - 30, 200, 20, f1, 12, boldFont, leftsight, cmt_id & "-A:" & out(0)("rpt_no") & prnt, "black")
            objPrint.WriteString(g, leftMargin + 520, XCord - 30, 100, 25, f1, 12, regularFont, leftsight, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")

            XCord = XCord + 40
            ' The loop starts at pg1, so after a page break the next call continues at the first
            ' unprinted row.
            For i As Object = pg1 To out.Rows.Count - 1
                Dim master As String = ""
                If Not IsDBNull(out(i)("s_name")) Then
                    master = out(i)("s_name")
                End If
                ' devotee holds the previous row's devotee, kept across pages, so the name and
                ' s_name are drawn only on the first of consecutive rows for the same devotee.
                If devotee <> out(i)("devotee") Then
                    objPrint.WriteString(g, leftMargin, XCord, 200, 25, f1, 10, regularFont, leftsight, out(i)("devotee"), "black")
                    objPrint.WriteString(g, leftMargin + 185, XCord, 100, 40, f1, 10, regularFont, leftsight, master, "black")
                End If
                objPrint.WriteString(g, leftMargin + 280, XCord, 200, 25, f1, 10, regularFont, leftsight, out(i)("offering_name"), "black")
                objPrint.WriteString(g, leftMargin + 435, XCord, 100, 25, f1, 8, regularFont, leftsight, out(i)("dev_name"), "black")
                objPrint.WriteString(g, leftMargin + 520, XCord, 100, 25, f1, 10, regularFont, leftsight, out(i)("qty"), "black")
                objPrint.WriteString(g, leftMargin + 530, XCord, 100, 25, f1, 10, regularFont, rightsight, out(i)("qty") * out(i)("rate"), "black")
                XCord = XCord + 30
                ' tot keeps growing across pages because the early return below skips the reset at
                ' the end; the grand total appears only on the last page.
                tot = tot + (out(i)("qty") * out(i)("rate"))
                devotee = out(i)("devotee")

                pg1 = pg1 + 1
                ' sts is local and restarts at 1 on each page, and it is tested after a row is
                ' drawn, so six rows fit a page: rows one to five raise sts to 6, and row six sees
                ' 6 > 5 and breaks. No break happens on the last row, so the totals follow on the
                ' same page.
                If sts > 5 AndAlso i < out.Rows.Count - 1 Then
                    sts = 0
                    e.HasMorePages = True
                    Return
                Else
                    sts = sts + 1
                End If
            Next i
            If Not IsDBNull(out(0)("pack_name")) Then
                If out(0)("pack_name") <> "" Then

                End If
            End If
            ' Joins every off_date in out2 with commas, so three rows give "first,second,third".
            strdt = out2(0)("off_date")
            If out2.Rows.Count > 1 Then
                For i As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(i)("off_date")
                Next
            End If

            objPrint.WriteString(g, leftMargin + 30, YCord - 10, 500, 60, f1, 10, regularFont, leftsight, strdt, "black")
            ' The total is drawn at the fixed YCord, not below the last item row.
            objPrint.WriteString(g, leftMargin + 530, YCord, 100, 25, f1, 12, regularFont, rightsight, tot, "black")
            tot = 0

            ' Clearing devotee makes the next receipt print its first devotee name again.
            offid = 0
            offName = ""
            devotee = ""
        End Using

    End Sub

    ''' <summary>
    ''' Unlike the other layout, this one draws the devotee name on every row, splits pages by
    ''' prasadam counter and adds a footer on the final page.
    ''' </summary>
    Private Sub singlePrint_gallalor(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Using g As System.Drawing.Graphics = e.Graphics
            Dim objPrint As New printClass
            n1 = 0
            Dim XCord As Integer = 90
            Dim YCord As Integer = 340
            Dim leftMargin As Integer = 10
            Dim boldFont As [String] = "bold"
            Dim regularFont As [String] = "regular"
            Dim rightsight As [String] = "right"
            Dim leftsight As [String] = "left"
            Dim f1 As [String] = "AnjaliOldLipi"

            XCord = XCord + 30
            objPrint.WriteString(g, leftMargin + 150, XCord - 30, 200, 20, f1, 12, boldFont, leftsight, cmt_id & "-A:" & out(0)("rpt_no"), "black")
            Dim sts As Integer = 1
            objPrint.WriteString(g, leftMargin + 555, XCord - 30, 100, 25, f1, 12, regularFont, leftsight, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")

            XCord = XCord + 10
            Dim prev_count As Integer
            prev_count = 0
            strdt = ""
            Dim mtrs As String
            mtrs = ""

            For i As Object = pg1 To out.Rows.Count - 1
                Dim master As String = ""
                If Not IsDBNull(out(i)("s_name")) Then
                    master = out(i)("s_name")
                End If
                objPrint.WriteString(g, leftMargin, XCord, 150, 25, f1, 10, regularFont, leftsight, out(i)("devotee"), "black")
                objPrint.WriteString(g, leftMargin + 150, XCord, 100, 40, f1, 10, regularFont, leftsight, master, "black")
                objPrint.WriteString(g, leftMargin + 250, XCord, 250, 25, f1, 10, regularFont, leftsight, out(i)("offering_name"), "black")
                objPrint.WriteString(g, leftMargin + 450, XCord, 30, 25, f1, 10, regularFont, leftsight, out(i)("qty"), "black")
                objPrint.WriteString(g, leftMargin + 480, XCord, 100, 25, f1, 10, regularFont, leftsight, out(i)("dev_name"), "black")
                objPrint.WriteString(g, leftMargin + 540, XCord, 100, 25, f1, 10, regularFont, rightsight, out(i)("qty") * out(i)("rate"), "black")
                XCord = XCord + 20
                tot = tot + (out(i)("qty") * out(i)("rate"))
                devotee = out(i)("devotee")

                pg1 = pg1 + 1
                ' counter_no keeps the current row's prasadam_counter, so the label drawn at the
                ' page bottom matches the counter of the rows on that page.
                counter_no = out(i)("prasadam_counter")
                Dim new_count As Integer = out(i)("prasadam_counter")
                ' When the next row has a different prasadam_counter, the page breaks, so items
                ' from different counters never share a page. The row-count check below is reached
                ' only when the counter stays the same.
                If i < out.Rows.Count - 1 AndAlso out(i + 1)("prasadam_counter") <> new_count Then
                    sts = 0
                    objPrint.WriteString(g, leftMargin + 30, YCord - 50, 500, 100, f1, 10, regularFont, leftsight, strdt, "black")
                    ' A counter_no of 1 picks the first Malayalam label; any other value picks the
                    ' second.
                    If counter_no = 1 Then
                        objPrint.WriteString(g, leftMargin + 30, YCord + 10, 500, 60, f1, 10, regularFont, leftsight, "അകത്ത്", "black")
                    Else
                        objPrint.WriteString(g, leftMargin + 30, YCord + 10, 500, 60, f1, 10, regularFont, leftsight, "പുറത്ത്", "black")
                    End If
                    strdt = ""
                    mtrs = ""
                    counter_no = 0
                    e.HasMorePages = True
                    prev_count = out(i)("prasadam_counter")
                    Return
                ElseIf sts > 4 AndAlso i < out.Rows.Count - 1 Then
                    sts = 0
                    objPrint.WriteString(g, leftMargin + 30, YCord - 50, 500, 100, f1, 10, regularFont, leftsight, mtrs, "black")
                    If counter_no = 1 Then
                        objPrint.WriteString(g, leftMargin + 30, YCord + 10, 500, 60, f1, 10, regularFont, leftsight, "അകത്ത്", "black")
                    Else
                        objPrint.WriteString(g, leftMargin + 30, YCord + 10, 500, 60, f1, 10, regularFont, leftsight, "പുറത്ത്", "black")
                    End If
                    strdt = ""
                    mtrs = ""
                    prev_count = out(i)("prasadam_counter")
                    e.HasMorePages = True
                    Return
                End If
                prev_count = out(i)("prasadam_counter")
                sts = sts + 1
            Next i
            If Not IsDBNull(out(0)("pack_name")) Then
                If out(0)("pack_name") <> "" Then

                End If
            End If
            strdt = out2(0)("off_date")
            If out2.Rows.Count > 1 Then
                For i As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(i)("off_date")
                Next
            End If

            ' On the final page, the off dates, total and counter label sit at fixed offsets from
            ' YCord: the total at 320 and the label at 350.
            objPrint.WriteString(g, leftMargin + 30, YCord - 50, 500, 100, f1, 10, regularFont, leftsight, strdt, "black")
            objPrint.WriteString(g, leftMargin + 540, YCord - 20, 100, 25, f1, 12, regularFont, rightsight, tot, "black")
            If counter_no = 1 Then
                objPrint.WriteString(g, leftMargin + 30, YCord + 10, 500, 60, f1, 10, regularFont, leftsight, "അകത്ത്", "black")
            Else
                objPrint.WriteString(g, leftMargin + 30, YCord + 10, 500, 60, f1, 10, regularFont, leftsight, "പുറത്ത്", "black")
            End If
            ' The footer gets position 370, just below the counter label.
            XCord = YCord + 30
            objPrint.Footer(g, 20, XCord)

            ' Clearing tot and devotee here, after the last page only, starts the next receipt
            ' from zero with its first devotee name shown.
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using
    End Sub
End Class
