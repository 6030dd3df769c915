' Draws receipt pages from the shared tables out and out2, with one call per page from the print
' event. Each routine starts at row pg1 and prints rows. For each row it advances pg1 and adds qty
' × rate into tot. When a page is full it sets HasMorePages and exits early, and the next call
' continues from the next row. Because tot and pg1 are fields, they carry across pages, so the
' total is printed and reset only on the page that reaches the last row.
Imports System.Drawing.Printing
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    Private Sub multiPrint_misavio_bhagavathi(e As PrintPageEventArgs)
        Using g As Graphics = (e.Graphics)

            Dim p As New printClass
            n1 = 0
            Dim y As Integer = 90
            Dim x As Integer = 240
            Dim x1 As Integer = 0
            Dim bold As String = "bold"
            Dim regular As String = "regular"
            Dim rgt As String = "right"
            Dim lft As String = "left"

            Dim font As String = "AnjaliOldLipi"

            Dim Head As String = ""
            Dim Head2 As String = ""
            Dim n As Integer = 0

            'Header line 1
            y = y + 30
            ' Every page repeats the receipt number taken from row 0, whatever row the page starts
            ' at.
            p.WriteString(g, x1 + 40, y - 30, 200, 20, font, 10, bold, lft, "A :" & out(0)("rpt_no"), "black")

            For j As Object = pg1 To out.Rows.Count - 1

                ' Head2 holds the previous row's offering date, so both dates print only when the
                ' date changes. Head2 starts empty on each call, so a page's first row always
                ' prints them.
                If Head2 <> Format(out(j)("off_date"), "dd/MM/yyyy") Then
                    p.WriteString(g, x1 + 400, y - 30, 100, 25, font, 10, regular, lft, Format(out(j)("t_date"), "dd/MM/yyyy"), "black")
                End If

                If Head2 <> Format(out(j)("off_date"), "dd/MM/yyyy") Then
                    p.WriteString(g, x1 + 240, y - 30, 100, 20, font, 10, bold, rgt, Format(out(j)("off_date"), "dd/MM/yyyy"), "black")
                End If

                y = y + 10
                ' Head suppresses a repeated devotee name in the same way, but only within this
                ' page.
                If Head <> out(j)("devotee") Then
                    p.WriteString(g, 10, y, 200, 25, font, 10, regular, lft, out(j)("devotee"), "black")
                End If

                Dim name As String = ""
                If Not IsDBNull(out(j)("s_name")) Then
                    name = out(j)("s_name")
                End If
                p.WriteString(g, x1 + 150, y, 100, 40, font, 10, regular, lft, name, "black")
                p.WriteString(g, x1 + 230, y, 150, 25, font, 10, regular, lft, out(j)("offering_name"), "black")
                p.WriteString(g, x1 + 380, y, 100, 25, font, 10, regular, lft, out(j)("qty"), "black")
                p.WriteString(g, x1 + 390, y, 100, 25, font, 10, regular, rgt, out(j)("qty") * out(j)("rate"), "black")
                ' tot is not cleared by the early page exits below, so it keeps the running total
                ' for the whole receipt.
                tot = tot + (out(j)("qty") * out(j)("rate"))

                y = y + 30
                Head2 = Format(out(j)("off_date"), "dd/MM/yyyy")

                Head = out(j)("devotee")
                ' Advancing pg1 for each drawn row lets the next page call resume after it.
                pg1 = pg1 + 1

                n = n + 1

                ' When row 0 has no pack_id, the page ends if the next row's offering date
                ' differs, so each page holds one date. When pack_id is set, j jumps to the last
                ' index and the loop stops after this one row; the dates are then listed below.
                If IsDBNull(out.Rows(0).Item("pack_id")) Then
                    If out.Rows.Count - 1 > j Then
                        Dim Head3 As String = Format(out(j + 1)("off_date"), "dd/MM/yyyy")
                        If Head2 <> Head3 Then
                            e.HasMorePages = True
                            Exit Sub
                        End If
                    End If
                Else
                    j = out.Rows.Count - 1
                End If

                ' n is incremented before this check, so a page breaks after its sixth row if rows
                ' remain.
                If n > 5 AndAlso j < out.Rows.Count - 1 Then
                    n = 0
                    e.HasMorePages = True
                    Exit Sub
                End If
            Next
            If Not IsDBNull(out.Rows(0).Item("pack_id")) Then
                Dim s As String = ""
                Dim X_Offdate As String = ""
                For i As Integer = 0 To out.Rows.Count - 1

                    ' A date is appended only when it differs from the previous row. For example,
                    ' dates 1, 1, 2 give two entries, but 1, 2, 1 gives three.
                    If s <> CStr(out.Rows(i)("off_date")) Then
                        If i = 0 Then
                            X_Offdate = Format(out(i)("off_date"), "dd/MM/yyyy")
                        Else
                            X_Offdate = X_Offdate & "," & Format(out(i)("off_date"), "dd/MM/yyyy")
                        End If

                        s = out.Rows(i)("off_date")
                    End If
                Next
                ' x is used here as a vertical position: the date list is drawn at 180 and the
                ' total at 240.
                p.WriteString(g, x1, x - 60, 500, 60, font, 10, regular, rgt, X_Offdate, "black")
            End If

            p.WriteString(g, x1 + 390, x, 100, 25, font, 10, regular, rgt, tot, "black")
            tot = 0

        End Using
    End Sub


    Private Sub singleprint_belvoro(e As PrintPageEventArgs)
        Using g As Graphics = (e.Graphics)

            Dim p As New printClass
            n1 = 0
            Dim y As Integer = 80
            Dim x As Integer = 330
            Dim x1 As Integer = 0
            Dim bold As String = "bold"
            Dim regular As String = "regular"
            Dim rgt As String = "right"
            Dim lft As String = "left"

            Dim font As String = "AnjaliOldLipi"
            Dim count As Integer = 1

            'Header line 1
            p.WriteString(g, x1 + 150, y - 15, 200, 20, font, 12, bold, lft, "A :" & out(0)("rpt_no"), "black")

            p.WriteString(g, x1 + 380, y - 10, 100, 25, font, 12, regular, lft, Format(out2(0)("off_date"), "dd/MM/yyyy"), "black")
            p.WriteString(g, x1 + 505, y - 10, 100, 20, font, 12, bold, rgt, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")

            y = y + 35
            ' The loop resumes at pg1, which the previous page left at its first undrawn row.
            For k As Object = pg1 To out.Rows.Count - 1

                ' devotee is a field, so a name continuing from the previous page is not printed
                ' again. It is cleared after the last page.
                If devotee <> out(k)("devotee") Then
                    p.WriteString(g, 5, y, 200, 40, font, 10, regular, lft, out(k)("devotee"), "black")
                End If

                Dim name As String = ""
                If Not IsDBNull(out(k)("s_name")) Then
                    name = out(k)("s_name")
                End If
                ' Stepping back 5 here and forward 40 below gives 35 per row; the first row lands
                ' at 110.
                y = y - 5
                p.WriteString(g, x1 + 200, y, 200, 40, font, 12, regular, lft, name, "black")
                p.WriteString(g, x1 + 335, y, 225, 40, font, 12, regular, lft, out(k)("offering_name") & " - " & out(k)("dev_shortname"), "black")
                p.WriteString(g, x1 + 525, y, 100, 40, font, 12, regular, lft, out(k)("qty"), "black")
                p.WriteString(g, x1 + 550, y, 100, 40, font, 12, regular, rgt, out(k)("qty") * out(k)("rate"), "black")
                tot = tot + (out(k)("qty") * out(k)("rate"))


                y = y + 40
                devotee = out(k)("devotee")
                pg1 = pg1 + 1
                ' count is a local that restarts at 1 on every call. It is 4 on the fourth row, so
                ' each page holds four rows.
                If count > 3 Then
                    If k < out.Rows.Count - 1 Then

                        count = 0
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If
                count = count + 1
            Next
            ' Every out2 offering date is joined in table order with commas, with no check for
            ' duplicates.
            strdt = Format(out2(0)("off_date"), "dd-MM-yy")
            If out2.Rows.Count > 1 Then
                For i As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + Format(out2(i)("off_date"), "dd-MM-yy")
                Next
            End If
            p.WriteString(g, x1 + 10, x - 60, 600, 80, font, 12, regular, lft, strdt, "black")
            p.WriteString(g, x1 + 550, x - 20, 100, 25, font, 12, regular, rgt, tot, "black")

            tot = 0
            ' Clearing the shared fields lets the next receipt start without leftover totals or
            ' names.
            offid = 0
            offName = ""
            devotee = ""

        End Using
    End Sub

End Class
