' Records a transfer of funds out to another committee and prints an optional payment voucher for
' it. The payment-mode radio buttons all route through visibility_status, which shows the bank and
' reference fields and reloads the bank list. The save button checks the inputs, builds a two-row
' transaction (a paying row with debit flag 0 and a committee row with flag 1) and saves it.
' printVoucher loads the saved rows into the shared field out and opens the preview, so out must
' be filled before PrintDocument1_PrintPage runs, because that handler reads both rows from it.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Public Class fund_transfer
    Dim prnt As New printClass
    Dim prn As New PrintDocument
    ''' <summary>
    ''' One PaperSize object that is reused for every print; printVoucher sets its size before each
    ''' preview.
    ''' </summary>
    Dim psz As New PaperSize
    ''' <summary>
    ''' Voucher rows for the last transaction sent to print. The field stays Nothing until
    ''' printVoucher fills it.
    ''' </summary>
    Dim out As DataTable
    Private Sub rad_transfer_out_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub fund_transfer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Checking Transfer In here raises its CheckedChanged event if the state changes, and that
        ' event hides and disables panel_out at startup.
        rad_transfer_in.Checked = True
        ' Mono's preview (a ToolBar, not a ToolStrip) does not print from its own button.
        If Not TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            ' The new button calls PrintDocument1.Print directly, so printing does not go through
            ' the preview toolbar.
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, Sub(s, ev) PrintDocument1.Print())
        End If
        ' dt here is the form's date picker. Inside FillCommitteeCombo the name dt refers to a
        ' local DataTable instead.
        dt.Format = DateTimePickerFormat.Custom
        dt.CustomFormat = "dd-MM-yyyy"
        dt.Value = Now
    End Sub

    ''' <summary>
    ''' Lists every committee except the current one (cmt_id), and only while Transfer Out is
    ''' checked. Otherwise the combo is filled from an empty DataTable. The filter is passed to
    ''' GetCommittees as a literal where-clause string.
    ''' </summary>
    Private Sub FillCommitteeCombo()
        Dim cg As New class_general
        Dim ct As New class_user
        Dim dt As New DataTable
        If rad_transfer_out.Checked Then
            dt = ct.GetCommittees(" where id <>'" & cmt_id & "'")
        End If

        cg.fillCombo(cmb_committee, dt, "cmt_name", "id", 0)
    End Sub


    ''' <summary>
    ''' Reads the current radio state and does not track which button changed, so the result is the
    ''' same whichever handler calls it. Cheque changes only the reference fields and relabels them.
    ''' Each other non-cash mode also calls FillBank(0), which rebinds the bank list and resets the
    ''' bank selection.
    ''' </summary>
    Private Sub visibility_status()
        If rbbank.Checked Then
            cmb_bank.Visible = True
            lbl_bank.Visible = True
            lbl_ref.Visible = True
            lbl_ref.Text = "Reference No."
            txt_ref.Visible = True

            FillBank(0)

        ElseIf rbcard.Checked Then
            cmb_bank.Visible = True
            lbl_bank.Visible = True
            lbl_ref.Visible = True
            lbl_ref.Text = "Reference No."
            txt_ref.Visible = True
            FillBank(0)

        ElseIf rbcheque.Checked Then


            lbl_ref.Visible = True
            lbl_ref.Text = "Cheque No."
            txt_ref.Visible = True

        ElseIf rbonline.Checked Then
            cmb_bank.Visible = True
            lbl_bank.Visible = True
            lbl_ref.Visible = True
            lbl_ref.Text = "Reference No."
            txt_ref.Visible = True
            FillBank(0)

        ElseIf rbupi.Checked Then
            cmb_bank.Visible = True
            lbl_bank.Visible = True
            lbl_ref.Visible = True
            lbl_ref.Text = "Reference No."
            txt_ref.Visible = True
            FillBank(0)

        ElseIf rbcash.Checked Then
            ' Cash hides all four bank and reference controls. validateEntries also skips its bank
            ' and reference checks for cash.
            cmb_bank.Visible = False
            lbl_bank.Visible = False
            lbl_ref.Visible = False
            txt_ref.Visible = False
        End If


    End Sub



    ''' <summary>
    ''' A radio switch raises CheckedChanged on both the button losing the check and the button
    ''' gaining it, so visibility_status can run twice. The second run sees the final state.
    ''' </summary>
    Private Sub rbcash_CheckedChanged(sender As Object, e As EventArgs) Handles rbcash.CheckedChanged
        visibility_status()
    End Sub

    Private Sub rbcheque_CheckedChanged(sender As Object, e As EventArgs) Handles rbcheque.CheckedChanged
        visibility_status()
    End Sub

    Private Sub rbbank_CheckedChanged(sender As Object, e As EventArgs) Handles rbbank.CheckedChanged
        visibility_status()
    End Sub

    Private Sub rbcard_CheckedChanged(sender As Object, e As EventArgs) Handles rbcard.CheckedChanged
        visibility_status()
    End Sub

    Private Sub rbonline_CheckedChanged(sender As Object, e As EventArgs) Handles rbonline.CheckedChanged
        visibility_status()
    End Sub

    Private Sub rbupi_CheckedChanged(sender As Object, e As EventArgs) Handles rbupi.CheckedChanged
        visibility_status()
    End Sub

    Private Sub rad_transfer_in_CheckedChanged(sender As Object, e As EventArgs) Handles rad_transfer_in.CheckedChanged

        ' This does the same thing as rad_transfer_out_CheckedChanged_1. Both handlers fire on one
        ' switch, so FillCommitteeCombo may be called twice.
        If rad_transfer_out.Checked Then
            panel_out.Visible = True
            panel_out.Enabled = True
            FillCommitteeCombo()
        Else
            panel_out.Enabled = False
            panel_out.Visible = False

        End If

    End Sub

    Private Sub rad_transfer_out_CheckedChanged_1(sender As Object, e As EventArgs) Handles rad_transfer_out.CheckedChanged
        If rad_transfer_out.Checked Then
            panel_out.Visible = True
            panel_out.Enabled = True
            FillCommitteeCombo()
        Else
            panel_out.Enabled = False
            panel_out.Visible = False

        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' validateEntries returns an empty string when every check passes. Otherwise it returns
        ' all the failure messages at once.
        Dim msg As String = validateEntries()
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If

        Dim t As New class_trans

        If rbcash.Checked = True Then
            ' CDbl cannot fail here because validateEntries already rejected any amount that is
            ' not numeric. Example: 500 in cash gives the row ("101001", "0", 500, 0).
            t.arrayTrans.Rows.Add("101001", "0", CDbl(tb_amt.Text), 0)
            t.pay_mod = payment_mode.cash
            t.pay_ref = "NA"

        ElseIf rbcheque.Checked = True Then
            ' Cheque uses account 102001 like the bank modes, but its entity is "0" because no
            ' bank is picked for a cheque.
            t.arrayTrans.Rows.Add("102001", "0", CDbl(tb_amt.Text), 0)
            t.pay_mod = payment_mode.cheque
            t.pay_ref = txt_ref.Text

        ElseIf rbbank.Checked = True Then
            t.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, CDbl(tb_amt.Text), 0)
            t.pay_mod = payment_mode.bank
            t.pay_ref = txt_ref.Text

        ElseIf rbcard.Checked = True Then
            t.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, CDbl(tb_amt.Text), 0)
            t.pay_mod = payment_mode.card
            t.pay_ref = txt_ref.Text

        ElseIf rbonline.Checked = True Then
            t.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, CDbl(tb_amt.Text), 0)
            t.pay_mod = payment_mode.online
            t.pay_ref = txt_ref.Text

        ElseIf rbupi.Checked = True Then
            t.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, CDbl(tb_amt.Text), 0)
            t.pay_mod = payment_mode.upi
            t.pay_ref = txt_ref.Text
        End If


        ' The committee row is added for every mode, with flag 1. Example: 500 by UPI gives
        ' ("102001", bank, 500, 0) plus ("701001", committee, 500, 1).
        t.arrayTrans.Rows.Add("701001", cmb_committee.SelectedValue, CDbl(tb_amt.Text), 1)
        t.t_type = 29
        t.t_date = dt.Value
        t.created_at = Now
        t.description = tb_descri.Text
        ' A return of 0 from SaveTransferOut means the save failed. Any other value is the
        ' transaction id that printVoucher uses to load the voucher.
        Dim t_id As Long = t.SaveTransferOut(tb_payee.Text, cmb_committee.SelectedValue, dt.Value)

        If t_id = 0 Then
            MsgBox("Error.....")
            Exit Sub
        End If
        ' MsgBox returns a MsgBoxResult, and this code compares it with vbNo. Answering No ends
        ' the method after confirming the save.
        Dim result As Integer = MsgBox("Do you want to print this voucher", MsgBoxStyle.YesNo)
        If result = vbNo Then
            MsgBox("Saved....")
            Exit Sub
        End If
        printVoucher(t_id)


    End Sub

    Private Function validateEntries() As String
        Dim msg As String = ""
        ' Every save is a transfer out, and it needs a committee, which only Transfer Out lists.
        If rad_transfer_out.Checked = True Then
            ' "0" is the placeholder value that the committee combo is compared against.
            If cmb_committee.SelectedValue = "0" Then
                msg &= "Select Committee" & vbNewLine
            End If
        Else
            ' Transfer In is rejected here, so every save goes through as a transfer out.
            msg &= "Select Transfer Out" & vbNewLine
        End If

        If Not IsNumeric(tb_amt.Text) Then
            msg &= "Enter Amount" & vbNewLine
        End If

        If tb_payee.Text = "" Then
            msg &= "Enter Payee" & vbNewLine
        End If

        If Not rbcash.Checked Then
            ' Cheque is exempt from picking a bank, but it still needs a reference. The value 0
            ' matches the "Select Bank" key that FillBank adds.
            If Not rbcheque.Checked AndAlso cmb_bank.SelectedValue = 0 Then
                msg &= "Select Bank" & vbNewLine
            End If
            If txt_ref.Text = "" Then
                msg &= "Enter ref/cheque no." & vbNewLine
            End If
        End If

        Return msg
    End Function

    ''' <summary>
    ''' The id argument becomes the selected value after the list is rebound.
    ''' </summary>
    Private Sub FillBank(Optional id As String = "0")
        lbl_bank.Visible = True
        cmb_bank.Visible = True
        ' The old binding is cleared before a new one is built. If no live entities come back, the
        ' combo is left unbound and the method exits.
        cmb_bank.DataSource = Nothing
        Dim dict As New Dictionary(Of String, String)
        Dim ce As New class_entity
        Dim dt3 As DataTable = ce.GetLiveEntities(2)
        If dt3.Rows.Count = 0 Then Exit Sub
        ' The placeholder is added only when there is more than one bank. With exactly one bank,
        ' that bank is the only entry in the list.
        If dt3.Rows.Count > 1 Then dict.Add("0", "Select Bank")

        For i = 0 To dt3.Rows.Count - 1
            ' Dictionary.Add throws if two rows share the same ent_id.
            dict.Add(dt3(i)("ent_id"), dt3(i)("ent_name"))
        Next


        ' A BindingSource over the dictionary exposes KeyValuePair items, which is why the display
        ' member is "Value" and the value member is "Key".
        cmb_bank.DataSource = New BindingSource(dict, Nothing)
        cmb_bank.DisplayMember = "Value"
        cmb_bank.ValueMember = "Key"
        cmb_bank.SelectedValue = id

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub cmb_committee_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_committee.SelectedIndexChanged

    End Sub
    Private Sub printVoucher(tid)
        Dim pdoc As New System.Drawing.Printing.PrintDocument
        Dim _classV As New class_vazhipadu
        Dim _classT As New class_trans

        ' tid is untyped, so CStr turns it into text for the empty check. In this form tid comes
        ' from a successful save and is never empty.
        If CStr(tid) = "" AndAlso tb_tid.Text = "" Then
            MsgBox("Nothing to print")
            Exit Sub
        End If

        ' out must be filled before ShowDialog, because the PrintPage handler reads it while the
        ' preview renders.
        out = _classT.GetVoucherDetailswithtid(tid)

        ' Only temple 2 attaches PrintDocument1 to the preview and aliases pdoc to it. For any
        ' other value, pdoc stays a new unused document.
        Select Case temple_id
            Case 2
                PrintPreviewDialog1.Document = PrintDocument1
                pdoc = PrintDocument1
        End Select
        ' PaperSize is measured in hundredths of an inch, so these values give a 7.5 × 4 inch
        ' voucher.
        psz.Height = 400
        psz.Width = 750

        PrintDocument1.DefaultPageSettings.PaperSize = psz
        ' This sets the margin on pdoc, which is PrintDocument1 only when the temple 2 case has
        ' run.
        pdoc.DefaultPageSettings.Margins.Top = 0
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' The voucher drawn from out: the paying row (debit 0) gives amount, mode and reference,
    ''' the committee row (debit 1) the account.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim graph As Graphics = e.Graphics
        Dim fonttype As String = "AnjaliOldlipi"
        ' vs is the running vertical position and grows after each line. hr is the left edge for
        ' labels, and values start 120 units to the right of it.
        Dim vs As Integer = 10, hr As Integer = 30
        ' Select(...)(0) takes the first matching row and throws if out has no row with that debit
        ' flag.
        Dim cr As DataRow = out.Select("debit=0")(0), dr As DataRow = out.Select("debit=1")(0)
        Dim pmod As String = " By cash"
        ' Every mode other than cash prints as "Through bank" followed by the reference, cheque
        ' included.
        If cr("pay_mode") <> payment_mode.cash Then pmod = "Through bank, ref No. " & cr("pay_ref")
        prnt.Heading(graph, 0, vs, 750, 40, 13, "Blue", "")
        vs += 75
        prnt.WriteString(graph, 0, vs, 700, 30, fonttype, 12, "r", "center", "Payment Voucher", "Blue")
        vs += 30
        prnt.WriteString(graph, 250, vs, 300, 30, fonttype, 10, "r", "right", "Voucher No : " & cr("voucher_yr") & " / " & cr("voucher_no"), "black")
        vs += 20
        prnt.WriteString(graph, 250, vs, 300, 30, fonttype, 10, "r", "right", "Date : " & Format(cr("t_date"), "dd-MM-yyyy"), "black")
        vs += 30
        prnt.WriteString(graph, hr, vs, 150, 30, fonttype, 10, "r", "left", "Paid to :", "Blue")
        ' The committee name is read from the on-screen combo, not from out, so it reflects
        ' whatever is selected when the page renders.
        prnt.WriteString(graph, hr + 120, vs, 500, 30, fonttype, 10, "r", "left", cr("payee_name") & " (" & cmb_committee.Text & ")", "black")
        vs += 20
        prnt.WriteString(graph, hr, vs, 150, 30, fonttype, 10, "r", "left", "Account head :", "Blue")
        prnt.WriteString(graph, hr + 120, vs, 500, 30, fonttype, 10, "r", "left", dr("acc_name") & " - " & cr("description"), "black")
        vs += 20
        prnt.WriteString(graph, hr, vs, 150, 30, fonttype, 10, "r", "left", "Amount :", "Blue")
        ' The amount appears twice, once as digits and once in words from AmountInWords.
        prnt.WriteString(graph, hr + 120, vs, 550, 30, fonttype, 10, "r", "left", "Rs ." & cr("amount") & " (Rupees " & AmountInWords(cr("amount"), Nothing, Nothing) & " only)", "black")
        vs += 20
        prnt.WriteString(graph, hr, vs, 150, 30, fonttype, 10, "r", "left", "Mode of payment :", "Blue")
        prnt.WriteString(graph, hr + 120, vs, 500, 30, fonttype, 10, "r", "left", pmod, "black")
        ' The 60-unit gap leaves room for signatures. The three signature labels sit 250 units
        ' apart.
        vs += 60
        prnt.WriteString(graph, hr, vs, 150, 30, fonttype, 10, "r", "left", "Secretary", "Blue")
        prnt.WriteString(graph, hr + 250, vs, 150, 30, fonttype, 10, "r", "left", "Treasurer", "Blue")
        prnt.WriteString(graph, hr + 500, vs, 150, 30, fonttype, 10, "r", "left", "Receiver", "Blue")
    End Sub


End Class
