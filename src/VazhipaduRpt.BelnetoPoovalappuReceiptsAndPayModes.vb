' Draws two layouts of vazhipadu receipt onto print pages and drives the payment-mode controls and
' the delete button of the receipt form. Both print routines read the `out` table from the shared
' row cursor `pg1` and add each row's qty × rate into the shared `tot`. When a page must break
' they set HasMorePages and return, so the print loop calls them again and they carry on from
' `pg1`. `tot` is zeroed only once the last row has been drawn, so the printed total covers every
' page. The radio-button handlers show or hide the bank list, reference label and text box for the
' chosen mode, and fill the bank list through showBanks.
Imports System.Drawing.Printing
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

#Region "Printing"
    ''' <summary>
    ''' Prints the compact slip layout, one call per page. `name`, `[cdate]` and `Count` are locals,
    ''' so each new page prints its date and first devotee name again. Without a package (row 0
    ''' `pack_id` is null), a page ends when the next row's offering date differs from the current
    ''' one, or after six rows.
    ''' </summary>
    Private Sub multiPrint_Belneto(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Using MR As Graphics = e.Graphics

            Dim pc As New printClass
            ' The first row is printed 30 below its start value, at y = 135, and the receipt
            ' number sits 30 above that, at 105.
            n1 = 0
            Dim y As Integer = 105
            Dim tly As Integer = 340

            Dim x As Integer = 30
            Dim BigBold As String = "bold"
            Dim BoldFont As String = "regular"

            Dim RightAlign As String = "right"
            Dim LeftAlign As String = "left"
            Dim fonttype As String = "AnjaliOldLipi"
            Dim name As String = ""
            Dim [cdate] As String = ""
            Dim Count As Integer = 0
            y = y + 30
            ' The receipt number always comes from row 0, whichever row this page starts at.
            pc.WriteString(MR, x + 120, y - 30, 200, 20, fonttype, 12, BigBold, LeftAlign, ("A :" & out(0)("rpt_no")), "black")


            For pg As Object = pg1 To out.Rows.Count - 1
                'PRINTING FOR SLIP PACKAGE
                If ([cdate] <> Format(out(pg)("off_date"), "dd/MM/yyyy")) Then
                    ' `[cdate]` is updated only further down, so on the first row of each call
                    ' this test is always true. The same test below also fires on the same rows,
                    ' so the top and bottom dates always appear together.
                    pc.WriteString(MR, x + 490, y - 30, 100, 25, fonttype, 12, BoldFont, LeftAlign, Format(out(pg)("t_date"), "dd/MM/yyyy"), "black")
                    y = y + 30
                End If

                ' Runs of rows for the same devotee print the name only on the first row of the
                ' run.
                If (name <> out(pg)("devotee")) Then

                    pc.WriteString(MR, x - 20, y, 200, 25, fonttype, 11, BoldFont, LeftAlign, out(pg)("devotee"), "black")
                End If
                Dim sn As String = ""
                If Not IsDBNull(out(pg)("s_name")) Then
                    sn = out(pg)("s_name")
                End If
                pc.WriteString(MR, x + 170, y, 100, 40, fonttype, 11, BoldFont, LeftAlign, sn, "black")
                pc.WriteString(MR, x + 280, y, 150, 25, fonttype, 11, BoldFont, LeftAlign, out(pg)("offering_name"), "black")
                pc.WriteString(MR, x + 490, y, 100, 25, fonttype, 11, BoldFont, LeftAlign, out(pg)("qty"), "black")
                pc.WriteString(MR, x + 520, y, 100, 25, fonttype, 11, BoldFont, RightAlign, out(pg)("qty") * out(pg)("rate"), "black")
                ' `tot` is a form-level field and keeps adding across pages until the final reset.
                tot = tot + (out(pg)("qty") * out(pg)("rate"))
                y = y + 30

                If ([cdate] <> Format(out(pg)("off_date"), "dd/MM/yyyy")) Then
                    pc.WriteString(MR, x + 80, tly, 100, 20, fonttype, 12, BigBold, RightAlign, Format(out(pg)("off_date"), "dd/MM/yyyy"), "black")
                End If
                [cdate] = Format(out(pg)("off_date"), "dd/MM/yyyy")
                name = out(pg)("devotee")
                ' `pg1` moves forward before any break test, so the next call starts on the row
                ' after this one.
                pg1 = pg1 + 1
                Count = Count + 1
                ' Whether this is a package is judged only from row 0's `pack_id`, not from the
                ' current row.
                If IsDBNull(out.Rows(0)("pack_id")) Then
                    If ((out.Rows.Count - 1) > pg) Then
                        Dim dold As String = Format(out(pg + 1)("off_date"), "dd/MM/yyyy")
                        ' A change of offering date between this row and the next ends the page,
                        ' so each page holds a single date.
                        If ([cdate] <> dold) Then
                            e.HasMorePages = True
                            Return
                        End If
                    End If
                Else
                    ' Setting the loop variable to the last index ends the loop after this row. In
                    ' a package, one row is printed and control then goes on to the date list and
                    ' total.
                    pg = out.Rows.Count - 1
                End If

                ' `Count` is 6 after the sixth row, so a page holds at most six rows when more
                ' remain.
                If (Count > 5) Then
                    If (pg < out.Rows.Count - 1) Then
                        Count = 0
                        e.HasMorePages = True
                        Return
                    End If
                End If
            Next
            If Not IsDBNull(out.Rows(0)("pack_id")) Then
                Dim tdate As String = ""
                Dim stdate As String = ""

                ' Builds a comma-separated list of offering dates, skipping a date only when it
                ' repeats the row just before it. For example, rows dated A, A, B give "A,B",
                ' while A, B, A give "A,B,A".
                For i = 0 To (out.Rows.Count - 1)
                    If (tdate <> CStr(out.Rows(i)("off_date"))) Then
                        If (i = 0) Then
                            stdate = Format(out(i)("off_date"), "dd/MM/yyyy")
                        Else
                            stdate = stdate + "," + Format(out(i)("off_date"), "dd/MM/yyyy")
                        End If

                        tdate = out.Rows(i)("off_date")
                    End If

                Next
                pc.WriteString(MR, x + 40, tly - 60, 500, 60, fonttype, 10, BoldFont, RightAlign, stdate, "black")
            End If
            pc.WriteString(MR, x + 520, tly, 100, 25, fonttype, 12, BoldFont, RightAlign, tot, "black")
            ' Reached only after the last row, so the next receipt starts its total at zero.
            tot = 0

        End Using

    End Sub


    ''' <summary>
    ''' Prints the full-page layout. It draws a heading band, a bordered grid with six columns and
    ''' up to 16 item rows per page. The offering-date line and the total go in the footer band
    ''' between `tly` and `tly + 50`.
    ''' </summary>
    Private Sub LaserPrint_poovalappu(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Using MR As Graphics = e.Graphics

            Dim pc As New printClass
            n1 = 0
            Dim y As Integer = 30
            Dim tly As Integer = 840


            Dim x As Integer = 30
            Dim BigBold As String = "bold"
            Dim BoldFont As String = "regular"
            Dim RightAlign As String = "right"
            Dim LeftAlign As String = "left"
            Dim CenterAlign As String = "center"
            Dim fonttype As String = "AnjaliOldLipi"
            Dim mrCount As Integer = 1
            pc.Drline(MR, x, y, 770, y)
            pc.Bill_Heading(MR, 0, y, 770, 40, 13, "Blue")

            y = y + 40
            pc.WriteString(MR, x, y, 770, 20, fonttype, 12, BigBold, CenterAlign, "വഴിപാട്‌ രശീത്‌", "black")
            y = y + 30
            ' The receipt number is `cmt_id` joined to row 0's `rpt_no`, and the date is row 0's
            ' `t_date`. Neither changes when later pages start further into the table.
            pc.WriteString(MR, x, y - 30, 300, 20, fonttype, 10, BigBold, LeftAlign, ("രശീത്‌ നം. " + cmt_id + "-A:" & out(0)("rpt_no")), "black")

            pc.WriteString(MR, x + 600, y - 30, 200, 25, fonttype, 10, BoldFont, LeftAlign, "തീയതി. " + Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            pc.Drline(MR, x, y, 770, y)
            ' The outer verticals run from y - 70 up to the heading rule, down to `tly + 50`. The
            ' five inner column dividers stop at `tly - 5`.
            pc.Drline(MR, x, y - 70, x, tly + 50)
            pc.Drline(MR, x + 200, y, x + 200, tly - 5)
            pc.Drline(MR, x + 300, y, x + 300, tly - 5)
            pc.Drline(MR, x + 500, y, x + 500, tly - 5)
            pc.Drline(MR, x + 600, y, x + 600, tly - 5)
            pc.Drline(MR, x + 650, y, x + 650, tly + 50)
            pc.Drline(MR, 770, y - 70, 770, tly + 50)
            y = y + 5

            pc.WriteString(MR, x, y, 200, 25, fonttype, 10, BoldFont, LeftAlign, "പേര്", "black")
            pc.WriteString(MR, x + 200, y, 100, 40, fonttype, 10, BoldFont, LeftAlign, "നക്ഷത്രം", "black")

            pc.WriteString(MR, x + 300, y, 200, 40, fonttype, 10, BoldFont, LeftAlign, "വഴിപാട്‌", "black")
            pc.WriteString(MR, x + 500, y, 100, 40, fonttype, 10, BoldFont, LeftAlign, "പ്രതിഷ്ഠ", "black")
            pc.WriteString(MR, x + 600, y, 50, 40, fonttype, 10, BoldFont, CenterAlign, "എണ്ണം", "black")
            pc.WriteString(MR, x + 650, y, 75, 40, fonttype, 10, BoldFont, CenterAlign, "തുക", "black")
            y = y + 20
            pc.Drline(MR, x, y, 770, y)

            For pg As Object = pg1 To out.Rows.Count - 1
                Dim sn As String = ""
                If Not IsDBNull(out(pg)("s_name")) Then
                    sn = out(pg)("s_name")
                End If
                'PRINTING FOR SLIP PACKAGE
                If (devotee <> out(pg)("devotee")) Then

                    ' `devotee` is a form field that is not cleared between pages. If the same
                    ' devotee carries over a page break, the name and star are not repeated on the
                    ' new page.
                    pc.WriteString(MR, x, y, 200, 25, fonttype, 10, BoldFont, LeftAlign, out(pg)("devotee"), "black")
                    pc.WriteString(MR, x + 200, y, 100, 40, fonttype, 10, BoldFont, LeftAlign, sn, "black")
                End If

                pc.WriteString(MR, x + 300, y, 225, 25, fonttype, 10, BoldFont, LeftAlign, out(pg)("offering_name"), "black")
                pc.WriteString(MR, x + 525, y, 100, 25, fonttype, 8, BoldFont, LeftAlign, out(pg)("dev_name"), "black")
                pc.WriteString(MR, x + 625, y, 25, 25, fonttype, 10, BoldFont, CenterAlign, out(pg)("qty"), "black")
                pc.WriteString(MR, x + 650, y, 75, 25, fonttype, 10, BoldFont, RightAlign, out(pg)("qty") * out(pg)("rate"), "black")
                y = y + 30
                tot = tot + (out(pg)("qty") * out(pg)("rate"))
                devotee = out(pg)("devotee")


                pg1 = pg1 + 1
                ' mrCount starts at 1 and is tested after its row is drawn, so the 16th row on a
                ' page ends it with the continuation note when more rows remain.
                If (mrCount > 15) AndAlso (pg < out.Rows.Count - 1) Then

                    pc.Drline(MR, x, tly, 770, tly)
                    pc.WriteString(MR, x, tly + 20, 200, 25, fonttype, 10, BoldFont, LeftAlign, "അടുത്ത പേജിലേക്ക്‌", "black")
                    pc.Drline(MR, x, tly + 50, 770, tly + 50)

                    mrCount = 0
                    e.HasMorePages = True
                    Return
                End If
                mrCount = mrCount + 1
            Next
            pc.Drline(MR, x, tly, 770, tly)
            ' The offering dates come from `out2`, not `out`, with every row's `off_date` joined
            ' by commas. Row 0 is read without a count check, so `out2` must hold at least one
            ' row.
            strdt = "വഴിപാട്‌ തീയതി " + out2(0)("off_date")
            If (out2.Rows.Count > 1) Then
                For i = 1 To out2.Rows.Count - 1
                    strdt = strdt + "," + out2(i)("off_date")
                Next

            End If
            pc.WriteString(MR, x + 30, tly + 10, 500, 60, fonttype, 10, BoldFont, LeftAlign, strdt, "black")

            pc.WriteString(MR, x + 650, tly + 10, 75, 25, fonttype, 12, BoldFont, RightAlign, tot, "black")
            y = y + 55

            pc.Drline(MR, x, tly + 50, 770, tly + 50)

            ' Clearing these fields after the last page makes the next receipt print its first
            ' devotee name and start a fresh total.
            tot = 0
            offid = 0
            offName = ""
            devotee = ""
        End Using
    End Sub

#End Region

    Private Sub rbonline_CheckedChanged(sender As Object, e As EventArgs)
        If rbonline.Checked = True Then
            showBanks()
            lbl.Visible = True
            lbl.Text = "Transaction ID"
        End If
    End Sub

    Private Sub rbcash_CheckedChanged(sender As Object, e As EventArgs)
        If rbcash.Checked = True Then
            lblbank.Visible = False
            cbbank.Visible = False
            lbl.Visible = False
            tbcard.Visible = False
            tbcard.Text = ""

        End If
    End Sub

    Private Sub rbbank_CheckedChanged(sender As Object, e As EventArgs)
        If rbbank.Checked = True Then
            showBanks()
            lbl.Visible = False
            tbcard.Visible = False
            tbcard.Text = ""
        End If
    End Sub

    Private Sub rbcard_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Rebuilds the bank list each time it is called. `ent_name` is shown, `ent_id` is the value,
    ''' and `selected_value` is the item to select, 0 by default.
    ''' </summary>
    Private Sub showBanks(Optional selected_value As Integer = 0)
        Dim cls As New class_general
        Dim ent As New class_entity
        Dim dt = ent.GetLiveEntities(2)

        cbbank.Visible = True
        lblbank.Visible = True
        cls.fillCombo(cbbank, dt, "ent_name", "ent_id", selected_value)

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button is checked and when it is unchecked. The Checked
    ''' test makes only the newly chosen mode change the controls.
    ''' </summary>
    Private Sub rbcard_CheckedChanged_1(sender As Object, e As EventArgs) Handles rbcard.CheckedChanged
        If rbcard.Checked = True Then
            showBanks()
            lbl.Visible = True
            lbl.Text = "Card Number"
            tbcard.Visible = True
        End If
    End Sub

    Private Sub rbonline_CheckedChanged_1(sender As Object, e As EventArgs) Handles rbonline.CheckedChanged
        If rbonline.Checked = True Then
            lbl.Text = "Transaction ID"
            lbl.Visible = True
            tbcard.Visible = True
            showBanks()
        End If
    End Sub

    Private Sub rbbank_CheckedChanged_1(sender As Object, e As EventArgs) Handles rbbank.CheckedChanged
        If rbbank.Checked = True Then
            lbl.Visible = True
            lbl.Text = "Reference No."
            tbcard.Text = ""
            tbcard.Visible = True
            showBanks()
        End If
    End Sub

    ''' <summary>
    ''' Hides the bank and reference controls but keeps whatever text is already in `tbcard`.
    ''' </summary>
    Private Sub rbcash_CheckedChanged_1(sender As Object, e As EventArgs) Handles rbcash.CheckedChanged
        If rbcash.Checked = True Then
            cbbank.Visible = False
            lblbank.Visible = False
            lbl.Visible = False
            tbcard.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' A cheque shows the reference box but hides the bank list.
    ''' </summary>
    Private Sub rbcheque_CheckedChanged(sender As Object, e As EventArgs) Handles rbcheque.CheckedChanged
        If rbcheque.Checked = True Then
            lblbank.Visible = False
            cbbank.Visible = False
            lbl.Visible = True
            lbl.Text = "Cheque No."
            tbcard.Visible = True
        End If
    End Sub

    Private Sub rbupi_CheckedChanged(sender As Object, e As EventArgs) Handles rbupi.CheckedChanged
        If rbupi.Checked = True Then
            lbl.Visible = True
            lbl.Text = "Phone No."
            tbcard.Visible = True
            showBanks()
        End If
    End Sub

    Private Sub txtstar_TextChanged(sender As Object, e As EventArgs) Handles txtstar.TextChanged

    End Sub

    ''' <summary>
    ''' Stores the grid row count at the moment of checking. Rows added later are not counted unless
    ''' the box is toggled again.
    ''' </summary>
    Private Sub chkjoint_CheckedChanged(sender As Object, e As EventArgs) Handles chkjoint.CheckedChanged
        If chkjoint.Checked = True Then
            rowcount = vashipadu_grid.Rows.Count
        Else
            rowcount = 0
        End If
    End Sub

    Private Sub txt_qty_TextChanged(sender As Object, e As EventArgs) Handles txt_qty.TextChanged

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If (txt_tid.Text = "") Then
            MsgBox("Nothing To Delete")
        Else
            ' This is a string comparison, so `txt_date` must hold the date in exactly dd-MM-yyyy
            ' form. Any other format is treated as a day other than today.
            If Format(Now, "dd-MM-yyyy") <> txt_date.Text Then
                MsgBox("Only Today's Receipt Can Be Deleted")
            Else
                delete.txt_tid.Text = txt_tid.Text
                delete.lblhead.Text = "ഈ രശീത് ഡിലീറ്റ് ചെയ്യണം എന്ന്  താങ്കൾക്ക് " & vbCrLf & "തീർച്ചയുണ്ടെങ്കിൽ അതിനുള്ള കാരണം രേഖപ്പെടുത്തുക "
                ' The receipt id and prompt are set before Show. Show does not wait for the
                ' `delete` form to close, so this handler returns at once.
                delete.Show()
            End If
        End If
    End Sub
End Class
