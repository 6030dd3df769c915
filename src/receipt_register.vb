' Registers receipt books in batches and issues registered books to holders, with two radio
' buttons choosing which panel is shown. Visibility swaps the panels and reloads the chosen side:
' FillValues for registration, FillIssueValues for issuing. Each method creates its own class_dm,
' class_entity or class_user object and passes filter text as SQL fragments that begin with " and"
' or " where". After every save or delete the affected grids are cleared and refilled, so they
' hold only what the last query returned. Pickers show dates as dd-MM-yyyy, but queries receive
' yyyy-MM-dd.
Imports System.Data.OleDb

Public Class receipt_register
    ''' <summary>
    ''' Checking rad_issue raises its CheckedChanged handler, which calls Visibility, so the form
    ''' opens on the issue panel with its grid loaded.
    ''' </summary>
    Private Sub receipt_register_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rad_issue.Checked = True
    End Sub
    ''' <summary>
    ''' Rebuilds the registration grid from books whose dm_date falls between the two range pickers.
    ''' SQL BETWEEN includes both end dates.
    ''' </summary>
    Private Sub Fillgrid()
        grid_rpt.Rows.Clear()
        Dim ocls As New class_dm
        ' The fragment is appended to an existing condition, which is why it starts with " and".
        ' The dates are formatted yyyy-MM-dd whatever the pickers display.
        Dim dt = ocls.GetReceptBookRegDetails(" and dm_date between '" & Format(dt_reg_from.Value, "yyyy-MM-dd") & "' and '" & Format(dt_reg_to.Value, "yyyy-MM-dd") & "'")
        If dt.Rows.Count <> 0 Then
            For i = 0 To dt.Rows.Count - 1
                Dim n = grid_rpt.Rows.Add
                grid_rpt.Rows(n).Cells("dm_id").Value = dt(i).Item("dm_id")
                grid_rpt.Rows(n).Cells("batch_id").Value = dt(i).Item("batch_id")
                grid_rpt.Rows(n).Cells("book_no").Value = dt(i).Item("book_no")
                grid_rpt.Rows(n).Cells("rpt_start").Value = dt(i).Item("rpt_start")
                grid_rpt.Rows(n).Cells("leaves").Value = dt(i).Item("rpt_count")
                ' Only status 1 (Active) gets a Delete link. Status 91 shows Deleted. Any other
                ' value, for example 2, shows Issued in maroon with an empty delete cell.
                If dt(i)("status") = 1 Then
                    ' Rows(i) and Rows(n) name the same row here, because the grid was cleared
                    ' first and each pass adds exactly one row.
                    grid_rpt.Rows(i).Cells("status").Style.ForeColor = Color.Green

                    grid_rpt.Rows(n).Cells("status").Value = "Active"
                    grid_rpt.Rows(n).Cells("del").Value = "Delete"
                ElseIf dt(i)("status") = 91 Then
                    grid_rpt.Rows(i).Cells("status").Style.ForeColor = Color.Red
                    grid_rpt.Rows(n).Cells("status").Value = "Deleted"
                    grid_rpt.Rows(n).Cells("del").Value = ""
                Else
                    grid_rpt.Rows(i).Cells("status").Style.ForeColor = Color.Maroon
                    grid_rpt.Rows(n).Cells("status").Value = "Issued"
                    grid_rpt.Rows(n).Cells("del").Value = ""
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Resets the registration panel: it sets the picker formats, fetches the next batch number
    ''' from class_dm, blanks the entry boxes and reloads the grid. It runs after every save and
    ''' delete, so a fresh batch number is fetched each time.
    ''' </summary>
    Private Sub FillValues()
        dt_reg.Format = DateTimePickerFormat.Custom
        dt_reg.CustomFormat = "dd-MM-yyyy"
        dt_reg_from.Format = DateTimePickerFormat.Custom
        dt_reg_from.CustomFormat = "dd-MM-yyyy"
        dt_reg_to.Format = DateTimePickerFormat.Custom
        dt_reg_to.CustomFormat = "dd-MM-yyyy"

        Dim ocls As New class_dm
        Dim batchid = ocls.GetNextReceiptBatch()
        txt_batch.Text = batchid
        txt_book_nos.Text = ""
        txt_rpt_start.Text = ""
        txt_book_nos.Text = ""
        txt_leaf_count.Text = ""
        txt_book_count.Text = ""
        Fillgrid()
    End Sub

    ''' <summary>
    ''' Checks that all five boxes hold text and lists every missing one in a single message before
    ''' anything is saved.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim msg As String = ""
        If txt_batch.Text = "" Then
            msg = msg & "Enter Batch No. " & vbCrLf
        End If
        If txt_book_nos.Text = "" Then
            msg = msg & "Enter starting Book No.. " & vbCrLf
        End If
        If txt_book_count.Text = "" Then
            msg = msg & "Enter Book count. " & vbCrLf
        End If
        If txt_rpt_start.Text = "" Then
            msg = msg & "Enter Starting Receipt  No. " & vbCrLf
        End If
        If txt_leaf_count.Text = "" Then
            msg = msg & "Enter Leaf per Receipt. " & vbCrLf
        End If
        If msg <> "" Then
            MsgBox(msg)
            Return
        End If
        Dim oBook = New class_dm With {.dm_date = dt_reg.Value, .dm_type = CInt(d_type.ReceiptBookRegister_setup)}
        ' Val reads leading digits, so "12a" becomes 12 and "abc" becomes 0. A box therefore only
        ' has to be non-empty to pass. The values go in the order batch, starting book number,
        ' book count, starting receipt number and leaf count.
        If oBook.SaveReceiptBookReg(CInt(Val(txt_batch.Text)), CInt(Val(txt_book_nos.Text)), CInt(Val(txt_book_count.Text)), CInt(Val(txt_rpt_start.Text)), CInt(Val(txt_leaf_count.Text))) Then
            MsgBox("Added...")

        Else
            MsgBox("Error...")
        End If
        ' This runs whether the save succeeded or failed, so the entry boxes are cleared and the
        ' batch number refreshed either way.
        FillValues()
    End Sub

    Private Sub grid_rpt_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_rpt.CellClick

        ' Deletion runs only when the clicked cell's text is "Delete". FillValues runs after a
        ' delete, which also fetches a fresh batch number and clears the entry fields.
        If grid_rpt.CurrentCell IsNot Nothing AndAlso grid_rpt.CurrentCell.Value.ToString = "Delete" Then
            ' The prompt names the row's batch. Answering No leaves everything unchanged.
            If MsgBox("Do you want to delete this batch no." & grid_rpt.CurrentRow.Cells("batch_id").Value.ToString, vbYesNo) = vbNo Then
                Return
            Else
                Dim oBooks = New class_dm
                ' The delete is keyed on the row's dm_id, not on the batch number shown in the
                ' prompt.
                If oBooks.DeleteReceiptBook(CLng(grid_rpt.CurrentRow.Cells("dm_id").Value)) Then
                    MsgBox("Deleted..")

                Else
                    MsgBox("Error...")
                End If
                FillValues()
            End If
        End If

    End Sub

    Private Sub grid_rpt_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_rpt.CellContentClick

    End Sub

    Private Sub rad_reg_CheckedChanged(sender As Object, e As EventArgs) Handles rad_reg.CheckedChanged
        Visibility()
    End Sub

    ''' <summary>
    ''' Reads the current Checked values rather than the sender, so whichever radio handler fires,
    ''' the checked side is shown and reloaded.
    ''' </summary>
    Private Sub Visibility()
        If rad_reg.Checked Then
            panel_receipt.Visible = True
            panel_receipt.Enabled = True
            panel_issue.Visible = False
            panel_issue.Enabled = False
            FillValues()
        ElseIf rad_issue.Checked Then
            panel_receipt.Visible = False
            panel_receipt.Visible = False
            panel_issue.Visible = True
            panel_issue.Enabled = True
            FillIssueValues()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the registration grid for the current date range without clearing the entry boxes or
    ''' fetching a new batch number.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Fillgrid()
    End Sub

    Private Sub rad_issue_CheckedChanged(sender As Object, e As EventArgs) Handles rad_issue.CheckedChanged
        Visibility()
    End Sub

    ''' <summary>
    ''' Sets the issue picker formats and loads the available-books grid. The issued list is filled
    ''' only by Button4, Button3 or a delete.
    ''' </summary>
    Private Sub FillIssueValues()
        dt_issue.Format = DateTimePickerFormat.Custom
        dt_issue.CustomFormat = "dd-MM-yyyy"

        dt_issue_from.Format = DateTimePickerFormat.Custom
        dt_issue_to.Format = DateTimePickerFormat.Custom

        dt_issue_from.CustomFormat = "dd-MM-yyyy"
        dt_issue_to.CustomFormat = "dd-MM-yyyy"
        FillGridIssue()
    End Sub

    ''' <summary>
    ''' Lists books with dm_status 11 and status 1 or 2, with no date filter. Each row offers only
    ''' the leaves not yet used.
    ''' </summary>
    Private Sub FillGridIssue()
        Dim ocls = New class_dm
        Dim status As String = ""
        Dim dt = ocls.GetReceptBookRegDetails(" and dm_status=11 and status in(1,2) ")
        grid_books.Rows.Clear()


        For i = 0 To dt.Rows.Count - 1
            Dim n = grid_books.Rows.Add()
            grid_books.Rows(n).Cells("book_id").Value = dt(i)("dm_id")
            grid_books.Rows(n).Cells("batchid").Value = dt(i)("batch_id")
            grid_books.Rows(n).Cells("bookno").Value = dt(i)("book_no")
            grid_books.Rows(n).Cells("rptfrom").Value = dt(i)("rpt_start")
            ' For a 50-leaf book with 20 used this gives 30, while rptfrom still holds the book's
            ' original start number.
            grid_books.Rows(n).Cells("leaf_count").Value = dt(i)("rpt_count") - dt(i)("rpt_used")
            ' The raw status is kept in its own cell so Button3 can pass it on when issuing.
            grid_books.Rows(n).Cells("issue_status").Value = dt(i)("status")
            If dt(i)("status") = global1.Rpt_book_status.New_issue Then
                status = "New"
                grid_books.Rows(i).Cells("remark").Style.ForeColor = Color.Green
            ElseIf dt(i)("status") = global1.Rpt_book_status.Re_issue Then
                status = "Re issue"
                grid_books.Rows(i).Cells("remark").Style.ForeColor = Color.Maroon
            ElseIf dt(i)("status") = global1.Rpt_book_status.Returnd_book Then
                status = "Returned"
                grid_books.Rows(i).Cells("remark").Style.ForeColor = Color.Brown
            End If
            grid_books.Rows(i).Cells("remark").Value = status
        Next

    End Sub
    ''' <summary>
    ''' Looks the holder up by mobile number and copies name and address from the first match. With
    ''' no match, the boxes stay blank as the key handler left them. Doubling single quotes keeps
    ''' any apostrophe inside the SQL literal.
    ''' </summary>
    Private Sub FillDetails()
        Dim oCls = New class_user
        Dim oCls1 = New class_general
        Dim dt = oCls.GetEntites(" where mob='" & Replace(txt_mob.Text, "'", "''") & "'")
        If dt.Rows.Count <> 0 Then
            txt_name.Text = dt(0)("ent_name")
            txt_address.Text = dt(0)("address")
        End If
    End Sub
    Private Sub txt_mob_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_mob.KeyUp
        txt_name.Text = ""
        txt_address.Text = ""
        ' The lookup runs only at exactly ten characters. The boxes are blanked on every key
        ' release, so an eleventh character clears them again.
        If Len(txt_mob.Text) = 10 Then
            FillDetails()
        End If
    End Sub

    Private Sub txt_mob_TextChanged(sender As Object, e As EventArgs) Handles txt_mob.TextChanged

    End Sub

    ''' <summary>
    ''' Issues every ticked book to one holder, reusing an existing entity or creating a new one
    ''' first.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim msg As String = ""
        If txt_mob.Text = "" Then msg = msg & "Enter Mobile Number" & vbCrLf
        If txt_name.Text = "" Then msg = msg & "Enter Name" & vbCrLf
        If txt_address.Text = "" Then msg = msg & "Enter Address"
        If msg <> "" Then
            MsgBox(msg)
            Return
        End If
        Dim ent_id As Integer = 0
        Dim ocls = New class_entity
        ' A match needs both mobile and name, so the same number with a differently spelled name
        ' creates a new entity.
        Dim dt = ocls.GetEntities(" and mob='" & Replace(txt_mob.Text, "'", "''") & "' and ent_name='" & Replace(txt_name.Text, "'", "''") & "'")
        If dt.Rows.Count = 0 Then
            ocls.dm_date = dt_issue.Value
            ocls.ent_name = txt_name.Text
            ocls.mob = txt_mob.Text
            ocls.address = txt_address.Text
            ocls.dm_type = d_type.Entity_Add
            ocls.entity_type_id = Ent_type.Receipt_book_holders
            ocls.address = txt_address.Text
            ocls.district_id = 0
            ocls.pin = 0
            ocls.post = 0
            ocls.email = "nil"
            ' SaveEntities returns the new entity's id, and 0 is taken as failure.
            ent_id = ocls.SaveEntities
            If ent_id = 0 Then
                MsgBox("Error")
                Return
            End If
        Else
            ent_id = dt(0)("ent_id")
        End If
        ' This also stops the issue when an existing entity row carries an ent_id of 0.
        If ent_id = 0 Then
            MsgBox("Error...")
            Return
        End If
        Dim oIssue = New class_dm
        oIssue.dm_date = dt_issue.Value
        oIssue.dm_type = d_type.ReceiptBookIssue
        ' Only ticked rows are issued. A failure stops the loop, but rows saved before it stay
        ' saved, and the grids are reloaded.
        For i = 0 To grid_books.Rows.Count - 1
            ' An unticked checkbox cell may hold Nothing, and CBool(Nothing) is False, so such
            ' rows are skipped.
            If CBool(grid_books.Rows(i).Cells("issue").Value) Then
                ' Passes book id, holder id, starting receipt number, remaining leaves and current
                ' status, all read from the cells FillGridIssue filled.
                If Not oIssue.ReceiptBookIssueSave(CLng(grid_books.Rows(i).Cells("book_id").Value), ent_id, CInt(grid_books.Rows(i).Cells("rptfrom").Value),
                                              CInt(grid_books.Rows(i).Cells("leaf_count").Value), CInt(grid_books.Rows(i).Cells("issue_status").Value)) Then
                    MsgBox("Error...")
                    FillGridIssue()
                    FillGridRptIssues()
                    Return
                End If
            End If
        Next
        FillGridIssue()
        FillGridRptIssues()
        MsgBox("Issued....")
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        FillGridRptIssues()
    End Sub

    ''' <summary>
    ''' Lists issues whose dm_date lies in the issue date range. The holder name is fetched with a
    ''' separate GetEntName call for each row.
    ''' </summary>
    Private Sub FillGridRptIssues()
        Dim oIssue = New class_dm()
        Dim ocls = New class_entity
        grid_issue.Rows.Clear()
        Dim ent_name As String = ""
        Dim dt_from As String = Format(dt_issue_from.Value, "yyyy-MM-dd")
        Dim dt_to As String = Format(dt_issue_to.Value, "yyyy-MM-dd")
        Dim dt = oIssue.GetReceiptBooksIssued(" and dm_date between '" & dt_from & "' and '" & dt_to & "'")
        If dt.Rows.Count <> 0 Then
            For i = 0 To dt.Rows.Count - 1
                Dim n = grid_issue.Rows.Add()
                ent_name = ocls.GetEntName(CInt(dt(i)("ent_id")))
                grid_issue.Rows(n).Cells("issue_dm_id").Value = dt(i)("dm_id")
                grid_issue.Rows(n).Cells("bookid").Value = dt(i)("book_id")
                grid_issue.Rows(n).Cells("ent_name").Value = ent_name
                grid_issue.Rows(n).Cells("issue_batch_id").Value = dt(i)("batch_id")
                grid_issue.Rows(n).Cells("issue_bookno").Value = dt(i)("book_no")
                grid_issue.Rows(n).Cells("rptstart").Value = dt(i)("rpt_start")
                grid_issue.Rows(n).Cells("issue_leaves").Value = dt(i)("rpt_count")
                ' A Delete link appears only when issued_count is 0.
                If dt(i)("issued_count") = 0 Then
                    grid_issue.Rows(n).Cells("issue_del").Value = "Delete"
                Else
                    grid_issue.Rows(n).Cells("issue_del").Value = ""
                End If
            Next

        End If
    End Sub
    ''' <summary>
    ''' Deletes an issue by passing both the issue's dm_id and the book's id from the current row,
    ''' after a Yes/No confirmation.
    ''' </summary>
    Private Sub grid_issue_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_issue.CellContentClick
        If grid_issue.CurrentCell.Value.ToString = "Delete" Then
            If MsgBox("ഡിലീറ്റ്‌ ചെയ്യണം എന്ന് ഉറപ്പാണോ...?", vbYesNo) = vbNo Then
                Return
            Else
                Dim oIssue = New class_dm
                If oIssue.DeleteIssuedRptBook(CLng(grid_issue.CurrentRow.Cells("issue_dm_id").Value), CLng(grid_issue.CurrentRow.Cells("bookid").Value)) Then
                    MsgBox("Deleted...")
                    FillGridRptIssues()
                Else
                    MsgBox("Error")
                End If

            End If
        End If
        ' The available-books grid reloads here. The issue list reloads after a successful
        ' delete or when SHOW is pressed.
        FillGridIssue()

    End Sub
    Private Sub grid_books_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_books.CellContentClick
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
End Class
