' Builds and prints collection reports for the date range chosen on this form. The commission
' routine reads per-offering, per-category rows from class_report and fills the det table. That
' table gets one row per offering with its count, one column per category holding commission times
' quantity, and a closing total row. The two print routines are page handlers that share
' form-level state: they print rows rowCount through lastRow of out, carry the totals tot and vtot
' across pages, and record each page break in Orpt1.CollRptArr unless noprint is set. After the
' final page they reset rowCount, the totals and pageCount, so the next print job starts again at
' row 0, page 1.
Imports Brivaria.printClass
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Partial Public Class Report_collection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes two passes over the same report rows. The first creates the det rows and the second
    ''' fills their category amounts, so both passes must advance detRow on the same off_id changes
    ''' to land on matching rows.
    ''' </summary>
    Private Sub ValvadorOfferings()
        Dim report As New class_report()
        out1 = report.CommissionReport(dtcollfrom.Value, dtcollto.Value)
        out = report.GetCommissionEmployees()
        ' The extra total row makes out non-empty, so the inner loop of the second pass runs at
        ' least once for every report row.
        out.Rows.Add(0, "ആകെ")
        Dim offId As Integer = 0
        Dim detRow As Integer = -1
        det.Rows.Clear()
        Dim totalRow As Integer
        ' A new det row is started only when off_id differs from the previous row's, so rows for
        ' one offering must arrive consecutively. Only the first row of each group supplies the
        ' name and count.
        For f As Integer = 0 To out1.Rows.Count - 1
            If offId <> out1.AsEnumerable(f)("off_id") Then
                detRow = detRow + 1
                det.Rows.Add()
                det.AsEnumerable(detRow)("വഴിപാട്") = out1.AsEnumerable(f)("offering_name")
                det.AsEnumerable(detRow)("എണ്ണം") = out1.AsEnumerable(f)("qty")
                offId = CInt(out1.AsEnumerable(f)("off_id"))
            End If
        Next
        ' Appends the total row after all offering rows; its index is captured below as totalRow.
        det.Rows.Add(detRow + 1)("വഴിപാട്") = "ആകെ"
        detRow = -1
        offId = 0
        ' Both counters are reset so the second pass steps through det in the same order as the
        ' first.
        totalRow = det.Rows.Count - 1
        For h As Integer = 0 To out1.Rows.Count - 1
            For j As Integer = 0 To out.Rows.Count - 1
                ' This fires only on the first inner iteration for each new offering, because
                ' offId is updated at once. Each offering's quantity is therefore added to the
                ' total row exactly once, starting from the first value when the cell is still
                ' DBNull.
                If offId <> out1.AsEnumerable(h)("off_id") Then
                    detRow = detRow + 1
                    offId = CInt(out1.AsEnumerable(h)("off_id"))
                    If IsDBNull(det.Rows(totalRow)("എണ്ണം")) Then
                        det.AsEnumerable(totalRow)("എണ്ണം") = out1.AsEnumerable(h)("qty")
                    Else
                        det.AsEnumerable(totalRow)("എണ്ണം") = out1.AsEnumerable(h)("qty") + det.Rows(totalRow)("എണ്ണം")
                    End If
                End If
                ' Rows with no category are skipped. Otherwise the category name picks the det
                ' column that receives the amount.
                If Not IsDBNull(out1.AsEnumerable(h)("cat_id")) AndAlso out.AsEnumerable(j)("category_id") = out1.AsEnumerable(h)("cat_id") Then
                    Dim catName As Object = out.AsEnumerable(j)("category_name")
                    ' A zero commission is treated as false, so that cell stays empty.
                    If out1.AsEnumerable(h)("commission") Then
                        ' For example, offering 5 with qty 3 has commission 10 in category 1 and 4
                        ' in category 2. Its det row gets 30 and 12, and each amount is also added
                        ' to the matching column of the total row.
                        det.AsEnumerable(detRow)(catName) = out1.AsEnumerable(h)("commission") * out1.AsEnumerable(h)("qty")
                        If IsDBNull(det.Rows(totalRow)(catName)) Then
                            det.AsEnumerable(totalRow)(catName) = out1.AsEnumerable(h)("commission") * out1.AsEnumerable(h)("qty")
                        Else
                            det.AsEnumerable(totalRow)(catName) = det.Rows(totalRow)(catName) + out1.AsEnumerable(h)("commission") * out1.AsEnumerable(h)("qty")
                        End If
                    End If
                End If
            Next
        Next
        ' Printing of the result starts again from page one.
        pageCount = 1
    End Sub

    ''' <summary>
    ''' Prints one page of out as a numbered table with name, count, rate and amount columns. It
    ''' ends the job or asks for another page once the row limit is reached.
    ''' </summary>
    Private Sub PrintOfferings(ByVal e As Object)
        Dim fontName As String = "AnjaliOldlipi"
        Dim y, topY, leftX, lines As Integer
        Dim i As Object
        ' Returning early for a page break still leaves this block, so the graphics object is
        ' released on every path.
        Using gr As Graphics = e.Graphics
            prnt.WriteString(gr, 350, 10, 150, 30, fontName, 10, "r", "left", CStr(pageCount), "black")
            prnt.Heading(gr, 40, 20, 700, 30, 15, "Blue", global1.Address())
            y = 80
            topY = 180
            leftX = 20
            lines = 1
            y = y + 30
            prnt.WriteString(gr, leftX, y, 700, 30, fontName, 15, "r", "center", "വഴിപട് കളക്ഷൻ റിപോർട്ട് " & Format(dtcollfrom.Value, "dd-MM-yyyy") & " TO " & Format(dtcollto.Value, "dd-MM-yyyy"), "black")
            y = y + 30
            prnt.Drline(gr, leftX, y, 780, y)
            prnt.Drline(gr, leftX, y, leftX, y + 40)
            prnt.Drline(gr, leftX + 50, y, leftX + 50, y + 40)
            y = y + 10
            prnt.WriteString(gr, leftX, y, 50, 30, fontName, 10, "r", "center", "Sl", "black")
            prnt.WriteString(gr, leftX + 50, y, 400, 30, fontName, 10, "r", "center", "വഴിപട്", "black")
            prnt.WriteString(gr, leftX + 480, y, 50, 30, fontName, 10, "r", "center", "എണ്ണം", "black")
            prnt.WriteString(gr, leftX + 550, y, 50, 30, fontName, 10, "r", "center", "നിരക്ക്", "black")
            prnt.WriteString(gr, leftX + 600, y, 150, 30, fontName, 10, "r", "center", "തുക", "black")
            prnt.Drline(gr, leftX + 480, y - 10, leftX + 480, y + 30)
            prnt.Drline(gr, leftX + 530, y - 10, leftX + 530, y + 30)
            prnt.Drline(gr, leftX + 630, y - 10, leftX + 630, y + 30)
            prnt.Drline(gr, 780, y - 10, 780, y + 30)
            y = y + 30
            prnt.Drline(gr, leftX, y, 780, y)
            y = y + 10
            ' Resumes at rowCount, the first row not printed on an earlier page. Each row advances
            ' y by 30.
            For i = rowCount To lastRow
                prnt.WriteString(gr, leftX, y, 50, 30, fontName, 10, "r", "left", CStr(i + 1), "black")
                prnt.WriteString(gr, leftX + 50, y, 400, 30, fontName, 10, "r", "left", CStr(out.AsEnumerable(CInt(i))("offerings")), "black")
                ' Count and rate appear only for rows whose t_type is 1, but the amount qty * rate
                ' is printed for every row.
                If out.AsEnumerable(CInt(i))("t_type") = 1 Then
                    prnt.WriteString(gr, leftX + 480, y, 50, 30, fontName, 10, "r", "center", CStr(out.AsEnumerable(CInt(i))("qty")), "black")
                    prnt.WriteString(gr, leftX + 530, y, 100, 30, fontName, 10, "r", "right", CStr(out.AsEnumerable(CInt(i))("rate")), "black")
                End If
                prnt.WriteString(gr, leftX + 630, y, 120, 30, fontName, 10, "r", "right", CStr(out.AsEnumerable(CInt(i))("qty") * out.AsEnumerable(CInt(i))("rate")), "black")
                prnt.Drline(gr, leftX, y - 10, leftX, y + 20)
                prnt.Drline(gr, leftX + 50, y - 10, leftX + 50, y + 20)
                prnt.Drline(gr, leftX + 480, y - 10, leftX + 480, y + 20)
                prnt.Drline(gr, leftX + 530, y - 10, leftX + 530, y + 20)
                prnt.Drline(gr, leftX + 630, y - 10, leftX + 630, y + 20)
                prnt.Drline(gr, 780, y - 10, 780, y + 20)
                y = y + 20
                prnt.Drline(gr, leftX, y, 780, y)
                y = y + 10
                ' The totals are not cleared at a page break, so they accumulate across all pages
                ' up to the grand total.
                tot = tot + out.AsEnumerable(CInt(i))("qty") * out.AsEnumerable(CInt(i))("rate")
                vtot = vtot + out.AsEnumerable(CInt(i))("qty")
                lines = lines + 1
                ' No break is made after the last row. Because lines starts at 1 and is checked
                ' after the increment, a page holds 35 rows when temple_id is 12 and 25 rows
                ' otherwise.
                If i < lastRow Then
                    If global1.temple_id = 12 Then
                        If lines > 35 Then
                            ' Remembers where the next page starts and logs this page's running
                            ' totals before requesting another page.
                            rowCount = i + 1
                            If noprint = False Then
                                Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)
                            End If
                            pageCount = pageCount + 1
                            e.HasMorePages = True
                            Exit Sub
                        End If
                    ElseIf lines > 25 Then
                        rowCount = i + 1
                        If noprint = False Then
                            Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)
                        End If
                        pageCount = pageCount + 1
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If
            Next
            ' The grand-total line is drawn only when the range reaches the final row of out.
            If lastRow = out.Rows.Count - 1 Then
                prnt.Drline(gr, leftX, y - 10, leftX, y + 30)
                prnt.Drline(gr, 780, topY - 10, 780, y + 30)
                prnt.WriteString(gr, leftX + 630, y, 120, 30, fontName, 12, "b", "right", FormatNumber(tot, 2), "black")
                prnt.WriteString(gr, leftX + 380, y, 200, 30, fontName, 12, "b", "left", "ആകെ", "black")
                y = y + 30
                prnt.Drline(gr, leftX, y, 780, y)
            End If
            e.HasMorePages = False
        End Using
        ' Resetting the state here lets the next print job start from the first row.
        vtot = 0
        tot = 0
        rowCount = 0
        pageCount = 1
    End Sub

    ''' <summary>
    ''' Uses the same layout and paging as the offerings report, but prints group rows with their
    ''' stored amt instead of qty * rate.
    ''' </summary>
    Private Sub PrintGrouWiseCollection(ByVal e As Object)
        Dim fontName As String = "AnjaliOldlipi"
        Dim y, topY, leftX, lines As Integer
        Dim i As Object
        Using gr As Graphics = e.Graphics
            prnt.WriteString(gr, 350, 10, 150, 30, fontName, 10, "r", "left", CStr(pageCount), "black")
            prnt.Heading(gr, 40, 20, 700, 30, 15, "Blue", global1.Address())
            y = 80
            topY = 180
            leftX = 20
            lines = 1
            y = y + 30
            prnt.WriteString(gr, leftX, y, 700, 30, fontName, 15, "r", "center", " കളക്ഷൻ റിപോർട്ട് " & Format(dtcollfrom.Value, "dd-MM-yyyy") & " TO " & Format(dtcollto.Value, "dd-MM-yyyy"), "black")
            y = y + 30
            prnt.Drline(gr, leftX, y, 780, y)
            prnt.Drline(gr, leftX, y, leftX, y + 40)
            prnt.Drline(gr, leftX + 50, y, leftX + 50, y + 40)
            y = y + 10
            prnt.WriteString(gr, leftX, y, 50, 30, fontName, 10, "r", "center", "Sl", "black")
            prnt.WriteString(gr, leftX + 50, y, 400, 30, fontName, 10, "r", "center", "വഴിപട്", "black")
            prnt.WriteString(gr, leftX + 480, y, 50, 30, fontName, 10, "r", "center", "എണ്ണം", "black")
            prnt.WriteString(gr, leftX + 550, y, 50, 30, fontName, 10, "r", "center", "നിരക്ക്", "black")
            prnt.WriteString(gr, leftX + 600, y, 150, 30, fontName, 10, "r", "center", "തുക", "black")
            prnt.Drline(gr, leftX + 480, y - 10, leftX + 480, y + 30)
            prnt.Drline(gr, leftX + 530, y - 10, leftX + 530, y + 30)
            prnt.Drline(gr, leftX + 630, y - 10, leftX + 630, y + 30)
            prnt.Drline(gr, 780, y - 10, 780, y + 30)
            y = y + 30
            prnt.Drline(gr, leftX, y, 780, y)
            y = y + 10
            For i = rowCount To lastRow
                prnt.WriteString(gr, leftX, y, 50, 30, fontName, 10, "r", "left", CStr(i + 1), "black")
                prnt.WriteString(gr, leftX + 50, y, 400, 30, fontName, 10, "r", "left", CStr(out.AsEnumerable(CInt(i))("group_name")), "black")
                ' The count is shown only for groups whose group_id is below 100. The rate column
                ' keeps its heading but receives no values.
                If out.AsEnumerable(CInt(i))("group_id") < 100 Then
                    prnt.WriteString(gr, leftX + 480, y, 50, 30, fontName, 10, "r", "center", CStr(out.AsEnumerable(CInt(i))("qty")), "black")
                End If
                prnt.WriteString(gr, leftX + 630, y, 120, 30, fontName, 10, "r", "right", CStr(out.AsEnumerable(CInt(i))("amt")), "black")
                prnt.Drline(gr, leftX, y - 10, leftX, y + 20)
                prnt.Drline(gr, leftX + 50, y - 10, leftX + 50, y + 20)
                prnt.Drline(gr, leftX + 480, y - 10, leftX + 480, y + 20)
                prnt.Drline(gr, leftX + 530, y - 10, leftX + 530, y + 20)
                prnt.Drline(gr, leftX + 630, y - 10, leftX + 630, y + 20)
                prnt.Drline(gr, 780, y - 10, 780, y + 20)
                y = y + 20
                prnt.Drline(gr, leftX, y, 780, y)
                y = y + 10
                ' Only tot grows here. vtot is logged at page breaks without being updated in this
                ' routine.
                tot = tot + out.AsEnumerable(CInt(i))("amt")
                lines = lines + 1
                If i < lastRow Then
                    If global1.temple_id = 12 Then
                        If lines > 35 Then
                            rowCount = i + 1
                            If noprint = False Then
                                Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)
                            End If
                            pageCount = pageCount + 1
                            e.HasMorePages = True
                            Exit Sub
                        End If
                    ElseIf lines > 25 Then
                        rowCount = i + 1
                        If noprint = False Then
                            Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)
                        End If
                        pageCount = pageCount + 1
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If
            Next
            If lastRow = out.Rows.Count - 1 Then
                prnt.Drline(gr, leftX, y - 10, leftX, y + 30)
                prnt.Drline(gr, 780, topY - 10, 780, y + 30)
                prnt.WriteString(gr, leftX + 630, y, 120, 30, fontName, 12, "b", "right", FormatNumber(tot, 2), "black")
                prnt.WriteString(gr, leftX + 380, y, 200, 30, fontName, 12, "b", "left", "ആകെ", "black")
                y = y + 30
                prnt.Drline(gr, leftX, y, 780, y)
            End If
            e.HasMorePages = False
        End Using
        ' Clears the shared paging state, matching the reset at the end of the offerings report.
        vtot = 0
        tot = 0
        rowCount = 0
        pageCount = 1
    End Sub

End Class
