' Drives the booking form's mode checkboxes, its reset and the printing of a saved receipt. The
' retrieve, receipt and package checkboxes each untick the others and swap which input boxes are
' shown, and Clear returns every field to a fresh entry. btn_select_Click loads a stored receipt
' into the grid and locks the entry fields, and Button2_Click then prints it by the transaction id
' that the load placed in txt_tid. PrintReceipt fills the shared out, out2 and out3 tables and the
' paper size by temple_id, then starts the job, and PrintDocument1_PrintPage uses the same
' temple_id to pick the layout that reads those tables, so the two Select Case blocks must stay in
' step.
Imports System.Drawing.Printing

Partial Public Class VazhipaduRpt
    Inherits Form

    ''' <summary>
    ''' The lookup runs on every key release while the text is exactly ten characters long, so it
    ''' can repeat for the same number. Val reads only leading digits, so "98765abcde" is looked up
    ''' as 98765.
    ''' </summary>
    Private Sub txt_phone_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_phone.KeyUp
        If Len(Me.txt_phone.Text) = 10 Then
            Dim vd As New class_vazhipadu
            Dim rs As DataTable
            rs = vd.GetTemplateDetails(Val(txt_phone.Text))
            ' An empty table means no saved template for that number. Otherwise the table is set
            ' on the template form before Show is called.
            If rs.Rows.Count = 0 Then
                MsgBox("No pre reserved offerings")
            Else
                template.rs = rs
                template.Show()
            End If


        End If

    End Sub

    Private Sub txt_phone_TextChanged(sender As Object, e As EventArgs) Handles txt_phone.TextChanged

    End Sub

    ''' <summary>
    ''' Focus jumps to the star box only when a name was typed; leaving an empty name lets focus go
    ''' wherever the user moved it.
    ''' </summary>
    Private Sub txt_name_Leave(sender As Object, e As EventArgs) Handles txt_name.Leave
        If Me.txt_name.Text <> "" Then
            txtstar.Focus()
        End If
    End Sub

    Private Sub chk_retrive_CheckedChanged(sender As Object, e As EventArgs) Handles chk_retrive.CheckedChanged
        ' Retrieve mode shows the phone box and hides the receipt-number and package booking
        ' fields. Setting the other boxes to False raises their own CheckedChanged handlers.
        If chk_retrive.Checked Then
            chk_future.Checked = False
            txt_phone.Visible = True
            lbl_ph.Visible = True
            chk_rpt.Checked = False
            chk_pack.Checked = False
            ' Sets the tick again because unticking chk_pack above runs Package_CheckedChanged,
            ' which calls Clear, and Clear unticks this box.
            chk_retrive.Checked = True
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
            ' When retrieve is unticked, the phone box stays visible only if future mode still
            ' uses it.
            If Not chk_future.Checked Then
                txt_phone.Visible = False
                lbl_ph.Visible = False
            End If

        End If
    End Sub
    ''' <summary>
    ''' Resets the form for a new entry, re-enabling the fields that btn_select_Click disables after
    ''' loading a receipt.
    ''' </summary>
    Private Sub Clear()
        txt_name.Enabled = True
        txt_devatha.Enabled = True
        txtstar.Enabled = True
        txt_vazhipadu.Enabled = True
        dtOff.Enabled = True
        vashipadu_grid.Rows.Clear()

        ' Temples 3, 8 and 13 start with deity code 1 filled in. Every other temple starts with
        ' both boxes empty.
        If temple_id = 3 Or temple_id = 8 Or temple_id = 13 Then
            txt_dev_code.Text = 1
            txt_devatha.Text = 1
        Else
            Me.txt_dev_code.Text = ""
            Me.txt_devatha.Text = ""
        End If
        Me.txt_name.Text = ""
        Me.txt_offering.Text = ""
        Me.txt_phone.Text = ""
        Me.txt_qty.Text = ""
        Me.txt_star_id.Text = ""
        ' The total is reset to 0 rather than left blank.
        Me.txt_tot.Text = 0
        Me.txt_vazhipadu.Text = ""
        Me.txtstar.Text = ""
        Me.txt_gross.Text = ""
        Me.txt_pack_rate.Text = ""
        Me.txt_qty.Text = ""
        ' Unticking a box that was ticked raises its handler. If chk_pack was ticked, its handler
        ' calls Clear again from inside this call, and that inner run finishes before the lines
        ' below continue.
        chk_future.Checked = False
        Me.chk_retrive.Checked = False
        chk_pack.Checked = False
        chk_pack.Checked = False
        chk_pack.Checked = False
        Me.chk_rpt.Checked = False
        Me.chkjoint.Checked = False
        Me.txt_pack_id.Text = ""
        Me.txt_tid.Text = ""
        Me.txt_date.Text = ""
        ' The date box always ends up holding today's date in dd-MM-yyyy form.
        txt_date.Text = Format(Now, "dd-MM-yyyy")


        ' For temple 3 the deity box keeps whatever read-only state it already had.
        If temple_id <> 3 Then
            Me.txt_devatha.ReadOnly = False
        End If
        txt_vazhipadu.ReadOnly = False

        Me.chkjoint.Checked = False
        Me.txt_rpt.Text = ""
        Me.rbcash.Checked = True
        dtOff.Value = Now()
        ' Resets the form-level rowcount along with the emptied grid.
        rowcount = 0
    End Sub

    Private Sub btn_clear_Click(sender As Object, e As EventArgs) Handles btn_clear.Click
        Clear()
    End Sub

    Private Sub chk_rpt_CheckedChanged(sender As Object, e As EventArgs) Handles chk_rpt.CheckedChanged
        ' Receipt mode shows the receipt-number box, its select button and txt_type, and hides the
        ' package booking fields.
        If chk_rpt.Checked Then
            chk_future.Checked = False
            chk_retrive.Checked = False
            chk_pack.Checked = False
            ' Sets the tick again because unticking chk_pack above can run Clear through
            ' Package_CheckedChanged, and Clear unticks this box.
            chk_rpt.Checked = True
            txt_rpt.Visible = True
            btn_select.Visible = True
            txt_type.Visible = True
            lb_bkd_phone.Visible = False
            lbl_bkd_Addrss.Visible = False
            lbl_bkdName.Visible = False
            txt_bkd_phone.Visible = False
            txt_bkd_name.Visible = False
            txt_bkd_address.Visible = False
            chkjoint.Visible = True
        Else
            btn_select.Visible = False
            txt_rpt.Visible = False
            txt_type.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Loads one stored receipt into the grid so it can be viewed or printed. The filter pairs
    ''' r_type with the receipt number; with cmt_id 5 and "12" typed, it asks for r_type '5-A' and
    ''' rpt_no=12.
    ''' </summary>
    Private Sub btn_select_Click(sender As Object, e As EventArgs) Handles btn_select.Click
        Dim v As New class_vazhipadu
        Dim rs As DataTable
        ' A package receipt has a second debit line, the 611001 discount: only the payment line is joined.
        rs = v.GetBookedOfferings(" and r_type='" & cmt_id & "-A" & "' and rpt_no=" & Val(txt_rpt.Text) & " and td.a_code<>'611001'")
        ' Nothing is cleared when no row matches, so the form keeps its current contents.
        If rs.Rows.Count = 0 Then
            MsgBox("Not a valid receipt")
            Exit Sub
        End If
        Me.vashipadu_grid.Rows.Clear()
        ' Each row becomes a grid row whose amount is qty times rate, for example 2 × 50 = 100.
        ' The rowcount declared inside the loop hides the form-level rowcount that Clear resets,
        ' so that one is left unchanged here.
        For i = 0 To rs.Rows.Count - 1
            Dim rowcount As Integer = vashipadu_grid.Rows.Add()
            vashipadu_grid.Rows(rowcount).Cells("ent_name").Value = rs(i)("devotee")
            vashipadu_grid.Rows(rowcount).Cells("star_id").Value = rs(i)("star_id")
            vashipadu_grid.Rows(rowcount).Cells("vazhipadu").Value = rs(i)("offering_name")
            vashipadu_grid.Rows(rowcount).Cells("dev_code").Value = rs(i)("dev_code")
            vashipadu_grid.Rows(rowcount).Cells("dt").Value = Format(rs(i)("off_date"), "dd-MM-yyyy")
            vashipadu_grid.Rows(rowcount).Cells("star").Value = rs(i)("s_name")
            vashipadu_grid.Rows(rowcount).Cells("rate").Value = rs(i)("rate")
            vashipadu_grid.Rows(rowcount).Cells("qty").Value = rs(i)("qty")
            vashipadu_grid.Rows(rowcount).Cells("amount").Value = rs(i)("qty") * rs(i)("rate")
            vashipadu_grid.Rows(rowcount).Cells("sl").Value = rs(i)("sl")
            vashipadu_grid.Rows(rowcount).Cells("off_id").Value = rs(i)("offering_id")
        Next
        ' The transaction id, date and later the payment details are read from the first row only.
        ' txt_tid is what Button2_Click later prints by.
        txt_tid.Text = rs(0)("t_id")
        txt_date.Text = rs(0)("t_date")
        Me.dtOff.Value = rs(0)("t_date")
        ' The entry fields are locked so the loaded receipt is not mixed with new entries; Clear
        ' unlocks them.
        txt_name.Enabled = False
        txt_devatha.Enabled = False
        txtstar.Enabled = False
        txt_vazhipadu.Enabled = False
        dtOff.Enabled = False
        If rs.Rows.Count > 0 Then
            ' The package rate and id are filled only when pack_id is present and greater than
            ' zero.
            If Not IsDBNull(rs(0)("pack_id")) Then
                If rs(0)("pack_id") > 0 Then
                    Me.txt_pack_rate.Text = rs(0)("pack_rate")
                    txt_pack_id.Text = rs(0)("pack_id")
                End If
            End If
        End If
        ' Cash needs no reference. Cheque sets only the reference. Bank, card, UPI and online also
        ' select the bank through showBanks using sub_code. A mode that matches no case leaves the
        ' radio buttons as they were.
        Select Case rs(0)("pay_mode")
            Case payment_mode.cash
                Me.rbcash.Checked = True
            Case payment_mode.cheque
                Me.rbcheque.Checked = True
                Me.tbcard.Text = rs(0)("pay_ref")
            Case payment_mode.bank
                Me.rbbank.Checked = True
                Me.tbcard.Text = rs(0)("pay_ref")
                showBanks(rs(0)("sub_code"))
            Case payment_mode.card
                Me.rbcard.Checked = True
                Me.tbcard.Text = rs(0)("pay_ref")
                showBanks(rs(0)("sub_code"))
            Case payment_mode.upi
                Me.rbupi.Checked = True
                Me.tbcard.Text = rs(0)("pay_ref")
                showBanks(rs(0)("sub_code"))
            Case payment_mode.online
                Me.rbonline.Checked = True
                Me.tbcard.Text = rs(0)("pay_ref")
                showBanks(rs(0)("sub_code"))
        End Select
        ' Runs after the grid and package fields are filled.
        refreshTotal()
    End Sub

    ''' <summary>
    ''' The Devatha form is closed on every toggle, in both directions.
    ''' </summary>
    Private Sub Package_CheckedChanged(sender As Object, e As EventArgs) Handles chk_pack.CheckedChanged
        Devatha.Close()
        ' Package mode swaps the deity box for a birth-month list filled by MalayalamMonths,
        ' relabels its caption, hides the joint option and shows the booking name, phone and
        ' address fields.
        If chk_pack.Checked Then
            chk_future.Checked = False
            chk_retrive.Checked = False
            chk_future.Checked = False
            chk_rpt.Checked = False
            chkjoint.Visible = False
            lb_bkd_phone.Visible = True
            lbl_bkd_Addrss.Visible = True
            lbl_bkdName.Visible = True
            txt_bkd_phone.Visible = True
            txt_bkd_name.Visible = True
            txt_bkd_address.Visible = True
            Label3.Text = "Birth Month"
            txt_devatha.Visible = False
            cmb_mal_month.Visible = True
            MalayalamMonths(cmb_mal_month)
        Else
            Label3.Text = "Devatha"
            txt_devatha.Visible = True
            cmb_mal_month.Visible = False
            lb_bkd_phone.Visible = False
            lbl_bkd_Addrss.Visible = False
            lbl_bkdName.Visible = False
            txt_bkd_phone.Visible = False
            txt_bkd_name.Visible = False
            txt_bkd_address.Visible = False
            chkjoint.Visible = True
            ' The data source is detached before Items.Clear because a WinForms ComboBox refuses
            ' changes to Items while it is data-bound.
            cmb_mal_month.DataSource = Nothing
            cmb_mal_month.Items.Clear()
            vashipadu_grid.Rows.Clear()
            ' Clear unticks chk_pack again, but the box is already unticked here, so its handler
            ' does not run a second time.
            Clear()
        End If
    End Sub

    Private Sub txt_devatha_TextChanged(sender As Object, e As EventArgs) Handles txt_devatha.TextChanged

    End Sub

    Private Sub txt_gross_TextChanged(sender As Object, e As EventArgs) Handles txt_gross.TextChanged

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' txt_tid is filled only by loading a receipt, so an empty box means no receipt is loaded.
        If txt_tid.Text = "" Then
            MsgBox("Nothing to Print")
            Exit Sub
        Else
            Dim vd As New class_vazhipadu
            ' The form is cleared right after the print job is started, ready for the next
            ' receipt.
            PrintReceipt(Val(txt_tid.Text))
            Clear()
        End If

    End Sub
    ''' <summary>
    ''' Prepares the data and paper for one transaction and sends it to the printer. pg1 and n1 are
    ''' form-level values that are reset to zero before each job.
    ''' </summary>
    Private Sub PrintReceipt(tid As Long, Optional dupl As Integer = 0)
        Dim PrintDocument As New Printing.PrintDocument
        Dim prntCls As New printClass
        pg1 = 0
        n1 = 0

        Dim vd As New class_vazhipadu
        Dim tr As New class_trans
        ' The printing status for this transaction is stored in prnt_no, where the page layouts
        ' can read it.
        prnt_no = tr.GetPrintingStatus(tid)
        ' The local PrintDocument is pointed at PrintDocument1, so the paper settings below apply
        ' to the document whose PrintPage event is handled further down.
        PrintPreviewDialog1.Document = PrintDocument1
        PrintDocument = PrintDocument1
        ' Each temple case loads its rows into out, and usually its dates into out2, then sets
        ' psz. PaperSize sizes are in hundredths of an inch, so 675 × 400 is a 6.75 by 4 inch
        ' slip.
        Select Case temple_id
            Case 2
                [out] = vd.GetOfferingsForRptPrnting(" and ob.t_id=" & tid)
                out2 = vd.GetOfferingDatesForRpt(tid)

                ' Only temple 2 switches to A4 when the laser box is ticked. Temple 13 uses the
                ' laser box only to choose its layout.
                If chk_laser.Checked Then
                    PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
                    PrintPreviewDialog1.Document = PrintDocument1
                    PrintDocument = PrintDocument1

                Else

                    psz.Height = 400
                    psz.Width = 675
                    PrintDocument.DefaultPageSettings.PaperSize = psz
                End If
            ' Temple 7 loads no dates into out2, so out2 keeps whatever an earlier print left
            ' there.
            Case 7

                [out] = vd.GetBookedOfferings(" and ob.t_id=" & tid & " order by off_date,devotee,dev_code,offering_code ")

                psz.Height = 400
                psz.Width = 675
                PrintDocument.DefaultPageSettings.PaperSize = psz
            Case 8
                [out] = vd.GetBookedOfferings(" and ob.t_id=" & tid & " order by off_date,devotee,dev_code,offering_code ")
                out2 = vd.GetOfferingDatesForRpt(tid)
                ' Temple 8 prints on a shorter 3-inch slip.
                psz.Height = 300
                psz.Width = 675
                PrintDocument.DefaultPageSettings.PaperSize = psz
            Case 3
                ' Temple 3 orders ties by td.id instead of offering_code.
                [out] = vd.GetBookedOfferings(" and ob.t_id=" & tid & " order by off_date,devotee,dev_code,td.id")

                psz.Height = 400
                psz.Width = 675
                PrintDocument.DefaultPageSettings.PaperSize = psz

            Case 4
                [out] = vd.GetBookedOfferingsForReceipt(" and ob.t_id=" & tid)
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 675
                ' Both values index row 0, so the transaction needs at least one booked row and
                ' one date row or this line throws.
                devath = [out](0)("dev_name")
                dt2 = (Format(out2(0)("off_date"), "dd/MM/yyyy"))
                PrintDocument.DefaultPageSettings.PaperSize = psz

            Case 9
                [out] = vd.GetBookedOfferings(" and ob.t_id=" & tid & " order by off_date,devotee,dev_code,offering_code ")
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 675
                PrintDocument.DefaultPageSettings.PaperSize = psz
            Case 10
                [out] = vd.GetBookedOfferings(" and ob.t_id=" & tid & " order by off_date,devotee,dev_code,offering_code ")
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 675
                PrintDocument.DefaultPageSettings.PaperSize = psz

            Case 11
                [out] = vd.GetBookedOfferings(" and ob.t_id=" & tid & " order by off_date,devotee,dev_code,offering_code ")
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 675
                PrintDocument.DefaultPageSettings.PaperSize = psz

            ' Temple 1 uses a wider 8-inch slip.
            Case 1
                [out] = vd.GetOfferingsForRptPrnting(" and ob.t_id=" & tid)
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 800

                PrintDocument.DefaultPageSettings.PaperSize = psz
            Case 12
                [out] = vd.GetBookedOfferingsForReceipt(" and ob.t_id=" & tid)
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 675
                PrintDocument.DefaultPageSettings.PaperSize = psz
            Case 13
                [out] = vd.GetBookedOfferings(" and ob.t_id=" & tid & " order by off_date,devotee,dev_code,offering_code ")
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 675
                PrintDocument.DefaultPageSettings.PaperSize = psz
            Case 14
                [out] = vd.GetBookedOfferings(" and ob.t_id=" & tid & " order by off_date,devotee,dev_code,offering_code ")
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 675
                PrintDocument.DefaultPageSettings.PaperSize = psz
            Case 15
                [out] = vd.GetBookedOfferingsForReceipt(" and ob.t_id=" & tid)
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 675
                PrintDocument.DefaultPageSettings.PaperSize = psz
            Case 16
                [out] = vd.GetBookedOfferingsForReceipt(" and ob.t_id=" & tid)
                out2 = vd.GetOfferingDatesForRpt(tid)
                ' Temple 16 is the only case that also fills out3, using GetOffdates.
                out3 = vd.GetOffdates(tid)
                psz.Height = 400
                psz.Width = 675
                ' Reading row 0 needs at least one booked row in out.
                devath = [out](0)("dev_name")
                PrintDocument.DefaultPageSettings.PaperSize = psz
            Case 17
                ' Temples 17 and 18 sort by deity code before the devotee and use a 7-inch width;
                ' both read row 0 of out and out2.
                [out] = vd.GetBookedOfferings(" and ob.t_id=" & tid & " order by off_date,dev_code,devotee,offering_code ")
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 700
                devath = [out](0)("dev_name")
                dt2 = (Format(out2(0)("off_date"), "dd/MM/yyyy"))
                PrintDocument.DefaultPageSettings.PaperSize = psz
            Case 18
                [out] = vd.GetBookedOfferings(" and ob.t_id=" & tid & " order by  off_date,dev_code,offering_code ,td.id ")
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 700
                devath = [out](0)("dev_name")
                dt2 = (Format(out2(0)("off_date"), "dd/MM/yyyy"))
                PrintDocument.DefaultPageSettings.PaperSize = psz
            Case 19
                [out] = vd.GetBookedOfferingsForReceipt(" and ob.t_id=" & tid)
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 675
                PrintDocument.DefaultPageSettings.PaperSize = psz
            Case 20
                [out] = vd.GetBookedOfferingsForReceipt(" and ob.t_id=" & tid)
                out2 = vd.GetOfferingDatesForRpt(tid)
                psz.Height = 400
                psz.Width = 675
                PrintDocument.DefaultPageSettings.PaperSize = psz


        End Select

        ' Print starts the job at once without showing the preview dialog; each page raises
        ' PrintDocument1_PrintPage. A temple_id with no case above leaves the tables and paper
        ' size from the last job.
        PrintDocument.DefaultPageSettings.Margins.Top = 0
        PrintDocument.Print()

    End Sub


    ''' <summary>
    ''' Picks the page layout by temple_id. It must match the PrintReceipt case that filled out,
    ''' out2 and out3, because each layout reads those shared tables.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Select Case temple_id
            Case 2
                If chk_laser.Checked Then
                    LaserPrint_ralravo_subrhamanya(e)

                Else
                    singlePrint_ralravo_subrhamanya(e)
                End If
            Case 7
                multiPrint_misavio_bhagavathi(e)
            Case 3
                multiPrint_Belneto(e)
            Case 4
                singlePrint_Dralefen(e)
            Case 8
                singlePrint_valvilio(e)
            Case 9
                singlePrint_welnevel(e)
            Case 10
                singlePrint_cyvevio(e)
            Case 11
                singlePrint_misarex(e)
            Case 12
                singlePrint_gallalor(e)
            Case 1
                singlePrint_Telvenex(e)
            Case 13
                ' For temple 13, the laser box picks the single layout and otherwise the multi
                ' layout. The paper size stays the 675 × 400 set in PrintReceipt.
                If chk_laser.Checked Then
                    singlePrint_DrasaFen(e)
                Else
                    multiPrint_DrasaFen(e)
                End If
            Case 14
                multiPrint_ixsalin(e)
            Case 15
                singleprint_belvoro(e)
            Case 16
                multiPrint_ixveto(e)
            Case 17
                multiPrint_Syrodex(e)
            Case 18
                multiPrint_Prirolio(e)
            Case 19
                singleprint_pellador(e)
            Case 20
                singleprint_Taltador(e)
            ' Temples 5 and 6 draw nothing, so their page comes out blank.
            Case 5
            Case 6
        End Select

    End Sub

End Class
