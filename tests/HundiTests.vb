''' <summary>
''' The temple hundi count (Hundika) and the home hundi boxes: issue (Hundika_allot), receipt
''' (External_hundi_receipt) and count (External_hundi_count).
''' </summary>
<Collection("Brivaria")>
Public Class HundiTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so TestSession.Begin and the
    ''' asserted admin login run before every test here.
    ''' </summary>
    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
    End Sub

    ''' <summary>
    ''' Sets the cnt cell of each row whose id cell equals id, as a user typing a count would. Rows
    ''' with an empty id, such as the grid's new-row placeholder, are skipped. An id that no row has
    ''' changes nothing and raises nothing. cnt is an Object, so text like "2.5" goes in exactly as
    ''' typed.
    ''' </summary>
    Private Shared Sub Count(grid As DataGridView, id As Integer, cnt As Object)
        For Each r As DataGridViewRow In grid.Rows
            If r.Cells("id").Value IsNot Nothing AndAlso r.Cells("id").Value = id Then r.Cells("cnt").Value = cnt
        Next
    End Sub

    ''' <summary>A user's click on a grid row, raised as the grid raises it.</summary>
    Friend Shared Sub ClickRow(grid As DataGridView, row As Integer, Optional col As Integer = 0)
        ' The current cell is moved first so that the handlers find the same current row a real
        ' click would leave.
        grid.CurrentCell = grid.Rows(row).Cells(col)
        ' OnCellClick and OnCellContentClick are protected members of DataGridView, so they are
        ' reached by reflection. They are invoked in that order, so form handlers on either the
        ' CellClick or the CellContentClick event run.
        grid.GetType.GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(col, row)})
        grid.GetType.GetMethod("OnCellContentClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, {New DataGridViewCellEventArgs(col, row)})
    End Sub

    ''' <summary>
    ''' Reads the receipt number of one transaction. (0)(0) throws if receipt_no has no row for tid.
    ''' It is used to compare the numbers of two versions of a collection.
    ''' </summary>
    Private Shared Function Rpt(tid As Long) As Integer
        Return oDb.selectdata("select rpt_no from receipt_no where t_id=" & tid)(0)(0)
    End Function

    ''' <summary>
    ''' The newest hundika_collection t_id is taken as the one just saved. When the table is empty,
    ''' max gives NULL, whose ToString is empty, and Val of that is 0.
    ''' </summary>
    Private Shared Function LastHundiTid() As Long
        Return Val(oDb.selectdata("select max(t_id) from hundika_collection")(0)(0).ToString)
    End Function

    ''' <summary>
    ''' Save, then load, edit and delete one temple collection, checking the ledger rows and the
    ''' receipt numbering at each step.
    ''' </summary>
    <Fact>
    Public Sub CountsEditsAndDeletesATempleHundiCollection()
        ' Closing the shown default instance disposes it, so the next read of My.Forms builds a
        ' fresh form with no state left from earlier tests.
        Brivaria.My.MyProject.Forms.Hundika.Close()
        Dim f = Brivaria.My.MyProject.Forms.Hundika
        f.Show()
        f.btnclear.PerformClick()
        f.cmbhundi.SelectedValue = 2L
        Count(f.gvdenominations, 9, "3")
        Count(f.gvdenominations, 7, "5")
        ' The total follows from the two counts alone. Denomination 9 counted 3 and denomination 7
        ' counted 5 give 2000.
        Assert.Equal("2000", f.tbtot.Text)
        f.btnSave.PerformClick()
        Dim tid As Long = LastHundiTid()
        Dim t = oDb.selectdata("select t_date,t_type,t_status from t_master where t_id=" & tid)
        Assert.Equal(Today, CDate(t(0)("t_date")))
        Assert.Equal(3, CInt(t(0)("t_type")))
        ' Ordering by debit descending puts the debit line to 101001 first and the credit to
        ' 513001 second, both 2000.00.
        Assert.Equal("2000.00|101001|1,2000.00|513001|0", String.Join(",", oDb.selectdata("select amount,a_code,debit from t_details where t_id=" & tid & " order by debit desc").AsEnumerable.Select(Function(r) r(0) & "|" & r(1) & "|" & r(2))))
        ' Two rows are expected, as many as the denominations that were given a count.
        Assert.Equal(2, oDb.selectdata("select * from hundika_collection where hundi_id=2 and t_id=" & tid).Rows.Count)

        ' SHOW lists it; a click loads it, SAVE then refuses and EDIT writes a new version under the same receipt
        f.btnshow.PerformClick()
        ' First throws if SHOW didn't list the new t_id. That throw is what makes this test fail
        ' when the collection isn't listed.
        Dim row = f.gvhundi.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("tid").Value = tid).Index
        ClickRow(f.gvhundi, row)
        Assert.Equal(tid.ToString, f.tbtid.Text)
        Assert.Equal("2000", f.tbtot.Text)
        f.btnSave.PerformClick()
        Assert.Equal("Press CLEAR and try again", TestSession.Shown.Last)
        ' A changed count gives EDIT something to write. Setting denomination 4 to 10 raises the
        ' total from 2000 to 2100, as checked below.
        Count(f.gvdenominations, 4, "10")
        f.btnedit.PerformClick()
        ' EDIT inserts a new collection, so the maximum t_id is now the new version's.
        Dim newtid As Long = LastHundiTid()
        Assert.Equal(21, CInt(oDb.selectdata("select t_status from t_master where t_id=" & tid)(0)(0)))
        Assert.Equal(2100D, CDec(oDb.selectdata("select amount from t_details where debit=1 and t_id=" & newtid)(0)(0)))
        ' Both versions carry one receipt number, so editing reuses the receipt rather than taking
        ' a new one.
        Assert.Equal(Rpt(tid), Rpt(newtid))

        ' A collection loaded and cleared lends its receipt number to no new one
        f.btnshow.PerformClick()
        ClickRow(f.gvhundi, f.gvhundi.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("tid").Value = newtid).Index)
        ' CLEAR after loading must drop the loaded receipt. Otherwise the next SAVE could reuse
        ' it, which the NotEqual below rules out.
        f.btnclear.PerformClick()
        f.cmbhundi.SelectedValue = 1L
        Count(f.gvdenominations, 1, "7")
        f.btnSave.PerformClick()
        Assert.NotEqual(Rpt(newtid), Rpt(LastHundiTid()))

        ' DELETE moves the loaded collection to status 91 and out of the list
        f.btnshow.PerformClick()
        ClickRow(f.gvhundi, f.gvhundi.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("tid").Value = newtid).Index)
        f.btndelete.PerformClick()
        ' Only the status changes to 91; the row stays in t_master.
        Assert.Equal(91, CInt(oDb.selectdata("select t_status from t_master where t_id=" & newtid)(0)(0)))
        Assert.False(f.gvhundi.Rows.Cast(Of DataGridViewRow).Any(Function(r) r.Cells("tid").Value = newtid))
    End Sub

    ''' <summary>
    ''' With no box chosen, SAVE is refused, and EDIT with nothing loaded is refused too. The
    ''' unchanged maximum t_id shows that neither wrote a collection.
    ''' </summary>
    <Fact>
    Public Sub TempleHundiRefusesAMissingBoxOrAnEmptyEdit()
        Brivaria.My.MyProject.Forms.Hundika.Close()
        Dim f = Brivaria.My.MyProject.Forms.Hundika
        f.Show()
        f.btnclear.PerformClick()
        Dim before As Long = LastHundiTid()
        ' A count is given so that only the missing box is left to refuse the save. Contains
        ' rather than Equal lets other lines appear in the same message.
        Count(f.gvdenominations, 9, "1")
        f.btnSave.PerformClick()
        Assert.Contains("Select Hundika", TestSession.Shown.Last)
        f.btnedit.PerformClick()
        Assert.Equal("Nothing to Edit...", TestSession.Shown.Last)
        Assert.Equal(before, LastHundiTid())
    End Sub

    ''' <summary>
    ''' Builds "9" followed by the low nine digits of Ticks, zero-padded to a 10-digit string. Ticks
    ''' ending in 012345678 give "9012345678". Calls made at different ticks differ, so each holder
    ''' gets its own number.
    ''' </summary>
    Friend Shared Function Phone() As String
        Return "9" & (Now.Ticks Mod 1000000000).ToString("000000000")
    End Function

    ''' <summary>Issues the next home hundi box of this year through Hundika_allot's SAVE; returns its external_hundika row.</summary>
    Friend Shared Function IssueBox(name As String, mob As String) As DataRow
        Brivaria.My.MyProject.Forms.Hundika_allot.Close()
        Dim f = Brivaria.My.MyProject.Forms.Hundika_allot
        f.Show()
        f.Button2.PerformClick()
        f.txt_phone.Text = mob
        f.cmb_name.Text = name
        f.txt_address.Text = "Temple road"
        f.btn_save.PerformClick()
        ' The issued row is found by holder name with dm_status 11. (0) throws if SAVE wrote
        ' nothing, so a refused issue fails here. Names are made unique with Ticks so that only
        ' one row matches.
        Return oDb.selectdata("select h.*,dm.dm_type from external_hundika h inner join dm on dm.dm_id=h.dm_id inner join entities e on e.ent_id=h.ent_id where dm_status=11 and ent_name='" & name & "'")(0)
    End Function

    <Fact>
    Public Sub IssuesAHomeHundiBoxAndReassignsIt()
        Dim name As String = "Holder" & Now.Ticks
        Dim box = IssueBox(name, Phone())
        Dim f = Brivaria.My.MyProject.Forms.Hundika_allot
        ' The code is the current year, a hyphen and the box number. Number 7 gives the year
        ' followed by "-7".
        Assert.Equal(Today.Year & "-" & box("hundi_num"), box("hundi_code"))
        Assert.Equal(10011, CInt(box("dm_type")))
        Assert.Equal(11, CInt(oDb.selectdata("select ent_type from entity_ent_type where ent_id=" & box("ent_id"))(0)(0)))
        ' After a save the form already offers the next number, one above the box just issued.
        Assert.Equal(Today.Year & "-" & (box("hundi_num") + 1), f.txt_code.Text)

        ' EDIT re-assigns the loaded box: same number, new holder, old issue moved to 21
        ClickRow(f.grid_hundi_allot, f.grid_hundi_allot.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("dm_id").Value = box("dm_id")).Index)
        ' SAVE on a loaded box is refused. Only EDIT (Button1) may change an issued box.
        f.btn_save.PerformClick()
        Assert.Equal("Please press clear button and re- enter", TestSession.Shown.Last)
        ' EDIT with the same name and phone is refused as no change.
        f.Button1.PerformClick()
        Assert.Equal("No change in holder...", TestSession.Shown.Last)
        Dim other As String = name & "b"
        f.cmb_name.Text = other
        f.txt_phone.Text = Phone()
        f.Button1.PerformClick()
        ' The old issue keeps its dm row but moves to status 21, while a new status-11 row carries
        ' the box.
        Assert.Equal(21, CInt(oDb.selectdata("select dm_status from dm where dm_id=" & box("dm_id"))(0)(0)))
        Dim moved = oDb.selectdata("select h.* from external_hundika h inner join dm on dm.dm_id=h.dm_id inner join entities e on e.ent_id=h.ent_id where dm_status=11 and ent_name='" & other & "'")(0)
        ' The new holder's row has the same hundi_code, so reassignment keeps the box number.
        Assert.Equal(box("hundi_code"), moved("hundi_code"))
    End Sub

    <Fact>
    Public Sub HundiIssueRefusesAMissingNameOrABadPhone()
        Brivaria.My.MyProject.Forms.Hundika_allot.Close()
        Dim f = Brivaria.My.MyProject.Forms.Hundika_allot
        f.Show()
        f.Button2.PerformClick()
        Dim code As String = f.txt_code.Text
        ' A five-digit phone and an empty name are checked in one pass. The asserted message joins
        ' both errors with CrLf.
        f.txt_phone.Text = "12345"
        f.btn_save.PerformClick()
        Assert.Equal("Please enter Name" & vbCrLf & "Please enter a valid phone number", TestSession.Shown.Last)
        f.Button1.PerformClick()
        Assert.Equal("Select a issued hundika number to edit", TestSession.Shown.Last)
        ' The offered code is unchanged, so refused attempts use up no box number.
        Assert.Equal(code, f.txt_code.Text)
    End Sub

    ''' <summary>Receives the holder's open box through External_hundi_receipt's RECEIVE; returns the temporary receipt's t_id.</summary>
    Friend Shared Function ReceiveBox(ent_id As Integer) As Long
        Brivaria.My.MyProject.Forms.External_hundi_receipt.Close()
        Dim f = Brivaria.My.MyProject.Forms.External_hundi_receipt
        f.Show()
        f.cmb_hundi_receipt.SelectedValue = ent_id
        ' TestSession.Answer replies to the form's print question. No skips printing, and Yes is
        ' restored after the click for later dialogs.
        TestSession.Answer = DialogResult.No   ' "Do you want to print receipt"
        f.Button1.PerformClick()
        TestSession.Answer = DialogResult.Yes
        ' RECEIVE records the receipt's t_id in rpt_t_id on the holder's open box.
        Return oDb.selectdata("select rpt_t_id from external_hundika h inner join dm on dm.dm_id=h.dm_id where dm_status=11 and h.ent_id=" & ent_id)(0)(0)
    End Function

    <Fact>
    Public Sub ReceivesAHomeHundiBoxWithATemporaryReceipt()
        Dim name As String = "Holder" & Now.Ticks
        Dim box = IssueBox(name, Phone())
        Dim tid As Long = ReceiveBox(box("ent_id"))
        Assert.True(tid > 0)
        Assert.Equal(6, CInt(oDb.selectdata("select t_type from t_master where t_status=11 and t_id=" & tid)(0)(0)))
        Dim rpt As Integer = oDb.selectdata("select rpt_no from temp_receipt where t_id=" & tid)(0)(0)
        Dim f = Brivaria.My.MyProject.Forms.External_hundi_receipt
        Dim row = f.grid_rpt_hundi.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("t_id").Value = tid)
        ' The grid shows a temporary receipt as "Temp-" plus its number. Number 15 would show
        ' "Temp-15".
        Assert.Equal("Temp-" & rpt, row.Cells("temprpt").Value)
        Assert.Equal(box("hundi_code"), row.Cells("hundinum").Value)

        ' The box just received isn't received again
        f.Button1.PerformClick()
        Assert.Equal("Already Received", TestSession.Shown.Last)
        ' Counting only type-6, status-11 temp receipts from tid onward shows that the second
        ' RECEIVE added none.
        Assert.Equal(1, oDb.selectdata("select * from t_master where t_type=6 and t_status=11 and t_id>=" & tid & " and t_id in (select t_id from temp_receipt)").Rows.Count)

        ' The grid's Delete cancels the receipt and opens the box again
        ClickRow(f.grid_rpt_hundi, row.Index, f.grid_rpt_hundi.Columns("del").Index)
        Assert.Equal("Deleted", TestSession.Shown.Last)
        Assert.Equal(91, CInt(oDb.selectdata("select t_status from t_master where t_id=" & tid)(0)(0)))
        ' rpt_t_id returns to 0, so the box can be received again.
        Assert.Equal(0L, CLng(oDb.selectdata("select rpt_t_id from external_hundika where hundi_id=" & box("hundi_id"))(0)(0)))
    End Sub

    <Fact>
    Public Sub CountsAReturnedHomeHundiBoxThenEditsAndDeletesTheCount()
        Dim box = IssueBox("Holder" & Now.Ticks, Phone())
        ' A box must be issued and then received before the count screen offers it.
        ReceiveBox(box("ent_id"))
        Brivaria.My.MyProject.Forms.External_hundi_count.Close()
        Dim f = Brivaria.My.MyProject.Forms.External_hundi_count
        f.Show()
        ' The SHOW pickers show their dates.
        Assert.Equal(Format(Now, "dd-MM-yyyy"), f.dt_col_to.Text)
        f.btn_clear.PerformClick()
        ' Choosing the holder selects that holder's box in cmb_col_hundi, which the next line
        ' checks.
        f.cmb_col_name.SelectedValue = CInt(box("ent_id"))
        Assert.Equal(CInt(box("hundi_id")), CInt(f.cmb_col_hundi.SelectedValue))
        Count(f.grid_col, 9, "2")
        Count(f.grid_col, 16, "1")
        ' The row with id -1 takes a fractional count. The asserts below find it stored as
        ' quantity 2.500 under maincode 104 in assets_from_hundika. The counts give a total of
        ' 1020.
        Count(f.grid_col, -1, "2.5")
        Assert.Equal("1020", f.tbtot.Text)
        f.btn_col_save.PerformClick()
        ' booked_t_id on the box row links it to the count transaction.
        Dim tid As Long = oDb.selectdata("select booked_t_id from external_hundika where hundi_id=" & box("hundi_id"))(0)(0)
        Assert.Equal("5|C1-C|1020.00", String.Join("|", oDb.selectdata("select t_type,r_type,amount from t_master tm inner join receipt_no r on r.t_id=tm.t_id inner join t_details td on td.t_id=tm.t_id and debit=0 and a_code='513002' where tm.t_id=" & tid)(0).ItemArray))
        ' Three rows are expected, one for each row given a count, the -1 row included.
        Assert.Equal(3, oDb.selectdata("select * from external_hundika_collection where t_id=" & tid).Rows.Count)
        Assert.Equal("104|2.500", String.Join("|", oDb.selectdata("select maincode,qty from assets_from_hundika where t_id=" & tid)(0).ItemArray))

        ' SEARCH by year and number loads it; EDIT books a new version under the same receipt
        f.btn_clear.PerformClick()
        f.cb_hundi_yr.Text = box("year_id")
        f.txt_hno.Text = box("hundi_num")
        ' The search finds the count through the year and box number, not through a list.
        f.btn_chk.PerformClick()
        Assert.Equal(tid.ToString, f.txtcoltid.Text)
        Assert.Equal("1020", f.tbtot.Text)
        ' Denomination 7 counted once raises the total from 1020 to 1120, as checked on the new
        ' version.
        Count(f.grid_col, 7, "1")
        f.btn_col_edit.PerformClick()
        ' EDIT moves booked_t_id to the new version.
        Dim newtid As Long = oDb.selectdata("select booked_t_id from external_hundika where hundi_id=" & box("hundi_id"))(0)(0)
        Assert.Equal(21, CInt(oDb.selectdata("select t_status from t_master where t_id=" & tid)(0)(0)))
        Assert.Equal(1120D, CDec(oDb.selectdata("select amount from t_details where debit=1 and t_id=" & newtid)(0)(0)))
        Assert.Equal(oDb.selectdata("select rpt_no from receipt_no where t_id=" & tid)(0)(0), oDb.selectdata("select rpt_no from receipt_no where t_id=" & newtid)(0)(0))

        ' SHOW lists it; a click loads it and DELETE opens the box for counting again
        f.btn_col_show.PerformClick()
        ClickRow(f.grid_col_display, f.grid_col_display.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("col_tid").Value = newtid).Index)
        Assert.Equal(newtid.ToString, f.txtcoltid.Text)
        f.btn_col_delete.PerformClick()
        Assert.Equal(91, CInt(oDb.selectdata("select t_status from t_master where t_id=" & newtid)(0)(0)))
        ' With booked_t_id back at 0, the box can be counted again.
        Assert.Equal(0L, CLng(oDb.selectdata("select booked_t_id from external_hundika where hundi_id=" & box("hundi_id"))(0)(0)))
    End Sub

    <Fact>
    Public Sub HundiCountRefusesAnEmptyCountAndAnUncountedSearch()
        Dim box = IssueBox("Holder" & Now.Ticks, Phone())
        ReceiveBox(box("ent_id"))
        Brivaria.My.MyProject.Forms.External_hundi_count.Close()
        Dim f = Brivaria.My.MyProject.Forms.External_hundi_count
        f.Show()
        f.btn_clear.PerformClick()
        f.btn_col_save.PerformClick()
        ' An empty count with no box gives both errors in one message.
        Assert.Equal("Select Hundika" & vbCrLf & "Nothing to Save", TestSession.Shown.Last)
        f.btn_chk.PerformClick()
        Assert.Equal("Select Hundi Number", TestSession.Shown.Last)
        f.cb_hundi_yr.Text = box("year_id")
        f.txt_hno.Text = box("hundi_num")
        f.btn_chk.PerformClick()
        ' A received but uncounted box has booked_t_id 0, and the search reports it as not yet
        ' counted.
        Assert.Equal("Not yet counted", TestSession.Shown.Last)
        Assert.Equal(0L, CLng(oDb.selectdata("select booked_t_id from external_hundika where hundi_id=" & box("hundi_id"))(0)(0)))
    End Sub
End Class
