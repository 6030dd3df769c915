' Draws receipt pages for the form's print job and checks the payment entries before a non-cash
' receipt. Each multi-row routine handles one PrintPage event. It reads the shared table out,
' starting at the row index pg1, which persists between calls. It sets e.HasMorePages and returns
' early so the next event resumes at the next unprinted row. The running total tot and the last
' devotee name also persist across pages. They are cleared only after the final row, so the
' routines must run in page order within one print job.
Imports System.Drawing.Printing
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups rows by deity (dev_name, tracked in devath) and offering date (tracked in dt2). It
    ''' starts a new page whenever either value changes between consecutive rows, or after five
    ''' rows. dt2 and devath must hold the first row's values before the first page, because they
    ''' are printed in the header before any row is read.
    ''' </summary>
    Private Sub multiPrint_Syrodex(ByVal e As PrintPageEventArgs)
        Using graphic As Graphics = e.Graphics()
            Dim p As New printClass()
            Dim s, s2 As String
            n1 = 0
            Dim yaxis As Integer = 20
            Dim xaxix As Integer = 310
            Dim padjust As Integer = 0
            Dim b As String = "bold"
            Dim r As String = "regular"
            Dim c As String = "right"
            Dim cl As String = "left"
            Dim f As String = "AnjaliOldLipi"
            Dim m As Integer = 1
            yaxis = yaxis + 38
            p.WriteString(graphic, padjust + 120, xaxix, 100, 20, f, 12, b, c, dt2, "black")
            ' Every page header takes the receipt number and transaction date from row 0, not from
            ' the current row, so out must have at least one row.
            p.WriteString(graphic, padjust + 425, yaxis + 35, 100, 20, f, 10, b, c, Format(out(0).Item("t_date"), "dd/MM/yyyy"), "black")
            p.WriteString(graphic, padjust + 155, yaxis + 15, 200, 20, f, 10, b, cl, devath, "black")
            p.WriteString(graphic, padjust + 447, yaxis + 15, 200, 20, f, 10, b, cl, "A :" & out(0).Item("rpt_no"), "black")
            yaxis = yaxis + 76
            ' Resumes at pg1, so rows already drawn on earlier pages are skipped.
            For rowNo As Object = pg1 To out.Rows.Count - 1
                s = Format(out(rowNo).Item("off_date"), "dd/MM/yyyy")
                yaxis = yaxis + 5
                p.WriteString(graphic, 25, yaxis, 170, 25, f, 10, r, cl, out(rowNo).Item("devotee"), "black")

                s2 = ""
                If Not IsDBNull(out(rowNo).Item("s_name")) Then s2 = out(rowNo).Item("s_name")
                p.WriteString(graphic, padjust + 180, yaxis, 150, 40, f, 10, r, c, s2, "black")
                p.WriteString(graphic, padjust + 350, yaxis, 170, 40, f, 10, r, cl, out(rowNo).Item("offering_name"), "black")
                p.WriteString(graphic, padjust + 530, yaxis, 50, 40, f, 10, r, cl, out(rowNo).Item("qty"), "black")
                ' The line amount is qty times rate, so qty 2 at rate 50 prints 100. The same
                ' product is added to tot, which keeps growing across pages until the final one.
                p.WriteString(graphic, padjust + 570, yaxis, 70, 40, f, 10, r, c, out(rowNo).Item("qty") * out(rowNo).Item("rate"), "black")
                tot += out(rowNo).Item("qty") * out(rowNo).Item("rate")
                yaxis = yaxis + 20
                devotee = out(rowNo).Item("devotee")
                pg1 = pg1 + 1
                ' Looks one row ahead. The next row's deity and date are stored in devath and dt2
                ' before returning, so the next page's header shows the group it is about to
                ' print.
                If (rowNo < out.Rows.Count - 1) Then
                    Dim s1 = Format(out(rowNo + 1).Item("off_date"), "dd/MM/yyyy")
                    If out(rowNo + 1).Item("dev_name") <> devath Then
                        e.HasMorePages = True
                        devath = out(rowNo + 1).Item("dev_name")
                        dt2 = s1
                        Return
                    Else
                        If dt2 <> s1 Then
                            e.HasMorePages = True
                            dt2 = s1
                            Return
                        End If
                    End If
                End If
                ' m starts at 1 and rises after each row, so the check first passes on the fifth
                ' row of a page. It only breaks the page when rows remain, which leaves the final
                ' row to fall through to the total.
                If (m > 4 AndAlso rowNo < out.Rows.Count - 1) Then
                    m = 0
                    e.HasMorePages = True
                    Return
                End If
                m = m + 1
            Next
            ' Reached only when the loop runs out of rows. The total is drawn and the shared state
            ' is reset, so a later print job starts with a zero total and always prints its first
            ' devotee name.
            p.WriteString(graphic, padjust + 540, xaxix, 100, 25, f, 10, r, c, tot, "black")
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using
    End Sub

    ''' <summary>
    ''' Puts one offering date per page. It breaks when the next row's date differs, or after five
    ''' rows, and otherwise follows the same resume-and-return pattern as the other routines.
    ''' </summary>
    Private Sub multiPrint_belvoro(ByVal e As PrintPageEventArgs)
        Using graphic As Graphics = e.Graphics()
            Dim p As New printClass()
            n1 = 0
            Dim yaxis As Integer = 80
            Dim xaxix As Integer = 330
            Dim padjust As Integer = 0
            Dim b As String = "bold"
            Dim r As String = "regular"
            Dim c As String = "right"
            Dim cl As String = "left"
            Dim f As String = "AnjaliOldLipi"
            Dim s As String = ""
            Dim m As Integer = 1

            p.WriteString(graphic, padjust + 130, yaxis - 5, 200, 20, f, 10, b, cl, "A :" & out(0).Item("rpt_no"), "black")
            p.WriteString(graphic, padjust + 485, yaxis - 10, 100, 20, f, 10, b, c, Format(out(0).Item("t_date"), "dd/MM/yyyy"), "black")
            yaxis = yaxis + 30
            For rowNo As Object = pg1 To out.Rows.Count - 1
                ' s starts empty on each page, so the first row always prints its date. Because
                ' the page breaks on any date change, the date appears once per page.
                If (s <> Format(out(rowNo).Item("off_date"), "dd/MM/yyyy")) Then
                    p.WriteString(graphic, padjust + 375, yaxis - 40, 100, 25, f, 10, r, cl, Format(out(rowNo).Item("off_date"), "dd/MM/yyyy"), "black")
                    yaxis = yaxis + 10
                End If
                s = Format(out(rowNo).Item("off_date"), "dd/MM/yyyy")
                ' devotee persists across pages. A continuation page for the same devotee
                ' therefore leaves the name blank and prints only the offering details.
                If devotee <> out(rowNo).Item("devotee") Then
                    p.WriteString(graphic, 5, yaxis, 200, 25, f, 10, r, cl, out(rowNo).Item("devotee"), "black")
                End If

                Dim s2 = ""
                If Not IsDBNull(out(rowNo).Item("s_name")) Then s2 = out(rowNo).Item("s_name")
                ' The row is drawn 5 units higher and the cursor then advances 25, so each row
                ' takes 20 units.
                yaxis = yaxis - 5
                p.WriteString(graphic, padjust + 200, yaxis, 200, 40, f, 10, r, cl, s2, "black")
                p.WriteString(graphic, padjust + 335, yaxis, 225, 40, f, 10, r, cl, out(rowNo).Item("offering_name"), "black")
                p.WriteString(graphic, padjust + 520, yaxis, 100, 40, f, 10, r, cl, out(rowNo).Item("qty"), "black")
                p.WriteString(graphic, padjust + 550, yaxis, 100, 40, f, 10, r, c, out(rowNo).Item("qty") * out(rowNo).Item("rate"), "black")
                tot += out(rowNo).Item("qty") * out(rowNo).Item("rate")
                yaxis = yaxis + 25
                devotee = out(rowNo).Item("devotee")
                pg1 = pg1 + 1
                If (out.Rows.Count - 1 > rowNo) Then
                    Dim s1 = Format(out(rowNo + 1).Item("off_date"), "dd/MM/yyyy")
                    If (s <> s1) Then
                        e.HasMorePages = True
                        Return
                    End If
                End If

                If (m > 4 AndAlso rowNo < out.Rows.Count - 1) Then
                    m = 0
                    e.HasMorePages = True
                    Return
                End If
                m = m + 1
            Next
            ' Joins every off_date in out2 with commas. For three rows this gives "d1,d2,d3". out2
            ' must have at least one row or indexing row 0 fails.
            strdt = out2(0).Item("off_date")
            If out2.Rows.Count > 1 Then
                For p1 As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(p1).Item("off_date")
                Next
            End If
            p.WriteString(graphic, padjust + 550, xaxix - 20, 100, 25, f, 10, r, c, tot, "black")
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using
    End Sub
    ''' <summary>
    ''' Lists rows without date grouping and allows six per page, because the break check only
    ''' passes once m exceeds 5. After the last row it prints the comma-joined offering dates from
    ''' out2 and the total.
    ''' </summary>
    Private Sub singlePrint_ixsalin(ByVal e As PrintPageEventArgs)
        Using graphic As Graphics = e.Graphics()
            Dim p As New printClass()
            n1 = 0
            Dim yaxis As Integer = 80
            Dim xaxix As Integer = 330
            Dim padjust As Integer = 0
            Dim b As String = "bold"
            Dim r As String = "regular"
            Dim c As String = "right"
            Dim cl As String = "left"
            Dim f As String = "AnjaliOldLipi"
            Dim m As Integer = 1
            yaxis = yaxis + 30

            p.WriteString(graphic, padjust + 115, yaxis - 10, 200, 20, f, 10, b, cl, "A :" & out(0).Item("rpt_no"), "black")
            p.WriteString(graphic, padjust + 375, yaxis - 10, 100, 20, f, 10, b, c, Format(out(0).Item("t_date"), "dd/MM/yyyy"), "black")
            yaxis = yaxis + 30
            For rowNo As Object = pg1 To out.Rows.Count - 1

                ' The cursor advances 10 before each row and 15 after it, so each row takes 25
                ' units.
                yaxis = yaxis + 10
                If devotee <> out(rowNo).Item("devotee") Then
                    p.WriteString(graphic, 15, yaxis, 200, 25, f, 10, r, cl, out(rowNo).Item("devotee"), "black")
                End If

                Dim s2 = ""
                If Not IsDBNull(out(rowNo).Item("s_name")) Then s2 = out(rowNo).Item("s_name")
                p.WriteString(graphic, padjust + 135, yaxis, 150, 40, f, 10, r, cl, s2, "black")
                p.WriteString(graphic, padjust + 235, yaxis, 225, 25, f, 10, r, cl, out(rowNo).Item("offering_name"), "black")
                p.WriteString(graphic, padjust + 400, yaxis, 100, 25, f, 10, r, cl, out(rowNo).Item("qty"), "black")
                p.WriteString(graphic, padjust + 380, yaxis, 100, 25, f, 10, r, c, out(rowNo).Item("qty") * out(rowNo).Item("rate"), "black")
                tot += out(rowNo).Item("qty") * out(rowNo).Item("rate")
                yaxis = yaxis + 15
                devotee = out(rowNo).Item("devotee")
                pg1 = pg1 + 1

                ' Here m must exceed 5, so rows one to six fit on a page and the seventh begins
                ' the next page.
                If (m > 5 AndAlso rowNo < out.Rows.Count - 1) Then
                    m = 0
                    e.HasMorePages = True
                    Return
                End If
                m = m + 1
            Next
            strdt = out2(0).Item("off_date")
            If out2.Rows.Count > 1 Then
                For p1 As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(p1).Item("off_date")
                Next
            End If
            ' strdt holds the dates from out2, not from out. It is printed only on the final page,
            ' in a wide box below the rows.
            p.WriteString(graphic, padjust + 10, xaxix + 5, 400, 80, f, 10, r, cl, strdt, "black")

            p.WriteString(graphic, padjust + 390, xaxix + 15, 100, 25, f, 10, r, c, tot, "black")
            tot = 0
            offid = 0
            offName = ""
            devotee = ""

        End Using
    End Sub
    Private Sub txt_tot_TextChanged(sender As Object, e As EventArgs) Handles txt_tot.TextChanged

    End Sub

    Private Sub tbcard_TextChanged(sender As Object, e As EventArgs) Handles tbcard.TextChanged

    End Sub

    Private Sub txt_name_TextChanged(sender As Object, e As EventArgs) Handles txt_name.TextChanged

    End Sub

    Private Sub txt_date_TextChanged(sender As Object, e As EventArgs) Handles txt_date.TextChanged

    End Sub

    ''' <summary>
    ''' Moves focus to the name field when the address field is left, setting the entry order for
    ''' that part of the form.
    ''' </summary>
    Private Sub txt_bkd_address_Leave(sender As Object, e As EventArgs) Handles txt_bkd_address.Leave
        txt_name.Focus()
    End Sub

    Private Sub txt_bkd_address_TextChanged(sender As Object, e As EventArgs) Handles txt_bkd_address.TextChanged

    End Sub

    ''' <summary>
    ''' Sends focus to the offering field after the month is chosen.
    ''' </summary>
    Private Sub cmb_mal_month_Leave(sender As Object, e As EventArgs) Handles cmb_mal_month.Leave
        txt_vazhipadu.Focus()
    End Sub

    Private Sub cmb_mal_month_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_mal_month.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Returns an empty string when the entries pass, and otherwise one line per problem. For
    ''' example, a card payment with no bank chosen and no reference number returns two lines. Cash
    ''' payments skip both checks. The result is also left in global1.msg, which is cleared at the
    ''' start so messages from earlier calls do not carry over.
    ''' </summary>
    Private Function ValidateEntries() As String

        global1.msg = ""
        If rbcash.Checked = False Then

            ' A bank value of "0" counts as no bank selected.
            If cbbank.SelectedValue = "0" Then
                global1.msg += "Select Bank" & vbCrLf
            End If

            If tbcard.Text = "" Then
                global1.msg += "Enter payment refference no." & vbCrLf
            End If
        End If

        Return global1.msg
    End Function


    Private Sub txt_star_id_TextChanged(sender As Object, e As EventArgs) Handles txt_star_id.TextChanged

    End Sub
End Class
