''' <summary>
''' A Windows form that records cash collected against receipt books, lists past collections and
''' cancels receipts. Choosing a holder by phone number or name loads that holder's book numbers.
''' Choosing a book fills grid_rpt with its open receipts, and each cell edit recomputes the total
''' in txt_tot. Button1 saves a new collection. Clicking a row of grid_rpt_issue loads a saved
''' collection and puts its id in txt_t_id, and that id is what lets Button3 update it or Button5
''' delete it. rad_cancellation switches the shared grid and panels into cancellation mode, where
''' Button8 and Button9 cancel receipts and the save, edit and delete buttons refuse to run.
''' </summary>
Public Class receipt_collection_reg
    Private Sub receipt_collection_reg_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim PrintButton As New ToolStripButton
        rad_collection.Checked = True
        ' Swaps the preview toolbar's first button for one that opens PrintDialog, so a printer
        ' can be chosen. This relies on the toolbar being Controls(1) and on its first item and
        ' image being the stock print button.
        ' Controls(1) is the preview's ToolStrip under .NET; under Mono printClass swaps its ToolBar button.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
        PrintButton.Image = CType(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
        PrintButton.ToolTipText = "Print"
        PrintButton.DisplayStyle = ToolStripItemDisplayStyle.Image
        AddHandler PrintButton.Click, AddressOf PrintPreview_PrintClick
        CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
        CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, PrintButton)
        Else
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If

        ' The preview and the replacement print button both use PrintDocument1, so what is
        ' previewed is what gets printed.
        PrintPreviewDialog1.Document = PrintDocument1
        ' With OriginAtMargins False, drawing coordinates in PrintPage start at the corner of the
        ' printable area rather than at the margins.
        PrintDocument1.OriginAtMargins = False
        ' DropDown style lets the user type into cmb_name, and SuggestAppend then completes the
        ' text against the holder names already loaded as list items.
        cmb_name.DropDownStyle = ComboBoxStyle.DropDown
        cmb_name.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmb_name.AutoCompleteSource = AutoCompleteSource.ListItems
        ' The pickers only display dates as day-month-year; FillGridIssue formats dt1 and dt2
        ' itself as yyyy-MM-dd for the query, so the display format does not affect filtering.
        dt_rpt.Format = DateTimePickerFormat.Custom
        dt_rpt.CustomFormat = "dd-MM-yyyy"
        dt1.Format = DateTimePickerFormat.Custom
        dt1.CustomFormat = "dd-MM-yyyy"
        dt2.Format = DateTimePickerFormat.Custom
        dt2.CustomFormat = "dd-MM-yyyy"
        ' The cancel panel is placed exactly over the issue panel, so FillRptGrid can swap between
        ' them by toggling visibility.
        panel_cancel.Location = New Point(panel_issue.Location.X, panel_issue.Location.Y)
        ' Holders are loaded first, then the collection list for the default dt1..dt2 range, then
        ' the account heads that Save and Button3 require.
        fillReceiptholder()
        FillGridIssue()
        FillAccCombo()
    End Sub
    Private Sub FillAccCombo()

        Dim clsacc As New class_accounts
        Dim rs As DataTable

        ' Only account heads under main code 514 are offered; on an empty result the method
        ' returns and cmb_ac stays unfilled.
        rs = clsacc.GetAccHeads(" where main_code=514")
        If rs.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim Clsgen As New class_general
        ' acc_name becomes the shown text and acc_code the SelectedValue that Save and Button3
        ' post against.
        Clsgen.fillCombo(cmb_ac, rs, "acc_name", "acc_code", 0)

    End Sub

    Private Sub PrintPreview_PrintClick(sender As Object, e As System.EventArgs)

        Try
            PrintDialog1.Document = PrintDocument1
            ' AllowSomePages lets the user pick a page range in the dialog before printing.
            PrintDialog1.AllowSomePages = True

            If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Lists only holders whose receipt issue has status 1, showing ent_name with ent_id as the
    ''' value that the phone lookup and the other handlers set or read.
    ''' </summary>
    Private Sub fillReceiptholder(Optional selectvalue As Long = 0)

        Dim cls As New class_entity
        Dim clsgen As New class_general

        Dim rs As DataTable
        rs = cls.GetDistinctReceiptHolders(" and ri.status=1")
        clsgen.fillCombo(cmb_name, rs, "ent_name", "ent_id", 0)
    End Sub
    ''' <summary>
    ''' rs holds the holder rows found in cmb_name_SelectedValueChanged, one per book, so a holder
    ''' with three books gets three entries in cmb_book_no.
    ''' </summary>
    Private Sub fillBookno(ByVal rs As DataTable, Optional ByVal selectedvalue As Long = 0)

        Dim clsgen As New class_general

        clsgen.fillCombo(cmb_book_no, rs, "bookno", "book_id", 0)
    End Sub

    Private Sub txt_phone_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_phone.KeyUp
        Dim cls As New class_entity
        Dim rs As DataTable
        ' Cleared unless the box holds a full number, so receipts of a previous holder never stay listed.
        If Len(txt_phone.Text) <> 10 Then grid_rpt.Rows.Clear()
        ' A lookup runs only at exactly ten characters; any shorter text is ignored silently.
        ' Quotes are doubled so the number stays a single SQL string literal.
        If Len(txt_phone.Text) = 10 Then
            rs = cls.GetReceiptHolders(" and ri.status=1 and mob='" & txt_phone.Text.Replace("'", "''") & "'")
            If rs.Rows.Count = 0 Then
                grid_rpt.Rows.Clear()
                MsgBox("Not a receipt book holder")
                Exit Sub
            Else
                ' If the number belongs to the holder already selected, the method returns so the
                ' grid and book list stay as they are.
                If Convert.ToString(cmb_name.SelectedValue) = rs(0).Item("ent_id").ToString Then Exit Sub
                grid_rpt.Rows.Clear()
                ' Setting SelectedValue raises cmb_name_SelectedValueChanged, which fills the
                ' phone box and the book numbers.
                cmb_name.SelectedValue = rs(0).Item("ent_id").ToString

            End If
        ElseIf Len(txt_phone.Text) > 10 Then
            MsgBox("Please enter valid phone number")
        End If

    End Sub

    Private Sub txt_phone_TextChanged(sender As Object, e As EventArgs) Handles txt_phone.TextChanged

    End Sub

    Private Sub cmb_name_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_name.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs for user picks and for programmatic changes from the phone lookup, Clear and the
    ''' issue-grid click; each of these first empties grid_rpt.
    ''' </summary>
    Private Sub cmb_name_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_name.SelectedValueChanged
        Dim cls As New class_entity
        Dim rs As DataTable
        grid_rpt.Rows.Clear()

        ' Index 0 is treated as no holder, so the phone box is blanked and no books are loaded.
        If cmb_name.SelectedIndex = 0 Then
            txt_phone.Text = ""
            Exit Sub
        End If
        If (cmb_name.SelectedValue <> "") Then

            ' Val turns the selected value into a number, so a non-numeric value filters on ent_id
            ' 0.
            rs = cls.GetReceiptHolders(" and ri.status=1 and ri.ent_id=" & Val(cmb_name.SelectedValue))
            If rs.Rows.Count > 0 Then
                ' Assigning Text does not raise KeyUp, so this does not start another phone
                ' lookup.
                txt_phone.Text = rs(0).Item("mob")
            End If
            ' Runs even when no rows came back, which leaves cmb_book_no with no books.
            fillBookno(rs)

        End If
    End Sub
    ''' <summary>
    ''' Switches the layout to match the selected mode, then lists the open receipts for the chosen
    ''' holder and book. In cancellation mode the tick column replaces the amount column.
    ''' </summary>
    Private Sub FillRptGrid()

        Dim cls As New class_trans
        Dim rs As DataTable
        grid_rpt.Rows.Clear()

        If rad_cancellation.Checked Then
            grid_rpt.Columns("can").Visible = True
            grid_rpt.Columns("amt").Visible = False
            lbl_tot.Visible = False
            panel_issue.Enabled = False
            panel_issue.Visible = False
            panel_cancel.Visible = True
            panel_cancel.Enabled = True
        Else
            grid_rpt.Columns("can").Visible = False
            grid_rpt.Columns("amt").Visible = True
            panel_issue.Enabled = True
            panel_issue.Visible = True
            panel_cancel.Visible = False
            panel_cancel.Enabled = False
            lbl_tot.Visible = True
        End If
        If cmb_name.SelectedValue > 0 Then
            ' Both combo values are concatenated directly into the filter, so a book must be
            ' selected for the query to be complete.
            rs = cls.GetOpenReceipts(" and ri.ent_id=" & cmb_name.SelectedValue & " and ri.book_id=" & cmb_book_no.SelectedValue)
            If rs.Rows.Count = 0 Then
                MsgBox("No pending Receipts")
                Exit Sub
            End If
            ' Each open receipt becomes one row with an empty amount. A numeric purpose is later
            ' replaced with its text by fillpurpose through CellValueChanged.
            For i = 0 To rs.Rows.Count - 1
                Dim rwCount = grid_rpt.Rows.Add
                grid_rpt.Rows(rwCount).Cells("book_id").Value = rs(i).Item("book_id")
                grid_rpt.Rows(rwCount).Cells("dm_id").Value = rs(i).Item("dm_id")
                grid_rpt.Rows(rwCount).Cells("rpt_no").Value = rs(i).Item("rpt_no")
                If Not IsDBNull(rs(i).Item("purpose")) Then
                    grid_rpt.Rows(rwCount).Cells("purp").Value = rs(i).Item("purpose")
                End If

            Next
        End If

    End Sub

    Private Sub grid_rpt_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_rpt.CellContentClick

    End Sub

    Private Sub grid_rpt_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles grid_rpt.CellLeave


    End Sub

    ''' <summary>
    ''' Every value change recomputes the total and resolves purpose ids. fillpurpose's own writes
    ''' raise this event again, and the nesting ends once purpose cells hold non-numeric text.
    ''' </summary>
    Private Sub grid_rpt_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grid_rpt.CellValueChanged
        taketotal()
        fillpurpose()
    End Sub

    Private Sub grid_rpt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles grid_rpt.KeyPress

    End Sub

    Private Sub grid_rpt_KeyUp(sender As Object, e As KeyEventArgs) Handles grid_rpt.KeyUp


    End Sub

    Private Sub grid_rpt_Leave(sender As Object, e As EventArgs) Handles grid_rpt.Leave


    End Sub

    ''' <summary>
    ''' Saves a new collection. The checks run in order: mode, account head, total, whether a loaded
    ''' transaction is present, and whether any rows exist.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If (rad_cancellation.Checked) Then
            MsgBox("Cancellation mode is open. Check Receipt mode and try")
            Exit Sub
        End If

        If cmb_ac.SelectedValue = 0 Then
            MsgBox("Select account Head")
            Exit Sub
        End If

        ' Recomputed here so txt_tot matches the grid before Save reads it with Val.
        taketotal()
        ' A filled txt_t_id means a saved transaction is loaded; saving again would create a
        ' second record, so Clear must be pressed first.
        If txt_t_id.Text <> "" Then
            MsgBox("Please press Clear button and re enter")
            Exit Sub
        End If
        If grid_rpt.Rows.Count = 0 Then
            MsgBox("Nothing to Save")
            Exit Sub
        End If

        Save()
        ' Clear resets the form, then the collection list is refreshed so the new record appears
        ' in grid_rpt_issue.
        Clear()
        FillGridIssue()

    End Sub
    ''' <summary>
    ''' Setting "0" raises cmb_name_SelectedValueChanged, which empties grid_rpt. Blanking txt_t_id
    ''' returns the form to new-entry mode.
    ''' </summary>
    Private Sub Clear()
        cmb_name.SelectedValue = "0"
        txt_t_id.Text = ""
        txt_tot.Text = ""
    End Sub
    ''' <summary>
    ''' Adds every numeric amt cell and skips blanks. For example, 100, blank and 50.5 give 150.5. A
    ''' non-numeric entry is erased and the method returns before txt_tot is updated. Erasing the
    ''' cell raises CellValueChanged, which runs this method again.
    ''' </summary>
    Private Sub taketotal()
        Dim amount As Double = 0
        For i = 0 To grid_rpt.Rows.Count - 1
            If (IsNumeric(grid_rpt.Rows(i).Cells("amt").Value)) Then
                amount += grid_rpt.Rows(i).Cells("amt").Value
            Else
                If grid_rpt.Rows(i).Cells("amt").Value <> "" Then
                    grid_rpt.Rows(i).Cells("amt").Value = ""
                    MsgBox("Please enter numeric value in Amount column")
                    Exit Sub
                Else
                End If
            End If

        Next
        txt_tot.Text = amount

    End Sub
    ''' <summary>
    ''' Any purpose cell that still holds a numeric id is replaced by the text that GetDonationItems
    ''' returns for it.
    ''' </summary>
    Private Sub fillpurpose()
        Dim rs As String = ""
        Dim dm As New class_dm
        For i = 0 To grid_rpt.Rows.Count - 1

            If (IsNumeric(grid_rpt.Rows(i).Cells("purp").Value)) Then
                rs = dm.GetDonationItems(" where id= " & grid_rpt.Rows(i).Cells("purp").Value)
                If Not (IsDBNull(rs)) Then
                    grid_rpt.Rows(i).Cells("purp").Value = rs
                End If
            Else
            End If

        Next
    End Sub
    ''' <summary>
    ''' Looks up the holder of the selected book and selects them. If none is found, the holder and
    ''' phone are reset and a message is shown.
    ''' </summary>
    Private Sub txt_batch_KeyUp(sender As Object, e As KeyEventArgs)
        grid_rpt.Rows.Clear()
        Dim cls As New class_entity
        Dim rs As DataTable

        rs = cls.GetReceiptHolders(" and ri.status=1 and rc.book_id=" & cmb_book_no.SelectedValue)
        If rs.Rows.Count = 0 Then
            cmb_name.SelectedValue = "0"
            txt_phone.Text = ""
            MsgBox("Not a pending receipt book")
            Exit Sub
        Else
            cmb_name.SelectedValue = rs(0).Item("ent_id").ToString

        End If
    End Sub

    Private Sub txt_batch_TextChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Performs the same lookup as txt_batch_KeyUp.
    ''' </summary>
    Private Sub txt_book_KeyUp(sender As Object, e As KeyEventArgs)
        grid_rpt.Rows.Clear()
        Dim cls As New class_entity
        Dim rs As DataTable

        rs = cls.GetReceiptHolders(" and ri.status=1 and rc.book_id=" & cmb_book_no.SelectedValue)
        If rs.Rows.Count = 0 Then
            cmb_name.SelectedValue = "0"
            txt_phone.Text = ""
            MsgBox("Not a pending receipt book")
            Exit Sub
        Else
            cmb_name.SelectedValue = rs(0).Item("ent_id").ToString

        End If
    End Sub

    Private Sub txt_book_TextChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Builds a type 8 transaction with t_id -1 and two entries of the same total. One entry goes
    ''' to account 101001 with flag 1 and the other to the chosen head with flag 0. A return of 0
    ''' from ReceeiptCollectionSave is shown as an error.
    ''' </summary>
    Private Sub Save()
        Dim cls As New class_trans
        Dim rs As DataTable

        cls.t_date = dt_rpt.Value
        cls.t_id = -1
        cls.t_type = 8
        Dim cmbval = cmb_ac.SelectedValue
        cls.arrayTrans.Rows.Add("101001", "0", Val(txt_tot.Text), 1)
        cls.arrayTrans.Rows.Add(cmbval, "0", Val(txt_tot.Text), 0)


        If (cls.ReceeiptCollectionSave(cmb_name.SelectedValue) = 0) Then
            MsgBox("Error...")
        Else
            MsgBox("Saved....")

        End If

    End Sub

    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint

    End Sub
    ''' <summary>
    ''' Lists collections dated between dt1 and dt2. Both ends are included because BETWEEN is
    ''' inclusive, and dates are sent as yyyy-MM-dd text.
    ''' </summary>
    Private Sub FillGridIssue()
        Dim cls As New class_trans
        Dim cls1 As New class_entity

        Dim rs As DataTable


        rs = cls.GetReceiptCollectedSummery(" and t_date between '" + Format(dt1.Value, "yyyy-MM-dd") + "' and '" + Format(dt2.Value, "yyyy-MM-dd") + "'")

        If (rs.Rows.Count = 0) Then
            grid_rpt_issue.Rows.Clear()
            Exit Sub
        End If
        With grid_rpt_issue
            .Rows.Clear()
            For i = 0 To rs.Rows.Count - 1

                Dim rwCount As Integer


                rwCount = .Rows.Add()
                .Rows(rwCount).Cells("t_id").Value = rs(i).Item("t_id")
                .Rows(rwCount).Cells("dmid").Value = rs(i).Item("dm_id")
                .Rows(rwCount).Cells("bookid").Value = rs(i).Item("book_id")
                .Rows(rwCount).Cells("ent_id").Value = rs(i).Item("collected_by")
                ' The holder name is fetched separately for each row, so one lookup runs per
                ' listed collection.
                .Rows(rwCount).Cells("ent_name").Value = cls1.GetEntName(CInt(rs(i).Item("collected_by")))
                .Rows(rwCount).Cells("book_no").Value = rs(i).Item("book_no")
                .Rows(rwCount).Cells("amount").Value = rs(i).Item("amount")
            Next
        End With

    End Sub



    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FillGridIssue()
    End Sub

    ''' <summary>
    ''' Loads a saved collection into grid_rpt for editing or deleting. The filter also takes rows
    ''' with booked_id 0, meaning receipts of the same book not yet tied to a transaction, so they
    ''' can be added to it.
    ''' </summary>
    Private Sub grid_rpt_issue_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_rpt_issue.CellClick
        If (grid_rpt_issue.Rows.Count = 0) Then

            Exit Sub
        End If
        Dim cls As New class_trans
        Dim rs As DataTable

        rs = cls.GetReceiptCollectedDetails(" where (booked_id=" & grid_rpt_issue.CurrentRow.Cells("t_id").Value & " or booked_id=0) and rc.book_id=" & grid_rpt_issue.CurrentRow.Cells("bookid").Value)

        ' Selecting the holder raises cmb_name_SelectedValueChanged, which clears grid_rpt; that
        ' is why the grid is refilled after this line.
        cmb_name.SelectedValue = rs(0).Item("ent_id").ToString
        ' Storing the id switches the form to edit mode: Button1 refuses to save, while Button3
        ' and Button5 accept it.
        txt_t_id.Text = grid_rpt_issue.CurrentRow.Cells("t_id").Value
        grid_rpt.Rows.Clear()
        For i = 0 To rs.Rows.Count - 1

            Dim rwCount As Integer


            rwCount = grid_rpt.Rows.Add()
            grid_rpt.Rows(rwCount).Cells("book_id").Value = rs(i).Item("book_id")
            grid_rpt.Rows(rwCount).Cells("book_id").Value = rs(i).Item("book_id")
            grid_rpt.Rows(rwCount).Cells("payee").Value = rs(i).Item("payee")


            ' A zero amount is shown blank so taketotal treats it as an empty entry.
            If rs(i).Item("amount") > 0 Then
                grid_rpt.Rows(rwCount).Cells("amt").Value = rs(i).Item("amount")
            Else
                grid_rpt.Rows(rwCount).Cells("amt").Value = ""
            End If

            If Not IsDBNull(rs(i).Item("purpose")) Then
                grid_rpt.Rows(rwCount).Cells("purp").Value = rs(i).Item("purpose")
            End If
            grid_rpt.Rows(rwCount).Cells("dm_id").Value = rs(i).Item("dm_id")
            grid_rpt.Rows(rwCount).Cells("rpt_no").Value = rs(i).Item("rpt_no")

            ' The date is taken from the rows that carry a transaction id; when there are several,
            ' the last one wins.
            If Not IsDBNull(rs(i).Item("t_id")) Then
                dt_rpt.Value = rs(i).Item("t_date")
            End If

        Next

    End Sub

    Private Sub grid_rpt_issue_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_rpt_issue.CellContentClick

    End Sub

    ''' <summary>
    ''' Updates the loaded collection. t_id and old_tid both carry the loaded id, and the entries
    ''' are built the same way as in Save.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        If (rad_cancellation.Checked) Then
            MsgBox("Cancellation mode is open. Cannot edit")
            Exit Sub
        End If

        If txt_t_id.Text = "" Then
            MsgBox("Please select a transaction....")
            Exit Sub
        End If
        If cmb_ac.SelectedValue = 0 Then
            MsgBox("Select account Head")
            Exit Sub
        End If

        Dim cls As New class_trans
        Dim rs As DataTable

        cls.t_date = dt_rpt.Value
        cls.t_id = txt_t_id.Text
        cls.old_tid = txt_t_id.Text
        cls.t_type = 8
        Dim cmbval = cmb_ac.SelectedValue
        cls.arrayTrans.Rows.Add("101001", "0", Val(txt_tot.Text), 1)
        cls.arrayTrans.Rows.Add(cmbval, "0", Val(txt_tot.Text), 0)

        If (cls.ReceeiptCollectionSave(cmb_name.SelectedValue) = 0) Then
            MsgBox("Error...")
        Else
            MsgBox("Saved....")

        End If
        Clear()
        FillGridIssue()

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Clear()
    End Sub

    ''' <summary>
    ''' Deletes the transaction whose id is in txt_t_id after a Yes/No confirmation, then resets the
    ''' form and refreshes the list.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        If (rad_cancellation.Checked) Then
            MsgBox("Cancellation mode is open. Cannot delete")
            Exit Sub
        End If
        If txt_t_id.Text = "" Then
            MsgBox("Please select a transaction....")
            Exit Sub
        End If

        If MsgBox("Are you sure to DELETE this transaction....?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim cls As New class_trans
        cls.old_tid = Val(txt_t_id.Text)
        If (cls.DeleteReceiptCollection() = 0) Then
            MsgBox("Error...")
        Else
            MsgBox("Saved....")

        End If
        Clear()
        FillGridIssue()
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when this button is checked and when it is unchecked, so
    ''' FillRptGrid switches the layout in both directions.
    ''' </summary>
    Private Sub rad_cancellation_CheckedChanged(sender As Object, e As EventArgs) Handles rad_cancellation.CheckedChanged
        FillRptGrid()
    End Sub

    Private Sub rad_collection_CheckedChanged(sender As Object, e As EventArgs) Handles rad_collection.CheckedChanged

    End Sub

    ''' <summary>
    ''' Cancels receipts so the book can be re-issued, as transaction type 10. The user confirms a
    ''' prompt first, and every row must be ticked.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click

        If grid_rpt.Rows.Count = 0 Then
            Exit Sub
        End If
        If MsgBox("ഒരിക്കൽ കാൻസെൽ ചെയ്താൽ പിന്നെ തിരിച്ചെടുക്കൽ സാധ്യമല്ല" + vbCrLf + vbCrLf + "കാൻസെലേഷൻ തുടരണോ....", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim cls As New class_trans
        Dim rs As DataTable
        Dim [partial] = False
        For i = 0 To grid_rpt.Rows.Count - 1

            ' CBool of an untouched cell gives False, so a row never ticked counts as unticked and
            ' makes the cancellation partial.
            If CBool(grid_rpt.Rows(i).Cells("can").Value) Then
                [partial] = False
            Else

                [partial] = True
                Exit For
            End If
        Next
        If [partial] = True Then

            MsgBox("Partial Cancellation is not allowed for Re-Issue" + vbCrLf + vbCrLf + "വീണ്ടും ഉപയോഗിക്കുന്നതിനായി ഭാഗീക കാൻസലേഷൻ അനുവദനീയമല്ല")
            Exit Sub
        End If
        If grid_rpt.Rows.Count = 0 Then
            Exit Sub
        End If


        cls.t_date = dt_rpt.Value
        cls.t_id = -1
        cls.t_type = 10

        ' The holder's id is passed to ReceiptCancellation, and its result decides which message
        ' is shown.
        If (cls.ReceiptCancellation(CInt(cmb_name.SelectedValue))) Then
            MsgBox("Cancelled..." + vbCrLf + vbCrLf + "റദ്ദാക്കി......")
        Else
            MsgBox("Error...." + vbCrLf + vbCrLf + "ശരിയായില്ല.....")
            Exit Sub
        End If

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

    End Sub
    
    ''' <summary>
    ''' Cancels receipts as transaction type 9 without requiring every row to be ticked, then
    ''' reloads the grid so cancelled receipts drop out.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If grid_rpt.Rows.Count = 0 Then
            Exit Sub
        End If
        If MsgBox("ഒരിക്കൽ കാൻസെൽ ചെയ്താൽ പിന്നെ തിരിച്ചെടുക്കൽ സാധ്യമല്ല" + vbCrLf + vbCrLf + "കാൻസെലേഷൻ തുടരണോ....", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim cls As New class_trans
        Dim rs As DataTable


        cls.t_date = dt_rpt.Value
        cls.t_id = -1
        cls.t_type = 9

        If (cls.ReceiptCancellation(CInt(cmb_name.SelectedValue))) Then
            MsgBox("Cancelled..." + vbCrLf + vbCrLf + "റദ്ദാക്കി......")
        Else
            MsgBox("Error...." + vbCrLf + vbCrLf + "ശരിയായില്ല.....")
        End If

        FillRptGrid()

    End Sub

    Private Sub chk_select_CheckedChanged(sender As Object, e As EventArgs) Handles chk_select.CheckedChanged

        ' Ticks or unticks every row's cancel cell. Each write raises CellValueChanged, which
        ' reruns taketotal and fillpurpose.
        If chk_select.Checked Then
            For i = 0 To grid_rpt.Rows.Count - 1
                grid_rpt.Rows(i).Cells("can").Value = 1
            Next
        Else
            For i = 0 To grid_rpt.Rows.Count - 1
                grid_rpt.Rows(i).Cells("can").Value = 0
            Next

        End If
    End Sub

    Private Sub chk_select_Click(sender As Object, e As EventArgs) Handles chk_select.Click

    End Sub

    Private Sub cmb_name_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmb_name.SelectionChangeCommitted


    End Sub

    Private Sub cmb_book_no_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_book_no.SelectedIndexChanged


    End Sub

    Private Sub cmb_book_no_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_book_no.SelectedValueChanged
        ' Index 0 is skipped as no book, so choosing it leaves the grid as it is.
        If cmb_book_no.SelectedIndex > 0 Then
            FillRptGrid()
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

    End Sub

    Private Sub PrintPreviewDialog1_Load(sender As Object, e As EventArgs) Handles PrintPreviewDialog1.Load

    End Sub


    Private Sub cmb_book_no_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmb_book_no.SelectionChangeCommitted

    End Sub
End Class
