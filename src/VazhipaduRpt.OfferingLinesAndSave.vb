' Takes offering entries on a Windows form, lists them in vashipadu_grid, prices them by date,
' totals them and saves the booking as one transaction. An offering found for the chosen deity
' goes into the grid through fillOfferingGrid, which adds a row, or FillJointOfferings, which
' rewrites existing rows. Either way the row gets status 0. Pressing Enter in the date box prices
' every row still at status 0 and sets it to 1. Each cell change calls refreshTotal, which keeps
' the totals current. Button1 then checks that every row has an offering id and a date, builds the
' ledger rows in oClass1.oTm, saves, prints and clears. temple_id selects some per-temple
' defaults, and global1 holds the joint-entry start row and the validation message.
Partial Public Class VazhipaduRpt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up one live offering for the deity code in txt_dev_code and sends its first match to
    ''' the grid. If the box is empty or nothing matches, it opens the Offerings picker instead.
    ''' </summary>
    Private Sub fillOfferings()


        Dim oTable1 As New DataTable
        Dim oClass1 As New class_vazhipadu
        If txt_vazhipadu.Text <> "" Then

            ' Numeric input is taken as an offering code and anything else as an offering name.
            ' Val turns a non-numeric deity code into 0, so the lookup then finds nothing.
            If IsNumeric(txt_vazhipadu.Text) Then


                oTable1 = oClass1.GetOfferings("where devatha_id=" & Val(txt_dev_code.Text) & " and offering_code=" & Val(txt_vazhipadu.Text) & " and is_live=1")

            ElseIf txt_vazhipadu.Text <> "" Then
                ' Single quotes are doubled so a name such as O'Neil stays inside the SQL string
                ' literal, and the N prefix keeps non-ASCII names intact.
                oTable1 = oClass1.GetOfferings("where devatha_id=" & Val(txt_dev_code.Text) & " and offering_name=N'" & txt_vazhipadu.Text.Replace("'", "''") & "' and is_live=1")

            End If
            If oTable1.Rows.Count > 0 Then
                ' A joint entry writes the offering into rows already in the grid, while a normal
                ' entry appends one new row. The Boolean result of either call is ignored here.
                If chkjoint.Checked Then
                    FillJointOfferings(oTable1.Rows(0).Item("code"), oTable1.Rows(0).Item("offering_name"), txt_dev_code.Text)
                Else

                    fillOfferingGrid(oTable1.Rows(0).Item("code"), oTable1.Rows(0).Item("offering_name"), txt_dev_code.Text)
                End If
            Else
                Offerings.Show()
            End If
        Else
            Offerings.Show()
        End If


    End Sub
    ''' <summary>
    ''' A pack booking skips the offering box entirely and opens pack_select for every key pressed.
    ''' </summary>
    Private Sub txt_vazhipadu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_vazhipadu.KeyPress
        If chk_pack.Checked = True Then
            pack_select.Show()
            Exit Sub
        End If
        ' Character 9 is Tab. When it reaches this handler, the offering is looked up at once, as
        ' on leaving the box.
        If Asc(e.KeyChar) = 9 Then
            FillOfferings()
        End If
        ' Digits and spaces are typed through with no further action. Every other key ends by
        ' showing the Offerings picker on the last line of this branch, even after the Enter
        ' handling below.
        If Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 32 Then
        Else
            If e.KeyChar = Chr(13) Then

                If txt_offering.Text <> "" Then
                    Dim oClass1 As New class_vazhipadu
                    Dim otable1 As DataTable
                    ' The filter has no offering condition, so Enter loads the first live offering
                    ' of the deity, but only when txt_offering already holds text.
                    otable1 = oClass1.GetOfferings("where devatha_id=" & Val(txt_dev_code.Text) & " and is_live=1")
                    If otable1.Rows.Count > 0 Then

                        txt_offering.Text = otable1(0).Item("offering_id")
                        txt_vazhipadu.Text = otable1(0).Item("offering_name")
                        ' Temple 3 keeps focus in the offering box, and all other temples move
                        ' back to the deity box.
                        If temple_id = 3 Then
                            txt_vazhipadu.Focus()
                        Else

                            txt_devatha.Focus()
                        End If
                    Else
                        Offerings.Show()
                    End If
                Else
                    Offerings.Show()
                End If
            Else
                Offerings.Show()

            End If
            Offerings.Show()
        End If
    End Sub

    Private Sub txt_vazhipadu_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_vazhipadu.KeyUp
    End Sub
    ''' <summary>
    ''' Leaving the box with a pack checked reopens pack_select only while the grid is empty.
    ''' Otherwise the offering is looked up, and a joint entry clears the name so later rows do not
    ''' reuse it.
    ''' </summary>
    Private Sub txt_vazhipadu_Leave(sender As Object, e As EventArgs) Handles txt_vazhipadu.Leave
        If chk_pack.Checked = True Then
            If vashipadu_grid.Rows.Count = 0 Then
                pack_select.Show()
                Exit Sub
            End If
        Else
            fillOfferings()
            If chkjoint.Checked = True Then
                txt_name.Text = ""
            End If


        End If
    End Sub

    Private Sub txt_vazhipadu_TextChanged_1(sender As Object, e As EventArgs) Handles txt_vazhipadu.TextChanged

    End Sub

    ''' <summary>
    ''' Pressing Enter commits the date to the pending grid rows. Offer types 2, 3 and 4 use
    ''' Date_form to pick dates instead.
    ''' </summary>
    Private Sub txt_date_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_date.KeyPress
        Dim oClass1 As New class_vazhipadu
        Dim oTable1 As DataTable
        Dim qty As Integer = 0
        If Asc(e.KeyChar) = Keys.Enter Then

            If temple_id = 13 Then
                ' Formatting Now as a date string drops the time of day, so today's date passes
                ' and only earlier dates are rejected for temple 13.
                If CDate(txt_date.Text) < CDate(Format(Now, "dd-MM-yyyy")) Then
                    MsgBox("Date Error")
                    Exit Sub
                End If
            End If

            If cmb_offer_type.SelectedValue = 1 Then
                For i As Integer = 0 To vashipadu_grid.Rows.Count - 1

                    ' Only rows at status 0 are touched, and each is set to 1. Rows priced by an
                    ' earlier Enter keep their date, rate and amount.
                    If vashipadu_grid.Rows(i).Cells("status").Value = 0 Then
                        vashipadu_grid.Rows(i).Cells("dt").Value = txt_date.Text
                        vashipadu_grid.Rows(i).Cells("status").Value = 1


                        ' The rate is fetched for the row's own deity, offering and new date, so
                        ' one offering can have different rates on different days.
                        oTable1 = oClass1.GetOfferingRate(vashipadu_grid.Rows(i).Cells("dev_code").Value, vashipadu_grid.Rows(i).Cells("off_code").Value, vashipadu_grid.Rows(i).Cells("dt").Value)
                        If oTable1.Rows.Count > 0 Then
                            vashipadu_grid.Rows(i).Cells("off_id").Value = oTable1(0).Item("offering_id")
                            vashipadu_grid.Rows(i).Cells("rate").Value = oTable1(0).Item("rate")
                            ' An empty quantity box means 1. For example, quantity 3 at rate 50
                            ' gives an amount of 150, and writing that amount raises
                            ' CellValueChanged, which refreshes the totals.
                            If txt_qty.Text = "" Then
                                qty = 1
                            Else
                                qty = Val(txt_qty.Text)
                            End If

                            ' In a joint entry, rows that FillJointOfferings set to quantity 0
                            ' stay at 0, so only the first joint row is charged.
                            If chkjoint.Checked = True Then
                                If CStr(vashipadu_grid.Rows(i).Cells("qty").Value) = "0" Then
                                    qty = 0
                                End If
                            End If

                            vashipadu_grid.Rows(i).Cells("qty").Value = qty

                            vashipadu_grid.Rows(i).Cells("amount").Value = qty * oTable1(0).Item("rate")
                        Else
                            ' An offering with no rate on that date is kept in red with quantity
                            ' and amount 0. Its off_id is left unset, so Button1 refuses to save
                            ' until the row is removed.
                            MsgBox(vashipadu_grid.Rows(i).Cells("vazhipadu").Value & "  is not available on " & txt_date.Text)

                            vashipadu_grid.Rows(i).Cells("qty").Value = 0
                            vashipadu_grid.Rows(i).Cells("amount").Value = 0
                            vashipadu_grid.Rows(i).DefaultCellStyle.ForeColor = Color.Red

                        End If
                    End If

                Next

                ' The entry boxes are cleared for the next person, but the grid rows are kept.
                ClearTextBox()
                txt_name.Focus()
            ElseIf cmb_offer_type.SelectedValue = 2 Then
                Date_form.Show()
            ElseIf cmb_offer_type.SelectedValue = 3 Then
                Date_form.Show()
            ElseIf cmb_offer_type.SelectedValue = 4 Then
                Date_form.Show()
            End If


        Else
            If cmb_offer_type.SelectedValue = 2 Then
                If Asc(e.KeyChar) = Keys.Enter Then
                    Date_form.Show()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets the entry boxes after a batch of rows is priced. Temples 3, 8 and 13 start the next
    ''' entry on deity 1, and every other temple starts with the deity blank.
    ''' </summary>
    Sub ClearTextBox()
        If temple_id = 3 Then
            txt_dev_code.Text = 1
            txt_devatha.Text = 1
        ElseIf temple_id = 8 Then
            txt_dev_code.Text = 1
            txt_devatha.Text = 1
        ElseIf temple_id = 13 Then
            txt_dev_code.Text = 1
            txt_devatha.Text = 1


        Else
            txt_dev_code.Text = ""
            txt_devatha.Text = ""


        End If
        txt_name.Text = ""
        txt_offering.Text = ""
        txt_star_id.Text = ""
        txt_vazhipadu.Text = ""
        txtstar.Text = ""
        Label4.Text = "Offerings"
        txt_qty.Text = ""
        ' Unchecking joint mode here means each new batch starts as a normal entry.
        chkjoint.Checked = False

    End Sub

    ''' <summary>
    ''' When the deity box holds a number, it is swapped for the deity name, and the id goes into
    ''' txt_dev_code. An unknown id leaves the typed text as it is.
    ''' </summary>
    Private Sub txt_devatha_Leave(sender As Object, e As EventArgs) Handles txt_devatha.Leave
        ' The string is converted to a Char, so only its first character is tested: "12" passes,
        ' and "Devi" does not.
        If Char.IsDigit(txt_devatha.Text) = True Then
            Dim oClass1 As New class_vazhipadu
            Dim oTable1 As New DataTable
            oTable1 = oClass1.GetDevathas(" where dev_id=" & Val(txt_devatha.Text))
            If oTable1.Rows.Count > 0 Then
                txt_devatha.Text = oTable1(0).Item("dev_name")
                txt_dev_code.Text = oTable1(0).Item("dev_id")
                txt_vazhipadu.Focus()
            Else

            End If

        End If
    End Sub


    ''' <summary>
    ''' Appends one offering row for the current name and star and marks it status 0, waiting for a
    ''' date. It returns False, with the row removed again, when no name can be found.
    ''' </summary>
    Private Function fillOfferingGrid(code As Integer, offer As String, dev_code As Integer) As Boolean
        Dim rowcount As Integer = vashipadu_grid.Rows.Count

        Dim oClass1 As New class_vazhipadu
        Dim ent As String = ""
        ' The last existing row supplies a fallback name, so several offerings can be added for
        ' one person without retyping it.
        If rowcount > 0 Then
            If vashipadu_grid.Rows(rowcount - 1).Cells("ent_name").Value <> "" Then
                ent = vashipadu_grid.Rows(rowcount - 1).Cells("ent_name").Value
            End If

        End If

        Dim ind = vashipadu_grid.Rows.Add
        vashipadu_grid.Rows(ind).Cells("vazhipadu").Value = offer
        ' With the name box empty, the new row copies name, star and star_id from the previous
        ' last row. On an empty grid ent stays blank, so the row is removed before rowcount - 1 is
        ' used.
        If txt_name.Text = "" Then
            If ent = "" Then
                MsgBox("Enter name")
                vashipadu_grid.Rows.RemoveAt(ind)
                txt_name.Focus()
                Return False
            End If

            vashipadu_grid.Rows(ind).Cells("ent_name").Value = ent
            vashipadu_grid.Rows(ind).Cells("star").Value = vashipadu_grid.Rows(rowcount - 1).Cells("star").Value
            vashipadu_grid.Rows(ind).Cells("star_id").Value = vashipadu_grid.Rows(rowcount - 1).Cells("star_id").Value
        Else
            vashipadu_grid.Rows(ind).Cells("ent_name").Value = txt_name.Text
            vashipadu_grid.Rows(ind).Cells("star").Value = txtstar.Text
            vashipadu_grid.Rows(ind).Cells("star_id").Value = txt_star_id.Text
        End If
        vashipadu_grid.Rows(ind).Cells("off_code").Value = code
        vashipadu_grid.Rows(ind).Cells("dev_code").Value = dev_code

        ' A deity code of 0 leaves dev_name blank. Otherwise the first row of the deity lookup
        ' supplies the name.
        If dev_code > 0 Then
            Dim oTable1 As New DataTable
            oTable1 = oClass1.GetDevathas("where dev_id=" & dev_code)
            vashipadu_grid.Rows(ind).Cells("dev_name").Value = oTable1(0).Item("dev_name")
        End If
        vashipadu_grid.Rows(ind).Cells("status").Value = 0
        txt_qty.Focus()
        Return True
    End Function
    ''' <summary>
    ''' Rewrites every row from index global1.rowcount to the end with one offering instead of
    ''' adding rows, and resets each to status 0 so the next date Enter reprices them. For example,
    ''' with global1.rowcount 2 and five rows, rows 2 to 4 are rewritten, and rows 3 and 4 get
    ''' quantity 0.
    ''' </summary>
    Function FillJointOfferings(code As Integer, offer As String, dev_code As Integer) As Boolean

        For i = global1.rowcount To vashipadu_grid.Rows.Count - 1

            vashipadu_grid.Rows(i).Cells("vazhipadu").Value = offer
            vashipadu_grid.Rows(i).Cells("off_code").Value = code
            vashipadu_grid.Rows(i).Cells("dev_code").Value = dev_code
            vashipadu_grid.Rows(i).Cells("status").Value = 0

            If i > global1.rowcount Then
                vashipadu_grid.Rows(i).Cells("qty").Value = 0
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Lets only the digits 0 to 9 and Backspace (character 8) into the phone box. All other keys
    ''' are marked handled and dropped.
    ''' </summary>
    Private Sub txt_phone_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_phone.KeyPress
        If (Asc(e.KeyChar) <> 8) Then
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
                e.Handled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' The whole grid is locked while txt_tid holds a positive number, which is the same condition
    ''' that blocks saving.
    ''' </summary>
    Private Sub vashipadu_grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles vashipadu_grid.CellContentClick
        If Val(txt_tid.Text) > 0 Then
            MsgBox("Cannot remove")
            Exit Sub
        End If

        ' Only a click in the rm column removes the row. It uses CurrentRow, not the clicked index
        ' in e, and the totals are recomputed afterwards.
        If Me.vashipadu_grid.CurrentCell Is Me.vashipadu_grid.CurrentRow.Cells("rm") Then
            vashipadu_grid.Rows.Remove(Me.vashipadu_grid.CurrentRow)
        End If
        refreshTotal()

    End Sub


    Private Sub vashipadu_grid_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles vashipadu_grid.CellValueChanged
        refreshTotal()


    End Sub
    ''' <summary>
    ''' Recomputes txt_gross as the sum of qty times rate over rows whose amount is above 0, so rows
    ''' zeroed as unavailable are left out. For example, 2 × 50 and 1 × 30 give 130.
    ''' </summary>
    Private Sub refreshTotal()
        Dim total As Integer = 0
        If vashipadu_grid.Rows.Count > 0 Then
            For i = 0 To vashipadu_grid.Rows.Count - 1

                ' Writing a new amount raises CellValueChanged, which runs this method again. The
                ' inequality test lets that second pass end without another write.
                If vashipadu_grid.Rows(i).Cells("amount").Value > 0 Then
                    ' Set only when it changes: Mono raises CellValueChanged for an equal value too.
                    If vashipadu_grid.Rows(i).Cells("amount").Value <> vashipadu_grid.Rows(i).Cells("qty").Value * vashipadu_grid.Rows(i).Cells("rate").Value Then vashipadu_grid.Rows(i).Cells("amount").Value = vashipadu_grid.Rows(i).Cells("qty").Value * vashipadu_grid.Rows(i).Cells("rate").Value

                    total = total + (vashipadu_grid.Rows(i).Cells("qty").Value * vashipadu_grid.Rows(i).Cells("rate").Value)

                End If
            Next


        End If
        txt_gross.Text = total
        ' A pack rate overrides the payable total, while txt_gross still shows the sum of the
        ' rows.
        If txt_pack_rate.Text = "" Then
            txt_tot.Text = total
        Else
            txt_tot.Text = Val(txt_pack_rate.Text)
        End If


    End Sub

    ''' <summary>
    ''' Saves the grid as one transaction. It checks the rows first, then the messages from
    ''' ValidateEntries plus any pack or future-booking fields, and stops at the first group that
    ''' fails.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim oClass1 As New class_vazhipadu
        If Val(txt_tid.Text) > 0 Then
            MsgBox("Please press CLEAR button and try")
            Exit Sub
        End If
        Dim bdt As Boolean
        bdt = True

        global1.msg = ""

        Dim total As Double
        ' Outside joint mode every row needs an off_id, and rows whose rate lookup failed never
        ' get one. Any row with an empty date blocks the save, and amounts are added up as Double.
        For i As Integer = 0 To vashipadu_grid.Rows.Count - 1
            If chkjoint.Checked = False Then
                If vashipadu_grid.Rows(i).Cells("off_id").Value = 0 Then
                    MsgBox("Please remove the rows with no offerings")
                    Exit Sub
                End If
            End If
            If vashipadu_grid.Rows(i).Cells("dt").Value = "" Then
                bdt = False
            End If
            total += vashipadu_grid.Rows(i).Cells("amount").Value
        Next

        global1.msg = ValidateEntries()

        If chk_pack.Checked = True Then

            If txt_bkd_phone.Text = "" Then
                global1.msg = global1.msg + vbNewLine + "Enter Mobile Number"
            ElseIf Len(txt_bkd_phone.Text) <> 10 Then
                global1.msg = global1.msg + vbNewLine + "Enter Valid Mobile Number"

            End If
            If txt_bkd_address.Text = "" Then
                global1.msg = global1.msg + vbNewLine + "Enter Address"

            End If
            If txt_bkd_name.Text = "" Then
                global1.msg = global1.msg + vbNewLine + "Enter Name"

            End If
            If cmb_mal_month.SelectedValue = 0 Then
                global1.msg = global1.msg + vbNewLine + "Select Birth Month"

            End If


        End If

        If global1.msg <> "" Then

            MsgBox(global1.msg)
            Exit Sub
        End If

        If global1.msg <> "" Then
            MsgBox(global1.msg)
            Exit Sub
        End If

        If bdt = False Then
            MsgBox("Please enter date")

            Exit Sub
        End If

        '''''''''''''''---------------------validata future---------------------''''''''''''''''''''''''''
        Dim msg As String = ""
        If vashipadu_grid.Rows.Count = 0 Then
            MsgBox("Nothing to Save")
            Exit Sub
        End If
        If chk_future.Checked = True Then
            If txt_phone.Text = "" Then
                msg = "Phone number is empty"

            End If

            If txt_template.Text = "" Then
                msg = msg & Environment.NewLine & "Template Name empty"
            End If

        End If

        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If

        '''''''''''''''---------------------vaalidate future ends---------------------''''''''''''''''''''''''''


        oClass1.oTm.t_type = 1
        oClass1.oTm.t_date = dtOff.Value
        oClass1.oTm.created_at = Now


        If txt_pack_rate.Text <> "" Then
            If rbbank.Checked = True Then
                ' Bank, card, online and UPI post under 102001 with the selected bank, while cash
                ' and cheque post under 101001 with bank "0". If no payment option is checked, no
                ' payment row is added and pay_mod is left unset.
                oClass1.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, Val(txt_pack_rate.Text), 1)
                oClass1.oTm.pay_mod = payment_mode.bank
                oClass1.oTm.pay_ref = tbcard.Text
            ElseIf rbcash.Checked = True Then
                oClass1.oTm.arrayTrans.Rows.Add("101001", "0", Val(txt_pack_rate.Text), 1)
                oClass1.oTm.pay_mod = payment_mode.cash
                oClass1.oTm.pay_ref = "NA"
            ElseIf rbcard.Checked = True Then
                oClass1.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, Val(txt_pack_rate.Text), 1)
                oClass1.oTm.pay_mod = payment_mode.card
                oClass1.oTm.pay_ref = tbcard.Text
            ElseIf rbcheque.Checked = True Then
                oClass1.oTm.arrayTrans.Rows.Add("101001", "0", Val(txt_pack_rate.Text), 1)
                oClass1.oTm.pay_mod = payment_mode.cheque
                oClass1.oTm.pay_ref = tbcard.Text
            ElseIf rbonline.Checked = True Then
                oClass1.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, Val(txt_pack_rate.Text), 1)
                oClass1.oTm.pay_mod = payment_mode.online
                oClass1.oTm.pay_ref = tbcard.Text
            ElseIf rbupi.Checked = True Then
                oClass1.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, Val(txt_pack_rate.Text), 1)
                oClass1.oTm.pay_mod = payment_mode.upi
                oClass1.oTm.pay_ref = tbcard.Text
            End If
            oClass1.oTm.arrayTrans.Rows.Add("611001", "0", total - Val(txt_pack_rate.Text), 1)

        Else
            If rbcash.Checked = True Then
                oClass1.oTm.arrayTrans.Rows.Add("101001", "0", total, 1)
                oClass1.oTm.pay_mod = payment_mode.cash
                oClass1.oTm.pay_ref = "NA"
            ElseIf rbcheque.Checked = True Then
                oClass1.oTm.arrayTrans.Rows.Add("101001", "0", total, 1)
                oClass1.oTm.pay_mod = payment_mode.cheque
                oClass1.oTm.pay_ref = tbcard.Text
            ElseIf rbbank.Checked = True Then
                oClass1.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, total, 1)
                oClass1.oTm.pay_mod = payment_mode.bank
                oClass1.oTm.pay_ref = tbcard.Text
            ElseIf rbcard.Checked = True Then
                oClass1.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, total, 1)
                oClass1.oTm.pay_mod = payment_mode.card
                oClass1.oTm.pay_ref = tbcard.Text
            ElseIf rbonline.Checked = True Then
                oClass1.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, total, 1)
                oClass1.oTm.pay_mod = payment_mode.online
                oClass1.oTm.pay_ref = tbcard.Text
            ElseIf rbupi.Checked = True Then
                oClass1.oTm.arrayTrans.Rows.Add("102001", cbbank.SelectedValue, total, 1)
                oClass1.oTm.pay_mod = payment_mode.upi
                oClass1.oTm.pay_ref = tbcard.Text

            End If
        End If
        ' This row always carries the full summed amount with flag 0. On both branches it matches
        ' the sum of the rows flagged 1.
        oClass1.oTm.arrayTrans.Rows.Add("511001", "0", total, 0)

        Dim lastnum As Long
        ' A return of 0 counts as failure: the form is kept as it is, and nothing is printed.
        lastnum = oClass1.SaveOfferings(0)

        If lastnum = 0 Then
            MsgBox("ERROR.......")
            Exit Sub
        End If
        ' The returned number identifies the saved transaction for the receipt text, the printout
        ' and OfferingQty. Clear runs only after these.
        lblrpt.Text = oClass1.oTm.GetReceipt(lastnum)
        PrintReceipt(lastnum, 0)
        OfferingQty()
        Clear()


    End Sub
    ''' <summary>
    ''' Leaving the type combo on types 2, 3 or 4 opens Date_form, the same as pressing Enter in the
    ''' date box.
    ''' </summary>
    Private Sub cmb_offer_type_Leave(sender As Object, e As EventArgs) Handles cmb_offer_type.Leave

        If cmb_offer_type.SelectedValue = 2 Then

            Date_form.Show()

        ElseIf cmb_offer_type.SelectedValue = 3 Then
            Date_form.Show()

        ElseIf cmb_offer_type.SelectedValue = 4 Then
            Date_form.Show()

        End If
    End Sub
    Private Sub cmb_offer_type_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_offer_type.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Future booking is exclusive with retrieve, receipt and pack. Checking it unchecks those and
    ''' hides the booking and receipt fields, which can raise their own CheckedChanged handlers.
    ''' </summary>
    Private Sub chk_future_CheckedChanged(sender As Object, e As EventArgs) Handles chk_future.CheckedChanged
        If chk_future.Checked = True Then
            txt_phone.Visible = True
            lbl_ph.Visible = True
            txt_template.Visible = True
            lbl_temp.Visible = True
            chk_retrive.Checked = False
            chk_rpt.Checked = False
            chk_pack.Checked = False
            ' Setting the same value again does not change Checked, so CheckedChanged is not
            ' raised again.
            chk_future.Checked = True
            txt_rpt.Visible = False
            txt_type.Visible = False
            lb_bkd_phone.Visible = False
            lbl_bkd_Addrss.Visible = False
            lbl_bkdName.Visible = False
            txt_bkd_phone.Visible = False
            txt_bkd_name.Visible = False
            txt_bkd_address.Visible = False
            chkjoint.Visible = True
        Else
            ' Unchecking only hides the future fields, btn_select and txt_rpt, and the options
            ' turned off above stay off.
            txt_phone.Visible = False
            txt_template.Visible = False
            lbl_ph.Visible = False
            lbl_temp.Visible = False
            btn_select.Visible = False
            txt_rpt.Visible = False

        End If

    End Sub

End Class
