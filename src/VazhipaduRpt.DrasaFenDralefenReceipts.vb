' Prints offering receipts for the rows in out and posts edits to an existing offering entry as
' balanced account rows. The two print routines handle one PrintPage call each and resume from the
' form-level row cursor pg1. A routine sets HasMorePages and returns early to break the page, and
' the print loop calls it again. Form-level tot carries the running amount across pages until the
' final page prints and clears it. Button3_Click checks the grid and payment inputs, then builds
' oTm transaction rows from the selected payment mode before SaveOfferings stores them.
' OfferingQty fills two labels with today's quantities.
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the multi-row receipt layout, resuming at row pg1. A page ends before a row whose
    ''' off_date differs from the current one, or after four rows.
    ''' </summary>
    Private Sub multiPrint_DrasaFen(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Using g As Graphics = e.Graphics
            Dim ob As New printClass
            n1 = 0
            Dim y As Integer
            y = 100
            Dim y2 As Integer = 320
            Dim x As Integer = 0
            Dim bold As String = "bold"
            Dim regular As String = "regular"
            Dim right As String = "right"
            Dim left As String = "left"
            Dim center As String = "center"
            Dim fontFamily As String = "AnjaliOldLipi"
            ' Starts empty on every page, so the first row of each page always prints its date
            ' heading.
            Dim strppdate As String = ""
            Dim cnt As Integer = 1


            ' The receipt number and transaction date always come from the first row, so every
            ' page repeats the same header.
            ob.WriteString(g, x + 80, y, 200, 20, fontFamily, 10, bold, left, "A :" & out(0)("rpt_no"), "black")
            ob.WriteString(g, x + 404, y, 100, 20, fontFamily, 10, bold, right, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")

            For n = pg1 To out.Rows.Count - 1
                ' A date heading takes 25 extra points. A page starting at y=100 puts the heading
                ' at 100 and the first row at 150.
                If strppdate <> Format(out(n)("off_date"), "dd/MM/yyyy") Then
                    ob.WriteString(g, x + 284, y, 100, 25, fontFamily, 10, regular, left, Format(out(n)("off_date"), "dd/MM/yyyy"), "black")
                    y += 25
                End If
                strppdate = Format(out(n)("off_date"), "dd/MM/yyyy")


                y += 25
                ob.WriteString(g, x, y, 200, 40, fontFamily, 9, regular, left, out(n)("devotee"), "black")
                Dim sname As String = ""
                If Not IsDBNull(out(n)("s_name")) Then sname = out(n)("s_name")
                ob.WriteString(g, x + 130, y, 100, 40, fontFamily, 10, regular, right, sname, "black")
                ob.WriteString(g, x + 230, y, 200, 40, fontFamily, 10, regular, left, out(n)("offering_name"), "black")
                ob.WriteString(g, x + 390, y, 50, 25, fontFamily, 10, regular, center, out(n)("qty"), "black")
                ob.WriteString(g, x + 405, y, 100, 25, fontFamily, 10, regular, right, (out(n)("qty") * out(n)("rate")), "black")

                ' Accumulates into the form-level tot rather than a local, so the total printed on
                ' the last page covers rows from all earlier pages.
                tot += (out(n)("qty") * out(n)("rate"))

                y += 15

                devotee = out(n)("devotee")
                ' Advancing pg1 per row is what lets the next PrintPage call start at the first
                ' unprinted row.
                pg1 = pg1 + 1

                ' The look-ahead runs only when a next row exists, so indexing n + 1 stays in
                ' range.
                If (out.Rows.Count - 1) > n Then
                    Dim strdt1 As String = Format(out((n + 1))("off_date"), "dd/MM/yyyy")
                    If strppdate <> strdt1 Then
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If
                ' cnt starts at 1 and rises after each row, so the fourth row on a page sees cnt =
                ' 4 and ends the page, but only if rows remain.
                If (cnt > 3 AndAlso n < (out.Rows.Count - 1)) Then
                    cnt = 0
                    e.HasMorePages = True
                    Exit Sub
                Else
                    cnt = cnt + 1
                End If
            Next

            ' This is reached only after the last row is printed, so the total and the cleanup
            ' below happen once per print job.
            strdt = out2(0)("off_date")
            ' The total is drawn at the fixed y2 = 320 rather than below the last row, so its
            ' position does not depend on how many rows the page held.
            ob.WriteString(g, x + 405, y2, 100, 25, fontFamily, 10, regular, right, tot, "black")
            tot = 0
            cnt = 0
            offid = 0
            offName = ""
            devotee = ""

        End Using
    End Sub

    ''' <summary>
    ''' Saves the edited entry. All checks run before anything is built, and any failing check
    ''' returns without saving.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim ob As New class_vazhipadu
        Dim isdate As Boolean = True
        msg = ""
        Dim tot_amount As Double
        For i = 0 To vashipadu_grid.Rows.Count - 1
            If chkjoint.Checked = False Then
                ' Zero-offering rows are rejected only when chkjoint is unchecked.
                If vashipadu_grid.Rows(i).Cells("off_id").Value = 0 Then
                    MsgBox("Please remove the rows with no offerings")
                    Exit Sub
                End If
            End If
            If vashipadu_grid.Rows(i).Cells("dt").Value = "" Then
                isdate = False
            End If
            ' tot_amount is the sum of every grid row's amount and becomes both the payment debit
            ' and the credit row below.
            tot_amount = tot_amount + vashipadu_grid.Rows(i).Cells("amount").Value
        Next


        msg = ValidateEntries()

        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If
        If isdate = False Then
            MsgBox("Please enter date")
            Exit Sub
        End If

        Dim chk_msg As String = ""
        ' Reaching here with zero rows is possible because the loop above simply does not run on
        ' an empty grid.
        If vashipadu_grid.Rows.Count = 0 Then
            MsgBox("Nothing to Save")
            Exit Sub
        End If
        ' Phone and template are required only for future entries. Both messages are collected and
        ' shown together.
        If chk_future.Checked = True Then
            If txt_phone.Text = "" Then
                chk_msg = "Phone number is empty"
            End If
            If txt_template.Text = "" Then
                chk_msg = chk_msg & Environment.NewLine & "Template Name empty"
            End If
        End If

        If chk_msg <> "" Then
            MsgBox(chk_msg)
            Exit Sub
        End If
        ob.oTm.t_type = 1
        ob.oTm.t_date = dtOff.Value
        ob.oTm.created_at = Now
        ' Val yields 0 for blank or non-numeric text.
        ob.oTm.old_tid = Val(txt_tid.Text)
        ' A pack rate splits the debit side. For tot_amount 500 and pack rate 100, the payment row
        ' gets 100 and the 611001 row gets 400, matching the 500 credit added below.
        If txt_pack_rate.Text <> "" Then
            If rbbank.Checked = True Then
                '''<transaction bank debit payment
                ob.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, Val(txt_pack_rate.Text), 1)
                ob.oTm.pay_mod = payment_mode.bank
                ob.oTm.pay_ref = tbcard.Text
            ElseIf rbcash.Checked = True Then
                '''<transaction cash debit payment
                ob.oTm.arrayTrans.Rows.Add("101001", "0", Val(txt_pack_rate.Text), 1)
                ob.oTm.pay_mod = payment_mode.cash
                ob.oTm.pay_ref = "NA"

            ElseIf rbcard.Checked = True Then
                '''<transaction bank debit payment
                ob.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, Val(txt_pack_rate.Text), 1)
                ob.oTm.pay_mod = payment_mode.card
                ob.oTm.pay_ref = tbcard.Text

            ElseIf rbcheque.Checked = True Then
                '''<transaction cash debit payment
                ob.oTm.arrayTrans.Rows.Add("101001", "0", Val(txt_pack_rate.Text), 1)
                ob.oTm.pay_mod = payment_mode.cheque
                ob.oTm.pay_ref = tbcard.Text

            ElseIf rbonline.Checked = True Then
                '''<transaction bank debit payment
                ob.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, Val(txt_pack_rate.Text), 1)
                ob.oTm.pay_mod = payment_mode.online
                ob.oTm.pay_ref = tbcard.Text
            ElseIf rbupi.Checked = True Then
                '''<transaction bank debit payment
                ob.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, Val(txt_pack_rate.Text), 1)
                ob.oTm.pay_mod = payment_mode.upi
                ob.oTm.pay_ref = tbcard.Text
            End If

            ' This row is added regardless of which payment option is chosen, so it depends only
            ' on the pack rate.
            ob.oTm.arrayTrans.Rows.Add("611001", "0", tot_amount - Val(txt_pack_rate.Text), 1)
        Else
            If rbcash.Checked = True Then
                '''<transaction cash debit payment
                ob.oTm.arrayTrans.Rows.Add("101001", "0", tot_amount, 1)
                ob.oTm.pay_mod = payment_mode.cash
                ob.oTm.pay_ref = "NA"

            ElseIf rbcheque.Checked = True Then
                '''<transaction cash debit payment
                ob.oTm.arrayTrans.Rows.Add("101001", "0", tot_amount, 1)
                ob.oTm.pay_mod = payment_mode.cheque
                ob.oTm.pay_ref = tbcard.Text

            ElseIf rbbank.Checked = True Then
                '''<transaction bank debit payment
                ob.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, tot_amount, 1)
                ob.oTm.pay_mod = payment_mode.bank
                ob.oTm.pay_ref = tbcard.Text
            ElseIf rbcard.Checked = True Then
                '''<transaction bank debit payment
                ob.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, tot_amount, 1)
                ob.oTm.pay_mod = payment_mode.card
                ob.oTm.pay_ref = tbcard.Text
            ElseIf rbonline.Checked = True Then
                '''<transaction bank debit payment
                ob.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, tot_amount, 1)
                ob.oTm.pay_mod = payment_mode.online
                ob.oTm.pay_ref = tbcard.Text
            ElseIf rbupi.Checked = True Then
                '''<transaction bank debit payment
                ob.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, tot_amount, 1)
                ob.oTm.pay_mod = payment_mode.upi
                ob.oTm.pay_ref = tbcard.Text
            End If
        End If

        ''''<deity Donation Cash credit account>
        ob.oTm.arrayTrans.Rows.Add("511001", "0", tot_amount, 0)

        ' A returned id of 0 is treated as failure. The form is cleared only on success, so a
        ' failed save keeps the user's entries.
        Dim Tid As Long = ob.SaveOfferings(Val(txt_rpt.Text))
        If Tid = 0 Then
            MsgBox("ERROR.......")
            Exit Sub
        Else
            MsgBox("Edited...")
            Clear()
        End If
    End Sub
    ''' <summary>
    ''' Passes offering ids 6 and 7 with a condition fragment comparing off_date to today's date in
    ''' yyyy-MM-dd form.
    ''' </summary>
    Private Sub OfferingQty()
        Dim ob As New class_vazhipadu
        qty_avil.Text = ob.GetOfferingQty(6, " and off_date='" & Format(Now, "yyyy-MM-dd") & "'")
        qty_payasam.Text = ob.GetOfferingQty(7, " and off_date='" & Format(Now, "yyyy-MM-dd") & "'")
    End Sub
    ''' <summary>
    ''' Prints the single-receipt layout at six rows per page, with the deity name column and a list
    ''' of all offering dates.
    ''' </summary>
    Private Sub singlePrint_Dralefen(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Using g As Graphics = e.Graphics
            Dim ob As New printClass
            n1 = 0
            Dim y As Integer
            y = 80
            Dim y2 As Integer = 330
            Dim x As Integer = 0
            Dim bold As String = "bold"
            Dim regular As String = "regular"
            Dim right As String = "right"
            Dim left As String = "left"
            Dim center As String = "center"
            Dim fontFamily As String = "AnjaliOldLipi"
            Dim cnt As Integer
            cnt = 1
            y = y + 10
            ob.WriteString(g, x + 130, y, 100, 20, fontFamily, 10, bold, left, "A :" & out(0)("rpt_no"), "black")
            ' The header date comes from the first out2 row, not from the printed rows.
            ob.WriteString(g, x + 284, y + 4, 100, 25, fontFamily, 10, regular, left, Format(out2(0)("off_date"), "dd/MM/yyyy"), "black")
            ob.WriteString(g, x + 530, y, 100, 20, fontFamily, 10, bold, right, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            y += 30

            For n = pg1 To out.Rows.Count - 1
                y += 10

                ' Devotee names use a fixed left of 5 and a wider 12-point font than the multi
                ' layout.
                ob.WriteString(g, 5, y, 170, 25, fontFamily, 12, regular, left, out(n)("devotee"), "black")

                Dim sname As String = ""
                If Not IsDBNull(out(n)("s_name")) Then sname = out(n)("s_name")
                ob.WriteString(g, x + 175, y, 100, 40, fontFamily, 10, regular, left, sname, "black")
                ob.WriteString(g, x + 275, y, 150, 40, fontFamily, 12, regular, left, out(n)("offering_name"), "black")
                ob.WriteString(g, x + 425, y, 100, 40, fontFamily, 12, regular, left, out(n)("dev_name"), "black")
                ob.WriteString(g, x + 525, y, 40, 40, fontFamily, 10, regular, center, out(n)("qty"), "black")
                ob.WriteString(g, x + 545, y, 100, 40, fontFamily, 10, regular, right, (out(n)("qty") * out(n)("rate")), "black")

                tot += (out(n)("qty") * out(n)("rate"))

                y += 20

                Dim strdt1 As String = Format(out2(0)("off_date"), "dd/MM/yyyy")

                devotee = out(n)("devotee")
                pg1 = pg1 + 1
                ' With cnt starting at 1 each page, the sixth row gives cnt = 6. On page one, rows
                ' 0 to 5 print and then the page breaks at n = 5. The n > 3 test also depends on
                ' the absolute row index.
                If cnt > 5 AndAlso n > 3 Then
                    cnt = 0
                    ' The break happens only when rows remain, so a job whose row count is an
                    ' exact multiple of six does not emit an empty trailing page.
                    If n < (out.Rows.Count - 1) Then
                        e.HasMorePages = True
                        Exit Sub
                    End If
                End If
                cnt += 1
            Next

            strdt = out2(0)("off_date")
            If out2.Rows.Count > 1 Then
                ' Joins every out2 off_date into one comma-separated string. A single row leaves
                ' just the first date.
                For x1 As Integer = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(x1)("off_date")
                Next
            End If

            ' The date list gets a 400 by 80 box, so long lists wrap instead of running into the
            ' total at x + 545.
            ob.WriteString(g, x, y2 - 10, 400, 80, fontFamily, 10, regular, left, strdt, "black")
            ob.WriteString(g, x + 545, y2 - 10, 100, 25, fontFamily, 10, regular, right, tot, "black")
            ' Clearing these form-level fields lets the next print job start its total from zero.
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using

    End Sub

End Class
