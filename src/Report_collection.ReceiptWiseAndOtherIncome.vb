' Prints two paged reports for the collection form: offerings listed receipt by receipt, and other
' income listed by account. Each method is called once per page with a late-bound argument whose
' Graphics and HasMorePages members it uses. Each resumes at the shared rowCount field and prints
' rows of the shared out table up to lastRow. When a page's row limit is hit, it saves the next
' start row, bumps pageCount, sets HasMorePages and returns. Running totals are class fields that
' carry across pages. A call that reaches the end of its rows resets rowCount, pageCount and the
' totals for the next run.
Imports System.Data.SqlClient

Partial Public Class Report_collection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page of the offerings report, so per-receipt fields print only once per receipt.
    ''' Rows that share a t_id form one receipt, and only the first row of a receipt prints the
    ''' date, receipt number and cash or bank amount.
    ''' </summary>
    Private Sub PrintOfferingsRptWise(ByVal e As Object)
        Dim fnt As String
        fnt = "AnjaliOldlipi"
        Using g As Graphics = e.Graphics
            prnt.WriteString(g, 350, 10, 150, 30, fnt, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address())
            Dim ypos As Integer = 80
            Dim xpos2 As Integer = 180
            Dim xpos As Integer = 20
            Dim LineCount As Integer = 1

            ypos = ypos + 30
            ' The Active value picks between the two report titles. Both titles show the
            ' dtcollfrom to dtcollto range formatted as dd-MM-yyyy.
            If Active = "OfferingsRptWIseDelete" Then
                prnt.WriteString(g, xpos, ypos, 700, 30, fnt, 15, "r", "center", "നീക്കം ചെയ്ത വഴിപാട് റിപോർട്ട് " & Format(dtcollfrom.Value, "dd-MM-yyyy") & " TO " & Format(dtcollto.Value, "dd-MM-yyyy"), "black")
            Else
                prnt.WriteString(g, xpos, ypos, 700, 30, fnt, 15, "r", "center", "വഴിപട് കളക്ഷൻ റിപോർട്ട് " & Format(dtcollfrom.Value, "dd-MM-yyyy") & " TO " & Format(dtcollto.Value, "dd-MM-yyyy"), "black")
            End If

            ypos = ypos + 30

            ' Header box and column rules. The x offsets used here (90, 150, 290, 430, 460, 520,
            ' 590, 670) are redrawn for every data row below, so changing a column width means
            ' changing both places.
            prnt.Drline(g, xpos, ypos, 780, ypos)
            prnt.Drline(g, xpos, ypos, xpos, ypos + 40)
            prnt.Drline(g, xpos + 90, ypos, xpos + 90, ypos + 40)
            prnt.Drline(g, xpos + 150, ypos, xpos + 150, ypos + 40)
            prnt.Drline(g, xpos + 290, ypos, xpos + 290, ypos + 40)

            ypos = ypos + 10
            prnt.WriteString(g, xpos, ypos, 90, 30, fnt, 10, "r", "center", "തീയതി", "black")
            prnt.WriteString(g, xpos + 90, ypos, 60, 30, fnt, 10, "r", "center", "രശീത്", "black")
            prnt.WriteString(g, xpos + 150, ypos, 140, 30, fnt, 10, "r", "center", "പേർ", "black")
            prnt.WriteString(g, xpos + 290, ypos, 140, 30, fnt, 10, "r", "center", "വഴിപട്", "black")
            prnt.WriteString(g, xpos + 430, ypos, 30, 30, fnt, 10, "r", "center", "എണ്ണം", "black")
            prnt.WriteString(g, xpos + 460, ypos, 40, 30, fnt, 10, "r", "center", "നിരക്ക്", "black")

            prnt.WriteString(g, xpos + 540, ypos, 150, 30, fnt, 10, "r", "center", "ക്യാഷ്", "black")
            prnt.WriteString(g, xpos + 660, ypos, 150, 30, fnt, 10, "r", "center", "ബങ്ക്", "black")


            prnt.Drline(g, xpos + 290, ypos - 10, xpos + 290, ypos + 30)
            prnt.Drline(g, xpos + 430, ypos - 10, xpos + 430, ypos + 30)
            prnt.Drline(g, xpos + 460, ypos - 10, xpos + 460, ypos + 30)
            prnt.Drline(g, xpos + 520, ypos - 10, xpos + 520, ypos + 30)
            prnt.Drline(g, xpos + 590, ypos - 10, xpos + 590, ypos + 30)
            prnt.Drline(g, xpos + 670, ypos - 10, xpos + 670, ypos + 30)

            prnt.Drline(g, 780, ypos - 10, 780, ypos + 20)
            prnt.Drline(g, 780, ypos - 10, 780, ypos + 30)

            ypos = ypos + 30
            prnt.Drline(g, xpos, ypos, 780, ypos)
            ypos = ypos + 10
            ' Starts at rowCount, which is zero on the first page and the saved resume row on
            ' later pages.
            For i = rowCount To lastRow
                ' Row 0 is always the first row of a receipt, so it prints the receipt fields
                ' without checking ttid. It draws no separator because the header's bottom rule
                ' already sits above it.
                If i = 0 Then
                    prnt.WriteString(g, xpos, ypos, 90, 30, fnt, 10, "r", "left", Format(out(i)("t_date"), "dd-MM-yyyy"), "black")
                    prnt.WriteString(g, xpos + 90, ypos, 60, 30, fnt, 10, "r", "left", out(i)("rpt_no"), "black")
                    ' A receipt's amount goes to exactly one column. A positive cash value prints
                    ' under cash and adds to cashtot; otherwise the bank value prints and adds to
                    ' banktot.
                    If out(i)("cash") > 0 Then
                        prnt.WriteString(g, xpos + 520, ypos, 150, 30, fnt, 10, "r", "right", out(i)("cash"), "black")
                        cashtot = cashtot + out(i)("cash")
                    ElseIf out(i)("bank") Then
                        prnt.WriteString(g, xpos + 600, ypos, 150, 30, fnt, 10, "r", "right", out(i)("bank"), "black")
                        banktot = banktot + out(i)("bank")
                    End If

                Else
                    ' A change of t_id starts a new receipt, which draws a full-width separator
                    ' and resets the per-receipt tot. ttid is a field, so it keeps its value
                    ' across page calls.
                    If ttid <> out(i)("t_id") Then

                        prnt.WriteString(g, xpos, ypos, 90, 30, fnt, 8, "r", "left", Format(out(i)("t_date"), "dd-MM-yyyy"), "black")
                        prnt.WriteString(g, xpos + 90, ypos, 70, 30, fnt, 8, "r", "left", out(i)("rpt_no"), "black")
                        If out(i)("cash") > 0 Then
                            prnt.WriteString(g, xpos + 520, ypos, 150, 30, fnt, 8, "r", "right", out(i)("cash"), "black")
                            cashtot = cashtot + out(i)("cash")
                        ElseIf out(i)("bank") Then
                            prnt.WriteString(g, xpos + 600, ypos, 150, 30, fnt, 8, "r", "right", out(i)("bank"), "black")
                            banktot = banktot + out(i)("bank")
                        End If

                        prnt.Drline(g, xpos, ypos - 10, 780, ypos - 10)
                        tot = 0
                    End If
                End If

                ' Remembered after every row so the next row can tell whether it belongs to the
                ' same receipt.
                ttid = out(i)("t_id")
                prnt.WriteString(g, xpos + 150, ypos, 140, 30, fnt, 8, "r", "left", out(i)("devotee"), "black")
                ' For temple_id 13 the English offering name is printed and a null name is
                ' skipped. Other temples print offering_name unchecked.
                If temple_id = 13 Then
                    If Not IsDBNull(out(i)("offering_name_en")) Then
                        prnt.WriteString(g, xpos + 290, ypos, 140, 30, fnt, 8, "r", "left", out(i)("offering_name_en"), "black")
                    End If

                Else
                    prnt.WriteString(g, xpos + 290, ypos, 140, 30, fnt, 8, "r", "left", out(i)("offering_name"), "black")
                End If
                ' Quantity and rate columns are filled only for t_type 1. The line amount below
                ' prints for every row whatever its type.
                If out(i)("t_type") = 1 Then
                    prnt.WriteString(g, xpos + 430, ypos, 30, 30, fnt, 8, "r", "center", out(i)("qty"), "black")
                    prnt.WriteString(g, xpos + 460, ypos, 60, 30, fnt, 8, "r", "right", out(i)("rate"), "black")
                End If
                ' Line amount is qty times rate. For example, qty 3 at rate 20 prints 60 and adds
                ' 60 to both tot and tot1.
                prnt.WriteString(g, xpos + 520, ypos, 70, 30, fnt, 8, "r", "right", out(i)("qty") * out(i)("rate"), "black")
                tot = tot + (out(i)("qty") * out(i)("rate"))
                prnt.Drline(g, xpos, ypos - 10, xpos, ypos + 20)
                prnt.Drline(g, xpos + 90, ypos - 10, xpos + 90, ypos + 20)
                prnt.Drline(g, xpos + 150, ypos - 10, xpos + 150, ypos + 20)
                prnt.Drline(g, xpos + 290, ypos - 10, xpos + 290, ypos + 20)
                prnt.Drline(g, xpos + 430, ypos - 10, xpos + 430, ypos + 20)
                prnt.Drline(g, xpos + 460, ypos - 10, xpos + 460, ypos + 20)

                prnt.Drline(g, xpos + 520, ypos - 10, xpos + 520, ypos + 20)
                prnt.Drline(g, xpos + 590, ypos - 10, xpos + 590, ypos + 20)
                prnt.Drline(g, xpos + 670, ypos - 10, xpos + 670, ypos + 20)
                prnt.Drline(g, 780, ypos - 10, 780, ypos + 20)

                ypos = ypos + 20
                ' Within a receipt, only a partial rule from the name column to x 610 separates
                ' rows. The full-width rule comes either from the next receipt's separator or from
                ' the last-row check below.
                prnt.Drline(g, xpos + 150, ypos, 610, ypos)
                If i = lastRow Then

                    prnt.Drline(g, xpos, ypos, 780, ypos)
                End If
                ypos = ypos + 10
                ' tot1 is the grand total across all pages, printed only on the final page.
                tot1 = tot1 + (out(i)("qty") * out(i)("rate"))
                LineCount = LineCount + 1
                ' A page break is checked only when rows remain. Because LineCount starts at 1 and
                ' rises after each row, a limit of 25 allows 25 rows per page, and temple_id 12
                ' allows 35.
                If i < lastRow Then
                    If temple_id = 12 Then
                        If LineCount > 35 Then
                            rowCount = i + 1
                            If noprint = False Then
                                ' Unless noprint is set, each page break records pageCount, the
                                ' next start row, vtot, dis and the current receipt total in
                                ' Orpt1.CollRptArr.
                                Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)
                            End If
                            pageCount = pageCount + 1
                            e.HasMorePages = True
                            Return
                        End If
                    Else
                        If LineCount > 25 Then
                            rowCount = i + 1
                            If noprint = False Then
                                Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)
                            End If
                            pageCount = pageCount + 1
                            e.HasMorePages = True
                            Return
                        End If

                    End If

                End If
            Next
            ' The total line prints only when the range ends at the table's last row. It shows
            ' tot1 together with the separate cash and bank sums.
            If lastRow = out.Rows.Count - 1 Then
                prnt.Drline(g, xpos, ypos - 10, xpos, ypos + 30)
                prnt.Drline(g, 780, xpos2 - 10, 780, ypos + 30)
                prnt.WriteString(g, xpos + 630, ypos, 120, 30, fnt, 9, "b", "right", FormatNumber(tot1, 2), "black")

                prnt.WriteString(g, xpos + 10, ypos, 500, 30, fnt, 9, "b", "left", "ആകെ    (ക്യാഷ് " & cashtot.ToString & ",                 ബാങ്ക്  " & banktot.ToString & ")", "black")
                ypos = ypos + 30
                prnt.Drline(g, xpos, ypos, 780, ypos)
            End If
            e.HasMorePages = False
        End Using
        ' Reached only when no page break returned early. Clearing the shared counters and totals
        ' here makes the next print run start from row 0, page 1.
        vtot = 0
        tot = 0
        tot1 = 0
        cashtot = 0
        banktot = 0
        rowCount = 0
        pageCount = 1
    End Sub


    ''' <summary>
    ''' Draws one page of the other-income list, grouping consecutive rows by main_name. It pages
    ''' the same way as the offerings report, with a fixed 25 rows per page.
    ''' </summary>
    Private Sub PrintOtherIncome(ByVal e As Object)
        Dim fnt, mname As String
        fnt = "AnjaliOldlipi"
        ' The grand total is cleared only when printing starts from the first row, so later pages
        ' keep adding to it.
        If rowCount = 0 Then tot1 = 0
        Using g As Graphics = e.Graphics
            prnt.WriteString(g, 350, 10, 150, 30, fnt, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address())
            Dim ypos As Integer = 80
            Dim xpos2 As Integer = 180
            Dim xpos As Integer = 20
            Dim LineCount As Integer = 1
            ypos = ypos + 30

            prnt.WriteString(g, xpos, ypos, 700, 30, fnt, 15, "r", "center", "മറ്റിതര വരുമാനങ്ങൽ " & Format(dtcollfrom.Value, "dd-MM-yyyy") & " TO " & Format(dtcollto.Value, "dd-MM-yyyy"), "black")
            ypos = ypos + 30
            prnt.Drline(g, xpos, ypos, 780, ypos)
            prnt.Drline(g, xpos, ypos, xpos, ypos + 40)
            prnt.Drline(g, xpos + 50, ypos, xpos + 50, ypos + 40)
            ypos = ypos + 10

            prnt.WriteString(g, xpos, ypos, 50, 30, fnt, 10, "r", "center", "Sl", "black")
            prnt.WriteString(g, xpos + 50, ypos, 500, 30, fnt, 10, "r", "center", "തരം", "black")

            prnt.WriteString(g, xpos + 680, ypos, 100, 30, fnt, 10, "r", "center", "തുക", "black")

            prnt.Drline(g, xpos + 600, ypos - 10, xpos + 600, ypos + 30)

            prnt.Drline(g, 780, ypos - 10, 780, ypos + 30)

            ypos = ypos + 30
            prnt.Drline(g, xpos, ypos, 780, ypos)
            ' mname is local and reset on each page, so the first row of every page reprints its
            ' group name even when that group continued from the previous page.
            mname = ""
            ypos = ypos + 10
            For i = rowCount To lastRow

                ' Serial number is the zero-based row index plus one, so numbering continues
                ' across pages instead of restarting.
                prnt.WriteString(g, xpos, ypos, 50, 30, fnt, 10, "r", "left", (i + 1), "black")
                ' A new main_name prints the group name and a full-width separator. A repeated
                ' name draws a rule only from the account column rightward, which visually merges
                ' the group cell.
                If mname <> out(i)("main_name") Then
                    prnt.WriteString(g, xpos + 50, ypos, 200, 30, fnt, 10, "r", "left", out(i)("main_name"), "black")
                    prnt.Drline(g, xpos, ypos - 10, 780, ypos - 10)
                Else
                    prnt.Drline(g, xpos + 250, ypos - 10, 780, ypos - 10)
                End If
                mname = out(i)("main_name")
                prnt.WriteString(g, xpos + 250, ypos, 300, 30, fnt, 10, "r", "left", out(i)("acc_name"), "black")
                prnt.WriteString(g, xpos + 650, ypos, 100, 30, fnt, 10, "r", "right", out(i)("amount"), "black")
                ' Every row's amount is added to tot1 regardless of group.
                tot1 = tot1 + out(i)("amount")
                prnt.Drline(g, xpos, ypos - 10, xpos, ypos + 20)
                prnt.Drline(g, xpos + 50, ypos - 10, xpos + 50, ypos + 20)
                prnt.Drline(g, xpos + 50, ypos, xpos + 50, ypos + 90)
                prnt.Drline(g, xpos + 250, ypos - 10, xpos + 250, ypos + 20)
                prnt.Drline(g, xpos + 600, ypos - 10, xpos + 600, ypos + 90)
                ypos = ypos + 20
                ypos = ypos + 10
                LineCount = LineCount + 1
                ' Same break rule as the offerings report: after 25 rows, with rows remaining,
                ' save the next index and request another page.
                If i < lastRow Then
                    If LineCount > 25 Then
                        rowCount = i + 1
                        If noprint = False Then
                            Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)
                        End If
                        pageCount = pageCount + 1
                        e.HasMorePages = True
                        Return
                    End If
                End If
            Next
            ' Closes the bottom of the last row printed on this page, whether or not more pages
            ' follow.
            prnt.Drline(g, xpos, ypos - 10, 780, ypos - 10)
            ' The grand total appears only when lastRow is the table's final row, and it is
            ' formatted to two decimals.
            If lastRow = out.Rows.Count - 1 Then
                prnt.Drline(g, xpos, ypos - 10, xpos, ypos + 60)
                prnt.Drline(g, 780, xpos2 - 10, 780, ypos + 60)
                ypos = ypos + 30
                prnt.WriteString(g, xpos + 380, ypos, 200, 30, fnt, 12, "b", "left", "ആകെ", "black")
                prnt.WriteString(g, xpos + 600, ypos, 150, 30, fnt, 12, "b", "right", FormatNumber(tot1, 2), "black")
                ypos = ypos + 30
                prnt.Drline(g, xpos, ypos, 780, ypos)
            End If
            e.HasMorePages = False
        End Using
        ' As in the offerings report, this runs only when the loop finished without a page break,
        ' readying the shared state for a fresh run.
        vtot = 0
        tot = 0
        tot1 = 0
        rowCount = 0
        pageCount = 1
    End Sub

End Class
