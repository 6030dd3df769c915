' Records temple donations from a form: it checks the inputs, builds transaction rows on a new
' class_vazhipadu, saves them inside a database transaction, and can print a receipt. The save
' button and the edit button each run the same payment checks. Each builds one row for the payment
' account (last column 1) and one row for the donation type (last column 0). Goods donations fill
' arrayGoods from grid_don instead. The transaction commits only when the save returns a non-zero
' id and GetReceipt returns a non-zero receipt number; otherwise it rolls back. PrintReceipt then
' loads receipt details into the form-level out field and prints on a per-temple paper size, and
' clear() resets the inputs for the next entry.
Imports Brivaria.class_vazhipadu
Imports System.Drawing.Printing
Partial Public Class donation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the next receipt label: the cmt_id prefix with "-D" for goods or "-B" otherwise, then
    ''' what GetLastUserReceipt returns. The argument is a condition fragment starting with " and "
    ''' that limits r_type to that same prefix. cmbdontype is set to the same prefix.
    ''' </summary>
    Private Sub fillrptNo()
        Dim vzp As New class_vazhipadu
        If rbgoods.Checked = True Then
            lblrpt.Text = cmt_id & "-D " & vzp.GetLastUserReceipt(" and r_type='" & cmt_id & "-D'")
            cmbdontype.Text = cmt_id & "-D"
        Else
            lblrpt.Text = cmt_id & "-B " & vzp.GetLastUserReceipt(" and r_type='" & cmt_id & "-B'")
            cmbdontype.Text = cmt_id & "-B"
        End If


    End Sub
    Private Sub lbland_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub lbaddress_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Only hides the bank controls. They become visible again only when FillBank runs.
    ''' </summary>
    Private Sub rbcash_CheckedChanged(sender As Object, e As EventArgs)

        If rbcash.Checked = True Then
            lbl_bank.Visible = False
            cmb_bank.Visible = False
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnsub.Click

        Dim msg As String = ""

        ' tbtid holds the id of a receipt already loaded (edit and duplicate print read it), so a
        ' new save is refused until clear() empties it.
        If tbtid.Text <> "" Then
            msg = msg & vbCrLf & "Please Press Clear Button And Proceed"
        End If


        If cbdonation.SelectedValue = 0 Then
            msg = msg & vbCrLf & "Select Donation Type"
        End If
        If tbname.Text = "" Then
            msg = msg & vbCrLf & "Enter Name"
        End If
        If rbcash.Checked = True Then
            If tbamt.Text = "" Then msg = msg & vbCrLf & "Enter Amount"
        End If
        If rbbank.Checked = True Then
            If cmb_bank.SelectedValue = 0 Then
                msg = msg & vbCrLf & "Please Select Bank"
            End If
            If tbamt.Text = "" Then msg = msg & vbCrLf & "Enter Amount"
        End If
        ' tbcard is reused as the reference field for several modes: card number here, cheque
        ' number, transaction id for online, and phone number for UPI. Cheque is the only non-cash
        ' mode that needs no bank.
        If rbcard.Checked = True Then
            If cmb_bank.SelectedValue = 0 Then
                msg = msg & vbCrLf & "Please Select Bank"
            End If
            If tbcard.Text = "" Then msg = msg & vbCrLf & "Enter Card Number"
            If tbamt.Text = "" Then msg = msg & vbCrLf & "Enter Amount"
        End If
        If rbcheque.Checked = True Then
            If tbcard.Text = "" Then msg = msg & vbCrLf & "Enter Cheque Number"
            If tbamt.Text = "" Then msg = msg & vbCrLf & "Enter Amount"
        End If
        If rbonline.Checked = True Then
            If cmb_bank.SelectedValue = "0" Then
                msg = msg & vbCrLf & "Please Select Bank"
            End If
            If tbcard.Text = "" Then msg = msg & vbCrLf & "Enter transaction Id"
            If tbamt.Text = "" Then msg = msg & vbCrLf & "Enter Amount"
        End If
        If rbupi.Checked = True Then
            If cmb_bank.SelectedValue = "0" Then
                msg = msg & vbCrLf & "Please Select Bank"
            End If

            If tbamt.Text = "" Then msg = msg & vbCrLf & "Enter Amount"
            If tbcard.Text = "" Then msg = msg & vbCrLf & "Enter Phone Number"
        End If

        ' For goods, validateGrid returns an empty string when the grid passes; any other text is
        ' added to the messages.
        If rbgoods.Checked = True Then
            If validateGrid() <> "" Then
                msg = msg & validateGrid() & vbCrLf
            End If
        End If
        If tbdescription.Text = "" Then
            msg = msg & vbCrLf & "Enter Details of donation"
        End If

        ' All collected problems are shown in one box and nothing is written to the database.
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If

        Dim don As New class_vazhipadu
        don.oTm.t_type = 2
        ' CDate parses the picker's display text, so the stored date follows the picker's text
        ' format.
        don.oTm.t_date = CDate(dtpk_donation.Text)
        don.oTm.created_at = Now
        don.oTm.description = tbdescription.Text
        Dim rcp_type As String = ""
        ' Cash and cheque post to account "101001" with "0" in the second column; bank, card,
        ' online and UPI post to "102001" with the selected bank id. Val reads only the leading
        ' number, so "1,500" becomes 1 and "250.75" becomes 250.75.
        If rbcash.Checked = True Then
            rcp_type = "C"
            don.oTm.arrayTrans.Rows.Add("101001", "0", Val(tbamt.Text), 1)
            don.oTm.pay_mod = payment_mode.cash
            don.oTm.pay_ref = "NA"
        ElseIf rbcheque.Checked = True Then
            rcp_type = "C"
            don.oTm.arrayTrans.Rows.Add("101001", "0", Val(tbamt.Text), 1)
            don.oTm.pay_mod = payment_mode.cheque
            don.oTm.pay_ref = tbcard.Text
        ElseIf rbbank.Checked = True Then
            rcp_type = "C"

            don.oTm.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, Val(tbamt.Text), 1)
            don.oTm.pay_mod = payment_mode.bank
            don.oTm.pay_ref = "NA"
        ElseIf rbcard.Checked = True Then
            rcp_type = "C"
            don.oTm.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, Val(tbamt.Text), 1)
            don.oTm.pay_mod = payment_mode.card
            don.oTm.pay_ref = tbcard.Text
        ElseIf rbonline.Checked = True Then
            rcp_type = "C"
            don.oTm.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, Val(tbamt.Text), 1)
            don.oTm.pay_mod = payment_mode.online
            don.oTm.pay_ref = tbcard.Text
        ElseIf rbupi.Checked = True Then
            rcp_type = "C"
            don.oTm.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, Val(tbamt.Text), 1)
            don.oTm.pay_mod = payment_mode.upi
            don.oTm.pay_ref = tbcard.Text
        End If

        If rbgoods.Checked = True Then
            Dim i As Integer
            ' The loop ends at Count - 2, so the last grid row is never read; with 4 rows, indexes
            ' 0 to 2 are checked. Only rows with qty above zero become goods rows, each tagged
            ' with the selected donation type.
            For i = 0 To grid_don.Rows.Count - 2
                If grid_don.Rows(i).Cells("qty").Value > 0 Then
                    don.oTm.arrayGoods.Rows.Add(grid_don.Rows(i).Cells("item_id").Value, ttype.Donation, grid_don.Rows(i).Cells("qty").Value, cbdonation.SelectedValue)
                End If

            Next
            ' Goods receipts use type "G", which replaces any "C" set by a payment mode above.
            rcp_type = "G"
            don.oTm.pay_mod = payment_mode.goods
        Else
            ' Non-goods donations add the donation-type row with the same amount. Goods donations
            ' get no such row here and carry the type in each goods row instead.
            don.oTm.arrayTrans.Rows.Add(cbdonation.SelectedValue, "0", Val(tbamt.Text), 0)
        End If


        Dim iRes As Integer = 0
        ' Both paths open the database transaction here, before the save runs.
        oDb.transbegin()
        ' Goods go through SaveMaterialDonation with the grid itself, and everything else goes
        ' through SaveDonation. A result of 0 means the save failed.
        If rbgoods.Checked = True Then
            iRes = don.SaveMaterialDonation(grid_don, rcp_type)
            If iRes = 0 Then
                msg = "Error...."

            End If
        Else
            iRes = don.SaveDonation(rcp_type, 0)
        End If

        If iRes = 0 Then
            oDb.transrollback()
            msg = "Error...."
            MsgBox(msg)
            Exit Sub
        Else

            ' A save that returns no receipt number is rolled back too, so a commit needs both a
            ' non-zero id and a non-zero receipt number.
            Dim ll As Long = don.oTm.GetReceipt(iRes)
            If ll = 0 Then
                oDb.transrollback()
                msg = "Failed"
                MsgBox(msg)
            Else
                oDb.transcommit()
                lblrpt.Text = ll
                ' Only the No branch calls fillrptNo. After printing, the method calls clear()
                ' alone, which leaves lblrpt showing the saved number.
                If MsgBox("Do you want to print the receipt ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    clear()
                    fillrptNo()
                    Exit Sub
                End If

                PrintReceipt(iRes)
            End If
        End If
        clear()
    End Sub
    ''' <summary>
    ''' The tid is the saved transaction id, not the receipt number. The details go into the
    ''' form-level out field rather than a local, so code outside this method can reach them.
    ''' </summary>
    Private Sub PrintReceipt(tid As Long)
        Dim objPrintDocument As New PrintDocument
        Dim vzp As New class_vazhipadu()
        out = vzp.GetDonationReceiptDetails(tid)

        ' Every listed temple prints through PrintDocument1. Only some also attach it to the
        ' preview dialog, which matters only for ralnotec. A temple not listed keeps the new
        ' PrintDocument created above.
        Select Case temple_id
            Case enm_templeid.pridefen
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.ralnotec
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.galnelin
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.selmelia
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.valmetix
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.talnonix
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.eltatro
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.elvavik
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.dradanix
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.torvatra
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.drasafen
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.talnonex
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.eltetia
                objPrintDocument = PrintDocument1
            Case enm_templeid.lanlatix
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.renvenix
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.quanorel
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
            Case enm_templeid.telsator
                PrintPreviewDialog1.Document = PrintDocument1
                objPrintDocument = PrintDocument1
        End Select

        ' psz is a PaperSize, measured in hundredths of an inch. For example, 1000 by 400 is 10 by
        ' 4 inches. Any temple not named here, ralnotec and pridefen among them, gets 600 by 400.
        If temple_id = enm_templeid.galnelin Then
            psz.Height = 400
            psz.Width = 1000

        ElseIf temple_id = enm_templeid.valmetix Then


            psz.Height = 400
            psz.Width = 1000

        ElseIf temple_id = enm_templeid.talnonix Then


            psz.Height = 400
            psz.Width = 1000
        ElseIf temple_id = enm_templeid.selmelia Then
            psz.Height = 300
            psz.Width = 1000
        ElseIf temple_id = enm_templeid.eltatro Then
            psz.Height = 400
            psz.Width = 700
        ElseIf temple_id = enm_templeid.elvavik Then


            psz.Height = 400
            psz.Width = 700
        ElseIf temple_id = enm_templeid.torvatra Then


            psz.Height = 400
            psz.Width = 700
        ElseIf temple_id = enm_templeid.drasafen Then
            psz.Height = 400
            psz.Width = 600
        ElseIf temple_id = enm_templeid.talnonex Then


            psz.Height = 400
            psz.Width = 600

        ElseIf temple_id = enm_templeid.eltetia Then
            psz.Height = 400
            psz.Width = 800
        ElseIf temple_id = enm_templeid.lanlatix Then
            psz.Height = 400
            psz.Width = 800
        ElseIf temple_id = enm_templeid.renvenix Then
            psz.Height = 400
            psz.Width = 800
        ElseIf temple_id = enm_templeid.quanorel Then
            psz.Height = 400
            psz.Width = 800
        ElseIf temple_id = enm_templeid.telsator Then
            psz.Height = 400
            psz.Width = 800

        Else
            psz.Height = 400
            psz.Width = 600

        End If
        ' Every branch above sets both Height and Width, so no size from an earlier call carries
        ' over into the shared psz object.
        objPrintDocument.DefaultPageSettings.PaperSize = psz
        ' A zero top margin lets printing start at the paper's top edge.
        objPrintDocument.DefaultPageSettings.Margins.Top = 0
        ' Only ralnotec opens a preview. Every other temple prints straight to the default printer
        ' with no dialog.
        If temple_id = enm_templeid.ralnotec Then
            ' This preview shows PrintDocument1, which the Select above attached for ralnotec and
            ' which also received psz through objPrintDocument.
            PrintPreviewDialog1.ShowDialog()
        Else
            objPrintDocument.Print()
        End If
    End Sub

    Private Sub lblname_Click(sender As Object, e As EventArgs) Handles lblname.Click

    End Sub

    Private Sub combodate_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub lbrecipt_Click(sender As Object, e As EventArgs) Handles lbrecipt.Click

    End Sub

    Private Sub lbsave_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub lbdelete_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub TextBox1_TextChanged_1(sender As Object, e As EventArgs) Handles tbname.TextChanged

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when goods is checked and when it is unchecked, so the grid is
    ''' emptied on every switch. This stops goods rows from carrying over into another mode.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles rbgoods.CheckedChanged
        ChangeVisibility()
        grid_don.Rows.Clear()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Closes the form. Resetting the inputs is done by the b button below.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles btnclear.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles b.Click
        clear()
    End Sub

    ''' <summary>
    ''' The edit path repeats the save-path checks except the tbtid rule. Here a filled tbtid is
    ''' required, because it names the receipt being edited.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnedit.Click

        If tbtid.Text = "" Then
            MsgBox("Nothing to Edit")
            Exit Sub
        End If
        If MsgBox("Are you sure to Edit....", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        If tbtid.Text = "" Then
            MsgBox("Nothing to Edit")
            Exit Sub
        End If
        Dim msg As String = ""
        If cbdonation.SelectedValue = 0 Then
            msg = msg & vbCrLf & "Select Donation Type"
        End If
        If tbname.Text = "" Then
            msg = msg & vbCrLf & "Enter Name"
        End If
        If rbcash.Checked = True Then
            If tbamt.Text = "" Then msg = msg & vbCrLf & "Enter Amount"
        End If
        If rbbank.Checked = True Then
            If cmb_bank.SelectedValue = 0 Then
                msg = msg & vbCrLf & "Please Select Bank"
            End If
            If tbamt.Text = "" Then msg = msg & vbCrLf & "Enter Amount"
        End If
        If rbcard.Checked = True Then
            If cmb_bank.SelectedValue = 0 Then
                msg = msg & vbCrLf & "Please Select Bank"
            End If
            If tbcard.Text = "" Then msg = msg & vbCrLf & "Enter Card Number"
            If tbamt.Text = "" Then msg = msg & vbCrLf & "Enter Amount"
        End If
        If rbcheque.Checked = True Then
            If tbcard.Text = "" Then msg = msg & vbCrLf & "Enter Cheque Number"
            If tbamt.Text = "" Then msg = msg & vbCrLf & "Enter Amount"
        End If
        If rbonline.Checked = True Then
            If cmb_bank.SelectedValue = "0" Then
                msg = msg & vbCrLf & "Please Select Bank"
            End If
            If tbcard.Text = "" Then msg = msg & vbCrLf & "Enter transaction Id"
            If tbamt.Text = "" Then msg = msg & vbCrLf & "Enter Amount"
        End If
        If rbupi.Checked = True Then
            If cmb_bank.SelectedValue = "0" Then
                msg = msg & vbCrLf & "Please Select Bank"
            End If

            If tbamt.Text = "" Then msg = msg & vbCrLf & "Enter Amount"
            If tbcard.Text = "" Then msg = msg & vbCrLf & "Enter Phone Number"
        End If
        If rbgoods.Checked = True Then
            msg = msg & vbCrLf & validateGrid()
        End If
        If tbdescription.Text = "" Then
            msg = msg & vbCrLf & "Enter Details of donation"
        End If

        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If

        Dim don As New class_vazhipadu
        don.oTm.t_type = 2
        don.oTm.t_date = CDate(dtpk_donation.Text)
        don.oTm.created_at = Now
        don.oTm.description = tbdescription.Text
        ' Carries the loaded receipt's id into the save as old_tid.
        don.oTm.old_tid = tbtid.Text
        Dim rcp_type As String = ""
        If rbcash.Checked = True Then
            rcp_type = "C"
            don.oTm.arrayTrans.Rows.Add("101001", "0", Val(tbamt.Text), 1)
            don.oTm.pay_mod = payment_mode.cash
            don.oTm.pay_ref = "NA"
        ElseIf rbcheque.Checked = True Then
            rcp_type = "C"
            don.oTm.arrayTrans.Rows.Add("101001", "0", Val(tbamt.Text), 1)
            don.oTm.pay_mod = payment_mode.cheque
            don.oTm.pay_ref = tbcard.Text
        ElseIf rbbank.Checked = True Then
            rcp_type = "C"
            don.oTm.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, Val(tbamt.Text), 1)
            don.oTm.pay_mod = payment_mode.bank
            don.oTm.pay_ref = "NA"
        ElseIf rbcard.Checked = True Then
            rcp_type = "C"
            don.oTm.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, Val(tbamt.Text), 1)
            don.oTm.pay_mod = payment_mode.card
            don.oTm.pay_ref = tbcard.Text
        ElseIf rbonline.Checked = True Then
            rcp_type = "C"
            don.oTm.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, Val(tbamt.Text), 1)
            don.oTm.pay_mod = payment_mode.online
            don.oTm.pay_ref = tbcard.Text
        ElseIf rbupi.Checked = True Then
            rcp_type = "C"
            don.oTm.arrayTrans.Rows.Add("102001", cmb_bank.SelectedValue, Val(tbamt.Text), 1)
            don.oTm.pay_mod = payment_mode.upi
            don.oTm.pay_ref = tbcard.Text
        End If
        ' Unlike the save path, this row is always added. Edit always calls SaveDonation, so goods
        ' grid rows are never passed.
        don.oTm.arrayTrans.Rows.Add(cbdonation.SelectedValue, "0", Val(tbamt.Text), 0)



        ' The transaction is opened only after all the rows are built, so a validation exit leaves
        ' no open transaction.
        oDb.transbegin()
        Dim iRes As Long = don.SaveDonation(rcp_type, 0)
        If iRes = 0 Then
            oDb.transrollback()
            msg = "Error...."
            MsgBox(msg)
            Exit Sub
        Else

            Dim ll As Long = don.oTm.GetReceipt(iRes)
            If ll = 0 Then
                oDb.transrollback()
                msg = "Failed"
                MsgBox(msg)
                Exit Sub
            Else
                oDb.transcommit()
                msg = "Success...."
            End If
            lblrpt.Text = ll


        End If
        ' Declining clears the form but does not call fillrptNo, the same as the save path's print
        ' branch.
        If MsgBox("Do you want to print this receipt ?", vbYesNo) = MsgBoxResult.No Then
            clear()
            Exit Sub
        End If


        PrintReceipt(iRes)
        clear()
    End Sub

    ''' <summary>
    ''' Reprints a loaded receipt without saving anything. The tbtid text is converted to the Long
    ''' tid that PrintReceipt expects, then the form is cleared.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles btnduplicate.Click
        If tbtid.Text = "" Then
            MsgBox("Select a receipt...")
            Exit Sub
        End If

        PrintReceipt(tbtid.Text)
        clear()


    End Sub

    Private Sub donationtext_TextChanged(sender As Object, e As EventArgs) Handles tbdescription.TextChanged

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub combodate_ValueChanged(sender As Object, e As EventArgs) Handles dtpk_donation.ValueChanged

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub Lbserial_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub tbphone_TextChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Nothing is deleted here. The tid and a Malayalam heading asking the user to state the reason
    ''' for deletion are handed to the delete form. Show returns at once, so this method ends while
    ''' that form stays open.
    ''' </summary>
    Private Sub Button1_Click_2(sender As Object, e As EventArgs) Handles lbdelete.Click
        Dim otr As New class_trans
        If MsgBox("Are you sure to Delete this receipt?....", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        delete.txt_tid.Text = tbtid.Text
        delete.lblhead.Text = "ഈ രശീത് ഡിലീറ്റ് ചെയ്യണം എന്ന്  താങ്കൾക്ക് " & vbCrLf & "തീർച്ചയുണ്ടെങ്കിൽ അതിനുള്ള കാരണം രേഖപ്പെടുത്തുക "
        delete.Show()
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles lbl_bank.Click

    End Sub

    ''' <summary>
    ''' The id defaults to "0", the key of the "Select Bank" entry, which the save checks treat as
    ''' no bank chosen. Clearing DataSource first drops the previous binding before the list is
    ''' rebuilt.
    ''' </summary>
    Private Sub FillBank(Optional ByVal id As String = "0")
        lbl_bank.Visible = True
        cmb_bank.Visible = True
        cmb_bank.DataSource = Nothing
        Dim myDic As New Dictionary(Of String, String)()
        Dim oat As New class_entity
        Dim dr As DataTable = oat.GetLiveEntities(Ent_type.Bank)
        If dr.Rows.Count <> 0 Then
            ' The placeholder is added only when there is more than one bank. With a single bank,
            ' that bank is the only entry, so the bank check cannot fail on "0". With no banks,
            ' the combo stays visible but unbound.
            If dr.Rows.Count > 1 Then
                myDic.Add("0", "Select Bank")
            End If
            For i As Integer = 0 To dr.Rows.Count - 1
                ' Keys are ent_id values; a repeated ent_id would make Dictionary.Add throw.
                myDic.Add(dr(i).Item("ent_id"), dr(i).Item("ent_name"))
            Next
            ' Binding a dictionary yields KeyValuePair items, so the "Value" property supplies the
            ' shown name and "Key" supplies the id.
            cmb_bank.DataSource = New BindingSource(myDic, Nothing)
            cmb_bank.DisplayMember = "Value"
            cmb_bank.ValueMember = "Key"
            cmb_bank.SelectedValue = id
        End If
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    ''' <summary>
    ''' Resets the entry fields between donations. lblrpt and the goods grid are not touched here.
    ''' </summary>
    Private Sub clear()
        tbamt.Text = ""
        tbname.Text = ""

        tbdescription.Text = ""

        tbtid.Text = ""

        tbcard.Text = ""
        tbrpt.Text = ""
        ' Cash becomes the payment mode for the next entry.
        rbcash.Checked = True
        ' The combo must be unbound before Items.Clear, because changing Items while a DataSource
        ' is set throws.
        cbdonation.DataSource = Nothing
        cbdonation.Items.Clear()
        ' Re-enables editing for whatever receipt is loaded next.
        btnedit.Enabled = True

    End Sub

End Class
