' Draws one page of a printed offering receipt in one of three layouts, each taking the
' PrintPageEventArgs for that page. All three read receipt lines from the out table and offering
' dates from out2. They keep their progress in class fields: pg1 marks the next row to print,
' while tot and devotee carry values between pages. Each call prints the receipt number and date,
' then prints rows from pg1 onward up to its per-page limit. It then either sets HasMorePages and
' returns early, or prints the date list and grand total and clears the shared fields.
Imports System.Drawing.Printing
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    Private Sub singleprint_Taltador(ByVal e As PrintPageEventArgs)
        Using g As Graphics = e.Graphics
            Dim pc As New printClass

            n1 = 0
            Dim y As Integer = 105
            Dim x As Integer = 330
            Dim width As Integer = 0
            Dim style1 As String = "bold"
            Dim style2 As String = "regular"
            Dim align1 As String = "right"
            Dim align2 As String = "left"
            Dim font1 As String = "AnjaliOldLipi"
            Dim J As Integer = 1

            ' Only this layout marks reprints: when prnt_no is above 1, the receipt number gets a
            ' "(Duplicate)" suffix.
            Dim dup As String = ""
            If prnt_no > 1 Then
                dup = "(Duplicate)"
            Else
                dup = ""
            End If

            pc.WriteString(g, width + 50, y - 10, 200, 20, font1, 12, style1, align2, "A :" & out(0).Item("rpt_no") & dup, "black")
            pc.WriteString(g, width + 510, y - 10, 100, 20, font1, 12, style1, align1, Format(out(0).Item("t_date"), "dd/MM/yyyy"), "black")
            y = y + 50

            ' Starts at pg1 rather than 0 so a continuation page resumes after the last row
            ' printed on the previous page; pg1 is advanced once per row below.
            For n As Object = pg1 To out.Rows.Count - 1

                pc.WriteString(g, 5, y, 200, 40, font1, 10, style2, align2, out(n).Item("devotee"), "black")
                Dim sname As String = ""
                If Not IsDBNull(out(n).Item("s_name")) Then
                    sname = out(n).Item("s_name")
                End If
                ' The devotee name is drawn at the row's y and the other columns 5 units higher,
                ' so each row advances by a net 25 units (down 5, then up 30).
                y = y - 5
                pc.WriteString(g, width + 200, y, 200, 40, font1, 12, style2, align2, sname, "black")
                pc.WriteString(g, width + 335, y, 225, 40, font1, 12, style2, align2, out(n).Item("offering_name"), "black")

                pc.WriteString(g, width + 510, y, 100, 40, font1, 12, style2, align2, out(n).Item("qty"), "black")

                pc.WriteString(g, width + 545, y, 100, 40, font1, 12, style2, align1, out(n).Item("qty") * out(n).Item("rate"), "black")

                ' tot is a class field, so it keeps growing across continuation pages until the
                ' final page prints and clears it; the total shown therefore sums every row on
                ' every page.
                tot = tot + (out(n).Item("qty") * out(n).Item("rate"))

                y = y + 30

                devotee = out(n).Item("devotee")

                pg1 = pg1 + 1

                ' J counts rows on this page starting at 1, so the break comes after the fifth
                ' row. Example with 7 rows and pg1 at 0: rows 0 to 4 print, at n = 4 J is 5 and 4
                ' < 6, so HasMorePages is set and pg1 is 5. The next page prints rows 5 and 6 and
                ' then the totals. If the fifth row is the last one, no extra page is requested.
                If J > 4 Then
                    If n < out.Rows.Count - 1 Then
                        J = 0
                        e.HasMorePages = True
                        Return
                    End If
                End If

                J = J + 1
            Next

            ' Builds a comma-separated list of all offering dates; out2 needs at least one row
            ' because row 0 is read without a check.
            strdt = Format(out2(0).Item("off_date"), "dd-MM-yy")

            If out2.Rows.Count > 1 Then

                For index3 As Integer = 1 To out2.Rows.Count - 1

                    strdt = strdt + "," + Format(out2(index3).Item("off_date"), "dd-MM-yy")

                Next
            End If

            ' The date list and total are placed from the fixed x (330), not from y, so they land
            ' in the same spot however many rows the page held.
            pc.WriteString(g, width + 10, x - 20, 580, 80, font1, 12, style2, align2, strdt, "black")
            pc.WriteString(g, width + 545, x - 20, 100, 25, font1, 12, style2, align1, tot, "black")

            y = x + 20
            pc.Footer(g, 20, y)
            ' Clearing these fields after the last page readies them for the next receipt; pg1 is
            ' not reset here.
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using

    End Sub

    Private Sub singleprint_pellador(ByVal e As PrintPageEventArgs)
        Using g As Graphics = e.Graphics
            Dim pc As New printClass

            n1 = 0
            Dim y As Integer = 80
            Dim x As Integer = 330
            Dim width As Integer = 0
            Dim style1 As String = "bold"
            Dim style2 As String = "regular"
            Dim align1 As String = "right"
            Dim align2 As String = "left"
            Dim font1 As String = "AnjaliOldLipi"
            Dim J As Integer = 1

            ' Same flow as the Taltador layout, but with no duplicate marker and different header
            ' positions.
            pc.WriteString(g, width + 150, y - 30, 200, 20, font1, 12, style1, align2, "A :" & out(0).Item("rpt_no"), "black")
            pc.WriteString(g, width + 510, y - 10, 100, 20, font1, 12, style1, align1, Format(out(0).Item("t_date"), "dd/MM/yyyy"), "black")
            y = y + 35

            For n As Object = pg1 To out.Rows.Count - 1

                pc.WriteString(g, 5, y, 200, 40, font1, 10, style2, align2, out(n).Item("devotee"), "black")
                Dim sname As String = ""

                If Not IsDBNull(out(n).Item("s_name")) Then
                    sname = out(n).Item("s_name")
                End If
                y = y - 5
                pc.WriteString(g, width + 200, y, 200, 40, font1, 12, style2, align2, sname, "black")
                ' The offering column appends dev_shortname after a dash.
                pc.WriteString(g, width + 335, y, 225, 40, font1, 12, style2, align2, out(n).Item("offering_name") & " - " & out(n).Item("dev_shortname"), "black")

                pc.WriteString(g, width + 510, y, 100, 40, font1, 12, style2, align2, out(n).Item("qty"), "black")

                pc.WriteString(g, width + 535, y, 100, 40, font1, 12, style2, align1, (out(n).Item("qty") * out(n).Item("rate")), "black")

                tot = tot + (out(n).Item("qty") * out(n).Item("rate"))

                ' Net advance per row is 35 units (down 5, up 40).
                y = y + 40

                devotee = out(n).Item("devotee")

                pg1 = pg1 + 1

                ' Breaks after the fourth row on a page, using the same J counting as the Taltador
                ' layout.
                If J > 3 Then
                    If n < out.Rows.Count - 1 Then
                        J = 0
                        e.HasMorePages = True
                        Return
                    End If
                End If

                J = J + 1
            Next

            strdt = Format(out2(0).Item("off_date"), "dd-MM-yy")

            If out2.Rows.Count > 1 Then

                For index3 As Integer = 1 To out2.Rows.Count - 1

                    strdt = strdt + "," + Format(out2(index3).Item("off_date"), "dd-MM-yy")

                Next
            End If

            ' Only the date list and total are printed at the end; unlike the Taltador layout, no
            ' footer is drawn.
            pc.WriteString(g, width + 10, x - 60, 600, 80, font1, 12, style2, align2, strdt, "black")

            pc.WriteString(g, width + 535, x - 15, 100, 25, font1, 12, style2, align1, tot, "black")
            tot = 0
            offid = 0
            offName = ""
            devotee = ""

        End Using

    End Sub


    Private Sub singlePrint_Lannovio(ByVal e As PrintPageEventArgs)

        Using g As Graphics = e.Graphics
            Dim pc As New printClass

            n1 = 0
            Dim y As Integer = 80
            Dim x As Integer = 330
            Dim width As Integer = 0
            Dim style1 As String = "bold"
            Dim style2 As String = "regular"
            Dim align1 As String = "right"
            Dim align2 As String = "left"
            Dim align3 As String = "center"
            Dim font1 As String = "AnjaliOldLipi"
            Dim J As Integer = 1

            pc.WriteString(g, width + 155, y - 10, 100, 20, font1, 10, style1, align2, "A :" & out(0).Item("rpt_no"), "black")
            pc.WriteString(g, width + 500, y - 10, 100, 20, font1, 10, style1, align1, Format(out(0).Item("t_date"), "dd/MM/yyyy"), "black")
            y = y + 40

            For n As Object = pg1 To out.Rows.Count - 1

                ' Here y moves down 10 before drawing and 20 after, so every column of a row
                ' shares one y and rows are 30 units apart.
                y = y + 10
                pc.WriteString(g, 7, y, 170, 40, font1, 10, style2, align2, out(n).Item("devotee"), "black")
                Dim sname As String = ""

                If Not IsDBNull(out(n).Item("s_name")) Then
                    sname = out(n).Item("s_name")
                End If
                pc.WriteString(g, width + 200, y, 100, 40, font1, 10, style2, align2, sname, "black")

                pc.WriteString(g, width + 285, y, 150, 40, font1, 10, style2, align2, out(n).Item("offering_name"), "black")

                ' This layout adds a right-aligned dev_name column and centres qty in a 40-unit
                ' box.
                pc.WriteString(g, width + 435, y, 100, 40, font1, 10, style2, align1, out(n).Item("dev_name"), "black")

                pc.WriteString(g, width + 525, y, 40, 40, font1, 10, style2, align3, out(n).Item("qty"), "black")

                pc.WriteString(g, width + 545, y, 100, 40, font1, 10, style2, align1, out(n).Item("qty") * out(n).Item("rate"), "black")

                tot = tot + (out(n).Item("qty") * out(n).Item("rate"))

                y = y + 20

                Format(out2(0).Item("off_date"), "dd/MM/yyyy")

                devotee = out(n).Item("devotee")

                pg1 = pg1 + 1

                ' The break needs both more than five rows on this page and an absolute row index
                ' above 3; J is reset to 0 even when no page follows. With 8 rows from pg1 0, rows
                ' 0 to 5 print, n = 5 passes both tests, and rows 6 and 7 go on the next page.
                If J > 5 Then
                    If n > 3 Then
                        J = 0
                        If n < out.Rows.Count - 1 Then
                            e.HasMorePages = True
                            Return
                        End If
                    End If
                End If

                J = J + 1
            Next

            ' Unlike the other two layouts, the dates are joined as the raw column values rather
            ' than through Format.
            strdt = out2(0).Item("off_date")

            If out2.Rows.Count > 1 Then

                For index3 As Integer = 1 To out2.Rows.Count - 1

                    strdt = strdt + "," + out2(index3).Item("off_date")

                Next
            End If

            ' Date list and total sit 10 units below x here, at the 10-point size used throughout
            ' this layout.
            pc.WriteString(g, width + 145, x + 10, 400, 80, font1, 10, style2, align2, strdt, "black")

            pc.WriteString(g, width + 545, x + 10, 100, 25, font1, 10, style2, align1, tot, "black")
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using

    End Sub


End Class
