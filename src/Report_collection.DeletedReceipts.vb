' Prints one page of a receipt-wise offerings report, either the deleted-receipts version or the
' collection version depending on Active, from the rows of out between rowCount and lastRow. It is
' called once per printed page: each call draws the header and column grid, then prints rows until
' the per-page limit is reached, saves rowCount and sets HasMorePages so the next call resumes
' there. The running totals ttid, tot, tot1, cashtot and banktot are class fields, so they carry
' from page to page. Only the final call prints the totals line and resets the counters for the
' next print run.
Partial Public Class Report_collection
    Inherits System.Windows.Forms.Form

    Private Sub PrintOfferingsRptWiseDelete(ByVal e)

        ' Every string on the page is drawn in this one font name.
        Dim BrivariaFont As String = "AnjaliOldlipi"
        Dim postop, posleft, margin As Integer
        Dim slno As Integer
        ' e has no declared type, so its members are resolved at run time. It is used as
        ' page-print arguments: Graphics is drawn on and HasMorePages is set.
        Using gr As System.Drawing.Graphics = e.Graphics
            prnt.WriteString(gr, 350, 10, 150, 30, BrivariaFont, 10, "r", "left", pageCount, "black")
            prnt.Heading(gr, 40, 20, 700, 30, 15, "Blue", global1.Address())

            ' postop is the vertical cursor in page units and each block advances it. With these
            ' values the title is drawn at y 110 and the header grid starts at 140.
            postop = 80
            posleft = 180
            margin = 20
            slno = 1

            postop += 30

            ' The two titles differ only in their text. Both end with the dtcollfrom to dtcollto
            ' date range formatted as dd-MM-yyyy.
            If Active = "OfferingsRptWIseDelete" Then
                prnt.WriteString(gr, margin, postop, 700, 30, BrivariaFont, 15, "r", "center", "നീക്കം ചെയ്ത വഴിപാട് റിപോർട്ട് " & Format(dtcollfrom.Value, "dd-MM-yyyy") & " TO " & Format(dtcollto.Value, "dd-MM-yyyy"), "black")

            Else
                prnt.WriteString(gr, margin, postop, 700, 30, BrivariaFont, 15, "r", "center", "വഴിപട് കളക്ഷൻ റിപോർട്ട് " & Format(dtcollfrom.Value, "dd-MM-yyyy") & " TO " & Format(dtcollto.Value, "dd-MM-yyyy"), "black")
            End If
            postop += 30

            ' These x offsets from margin mark the column borders. The row loop redraws the same
            ' offsets so header and body line up.
            prnt.Drline(gr, margin, postop, 780, postop)
            prnt.Drline(gr, margin, postop, margin, postop + 40)
            prnt.Drline(gr, margin + 90, postop, margin + 90, postop + 40)
            prnt.Drline(gr, margin + 150, postop, margin + 150, postop + 40)
            prnt.Drline(gr, margin + 290, postop, margin + 290, postop + 40)

            postop += 10
            prnt.WriteString(gr, margin, postop, 90, 30, BrivariaFont, 10, "r", "center", "തീയതി", "black")
            prnt.WriteString(gr, margin + 90, postop, 60, 30, BrivariaFont, 10, "r", "center", "രശീത്", "black")
            prnt.WriteString(gr, margin + 150, postop, 140, 30, BrivariaFont, 10, "r", "center", "പേർ", "black")
            prnt.WriteString(gr, margin + 290, postop, 140, 30, BrivariaFont, 10, "r", "center", "വഴിപട്", "black")
            prnt.WriteString(gr, margin + 430, postop, 30, 30, BrivariaFont, 10, "r", "center", "എണ്ണം", "black")
            prnt.WriteString(gr, margin + 460, postop, 40, 30, BrivariaFont, 10, "r", "center", "നിരക്ക്", "black")
            prnt.WriteString(gr, margin + 540, postop, 150, 30, BrivariaFont, 10, "r", "center", "ക്യാഷ്", "black")
            prnt.WriteString(gr, margin + 660, postop, 150, 30, BrivariaFont, 10, "r", "center", "ബങ്ക്", "black")

            prnt.Drline(gr, margin + 290, postop - 10, margin + 290, postop + 30)
            prnt.Drline(gr, margin + 430, postop - 10, margin + 430, postop + 30)
            prnt.Drline(gr, margin + 460, postop - 10, margin + 460, postop + 30)
            prnt.Drline(gr, margin + 520, postop - 10, margin + 520, postop + 30)
            prnt.Drline(gr, margin + 590, postop - 10, margin + 590, postop + 30)
            prnt.Drline(gr, margin + 670, postop - 10, margin + 670, postop + 30)
            prnt.Drline(gr, 780, postop - 10, 780, postop + 20)
            prnt.Drline(gr, 780, postop - 10, 780, postop + 30)

            postop += 30
            prnt.Drline(gr, margin, postop, 780, postop)
            postop += 10

            ' Printing resumes at the rowCount saved by the previous page, or at 0 on the first
            ' page.
            For i = rowCount To lastRow
                ' Index 0 occurs only on the first page. On later pages the first row is compared
                ' with the ttid kept from the previous page, so a transaction split across pages
                ' does not repeat its date, receipt number or amount.
                If i = 0 Then
                    prnt.WriteString(gr, margin, postop, 90, 30, BrivariaFont, 10, "r", "left", Format(out(i)("t_date"), "dd-MM-yyyy"), "black")
                    prnt.WriteString(gr, margin + 90, postop, 60, 30, BrivariaFont, 10, "r", "left", out(i)("rpt_no"), "black")

                    ' A transaction's amount is printed and added to cashtot or banktot once, on
                    ' its first row. A pay_mode matching neither enum value goes into neither
                    ' total.
                    If out(i)("pay_mode") = payment_mode.cash Then
                        prnt.WriteString(gr, margin + 520, postop, 150, 30, BrivariaFont, 10, "r", "right", out(i)("amount"), "black")
                        cashtot += out(i)("amount")
                    ElseIf out(i)("pay_mode") = payment_mode.bank Then
                        prnt.WriteString(gr, margin + 600, postop, 150, 30, BrivariaFont, 10, "r", "right", out(i)("amount"), "black")
                        banktot += out(i)("amount")
                    End If
                ElseIf ttid <> out(i)("t_id") Then
                    prnt.WriteString(gr, margin, postop, 90, 30, BrivariaFont, 8, "r", "left", Format(out(i)("t_date"), "dd-MM-yyyy"), "black")
                    prnt.WriteString(gr, margin + 90, postop, 70, 30, BrivariaFont, 8, "r", "left", out(i)("rpt_no"), "black")
                    If out(i)("pay_mode") = payment_mode.cash Then
                        prnt.WriteString(gr, margin + 520, postop, 150, 30, BrivariaFont, 8, "r", "right", out(i)("amount"), "black")
                        cashtot += out(i)("amount")
                    ElseIf out(i)("pay_mode") = payment_mode.bank Then
                        prnt.WriteString(gr, margin + 600, postop, 150, 30, BrivariaFont, 8, "r", "right", out(i)("amount"), "black")
                        banktot += out(i)("amount")
                    End If
                    prnt.Drline(gr, margin, postop - 10, 780, postop - 10)
                    tot = 0
                End If

                ' The current t_id is remembered so the next row, even on the next page, can tell
                ' whether it continues the same receipt.
                ttid = out(i)("t_id")
                prnt.WriteString(gr, margin + 150, postop, 140, 30, BrivariaFont, 8, "r", "left", out(i)("devotee"), "black")
                ' For temple 13 the English offering name is used, and a null leaves that cell
                ' blank rather than falling back to offering_name.
                If temple_id = 13 Then
                    If Not IsDBNull(out(i)("offering_name_en")) Then
                        prnt.WriteString(gr, margin + 290, postop, 140, 30, BrivariaFont, 8, "r", "left", out(i)("offering_name_en"), "black")

                    End If
                Else

                    prnt.WriteString(gr, margin + 290, postop, 140, 30, BrivariaFont, 8, "r", "left", out(i)("offering_name"), "black")

                End If
                ' Quantity and rate are shown only for t_type 1, but the qty times rate value
                ' below is printed for every row.
                If out(i)("t_type") = 1 Then
                    prnt.WriteString(gr, margin + 430, postop, 30, 30, BrivariaFont, 8, "r", "center", out(i)("qty"), "black")
                    prnt.WriteString(gr, margin + 460, postop, 60, 30, BrivariaFont, 8, "r", "right", out(i)("rate"), "black")
                End If

                prnt.WriteString(gr, margin + 520, postop, 70, 30, BrivariaFont, 8, "r", "right", out(i)("qty") * out(i)("rate"), "black")
                ' tot is the subtotal of the current receipt, while tot1 below accumulates the
                ' grand total across all pages.
                tot += out(i)("qty") * out(i)("rate")

                prnt.Drline(gr, margin, postop - 10, margin, postop + 20)
                prnt.Drline(gr, margin + 90, postop - 10, margin + 90, postop + 20)
                prnt.Drline(gr, margin + 150, postop - 10, margin + 150, postop + 20)
                prnt.Drline(gr, margin + 290, postop - 10, margin + 290, postop + 20)
                prnt.Drline(gr, margin + 430, postop - 10, margin + 430, postop + 20)
                prnt.Drline(gr, margin + 460, postop - 10, margin + 460, postop + 20)
                prnt.Drline(gr, margin + 520, postop - 10, margin + 520, postop + 20)
                prnt.Drline(gr, margin + 590, postop - 10, margin + 590, postop + 20)
                prnt.Drline(gr, margin + 670, postop - 10, margin + 670, postop + 20)
                prnt.Drline(gr, 780, postop - 10, 780, postop + 20)

                postop += 20
                ' A short rule under the item columns separates lines within a receipt. Only the
                ' last row gets a full-width closing rule.
                prnt.Drline(gr, margin + 150, postop, 610, postop)
                If i = lastRow Then
                    prnt.Drline(gr, margin, postop, 780, postop)
                End If
                postop += 10

                tot1 += out(i)("qty") * out(i)("rate")

                ' slno starts at 1, so after the 25th row it is 26 and the limit test breaks the
                ' page. That gives 25 rows per page, or 35 for temple 12, and only while rows
                ' remain.
                slno += 1
                If i < lastRow Then
                    If temple_id = 12 Then
                        If slno > 35 Then
                            ' The next page starts at the following row. Unless noprint is set,
                            ' the page number, start row, vtot, dis and tot are recorded in
                            ' Orpt1.CollRptArr.
                            rowCount = i + 1
                            If noprint = False Then
                                Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)
                            End If
                            pageCount += 1
                            e.HasMorePages = True

                            ' Returning here skips the resets at the end of the method, which is
                            ' what lets the totals and ttid carry into the next page's call.
                            Return
                        End If
                    Else
                        If slno > 25 Then
                            rowCount = i + 1
                            If noprint = False Then
                                Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)
                            End If
                            pageCount += 1
                            e.HasMorePages = True

                            Return
                        End If
                    End If

                End If
            Next
            ' The totals line appears only when this range reaches the last row of out.
            If lastRow = out.Rows.Count - 1 Then
                prnt.Drline(gr, margin, postop - 10, margin, postop + 30)
                prnt.Drline(gr, 780, posleft - 10, 780, postop + 30)
                prnt.WriteString(gr, margin + 630, postop, 120, 30, BrivariaFont, 9, "b", "right", FormatNumber(tot1, 2), "black")
                ' The grand total of qty times rate is printed at the right, and the cash and bank
                ' receipt totals on the left.
                prnt.WriteString(gr, margin + 10, postop, 500, 30, BrivariaFont, 9, "b", "left", "ആകെ    (ക്യാഷ് " & cashtot.ToString & ",                 ബാങ്ക്  " & banktot.ToString & ")", "black")
                postop += 30
                prnt.Drline(gr, margin, postop, 780, postop)

            End If
            ' Reaching this point means every row up to lastRow was printed, so printing stops.
            e.HasMorePages = False 'to end the loop
        End Using
        ' These run only after the last page, so the next print starts from zero and page 1. ttid
        ' is not reset here.
        vtot = 0
        tot = 0
        tot1 = 0
        cashtot = 0
        banktot = 0
        rowCount = 0
        pageCount = 1
    End Sub
End Class
