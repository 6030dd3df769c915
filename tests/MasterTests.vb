Imports Brivaria
Imports Xunit

''' <summary>
''' The setup and master screens, driven through their own buttons as the admin uses them from
''' Main: entities, offerings, packages, chart of accounts, opening balances, assets, stock items,
''' subscriptions, works, receipt books and coupon books.
''' </summary>
<Collection("Brivaria")>
Public Class MasterTests
    Implements IDisposable

    ''' <summary>
    ''' Appended to every name, amount and number the tests create, so rows from this run can be
    ''' found by name and do not clash with earlier runs. Ticks Mod 100000000 leaves at most eight
    ''' digits, with leading zeros dropped. For example, ticks ending in 012345678 give "12345678",
    ''' and ticks ending in 000000042 give "42". That is why the phone numbers below pad it.
    ''' </summary>
    Private ReadOnly tag As String = CStr(Now.Ticks Mod 100000000)

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts a session and logs in as
    ''' admin. Clearing Shown means the Assert.Contains checks only see messages raised during this
    ''' test.
    ''' </summary>
    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
        TestSession.Shown.Clear()
    End Sub

    ''' <summary>
    ''' Closing a shown form disposes it, so the next My.Forms access in another test gets a new
    ''' form with empty fields. Main is kept open. ToList copies OpenForms first, because closing
    ''' forms while iterating the live collection would change it under the loop.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If TypeOf f IsNot Main Then f.Close()
        Next
    End Sub

    ''' <summary>Runs a form's own event handler, as a click on the control would.</summary>
    Private Shared Sub Raise(f As Form, handler As String)
        ' Finds the handler by name, whether public or not, and calls it with the form as sender
        ' and Nothing as the event args. Handlers called this way must work from the grid's
        ' CurrentCell, not from e. That is why callers run Pick first. A misspelt name makes
        ' GetMethod return Nothing, and Invoke then throws.
        f.GetType.GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(f, {f, Nothing})
    End Sub

    ''' <summary>Makes the first row whose column holds the value current, as a click on it does.</summary>
    Private Shared Sub Pick(grid As DataGridView, col As String, value As Object, Optional cell As String = Nothing)
        ' Values are compared as strings, so an Integer, Long or Decimal read by Scalar matches a
        ' cell of any type. For example, Pick(grid, "main_code", 521) matches a cell holding
        ' "521". First throws when no row matches, which fails the test. The optional cell names a
        ' different column to make current, such as a "del" button column.
        Dim r = grid.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(col).Value) = CStr(value))
        grid.CurrentCell = r.Cells(If(cell, col))
    End Sub

    Private Shared Function Scalar(sql As String) As Object
        ' Returns the first column of the first row of the query. Callers convert it with CInt,
        ' CDec or CLng as needed.
        Return oDb.selectdata(sql)(0)(0)
    End Function

    ''' <summary>
    ''' Creates an offering through its own screen. It gives the first devatha row a rate of 20, and
    ''' the second a rate of 15 with a prasadam of 2. It sets a commission of 5 on the first
    ''' category row. After saving, the code is read back by name. The name sits inside N'...' in
    ''' the SQL, so it must hold no quote; the tag is digits only.
    ''' </summary>
    Private Function NewOffering(name As String) As Integer
        Dim f = Brivaria.My.MyProject.Forms.vazhipadu_creation
        f.Show()
        f.txt_offering_name.Text = name
        f.grid_devatha.Rows(0).Cells("rate").Value = "20"
        f.grid_devatha.Rows(1).Cells("rate").Value = "15"
        f.grid_devatha.Rows(1).Cells("prasadam").Value = "2"
        f.grid_category.Rows(0).Cells("com_rate").Value = "5"
        f.Button1.PerformClick()
        f.Close()
        Return Scalar("select offering_code from offerings where offering_name=N'" & name & "'")
    End Function

    <Fact>
    Public Sub EntityIsAddedEditedAndDeleted()
        Dim f = Brivaria.My.MyProject.Forms.Entity
        f.Show()
        ' Pressing Add on the empty form checks the name before anything is saved.
        f.btn_entity_add.PerformClick()
        Assert.Contains("Please Enter Name", TestSession.Shown)
        f.txt_ent_name.Text = "Supplier " & tag
        ' "9400" plus the first six characters of the tag padded to six. Tag "42" gives
        ' "9400000042", and tag "12345678" gives "9400123456", always ten digits.
        f.txt_mob.Text = "9400" & tag.PadLeft(6, "0"c).Substring(0, 6)
        f.txt_address.Text = "Market road"
        f.txt_pin.Text = "680001"
        f.btn_entity_add.PerformClick()
        Assert.Contains("Select Type.......", TestSession.Shown)
        ' Rows(6) is the seventh type row. The lookup below expects it to be stored as ent_type 7.
        f.entity_type_grid.Rows(6).Cells("sl").Value = True
        f.btn_entity_add.PerformClick()
        Assert.Contains("Saved.....", TestSession.Shown)
        Dim dm_id = Scalar("select e.dm_id from entities e inner join entity_ent_type t on t.dm_id=e.dm_id where t.ent_type=7 and ent_name='Supplier " & tag & "'")

        ' The grid click loads the saved entity into the form, so Edit changes only the mobile
        ' number.
        Pick(f.entity_display_grid, "dm_id", dm_id)
        Raise(f, "entity_display_grid_CellClick")
        f.txt_mob.Text = "9499999999"
        f.btn_edit.PerformClick()
        ' After the edit, the row with dm_status 11 is the new version. It keeps the pin and
        ' carries dist_id 308, which this test never typed.
        Dim edited = oDb.selectdata("select * from entities e inner join dm on dm.dm_id=e.dm_id where dm_status=11 and ent_name='Supplier " & tag & "'")(0)
        Assert.Equal("9499999999", edited("mob"))
        Assert.Equal("680001", edited("pin"))
        Assert.Equal(308, CInt(edited("dist_id")))
        ' The edit leaves the entity row it replaced at status 21.
        Assert.Equal(21, CInt(Scalar("select status from entities where dm_id=" & dm_id)))

        f.entity_type_grid.CurrentCell = f.entity_type_grid.Rows(6).Cells("sl")
        Raise(f, "entity_type_grid_CellContentClick")
        ' The edit produced a new dm_id, so the delete must pick the current version rather than
        ' the dm_id read before the edit.
        Dim new_dm = Scalar("select e.dm_id from entities e inner join dm on dm.dm_id=e.dm_id where dm_status=11 and ent_name='Supplier " & tag & "'")
        Pick(f.entity_display_grid, "dm_id", new_dm)
        Raise(f, "entity_display_grid_CellClick")
        f.Button1.PerformClick()
        Assert.Contains("Deleted...", TestSession.Shown)
        ' Delete leaves no dm_status 11 row for the name, and sets status 91 on both the entities
        ' row and its dm row.
        Assert.Equal(0, oDb.selectdata("select * from entities e inner join dm on dm.dm_id=e.dm_id where dm_status=11 and ent_name='Supplier " & tag & "'").Rows.Count)
        Assert.Equal(91, CInt(Scalar("select status from entities where dm_id=" & new_dm)))
        Assert.Equal(91, CInt(Scalar("select dm_status from dm where dm_id=" & new_dm)))
    End Sub

    <Fact>
    Public Sub OfferingIsCreatedAndItsRateEdited()
        Dim name = "Archana " & tag
        Dim code = NewOffering(name)
        ' Ordered by devatha_id: rows(0) carries the first devatha's rate of 20, and rows(1) the
        ' prasadam of 2 set in NewOffering. Only the two devatha rows given a rate are stored.
        Dim rows = oDb.selectdata("select * from offerings where is_live=1 and offering_code=" & code & " order by devatha_id")
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal(20D, CDec(rows(0)("rate")))
        Assert.Equal(2, CInt(rows(1)("prasadam_counter")))
        Assert.Equal(2, CInt(Scalar("select count(*) from commission_rates where commission=5 and dm_id=" & rows(0)("dm_id"))))

        Dim f = Brivaria.My.MyProject.Forms.vazhipadu_creation
        f.Show()
        ' An empty name is refused, and so, below, is a name that already exists.
        f.Button1.PerformClick()
        Assert.Contains("Please Enter Offering......", TestSession.Shown)
        f.txt_offering_name.Text = name
        f.grid_devatha.Rows(0).Cells("rate").Value = "20"
        f.Button1.PerformClick()
        Assert.Contains("Offering " & name & " is already created", TestSession.Shown)

        Pick(f.grid_offerings, "code", code)
        ' The click loads the offering picked by code back into the form, which is what makes
        ' Button2 edit it rather than create another.
        Raise(f, "grid_offerings_Click")
        Assert.Equal(name, f.txt_offering_name.Text)
        f.grid_devatha.Rows(0).Cells("rate").Value = "25"
        f.Button2.PerformClick()
        Assert.Contains("Success......", TestSession.Shown)
        rows = oDb.selectdata("select * from offerings where is_live=1 and offering_code=" & code & " order by devatha_id")
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal(25D, CDec(rows(0)("rate")))
        Assert.Equal(2, CInt(rows(1)("prasadam_counter")))
        ' The edit keeps two live rows with the new rate and the old prasadam. It also leaves two
        ' is_live=0 rows, so an edit retires the old rows and writes new ones instead of updating
        ' them in place.
        Assert.Equal(2, CInt(Scalar("select count(*) from offerings where is_live=0 and offering_code=" & code)))
    End Sub

    <Fact>
    Public Sub PackageIsCreatedViewedAndRetired()
        Dim code = NewOffering("Malar " & tag)
        Dim f = Brivaria.My.MyProject.Forms.package_creation
        f.Show()
        f.btn_add.PerformClick()
        ' All three failures come back as one message, joined by Environment.NewLine, in the exact
        ' wording the form shows.
        Assert.Contains("Package Name emplty" & Environment.NewLine & "Rate empty" & Environment.NewLine & "Offering not selected", TestSession.Shown)
        ' Ticks every row carrying the offering's code. With the two rated devathas from
        ' NewOffering, two package_details rows result.
        For Each r As DataGridViewRow In f.grid_offerings.Rows
            If CStr(r.Cells("off_code").Value) = CStr(code) Then r.Cells("select_box").Value = True
        Next
        f.txt_pack.Text = "Pack " & tag
        f.txt_rate.Text = "30"
        f.btn_add.PerformClick()
        Assert.Contains("Saved.....", TestSession.Shown)
        Dim pack_id = Scalar("select pack_id from package_master where is_live=1 and pack_name='Pack " & tag & "'")
        Assert.Equal(2, CInt(Scalar("select count(*) from package_details where off_code=" & code & " and pack_id=" & pack_id)))

        Pick(f.grid_pack, "pack_id", pack_id)
        Raise(f, "grid_pack_CellClick")
        ' The cell click fills the package_view default instance with the picked package and its
        ' two detail rows.
        Dim v = Brivaria.My.MyProject.Forms.package_view
        Assert.Equal("Pack " & tag, v.lblpack.Text)
        Assert.Equal(2, v.grid_pack_veiw.Rows.Count)
        v.Button1.PerformClick()
        ' Retiring from the view sets is_live to 0, and the package also disappears from
        ' package_creation's list.
        Assert.Equal(0, CInt(Scalar("select is_live from package_master where pack_id=" & pack_id)))
        Assert.DoesNotContain(f.grid_pack.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("pack_id").Value) = CStr(pack_id))
    End Sub

    <Fact>
    Public Sub AccountIsAddedRenamedAndDeletedOnlyWhenUnused()
        Dim f = Brivaria.My.MyProject.Forms.coa_updation
        f.Show()
        f.rad_income.Checked = True
        f.btnAdd.PerformClick()
        ' Two messages joined by vbCrLf, the second starting with a space.
        Assert.Contains("Please Select main head...." & vbCrLf & " Please Enter Account Name", TestSession.Shown)
        Pick(f.grid_mainHeads, "main_code", 521)
        Raise(f, "grid_mainHeads_CellContentClick")
        ' Predicts the code the form will give: the highest acc_code under 521 plus one, but never
        ' below 521001. For example, a highest code of 521004 gives 521005. It is read before the
        ' add so the new row can be found by code.
        Dim next_code As Long = Math.Max(CLng(Scalar("select max(cast(acc_code as bigint)) from coa where main_code='521'")) + 1, 521001)
        f.txtacc.Text = "Hall rent " & tag
        f.btnAdd.PerformClick()
        Assert.Equal("Hall rent " & tag, Scalar("select acc_name from coa where acc_code='" & next_code & "'"))

        Pick(f.grid_acc, "acc_code", next_code)
        Raise(f, "grid_acc_CellContentClick")
        f.txtacc.Text = "Auditorium rent " & tag
        ' With an existing account picked, Add renames it in place: the same acc_code now carries
        ' the new name.
        f.btnAdd.PerformClick()
        Assert.Equal("Auditorium rent " & tag, Scalar("select acc_name from coa where acc_code='" & next_code & "'"))

        Pick(f.grid_acc, "acc_code", next_code)
        Raise(f, "grid_acc_CellContentClick")
        f.btn_del.PerformClick()
        Assert.Contains("Deleted", TestSession.Shown)
        Assert.Equal(0, oDb.selectdata("select * from coa where acc_code='" & next_code & "'").Rows.Count)

        ' An account with transactions stays.
        Dim cls As New class_trans With {.t_type = 1000, .t_date = Scalar("select acc_start_month from system_dat")}
        ' Posting an opening balance to 521002, dated at the accounting start month, gives that
        ' account a transaction. Delete must then refuse it.
        Assert.True(cls.SaveOB(-1, 521002, 0, 10, 0))
        Pick(f.grid_mainHeads, "main_code", 521)
        ' Reloads the accounts under 521 after the delete above, before picking 521002.
        Raise(f, "grid_mainHeads_CellContentClick")
        Pick(f.grid_acc, "acc_code", 521002)
        Raise(f, "grid_acc_CellContentClick")
        f.btn_del.PerformClick()
        Assert.Contains("Account code already used. Cannot delete", TestSession.Shown)
        Assert.Equal(1, oDb.selectdata("select * from coa where acc_code='521002'").Rows.Count)
    End Sub

    <Fact>
    Public Sub OpeningBalanceIsSetPerSubAccountAndShownOnReturn()
        ' The bank entity is saved straight through class_entity, not through a screen, so it can
        ' be picked in the sub-account combo.
        Dim bank As New class_entity With {.ent_name = "Bank " & tag, .mob = "", .address = "Main road", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = 2, .dm_date = Now, .dm_type = 10001}
        Dim bank_id = bank.SaveEntities()
        Dim main As Main = Brivaria.My.MyProject.Forms.Main
        main.Show()
        ' Opening Ob_setup through Main hosts it in main_form_panel, which the check after
        ' returning relies on.
        main.openfrm(Brivaria.My.MyProject.Forms.Ob_setup)
        Dim ob = Brivaria.My.MyProject.Forms.Ob_setup
        Pick(ob.grid_ob, "acc_code", 102002)
        ' Clicking account 102002 opens the sub-account screen for it.
        Raise(ob, "grid_ob_CellClick")
        Dim s = Brivaria.My.MyProject.Forms.Ob_setup_Subaccounts
        Assert.True(s.cmb_name.Visible Or s.txt_bankac.Visible)
        ' A non-numeric amount is refused before anything is posted.
        s.txt_amt.Text = "fifty"
        s.Button2.PerformClick()
        Assert.Contains("Please enter numeric value in amount column", TestSession.Shown)
        s.cmb_name.SelectedValue = CLng(bank_id)
        s.txt_bankac.Text = "FD" & tag
        s.txt_int.Text = "7.5"
        s.txt_amt.Text = "25000"
        ' The save posts a t_type 1000 transaction. It debits 102002 with the bank as sub_code and
        ' credits 499001 by the same 25000. The interest is stored in bank_fd, linked by t_id.
        s.Button2.PerformClick()
        Assert.Contains(s.grid_sub_acc.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("sub_name").Value) = "Bank " & tag AndAlso CStr(r.Cells("sub_debit").Value) = "25000")
        Dim t_id = Scalar("select t_id from bank_fd where ac_no='FD" & tag & "'")
        Assert.Equal(25000D, CDec(Scalar("select amount from t_details where debit=1 and a_code=102002 and sub_code=" & bank_id & " and t_id=" & t_id)))
        Assert.Equal(25000D, CDec(Scalar("select amount from t_details where debit=0 and a_code=499001 and t_id=" & t_id)))
        Assert.Equal(1000, CInt(Scalar("select t_type from t_master where t_id=" & t_id)))
        Assert.Equal(7.5D, CDec(Scalar("select interest from bank_fd where t_id=" & t_id)))

        ' X on a line just added takes its balance out again.
        s.txt_bankac.Text = "FDX" & tag
        s.txt_amt.Text = "-500"
        s.Button2.PerformClick()
        Dim x_tid = Scalar("select t_id from bank_fd where ac_no='FDX" & tag & "'")
        ' The last grid row is the line just added; its btn_rm cell is the X.
        s.grid_sub_acc.CurrentCell = s.grid_sub_acc.Rows(s.grid_sub_acc.Rows.Count - 1).Cells("btn_rm")
        Raise(s, "DataGridView1_CellContentClick")
        ' Removing the line deletes both its t_details rows and its bank_fd row.
        Assert.Equal(0, oDb.selectdata("select * from t_details where t_id=" & x_tid).Rows.Count)
        Assert.Equal(0, oDb.selectdata("select * from bank_fd where ac_no='FDX" & tag & "'").Rows.Count)

        s.Button1.PerformClick()
        Dim back = Brivaria.My.MyProject.Forms.Ob_setup
        Assert.Same(back, main.main_form_panel.Controls.OfType(Of Form).Single)
        ' Back on Ob_setup, the only form in the panel is the same instance, and its grid shows
        ' the bank with the debit as FormatNumber writes it with two decimals.
        Assert.Contains(back.grid_ob.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("acc_name").Value).EndsWith("Bank " & tag) AndAlso CStr(r.Cells("debit").Value) = FormatNumber(25000, 2))
        ' Dispose leaves Main open, so its hosted forms are closed and Main hidden here.
        main.closeMainForms()
        main.Hide()
    End Sub

    <Fact>
    Public Sub AssetGroupTypeAndNameAreAdded()
        Dim f = Brivaria.My.MyProject.Forms.Assets
        f.Show()
        f.txt_asset.Text = "Lamps " & tag
        f.Button1.PerformClick()
        ' The new group is stored in coa_main under parent_code 11 and is found by its name.
        Dim main_code = Scalar("select main_code from coa_main where parent_code=11 and main_name='Lamps " & tag & "'")
        Pick(f.grid_main_assets, "acc_code", main_code)
        Raise(f, "grid_main_assets_CellClick")
        f.txt_acc_name.Text = "Brass lamps"
        f.Button4.PerformClick()
        ' The first account under a group gets the group code with "001" appended as text. A
        ' main_code of 119 would give "119001".
        Assert.Equal("Brass lamps", Scalar("select acc_name from coa where acc_code='" & main_code & "001'"))
        Pick(f.grid_asset, "code", main_code & "001")
        Raise(f, "grid_asset_CellClick")
        f.txt_sub_asset.Text = "Nilavilakku"
        f.Button7.PerformClick()
        ' A sub-asset needs a unit first; after choosing one it is saved and listed as the only
        ' row.
        Assert.Contains("select Unit", TestSession.Shown)
        f.cmb_unit.SelectedIndex = 1
        f.Button7.PerformClick()
        Assert.Contains("Added", TestSession.Shown)
        Assert.Equal(1, f.grid_sub_assets.Rows.Count)
        Assert.Equal("Nilavilakku", Scalar("select asset_name from assets where main_code=" & main_code & "001"))

        f.txt_asset.Text = "Oil lamps " & tag
        f.Button2.PerformClick()
        ' Renaming the group also changes main_name on the group's account row in coa.
        Assert.Equal("Oil lamps " & tag, Scalar("select main_name from coa where acc_code='" & main_code & "001'"))
    End Sub

    <Fact>
    Public Sub MaterialIsAddedLinkedToAnOfferingAndDeleted()
        Dim code = NewOffering("Ganapathi homam " & tag)
        Dim f = Brivaria.My.MyProject.Forms.Stock_items
        f.Show()
        f.rad_mat.Checked = True
        f.txt_item.Text = "ghee " & tag
        f.txt_mini.Text = "1"
        f.txt_max.Text = "10"
        f.txt_reo.Text = "2"
        f.btn_add.PerformClick()
        ' The unit message starts with a line break.
        Assert.Contains(vbNewLine & "Select Unit", TestSession.Shown)
        f.cmb_unit.SelectedIndex = 4
        f.btn_add.PerformClick()
        Dim item_id = Scalar("select item_id from offering_materials where is_live=1 and item_name='Ghee " & tag & "'")
        ' Unit index 4 is stored as "Litre".
        Assert.Equal("Litre", Scalar("select unit from offering_materials where item_id=" & item_id))

        f.rad_off_mat.Checked = True
        f.cmb_devatha.SelectedValue = 2
        f.Button2.PerformClick()
        f.grid_mat_from.ClearSelection()
        f.grid_mat_from.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("mat_id").Value) = CStr(item_id)).Selected = True
        f.Button3.PerformClick()
        f.grid_mat_to.Rows(0).Cells("qty").Value = "2"
        f.Button5.PerformClick()
        ' With no offering picked, the link is refused and nothing is stored with off_id 0.
        Assert.Contains("Select Offeings..", TestSession.Shown)
        Assert.Equal(0, oDb.selectdata("select * from off_mat where off_id=0 and mat_id=" & item_id).Rows.Count)
        f.Button2.PerformClick()
        ' Every listed offering row carries an id, so Pick below can find one by id.
        Assert.DoesNotContain(f.grid_off.Rows.Cast(Of DataGridViewRow), Function(r) Not r.IsNewRow AndAlso r.Cells("id").Value Is Nothing)
        ' The offering's live row for devatha 2, the second rated devatha from NewOffering.
        Dim off_id = Scalar("select offering_id from offerings where devatha_id=2 and is_live=1 and offering_code=" & code)
        Pick(f.grid_off, "id", off_id)
        Raise(f, "grid_off_CellClick")
        f.grid_mat_from.ClearSelection()
        f.grid_mat_from.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("mat_id").Value) = CStr(item_id)).Selected = True
        f.Button3.PerformClick()
        ' After the offering click, moving the material again leaves exactly one row to link.
        Assert.Equal(1, f.grid_mat_to.Rows.Count)
        f.Button5.PerformClick()
        ' The quantity typed before the offering click no longer applies, so saving without one is
        ' refused.
        Assert.Contains("Enter valid quantity", TestSession.Shown)
        f.grid_mat_to.Rows(0).Cells("qty").Value = "2"
        f.Button5.PerformClick()
        Assert.Equal(2D, CDec(Scalar("select qty from off_mat om inner join dm on dm.dm_id=om.dm_id where dm_status=11 and off_id=" & off_id & " and mat_id=" & item_id)))
        f.Button6.PerformClick()
        ' Button6 removes the link, leaving no material for the offering.
        Assert.Equal(0, New class_vazhipadu().GetOffMaterials(" and off_id=" & off_id).Rows.Count)

        f.rad_mat.Checked = True
        Pick(f.grid_mat_items, "item_id", item_id)
        Raise(f, "grid_mat_items_CellMouseClick")
        f.btndelete.PerformClick()
        ' Deleting a material only sets is_live to 0; the row stays.
        Assert.Equal(0, CInt(Scalar("select is_live from offering_materials where item_id=" & item_id)))
    End Sub

    <Fact>
    Public Sub SubscriptionRateIsSavedAndDeleted()
        Dim f = Brivaria.My.MyProject.Forms.subscription_master
        f.Show()
        f.btn_save.PerformClick()
        ' Each missing choice is reported on its own line, ending in vbNewLine.
        Assert.Contains("Select Subscription" & vbNewLine, TestSession.Shown)
        f.cmb_sub.SelectedValue = "524002"
        ' Using the tag as the amount makes the saved rate unique to this run, so the lookup by
        ' amount finds it.
        f.txt_amt.Text = tag
        f.btn_save.PerformClick()
        Assert.Contains("Select Frequency", TestSession.Shown)
        f.rad_year.Checked = True
        f.btn_save.PerformClick()
        Dim dm_id = Scalar("select dm_id from subscription_master where frequency='Y' and subscription_code=524002 and amount=" & tag)
        ' Making the "del" column current before the click is what turns the click into a delete.
        Pick(f.grid_sub, "dm_id", dm_id, "del")
        Raise(f, "grid_sub_CellClick")
        Assert.Equal(91, CInt(Scalar("select dm_status from dm where dm_id=" & dm_id)))
        Assert.DoesNotContain(f.grid_sub.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("dm_id").Value) = CStr(dm_id))
    End Sub

    <Fact>
    Public Sub WorkIsRegisteredWithItsWorkInProgressAccount()
        Dim contractor As New class_entity With {.ent_name = "Builder " & tag, .mob = "", .address = "Town", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = 9, .dm_date = Now, .dm_type = 10001}
        Dim ent_id = contractor.SaveEntities()
        ' Registers an asset under account 118001, which the works screen then offers.
        Assert.True(New class_accounts().SaveAssetCodes(118001, "Gopuram " & tag, "Nos"))
        Dim asset_id = Scalar("select id from assets where asset_name='Gopuram " & tag & "'")
        Dim f = Brivaria.My.MyProject.Forms.works_creation
        f.Show()
        f.cmb_main_head.SelectedValue = "118"
        f.cmb_acc.SelectedValue = "118001"
        f.cmb_assets.SelectedValue = CStr(asset_id)
        f.cmb_work_type.SelectedValue = "2"
        f.txt_work_name.Text = "Gopuram painting " & tag
        f.txt_amt.Text = "150000"
        f.btn_save.PerformClick()
        ' Everything but the contractor is filled, so the only refusal is the missing contractor.
        Assert.Contains(vbNewLine & "Select Contractor", TestSession.Shown)
        f.cmb_contractor.SelectedValue = CStr(ent_id)
        f.btn_save.PerformClick()
        Assert.Contains("Saved...", TestSession.Shown)
        Dim w = oDb.selectdata("select * from work_reg where work_name='Gopuram painting " & tag & "'")(0)
        ' For head 118 and account 118001 the work gets 148001 as its work-in-progress account,
        ' named "Work in Progress" in coa.
        Assert.Equal(148001, CInt(w("wip_acc_code")))
        Assert.Equal(ent_id, CInt(w("contractor")))
        Assert.Equal("Work in Progress", Scalar("select main_name from coa where acc_code='148001'"))

        f.Button2.PerformClick()
        ' As on the subscription screen, the "del" column turns the row click into a delete.
        Pick(f.grid_works, "dm_id", w("dm_id"), "del")
        Raise(f, "grid_works_CellClick")
        Assert.Equal(91, CInt(Scalar("select dm_status from dm where dm_id=" & w("dm_id"))))
    End Sub

    <Fact>
    Public Sub ReceiptBooksAreRegisteredAndIssuedToANewCollector()
        Dim f = Brivaria.My.MyProject.Forms.receipt_register
        f.Show()
        f.rad_reg.Checked = True
        ' The batch number the form proposes is read before saving, because the saved books carry
        ' it.
        Dim batch = f.txt_batch.Text
        f.Button1.PerformClick()
        ' All four missing fields come back in one message, each line ending in vbCrLf.
        Assert.Contains("Enter starting Book No.. " & vbCrLf & "Enter Book count. " & vbCrLf & "Enter Starting Receipt  No. " & vbCrLf & "Enter Leaf per Receipt. " & vbCrLf, TestSession.Shown)
        f.txt_book_nos.Text = "11"
        f.txt_book_count.Text = "2"
        f.txt_rpt_start.Text = "1001"
        f.txt_leaf_count.Text = "25"
        f.Button1.PerformClick()
        Dim books = oDb.selectdata("select rg.* from receipt_book_reg rg inner join dm on dm.dm_id=rg.dm_id where cmt_id='" & cmt_id & "' and batch_id=" & batch & " order by book_no")
        Assert.Equal(2, books.Rows.Count)
        ' Two books of 25 leaves starting at receipt 1001: the first covers 1001 to 1025, so the
        ' second starts at 1001 + 25 = 1026.
        Assert.Equal(1026, CInt(books(1)("rpt_start")))

        f.rad_issue.Checked = True
        For Each r As DataGridViewRow In f.grid_books.Rows
            ' Ticks issue only on the second book.
            r.Cells("issue").Value = (CStr(r.Cells("book_id").Value) = CStr(books(1)("dm_id")))
        Next
        ' Tag is at most eight digits, so padding to eight makes a ten-digit number. Tag "1234"
        ' gives "9800001234".
        f.txt_mob.Text = "98" & tag.PadLeft(8, "0"c)
        f.txt_name.Text = "Collector " & tag
        f.Button3.PerformClick()
        Assert.Contains("Enter Address", TestSession.Shown)
        f.txt_address.Text = "East street"
        f.Button3.PerformClick()
        Assert.Contains("Issued....", TestSession.Shown)
        ' Issuing to a name not yet in entities creates the collector with ent_type 8. It records
        ' one issue at status 1 and one collection row per leaf (25), and sets the book to status
        ' 3.
        Dim ent_id = Scalar("select ent_id from entities where ent_name='Collector " & tag & "'")
        Assert.Equal(8, CInt(Scalar("select ent_type from entity_ent_type where ent_id=" & ent_id)))
        Assert.Equal(1, CInt(Scalar("select count(*) from receipt_book_issue_reg where status=1 and ent_id=" & ent_id)))
        Assert.Equal(25, CInt(Scalar("select count(*) from receipt_collection_reg where book_id=" & books(1)("dm_id"))))
        Assert.Equal(3, CInt(Scalar("select status from receipt_book_reg where dm_id=" & books(1)("dm_id"))))
        Assert.Contains(f.grid_issue.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("ent_name").Value) = "Collector " & tag)
    End Sub

    <Fact>
    Public Sub CouponBooksAreRegisteredAndIssued()
        ' A coupon value for this run, from 100 up to 9,000,099. \ binds before Mod, and Mod
        ' before +. Tag 12345678 gives 1234567, which stays 1234567 under Mod 9000000, plus 100 =
        ' 1234667.
        Dim value = 100 + (CLng(tag) \ 10) Mod 9000000
        Dim f = Brivaria.My.MyProject.Forms.coupon_reg
        f.Show()
        Dim batch = f.txt_batch.Text
        f.txt_book_nos.Text = "1"
        f.txt_book_count.Text = "2"
        f.txt_rpt_start.Text = "1"
        f.txt_leaf_count.Text = "10"
        f.btn_coupen_save.PerformClick()
        Assert.Contains("Enter Value of Coupon. " & vbNewLine, TestSession.Shown)
        f.txt_value.Text = CStr(value)
        f.btn_coupen_save.PerformClick()
        Assert.Contains("Added...", TestSession.Shown)
        Dim books = oDb.selectdata("select rg.*, dm.dm_type from coupon_reg rg inner join dm on dm.dm_id=rg.dm_id where coupon_value=" & value & " order by book_no")
        Assert.Equal(2, books.Rows.Count)
        ' Two books of 10 leaves from coupon 1: the second starts at 1 + 10 = 11.
        Assert.Equal(11, CInt(books(1)("coupon_start")))
        Assert.Equal(CInt(global1.dm_types.Dm_coupon_regn), CInt(books(0)("dm_type")))

        f.rad_issue.Checked = True
        f.cmb_value.SelectedValue = CStr(books(0)("coupon_value"))
        ' Choosing the value lists both unissued books.
        Assert.Equal(2, f.grid_coupon_issue.Rows.Count)
        f.grid_coupon_issue.Rows(0).Cells("issue_select").Value = True
        f.txt_mob.Text = "97" & tag.PadLeft(8, "0"c)
        f.txt_name.Text = "Volunteer " & tag
        f.txt_address.Text = "North street"
        f.btn_issue_save.PerformClick()
        Assert.Contains("Issued....", TestSession.Shown)
        Dim ent_id = Scalar("select ent_id from entities where ent_name='Volunteer " & tag & "'")
        ' The volunteer is created with ent_type 4. The issued book gets ten collection rows and
        ' status 3, and drops out of the issue grid.
        Assert.Equal(4, CInt(Scalar("select ent_type from entity_ent_type where ent_id=" & ent_id)))
        Assert.Equal(10, CInt(Scalar("select count(*) from coupon_collection_reg where book_id=" & books(0)("dm_id"))))
        Assert.Equal(3, CInt(Scalar("select status from coupon_reg where dm_id=" & books(0)("dm_id"))))
        Assert.Equal(1, f.grid_coupon_issue.Rows.Count)

        Pick(f.grid_issue, "ent_name", "Volunteer " & tag, "issue_del")
        ' The issue_del cell on the volunteer's row cancels the issue. The book returns to status
        ' 1 and is listed for issue again.
        Raise(f, "grid_issue_CellContentClick")
        Assert.Equal(1, CInt(Scalar("select status from coupon_reg where dm_id=" & books(0)("dm_id"))))
        Assert.Equal(2, f.grid_coupon_issue.Rows.Count)
    End Sub

    <Fact>
    Public Sub IssuingTheLastCouponBookLeavesNothingToIssueAgain()
        ' One above the value formula of CouponBooksAreRegisteredAndIssued, so the two tests'
        ' books differ even when their tags coincide.
        Dim value = 100 + (CLng(tag) \ 10) Mod 9000000 + 1
        Dim f = Brivaria.My.MyProject.Forms.coupon_reg
        f.Show()
        f.rad_reg.Checked = True
        f.txt_value.Text = CStr(value) : f.txt_book_nos.Text = "1" : f.txt_book_count.Text = "1" : f.txt_rpt_start.Text = "1" : f.txt_leaf_count.Text = "10"
        f.btn_coupen_save.PerformClick()
        Dim book = oDb.selectdata("select dm_id, coupon_value from coupon_reg where coupon_value=" & value)(0)
        f.rad_issue.Checked = True
        f.cmb_value.SelectedValue = CStr(book("coupon_value"))
        f.grid_coupon_issue.Rows(0).Cells("issue_select").Value = True
        f.txt_mob.Text = "96" & tag.PadLeft(8, "0"c) : f.txt_name.Text = "Last taker " & tag
        f.btn_issue_save.PerformClick()
        ' With the only book issued, nothing is left to select, and a second save adds no issue
        ' row.
        Assert.Equal(0, f.grid_coupon_issue.Rows.Count)
        f.btn_issue_save.PerformClick()
        Assert.Equal(1, CInt(Scalar("select count(*) from coupon_book_issue_reg where book_id=" & book("dm_id"))))
    End Sub
End Class
