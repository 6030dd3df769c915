' Draws receipt pages for a print job, one page per call, from the rows of the table out. Each
' routine resumes at the shared row index pg1 and prints one line per row through
' printClass.WriteString. It adds each row's qty × rate to tot and advances pg1, so the next call
' continues where the last one stopped. A page ends early, by setting HasMorePages and exiting,
' when a grouping value changes or after five rows. Only the page where the loop runs out prints
' the total and resets tot, offid, offName and devotee.
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups pages by offering date. A date heading is drawn when off_date changes, and a new page
    ''' starts before the next row whose date differs.
    ''' </summary>
    Private Sub multiPrint_ixsalin(e As System.Drawing.Printing.PrintPageEventArgs)
        Using newGraphics As Graphics = e.Graphics
            Dim p As New printClass
            n1 = 0
            Dim v As Integer = 80
            Dim h As Integer = 330
            Dim f As Integer = 0
            Dim fstb As String = "bold"
            Dim fstr As String = "regular"
            Dim stR As String = "right"
            Dim stl As String = "left"
            Dim fn As String = "AnjaliOldLipi"
            Dim offoffdate As String = ""
            Dim i As Integer = 1
            v = v + 30
            p.WriteString(newGraphics, f + 115, v - 10, 200, 20, fn, 10, fstb, stl, "A :" & out(0)("rpt_no"), "black")
            p.WriteString(newGraphics, f + 375, v - 10, 100, 20, fn, 10, fstb, stR, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            v = v + 30

            For rowIdx As Object = pg1 To out.Rows.Count - 1
                ' offoffdate starts empty on every page, so the first row of a page always gets
                ' its date heading.
                If offoffdate <> Format(out(rowIdx)("off_date"), "dd/MM/yyyy") Then
                    p.WriteString(newGraphics, f + 115, v + 206, 100, 25, fn, 10, fstr, stl, Format(out(rowIdx)("off_date"), "dd/MM/yyyy"), "black")
                    v = v + 10
                End If
                offoffdate = Format(out(rowIdx)("off_date"), "dd/MM/yyyy")

                v = v + 10
                ' devotee is a class field that persists across pages, so a devotee's name is
                ' printed only on the first of consecutive rows for that devotee.
                If devotee <> out(rowIdx)("devotee") Then
                    p.WriteString(newGraphics, 15, v, 250, 25, fn, 10, fstr, stl, out(rowIdx)("devotee"), "black")
                End If
                Dim sname As String = ""
                If Not IsDBNull(out(rowIdx)("s_name")) Then
                    sname = out(rowIdx)("s_name")
                End If
                ' With the +10 above and the +25 below, each row moves down 30 units net, plus 10
                ' more when a date heading was drawn.
                v = v - 5



                p.WriteString(newGraphics, f + 80, v, 150, 40, fn, 10, fstr, stR, sname, "black")


                p.WriteString(newGraphics, f + 235, v, 225, 40, fn, 10, fstr, stl, out(rowIdx)("offering_name"), "black")

                p.WriteString(newGraphics, f + 400, v, 100, 40, fn, 10, fstr, stl, out(rowIdx)("qty"), "black")
                ' The amount is qty × rate. For example, qty 2 at rate 50 prints 100
                ' right-aligned, and the same 100 is added to tot.
                p.WriteString(newGraphics, f + 380, v, 100, 40, fn, 10, fstr, stR, out(rowIdx)("qty") * out(rowIdx)("rate"), "black")
                tot = tot + (out(rowIdx)("qty") * out(rowIdx)("rate"))

                v = v + 25


                devotee = out(rowIdx)("devotee")
                pg1 = pg1 + 1
                ' Looks ahead at the next row's date. A different date ends the page, so each page
                ' holds a single offering date.
                If out.Rows.Count - 1 > rowIdx Then
                    Dim y As String = Format(out(rowIdx + 1)("off_date"), "dd/MM/yyyy")
                    If offoffdate <> y Then
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If
                ' i counts the rows drawn on this page. After the fifth row, if rows remain, the
                ' page breaks.
                If i > 4 Then
                    If rowIdx < out.Rows.Count - 1 Then
                        i = 0
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If
                i = i + 1
            Next

            ' Joins every off_date in out2 with commas. For example, three rows give "d1,d2,d3".
            strdt = out2(0)("off_date")
            Dim c1 As Integer
            If out2.Rows.Count > 1 Then
                For c1 = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(c1)("off_date")
                Next
            End If
            ' The total goes at a fixed height of h + 15 = 345, however many rows were drawn.
            p.WriteString(newGraphics, f + 390, h + 15, 100, 25, fn, 10, fstr, stR, tot, "black")
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using
    End Sub
    ''' <summary>
    ''' Groups pages by dev_name, which is held in devath. The header shows the date span taken from
    ''' out3.
    ''' </summary>
    Private Sub multiPrint_ixveto(e As System.Drawing.Printing.PrintPageEventArgs)
        Using newGraphics As Graphics = e.Graphics
            Dim p As New printClass
            n1 = 0
            Dim v As Integer = 80
            Dim h As Integer = 330
            Dim f As Integer = 0
            Dim fstb As String = "bold"
            Dim fstr As String = "regular"
            Dim stR As String = "right"
            Dim stl As String = "left"
            Dim fn As String = "AnjaliOldLipi"

            Dim i As Integer = 1
            v = v + 30

            ' If maxdate is later, the result reads "mindate to maxdate" in short years. If the
            ' two are equal, one full-year date is shown. Otherwise dt2 keeps its earlier value.
            If out3(0)("maxdate") > out3(0)("mindate") Then
                dt2 = Format(out3(0)("mindate"), "dd-MM-yy") & " to " & Format(out3(0)("maxdate"), "dd-MM-yy")
            ElseIf out3(0)("maxdate") = out3(0)("mindate") Then
                dt2 = Format(out3(0)("mindate"), "dd-MM-yyyy")
            End If
            p.WriteString(newGraphics, f + 120, v - 10, 300, 20, fn, 12, fstb, stl, dt2, "black")
            p.WriteString(newGraphics, f + 375, v - 10, 100, 20, fn, 10, fstb, stR, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            ' devath must already hold the first row's dev_name before the first page is printed.
            p.WriteString(newGraphics, f + 100, v + 10, 200, 20, fn, 10, fstb, stl, devath, "black")
            p.WriteString(newGraphics, f + 400, v + 10, 200, 20, fn, 10, fstb, stl, "A :" & out(0)("rpt_no"), "black")
            v = v + 50
            For rowIdx As Object = pg1 To out.Rows.Count - 1

                v = v + 10

                ' Unlike the date-grouped routine, this one prints the devotee on every row.
                p.WriteString(newGraphics, 15, v, 250, 25, fn, 10, fstr, stl, out(rowIdx)("devotee"), "black")
                Dim sname As String = ""
                If Not IsDBNull(out(rowIdx)("s_name")) Then
                    sname = out(rowIdx)("s_name")
                End If
                p.WriteString(newGraphics, f + 80, v, 150, 40, fn, 10, fstr, stR, sname, "black")
                p.WriteString(newGraphics, f + 235, v, 225, 40, fn, 10, fstr, stl, out(rowIdx)("offering_name") & " (" & out(rowIdx)("qty") & ")", "black")
                p.WriteString(newGraphics, f + 380, v, 100, 40, fn, 10, fstr, stR, out(rowIdx)("qty") * out(rowIdx)("rate"), "black")
                tot = tot + (out(rowIdx)("qty") * out(rowIdx)("rate"))
                v = v + 20

                devotee = out(rowIdx)("devotee")
                pg1 = pg1 + 1
                If rowIdx < (out.Rows.Count - 1) Then
                    ' When the next row's dev_name differs, it is stored in devath and the page
                    ' ends, so the next page's header shows the new name.
                    If out(rowIdx + 1)("dev_name") <> devath Then
                        e.HasMorePages = True
                        devath = out(rowIdx + 1)("dev_name")
                        Exit Sub
                    End If
                End If
                If i > 4 Then
                    If rowIdx < out.Rows.Count - 1 Then
                        i = 0
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If
                i = i + 1
            Next

            ' The total is printed at the fixed height h + 5 = 335.
            p.WriteString(newGraphics, f + 380, h + 5, 100, 25, fn, 10, fstr, stR, tot, "black")
            tot = 0
            offid = 0
            offName = ""
            devotee = ""

        End Using
    End Sub

End Class
