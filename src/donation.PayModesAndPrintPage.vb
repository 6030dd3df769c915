' Looks up a saved donation receipt and loads it back into the form. It also keeps the
' payment-mode controls and the next-receipt label in step with the checked radio button, and
' prints the receipt. Button1_Click_3 fetches rows through class_vazhipadu.GetDonationDetails and
' checks a payment radio button, whose CheckedChanged handler runs ChangeVisibility. That call
' reloads banks and rewrites the receipt type, so the lookup restores bank and type after it.
' Printing goes through PrintDocument1_PrintPage, which picks a layout by temple_id; the layout
' shown reads the [out] table, taking header fields from its first row and goods lines from every
' row.
Imports System.Drawing.Printing
Imports Brivaria.class_vazhipadu
Partial Public Class donation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads a receipt by its number and the receipt type currently in cmbdontype. Header fields
    ''' come from row 0 and are rewritten on each pass, while pay mode, account code and goods lines
    ''' are read per row.
    ''' </summary>
    Private Sub Button1_Click_3(sender As Object, e As EventArgs) Handles Button1.Click
        ' An empty box is rejected without clearing the form.
        If tbrpt.Text = "" Then
            MsgBox("Enter Receipt Number And Try")
            Exit Sub
        End If
        Dim dn = New class_vazhipadu
        Dim strow As Integer
        ' Text that is not a whole number is rejected before the lookup.
        Dim rptno As Long
        If Not Long.TryParse(tbrpt.Text, rptno) Then
            MsgBox("Not a valid Receipt")
            clear()
            Exit Sub
        End If
        Dim dt = dn.GetDonationDetails(rptno, cmbdontype.Text)
        ' Zero rows clears the form, and dt(0) is only read after this check.
        If dt.Rows.Count = 0 Then
            MsgBox("Not a valid Receipt")
            clear()
            Exit Sub
        End If
        Dim dic As Dictionary(Of String, String)
        dic = New Dictionary(Of String, String)
        ' scode holds the bank sub_code from a row whose a_code starts with 102. It stays 0 until
        ' such a row is read, so FillBank on the first row gets 0.
        Dim scode As Integer = 0
        tbtid.Text = dt(0).Item("t_id")
        For i = 0 To dt.Rows.Count - 1
            Me.tbname.Text = dt(0).Item("ent_name")
            Me.tbdescription.Text = dt(0).Item("description")
            ' A null amount hides the amount box and its label instead of showing an empty value.
            If Not IsDBNull(dt(0).Item("amount")) Then
                Me.tbamt.Visible = True
                Me.tbamt.Text = dt(0).Item("amount")
            Else
                Me.lblamt.Visible = False
                Me.tbamt.Visible = False
            End If
            Me.dtpk_donation.Text = Format(dt(0).Item("t_date"), "dd-MM-yyyy")
            ' Checking a radio raises CheckedChanged, and the handlers below call
            ' ChangeVisibility. That call reloads banks with 0 and overwrites cmbdontype.Text, so
            ' the bank and type selections must be set after this block.
            If dt(i).Item("pay_mode") = payment_mode.bank Then
                Me.rbbank.Checked = True
                FillBank(scode)
            ElseIf dt(i).Item("pay_mode") = payment_mode.card Then
                Me.rbcard.Checked = True
                Me.tbcard.Text = dt(i).Item("pay_ref")
                FillBank(scode)
            ElseIf dt(i).Item("pay_mode") = payment_mode.cash Then
                Me.rbcash.Checked = True
            ElseIf dt(i).Item("pay_mode") = payment_mode.cheque Then
                Me.rbcheque.Checked = True
                Me.tbcard.Text = dt(i).Item("pay_ref")
            ElseIf dt(i).Item("pay_mode") = payment_mode.online Then
                Me.rbonline.Checked = True
                Me.tbcard.Text = dt(i).Item("pay_ref")
                FillBank(scode)
            ElseIf dt(i).Item("pay_mode") = payment_mode.upi Then
                Me.rbupi.Checked = True
                Me.tbcard.Text = dt(i).Item("pay_ref")
                FillBank(scode)
            ElseIf dt(i).Item("pay_mode") = payment_mode.goods Then
                Me.rbgoods.Checked = True
            End If
            ' Only rows whose a_code starts with 102 select a bank, using their sub_code as the
            ' combo value.
            If Not Mid(dt(i).Item("a_code"), 1, 3) = "101" Then
                If Mid(dt(i).Item("a_code"), 1, 3) = "102" Then
                    scode = dt(i).Item("sub_code")
                    Me.cmb_bank.SelectedValue = scode
                End If
            End If

            ' Restores the receipt type from r_type after ChangeVisibility may have replaced it.
            cmbdontype.SelectedValue = dt(0).Item("r_type")

            ' Rows with a 512 account code become entries of the account list. For goods, only the
            ' last row is added, so one entry stands for all item rows. For other modes each 512
            ' row is added, and Dictionary.Add throws if two rows share an acc_code.
            If Mid(dt(i).Item("a_code"), 1, 3) = "512" Then
                If dt(i).Item("pay_mode") = payment_mode.goods Then
                    If i = dt.Rows.Count - 1 Then
                        dic.Add(dt(i).Item("acc_code"), dt(i).Item("acc_name"))
                    End If
                Else
                    dic.Add(dt(i).Item("acc_code"), dt(i).Item("acc_name"))
                End If

            End If

        Next
        ' Goods receipts swap the item_name column for the item column and list one grid row per
        ' data row, numbered from 1. Editing is disabled for goods and enabled for every other
        ' mode.
        If dt(0).Item("pay_mode") = payment_mode.goods Then
            Me.grid_don.Columns("item_name").Visible = False
            Me.grid_don.Columns("item").Visible = True
            Me.grid_don.Rows.Clear()

            For i = 0 To dt.Rows.Count - 1
                strow = grid_don.Rows.Add()
                grid_don.Rows(strow).Cells("sl_no").Value = i + 1
                grid_don.Rows(strow).Cells("item").Value = dt(i).Item("item_name")
                grid_don.Rows(strow).Cells("item_id").Value = dt(i).Item("item_id")
                grid_don.Rows(strow).Cells("unit").Value = dt(i).Item("unit")
                grid_don.Rows(strow).Cells("qty").Value = dt(i).Item("qty")
            Next
            Me.btnedit.Enabled = False
        Else

            Me.btnedit.Enabled = True
        End If

        ' Binding through a BindingSource over the dictionary shows acc_name (Value) and exposes
        ' acc_code (Key) as SelectedValue.
        cbdonation.DataSource = New BindingSource(dic, Nothing)
        cbdonation.DisplayMember = "Value"
        cbdonation.ValueMember = "Key"
    End Sub

    ''' <summary>
    ''' Each click reloads the combo through class_general.FillDonationTypes.
    ''' </summary>
    Private Sub cbdonation_Click(sender As Object, e As EventArgs) Handles cbdonation.Click
        Dim dn = New class_general
        dn.FillDonationTypes(cbdonation)
    End Sub
    Private Sub cbdonation_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdonation.SelectedIndexChanged

    End Sub
    Private Sub cmb_bank_Click(sender As Object, e As EventArgs) Handles cmb_bank.Click

    End Sub
    Private Sub cmb_bank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_bank.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Both the radio being cleared and the one being set raise CheckedChanged, so ChangeVisibility
    ''' can run twice per switch. It reads only the current Checked states, so the second run gives
    ''' the same layout.
    ''' </summary>
    Private Sub rbcash_CheckedChanged_1(sender As Object, e As EventArgs) Handles rbcash.CheckedChanged
        ChangeVisibility()
    End Sub

    Private Sub rbcheque_CheckedChanged(sender As Object, e As EventArgs) Handles rbcheque.CheckedChanged
        ChangeVisibility()

    End Sub
    Private Sub rbbank_CheckedChanged(sender As Object, e As EventArgs) Handles rbbank.CheckedChanged
        ChangeVisibility()
    End Sub
    Private Sub rbcard_CheckedChanged(sender As Object, e As EventArgs) Handles rbcard.CheckedChanged
        ChangeVisibility()
    End Sub


    ''' <summary>
    ''' Shows the controls for the checked payment mode: the reference box with a mode-specific
    ''' caption, the bank combo, the goods grid or the amount box. Modes are tested in a fixed order
    ''' and only the first checked one applies. With none checked, no control changes but the
    ''' receipt label is still refreshed.
    ''' </summary>
    Sub ChangeVisibility()
        If Me.rbcash.Checked Then
            Me.tbcard.Visible = False
            Me.cmb_bank.Visible = False
            Me.lbl.Visible = False
            Me.lbl_bank.Visible = False
            Me.grid_don.Visible = False
            Me.lblamt.Visible = True
            Me.tbamt.Visible = True
        ElseIf Me.rbcheque.Checked Then
            Me.lbl.Visible = True
            Me.tbcard.Visible = True
            Me.lbl.Text = "Cheque No."
            Me.cmb_bank.Visible = False
            Me.lbl_bank.Visible = False
            Me.grid_don.Visible = False
            Me.lblamt.Visible = True
            Me.tbamt.Visible = True
        ElseIf Me.rbbank.Checked Then
            Me.lbl.Visible = False
            Me.tbcard.Visible = False
            Me.lbl_bank.Visible = True
            Me.cmb_bank.Visible = True
            Me.grid_don.Visible = False
            Me.lblamt.Visible = True
            ' Bank, card, online and UPI modes reload the bank list with 0 as the selection; cash
            ' and cheque do not.
            FillBank("0")
            Me.tbamt.Visible = True
        ElseIf Me.rbcard.Checked Then
            Me.lbl.Visible = True
            Me.tbcard.Visible = True
            Me.lbl.Text = "Card No."
            Me.grid_don.Visible = False
            Me.lblamt.Visible = True
            Me.tbamt.Visible = True
            Me.grid_don.Visible = False
            FillBank("0")
        ElseIf Me.rbgoods.Checked Then
            Me.tbcard.Visible = False
            Me.cmb_bank.Visible = False
            Me.lbl.Visible = False
            Me.lbl_bank.Visible = False
            Me.tbamt.Visible = False
            Me.lblamt.Visible = False
            Me.grid_don.Visible = True
            ' Goods mode hides the amount and fills the item grid instead.
            itemgridfill()
        ElseIf Me.rbonline.Checked Then
            Me.lbl.Visible = True
            Me.tbcard.Visible = True
            Me.lbl.Text = "Transaction ID."
            Me.grid_don.Visible = False
            Me.tbamt.Visible = True
            Me.lblamt.Visible = True
            FillBank("0")
        ElseIf Me.rbupi.Checked Then
            Me.lbl.Visible = True
            Me.tbcard.Visible = True
            Me.lbl.Text = "Phone No."
            Me.grid_don.Visible = False
            Me.tbamt.Visible = True
            Me.lblamt.Visible = True
            FillBank("0")
        End If
        ' Goods receipts use the cmt_id-D series and all others use cmt_id-B. The label shows the
        ' series, a space, and the value from GetLastUserReceipt, whose argument is an SQL
        ' condition on r_type. With cmt_id ABC, the goods label reads ABC-D followed by that
        ' value, and cmbdontype is set to ABC-D.
        Dim cls As New class_vazhipadu
        If rbgoods.Checked Then
            Me.lblrpt.Text = cmt_id + "-D " & cls.GetLastUserReceipt(" and r_type='" & cmt_id & "-D'")
            Me.cmbdontype.Text = cmt_id & "-D"
        Else
            Me.lblrpt.Text = cmt_id + "-B " & cls.GetLastUserReceipt(" and r_type='" & cmt_id & "-B'")
            Me.cmbdontype.Text = cmt_id & "-B"
        End If

    End Sub

    Private Sub rbonline_CheckedChanged(sender As Object, e As EventArgs) Handles rbonline.CheckedChanged
        ChangeVisibility()
    End Sub

    Private Sub rbupi_CheckedChanged(sender As Object, e As EventArgs) Handles rbupi.CheckedChanged
        ChangeVisibility()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Chooses a receipt layout by temple_id. Ids 8, 9 and 10 share one layout, each other
        ' listed id has its own, and any unlisted id uses DonationGeneralPrint. Each branch exits,
        ' so only one layout draws per page.
        If temple_id = 9 Then
            DonationPrintForWelnevel(e)
            Exit Sub
        End If
        If temple_id = 8 Then
            DonationPrintForWelnevel(e)
            Exit Sub
        End If
        If temple_id = 10 Then
            DonationPrintForWelnevel(e)
            Exit Sub
        End If
        If temple_id = 12 Then
            DonationPrintForGallalor(e)
            Exit Sub
        End If
        If temple_id = 1 Then
            DonationPrintForTelvenex(e)
            Exit Sub
        End If
        If temple_id = 13 Then
            DonationPrintForTeldadex(e)
            Exit Sub
        End If
        If temple_id = 14 Then
            DonationPrintForZentario(e)
            Exit Sub
        End If
        If temple_id = 16 Then
            DonationPrint_GarnolixGalvetec(e)
            Exit Sub
        End If
        If temple_id = 4 Then
            DonationPrint_Dralefen(e)
            Exit Sub
        End If
        If temple_id = 15 Then
            DonationPrint_Dorleren(e)
            Exit Sub
        End If
        If temple_id = 18 Then
            DonationPrint_Prirolio(e)
            Exit Sub
        End If
        If temple_id = 19 Then
            DonationPrint_Pellador(e)
            Exit Sub
        End If

        If temple_id = 20 Then
            DonationPrint_Taltador(e)
            Exit Sub
        End If

        DonationGeneralPrint(e)

    End Sub
    ''' <summary>
    ''' Draws one receipt from the [out] table: date and receipt number at the top, then a title,
    ''' the name, and either the amount or one line per goods item. The description and a footer
    ''' with the payment method follow. otsampount is 0, so every x value is an absolute position.
    ''' </summary>
    Private Sub DonationPrint_Taltador(ByVal e)
        Using g As Graphics = e.Graphics
            Dim wpc As New printClass
            Dim marginY As Integer = 100
            Dim footerY As Integer = 300
            Dim otsampount As Integer = 0
            Dim fstb = "bold"
            Dim fstr = "regular"
            Dim aligr = "right"
            Dim aligl = "left"
            Dim Inter = "AnjaliOldLipi"

            ' marginY starts at 109, so the date and number sit 20 above it at 89. The title is at
            ' 137 with its underline at 157, and the name is at 177.
            marginY = marginY + 9
            Dim by As String = ""
            ' The payment text adds the stored pay_ref for every mode except cash and goods. A
            ' pay_mode matching none of them leaves it empty.
            If [out](0).Item("pay_mode") = payment_mode.cash Then
                by = "Cash"
            ElseIf [out](0).Item("pay_mode") = payment_mode.bank Then
                by = "Bank -Ref. No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.card Then
                by = "Card - Ref.No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.cheque Then
                by = "Cheque -  Cheque No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.online Then
                by = "Online - Ref.No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.upi Then
                by = "UPI - Ref.No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.goods Then
                by = "Goods"
            End If
            wpc.WriteString(g, otsampount + 520, marginY - 20, 100, 20, Inter, 10, fstb, aligr, Format([out](0).Item("t_date"), "dd/MM/yyyy"), "black")
            wpc.WriteString(g, otsampount + 50, marginY - 20, 100, 20, Inter, 10, fstb, aligl, "B :" & [out](0).Item("rpt_no"), "black")
            marginY = marginY + 28

            wpc.WriteString(g, otsampount + 235, marginY, 225, 40, Inter, 12, fstr, aligl, "സംഭാവന", "black")
            wpc.Drline(g, otsampount + 230, marginY + 20, otsampount + 325, marginY + 20)
            marginY = marginY + 40

            wpc.WriteString(g, 20, marginY, 250, 25, Inter, 12, fstr, aligl, [out](0).Item("ent_name"), "black")
            ' Goods rows draw name, unit and quantity on one line each, 20 apart, so with n items
            ' marginY ends at 177 + 20n. Other modes draw the amount level with the name and leave
            ' marginY unchanged.
            If [out](0).Item("pay_mode") = payment_mode.goods Then
                For i = 0 To [out].Rows.Count - 1
                    wpc.WriteString(g, otsampount + 345, marginY, 100, 40, Inter, 12, fstr, aligr, [out](i).Item("item_name"), "black")
                    wpc.WriteString(g, otsampount + 450, marginY, 100, 40, Inter, 12, fstr, aligr, [out](i).Item("unit"), "black")
                    wpc.WriteString(g, otsampount + 545, marginY, 100, 40, Inter, 12, fstr, aligr, [out](i).Item("qty"), "black")
                    marginY = marginY + 20
                Next
            Else
                wpc.WriteString(g, otsampount + 560, marginY, 100, 40, Inter, 12, fstr, aligr, [out](0).Item("amount"), "black")
            End If
            ' The description is drawn at marginY after the item lines. With six items that puts
            ' it at 297.
            wpc.WriteString(g, otsampount + 230, marginY, 230, 40, Inter, 12, fstr, aligl, [out](0).Item("description"), "black")
            ' For a cash receipt marginY becomes 212 here, below 300, so the footer text is drawn
            ' at 305. With six items it becomes 332 and the footer text is drawn at 337.
            marginY = marginY + 35
            ' The footer uses footerY of 300, moved down to marginY when the body runs past it.
            If marginY > footerY Then
                footerY = marginY
            End If
            wpc.WriteString(g, otsampount + 5, footerY + 5, 100, 25, Inter, 12, fstr, aligr, "By:", "black")
            wpc.WriteString(g, otsampount + 105, footerY + 5, 300, 25, Inter, 12, fstr, aligl, by, "black")
            ' Goods receipts have no amount, so only the other modes repeat the amount in the
            ' footer, right-aligned at the same x as in the body.
            If [out](0).Item("pay_mode") <> payment_mode.goods Then
                wpc.WriteString(g, otsampount + 560, footerY + 5, 100, 25, Inter, 12, fstr, aligr, [out](0).Item("amount"), "black")
            End If
        End Using
    End Sub


End Class
