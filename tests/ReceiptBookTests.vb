''' <summary>
''' Collections through issued receipt books and their cancellation (receipt_collection_reg), and
''' the coupon collection (coupon_collection_reg). Receipt-book collections post to the Festival
''' committee's head (514001), and the open leaves are those of committee C2.
''' </summary>
<Collection("Brivaria")>
Public Class ReceiptBookTests
    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test starts its own session, logs in as
    ''' admin and then sets cmt_id, the shared committee id that the screens and class methods read.
    ''' </summary>
    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
        cmt_id = "C2"
    End Sub

    ''' <summary>Registers a book of the given leaves and issues it to a new holder, as receipt_register does; returns book dm_id and holder.</summary>
    Private Shared Function IssueBook(leaves As Integer) As (book As Long, ent As Integer)
        ' The save fills dm_id, which IssueBook returns as the book.
        Dim oBook = New class_dm With {.dm_date = Today, .dm_type = CInt(d_type.ReceiptBookRegister_setup)}
        ' Leaves are numbered from 101, so a book of 3 holds receipts 101, 102 and 103, as the
        ' Leaves strings in the tests show.
        Assert.True(oBook.SaveReceiptBookReg(oBook.GetNextReceiptBatch(), 1, 1, 101, leaves))
        ' Now.Ticks keeps each holder's name distinct; the empty strings and district 0 only fill
        ' fields the save takes.
        Dim ce As New class_entity With {.ent_name = "Collector" & Now.Ticks, .mob = HundiTests.Phone(), .address = "Temple road", .district_id = 0, .post = "", .pin = "", .email = "", .entity_type_id = Ent_type.Receipt_book_holders, .dm_date = Today, .dm_type = d_type.Entity_Add}
        Dim ent As Integer = ce.SaveEntities()
        Dim oIssue = New class_dm With {.dm_date = Today, .dm_type = d_type.ReceiptBookIssue}
        ' The whole book, from leaf 101 for the given count, goes to the new holder, so the
        ' collection screen can list it under that holder.
        Assert.True(oIssue.ReceiptBookIssueSave(oBook.dm_id, ent, 101, leaves, 1))
        Return (oBook.dm_id, ent)
    End Function

    ''' <summary>Opens the screen afresh and picks the holder and the book, as a user does.</summary>
    Private Shared Function Open(b As (book As Long, ent As Integer), Optional cancel As Boolean = False) As receipt_collection_reg
        ' Closing the default instance disposes it, so the next My.Forms reference gives a new
        ' form with none of the previous test's grid, radio or combo state.
        Brivaria.My.MyProject.Forms.receipt_collection_reg.Close()
        Dim f = Brivaria.My.MyProject.Forms.receipt_collection_reg
        f.Show()
        f.rad_cancellation.Checked = cancel
        f.rad_collection.Checked = Not cancel
        ' The combos match on string values, so the ids are turned to strings before the holder
        ' and then the book are picked.
        f.cmb_name.SelectedValue = b.ent.ToString
        f.cmb_book_no.SelectedValue = b.book.ToString
        Return f
    End Function

    ''' <summary>
    ''' Gives each leaf as rpt_no:status:booked:amount in receipt order, booked being 1 when
    ''' booked_id is above 0; "101:3:1:250" is leaf 101 in status 3, booked, for 250, and an open
    ''' leaf reads "103:1:0:0". The amount is rounded to whole units.
    ''' </summary>
    Private Shared Function Leaves(book As Long) As String
        Return String.Join(",", oDb.selectdata("select rpt_no,status,booked_id>0 as b,amount from receipt_collection_reg where book_id=" & book & " order by rpt_no").AsEnumerable.Select(Function(r) r(0) & ":" & r(1) & ":" & r(2) & ":" & CDec(r(3)).ToString("0")))
    End Function

    <Fact>
    Public Sub EntersEditsAndDeletesAReceiptBookCollection()
        Dim b = IssueBook(3)
        Dim f = Open(b)
        Assert.Equal(3, f.grid_rpt.Rows.Count)
        f.cmb_ac.SelectedValue = "514001"
        f.grid_rpt.Rows(0).Cells("payee").Value = "Ravi"
        f.grid_rpt.Rows(0).Cells("amt").Value = "250"
        f.grid_rpt.Rows(1).Cells("payee").Value = "Sita"
        f.grid_rpt.Rows(1).Cells("amt").Value = "100.50"
        ' The total follows the typed amounts: 250 + 100.50 = 350.5, and changing the second to
        ' 100 gives 350.
        Assert.Equal("350.5", f.txt_tot.Text)
        f.grid_rpt.Rows(1).Cells("amt").Value = "100"
        Assert.Equal("350", f.txt_tot.Text)
        ' Button1 saves: the two filled leaves become status 3 and booked, while the empty leaf
        ' 103 stays open.
        f.Button1.PerformClick()
        Assert.Equal("Saved....", TestSession.Shown.Last)
        Assert.Equal("101:3:1:250,102:3:1:100,103:1:0:0", Leaves(b.book))
        Dim tid As Long = oDb.selectdata("select booked_id from receipt_collection_reg where rpt_no=101 and book_id=" & b.book)(0)(0)
        ' booked_id is the t_id; its credit line on 514001 carries t_type 8, committee C2 and the
        ' whole 350.00.
        Assert.Equal("8|C2|350.00", String.Join("|", oDb.selectdata("select t_type,cmt_id,amount from t_master tm inner join t_details td on td.t_id=tm.t_id where debit=0 and a_code='514001' and tm.t_id=" & tid)(0).ItemArray))
        ' Both issued_count and rpt_used count the two booked leaves.
        Assert.Equal(2, CInt(oDb.selectdata("select issued_count from receipt_book_issue_reg where book_id=" & b.book)(0)(0)))
        Assert.Equal(2, CInt(oDb.selectdata("select rpt_used from receipt_book_reg where dm_id=" & b.book)(0)(0)))

        ' SHOW lists it; a click loads its leaves, EDIT books the third leaf too under a new transaction
        f.Button2.PerformClick()
        ' SHOW (Button2) lists the saved collections, and clicking the row with tid loads that
        ' transaction into the grid and txt_t_id.
        HundiTests.ClickRow(f.grid_rpt_issue, f.grid_rpt_issue.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("t_id").Value = tid).Index)
        Assert.Equal(tid.ToString, f.txt_t_id.Text)
        Assert.Equal("350", f.txt_tot.Text)
        ' Saving while a transaction is loaded is refused, so a change has to go through EDIT.
        f.Button1.PerformClick()
        Assert.Equal("Please press Clear button and re enter", TestSession.Shown.Last)
        f.grid_rpt.Rows(2).Cells("payee").Value = "Gopi"
        f.grid_rpt.Rows(2).Cells("amt").Value = "50"
        ' EDIT (Button3) marks the old transaction 21 and books all three leaves under a new one,
        ' whose debit is 250 + 100 + 50 = 400.
        f.Button3.PerformClick()
        Dim newtid As Long = oDb.selectdata("select booked_id from receipt_collection_reg where rpt_no=103 and book_id=" & b.book)(0)(0)
        Assert.Equal(21, CInt(oDb.selectdata("select t_status from t_master where t_id=" & tid)(0)(0)))
        Assert.Equal("101:3:1:250,102:3:1:100,103:3:1:50", Leaves(b.book))
        Assert.Equal(400D, CDec(oDb.selectdata("select amount from t_details where debit=1 and t_id=" & newtid)(0)(0)))
        ' With every leaf of the book booked, its register row reads status 9.
        Assert.Equal(9, CInt(oDb.selectdata("select status from receipt_book_reg where dm_id=" & b.book)(0)(0)))

        ' DELETE frees the leaves again
        f.Button2.PerformClick()
        HundiTests.ClickRow(f.grid_rpt_issue, f.grid_rpt_issue.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("t_id").Value = newtid).Index)
        ' DELETE (Button5) marks the transaction 91 and returns all three leaves to status 1,
        ' unbooked, amount 0.
        f.Button5.PerformClick()
        Assert.Equal(91, CInt(oDb.selectdata("select t_status from t_master where t_id=" & newtid)(0)(0)))
        Assert.Equal("101:1:0:0,102:1:0:0,103:1:0:0", Leaves(b.book))
    End Sub

    <Fact>
    Public Sub CollectionRefusesAMissingHeadOrTransaction()
        Dim b = IssueBook(2)
        Dim f = Open(b)
        f.grid_rpt.Rows(0).Cells("amt").Value = "10"
        f.Button1.PerformClick()
        Assert.Equal("Select account Head", TestSession.Shown.Last)
        ' EDIT with nothing loaded is refused too, and neither refusal books a leaf.
        f.Button3.PerformClick()
        Assert.Equal("Please select a transaction....", TestSession.Shown.Last)
        Assert.Equal("101:1:0:0,102:1:0:0", Leaves(b.book))
    End Sub

    <Fact>
    Public Sub CancelsLeavesPermanentlyOrTheWholeBookForReissue()
        Dim b = IssueBook(3)
        Dim f = Open(b, True)
        Assert.True(f.grid_rpt.Columns("can").Visible)
        f.grid_rpt.Rows(1).Cells("can").Value = 1
        ' Button8 cancels only the ticked leaf 102: status 5, booked to a t_type 9 transaction
        ' with amount 0, and issued_count drops to 1.
        f.Button8.PerformClick()
        Assert.Equal("101:1:0:0,102:5:1:0,103:1:0:0", Leaves(b.book))
        Assert.Equal(9, CInt(oDb.selectdata("select t_type from t_master where t_id=(select booked_id from receipt_collection_reg where rpt_no=102 and book_id=" & b.book & ")")(0)(0)))
        Assert.Equal(1, CInt(oDb.selectdata("select issued_count from receipt_book_issue_reg where book_id=" & b.book)(0)(0)))

        ' Re-issue takes the whole book: a partial tick is refused, all ticked returns it to the register
        Dim b2 = IssueBook(2)
        f = Open(b2, True)
        f.grid_rpt.Rows(0).Cells("can").Value = 1
        ' Button9 refuses to re-issue while only some leaves are ticked.
        f.Button9.PerformClick()
        Assert.StartsWith("Partial Cancellation is not allowed for Re-Issue", TestSession.Shown.Last)
        ' chk_select ticks every leaf; the book then goes back to the register, status 2, and its
        ' issue row reads 9.
        f.chk_select.Checked = True
        f.Button9.PerformClick()
        Assert.Equal(2, CInt(oDb.selectdata("select status from receipt_book_reg where dm_id=" & b2.book)(0)(0)))
        Assert.Equal(9, CInt(oDb.selectdata("select status from receipt_book_issue_reg where book_id=" & b2.book)(0)(0)))
    End Sub

    ''' <summary>A user's typing in a grid cell, ended as the grid ends an edit.</summary>
    Private Shared Sub Type(grid As DataGridView, row As Integer, col As String, text As String)
        ' The cell is made current and edited through its editing control, so ending the edit runs
        ' the grid's end-edit handling as typing does.
        grid.CurrentCell = grid.Rows(row).Cells(col)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    <Fact>
    Public Sub ListsAHoldersCouponsAndTotalsTheCollection()
        ' Four coupons numbered from 501, each of value 25, as the grid and txt_value show.
        Dim oBook = New class_dm With {.dm_date = Today, .dm_type = dm_types.Dm_coupon_regn}
        Assert.True(oBook.SaveCouponBookReg(oBook.GetNextCouponBatch(), 1, 1, 501, 4, 25))
        Dim ce As New class_entity With {.ent_name = "Seller" & Now.Ticks, .mob = HundiTests.Phone(), .address = "Temple road", .district_id = 0, .post = "", .pin = "", .email = "", .entity_type_id = Ent_type.Receipt_book_holders, .dm_date = Today, .dm_type = d_type.Entity_Add}
        Dim ent As Integer = ce.SaveEntities()
        Dim oIssue = New class_dm With {.dm_date = Today, .dm_type = dm_types.Dm_coupon_issue}
        Assert.True(oIssue.CouponBookIssueSave(oBook.dm_id, ent, 501, 4, 1))

        Brivaria.My.MyProject.Forms.coupon_collection_reg.Close()
        Dim f = Brivaria.My.MyProject.Forms.coupon_collection_reg
        f.Show()
        f.txt_mob.Text = "9999999999"
        ' OnKeyUp is protected, so reflection raises the box's KeyUp for a number no holder has.
        f.txt_mob.GetType.GetMethod("OnKeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.txt_mob, {New KeyEventArgs(Keys.D9)})
        Assert.Equal("Not a receipt book holder", TestSession.Shown.Last)
        f.cmb_name.SelectedValue = ent.ToString
        Assert.Equal(ce.mob, f.txt_mob.Text)
        f.cmb_book_no.SelectedValue = oBook.dm_id.ToString
        Assert.Equal("501,502,503,504", String.Join(",", f.grid_coll.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("coupon_no").Value)))
        Assert.Equal(25D, CDec(f.txt_value.Text))
        ' Two of the four coupons get a payee, so the total is 2 × 25 = 50.
        Type(f.grid_coll, 0, "payee", "Ravi")
        Type(f.grid_coll, 2, "payee", "Sita")
        Assert.Equal("50", f.txt_tot.Text)
        f.btn_save.PerformClick()
        Assert.Contains(" 50 ", TestSession.Shown.Last)
        Assert.Equal(0, oDb.selectdata("select * from coupon_collection_reg where booked_id<>0 and book_id=" & oBook.dm_id).Rows.Count)
    End Sub
End Class
