Imports System.Drawing.Printing

''' <summary>
''' Donations: money (series -B) and goods (series -D) on the donation screen, and fixed assets
''' on DonationAssets.
''' </summary>
<Collection("Brivaria")>
Public Class DonationTests
    ''' <summary>
    ''' Each test starts a fresh session and logs in as admin. The assertion stops the test at once
    ''' if the login is refused.
    ''' </summary>
    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
    End Sub

    Private Shared Function Rpt(tid As Long) As Integer
        ' Takes the first receipt_no row for the t_id. The delete test looks up receipt numbers
        ' this way to reload a receipt.
        Return oDb.selectdata("select rpt_no from receipt_no where t_id=" & tid)(0)(0)
    End Function

    Private Shared Function LastDonationTid() As Long
        ' The highest t_id in donations. Tests in one xUnit collection run one at a time, so right
        ' after a save this is the donation just saved.
        Return oDb.selectdata("select max(t_id) from donations")(0)(0)
    End Function

    Private Shared Function Status(tid As Long) As Integer
        Return oDb.selectdata("select t_status from t_master where t_id=" & tid)(0)(0)
    End Function

    Private Shared Function MoneyForm(name As String, amount As String) As donation
        ' Shows the default donation form and sets cash payment. FillDonationTypes fills
        ' cbdonation first, so the type 512002 can then be selected by value.
        Dim f = Brivaria.My.MyProject.Forms.donation
        f.Show()
        f.b.PerformClick()
        f.rbcash.Checked = True
        Call New class_general().FillDonationTypes(f.cbdonation)
        f.cbdonation.SelectedValue = "512002"
        f.tbname.Text = name
        f.tbamt.Text = amount
        f.tbdescription.Text = "Annadanam on Thiruvonam"
        Return f
    End Function

    ''' <summary>The page the donation screen prints for a saved receipt, drawn in memory.</summary>
    Private Shared Function PrintedPage(f As donation, tid As Long) As Bitmap
        ' Uses the same controller swap as the counter tests: the page is drawn into memory, and
        ' the Finally block restores the form's controller.
        Dim pc As New PreviewPrintController, was = f.PrintDocument1.PrintController
        f.PrintDocument1.PrintController = pc
        Try
            f.tbtid.Text = tid
            ' btnduplicate prints the receipt whose t_id is in tbtid. The first preview page's
            ' image is returned.
            f.btnduplicate.PerformClick()
        Finally
            f.PrintDocument1.PrintController = was
        End Try
        Return pc.GetPreviewPageInfo()(0).Image
    End Function

    Private Shared Function Ink(page As Bitmap, r As Rectangle) As Integer
        Dim n As Integer = 0
        ' Counts dark pixels in r, clipped to the page. On a 1000×400 page, Rectangle(40, 195,
        ' 700, 150) covers x from 40 to 739 and y from 195 to 344.
        For x = r.Left To Math.Min(r.Right, page.Width) - 1
            For y = r.Top To Math.Min(r.Bottom, page.Height) - 1
                If page.GetPixel(x, y).GetBrightness < 0.5 Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub SavesAMoneyDonationAndPrintsItsReceipt()
        Dim name As String = "Donor " & Now.Ticks
        Dim f = MoneyForm("", "2500")
        f.btnsub.PerformClick()
        ' With an empty name, Save is refused. The last message shown must ask for the name.
        Assert.Contains("Enter Name", TestSession.Shown.Last)
        f.tbname.Text = name
        ' The highest C1-B receipt number before saving, or 0 when there is none. The new receipt
        ' must be that number plus 1.
        Dim last = CInt(oDb.selectdata("select coalesce(max(rpt_no),0) from receipt_no where r_type='C1-B'")(0)(0))
        f.btnsub.PerformClick()
        Dim tid = LastDonationTid()
        Assert.Equal(name, oDb.selectdata("select ent_name from donations where t_id=" & tid)(0)(0))
        ' Ordered by debit descending: 2500 on 101001 with debit 1, then 2500 on the chosen type
        ' 512002 with debit 0.
        Assert.Equal("2500.00|101001|1,2500.00|512002|0", String.Join(",", oDb.selectdata("select amount,a_code,debit from t_details where t_id=" & tid & " order by debit desc").AsEnumerable.Select(Function(r) r(0) & "|" & r(1) & "|" & r(2))))
        Dim r0 = oDb.selectdata("select r_type,rpt_no,pay_mode,t_type from receipt_no r join t_master t on t.t_id=r.t_id where r.t_id=" & tid)(0)
        ' Expects series C1-B, the next receipt number, pay_mode 1 for the cash choice, and t_type
        ' 2.
        Assert.Equal("C1-B|" & (last + 1) & "|1|2", r0(0) & "|" & r0(1) & "|" & r0(2) & "|" & r0(3))
        Assert.Equal("", f.tbname.Text)

        ' The seeded temple prints the general layout on PrintDocument1, a page filled below its frame
        Dim page = PrintedPage(f, tid)
        ' The page must be 1000×400 pixels, with more than 1000 dark pixels in the 700×150 area
        ' checked.
        Assert.Equal(New Size(1000, 400), page.Size)
        Assert.True(Ink(page, New Rectangle(40, 195, 700, 150)) > 1000)
    End Sub

    <Fact>
    Public Sub SelectsEditsAndDeletesAReceipt()
        Dim f = MoneyForm("Select " & Now.Ticks, "700")
        f.btnsub.PerformClick()
        Dim tid = LastDonationTid()

        ' A receipt is loaded by its number together with the series in cmbdontype. Button1 then
        ' fills the t_id, the amount and the type.
        f.tbrpt.Text = Rpt(tid)
        f.cmbdontype.Text = "C1-B"
        f.Button1.PerformClick()
        Assert.Equal(tid.ToString, f.tbtid.Text)
        Assert.Equal("700.00", f.tbamt.Text)
        Assert.Equal("512002", f.cbdonation.SelectedValue)

        ' Save refuses a loaded receipt; Edit writes a new version under the same number
        f.btnsub.PerformClick()
        ' Save refuses a loaded receipt. Edit, with the changed amount, writes a new transaction
        ' instead.
        Assert.Contains("Please Press Clear Button And Proceed", TestSession.Shown.Last)
        f.tbamt.Text = "750"
        f.btnedit.PerformClick()
        Dim newtid = LastDonationTid()
        ' The old t_id must have status 21. The new t_id keeps the same receipt number and carries
        ' 750 on its credit row, and one trans_edit_ref row links the two.
        Assert.Equal(21, Status(tid))
        Assert.Equal(Rpt(tid), Rpt(newtid))
        Assert.Equal(750D, CDec(oDb.selectdata("select amount from t_details where debit=0 and t_id=" & newtid)(0)(0)))
        Assert.Equal(1, oDb.selectdata("select * from trans_edit_ref where old_tid=" & tid & " and new_tid=" & newtid).Rows.Count)

        ' Delete goes through the delete form, which wants a reason
        f.tbrpt.Text = Rpt(newtid)
        f.Button1.PerformClick()
        f.lbdelete.PerformClick()
        Dim d = Brivaria.My.MyProject.Forms.delete
        Assert.Equal(newtid.ToString, d.txt_tid.Text)
        d.txt_reason.Text = ""
        d.Button1.PerformClick()
        ' An empty reason leaves status 11. A reason gives status 91 and is stored in
        ' altered_rpts.
        Assert.Equal(11, Status(newtid))
        d.txt_reason.Text = "Entered twice"
        d.Button1.PerformClick()
        Assert.Equal(91, Status(newtid))
        Assert.Equal("Entered twice", oDb.selectdata("select reason from altered_rpts where t_id=" & newtid)(0)(0))
        f.tbrpt.Text = Rpt(newtid)
        f.Button1.PerformClick()
        ' The receipt can no longer be selected. The message here has a capital R, unlike the
        ' counter's wording.
        Assert.Equal("Not a valid Receipt", TestSession.Shown.Last)
    End Sub

    <Fact>
    Public Sub GoodsDonationPutsTheMaterialsInStock()
        Dim ids As New List(Of Integer)
        For Each item In {"Rice", "Ghee"}
            ' The next item_id is max plus 1, which is 1 on an empty table. Names carry ticks so
            ' runs differ, and Rice is given Kg while Ghee is given Ltr.
            Dim id As Integer = oDb.selectdata("select coalesce(max(item_id),0)+1 from offering_materials")(0)(0)
            oDb.execqry("insert into offering_materials (dm_id,item_id,item_name,min_qty,max_qty,reo_qty,unit) values (0," & id & ",N'" & item & " " & Now.Ticks & "',1,10,2,'" & If(item = "Rice", "Kg", "Ltr") & "')")
            ids.Add(id)
        Next
        ' No amount is passed because goods are recorded in the grid, not in tbamt.
        Dim f = MoneyForm("Goods " & Now.Ticks, "")
        f.rbgoods.Checked = True
        Dim grid = f.grid_don
        ' each item picked in the new-entry row's list, as the user does
        For Each id In ids
            ' Each pick uses the new-entry row, so the second item lands in row 1. The item cell
            ' is put into edit mode so its ComboBox editing control can be set.
            grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("item_name")
            grid.BeginEdit(True)
            Dim pick = CType(grid.EditingControl, ComboBox)
            pick.SelectedValue = id.ToString
            ' Setting SelectedValue from code does not raise SelectionChangeCommitted. Calling
            ' OnSelectionChangeCommitted by reflection runs the grid's handling of that event,
            ' which fills item_id and unit.
            pick.GetType.GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pick, {EventArgs.Empty})
        Next
        Assert.Equal(ids(1).ToString & "|Ltr", grid.Rows(1).Cells("item_id").Value & "|" & grid.Rows(1).Cells("unit").Value)
        Assert.StartsWith("Rice ", CStr(grid.Rows(0).Cells("item_name").FormattedValue))
        f.btnsub.PerformClick()
        ' With no quantities the save is refused. The test matches the message exactly as the form
        ' spells it.
        Assert.Contains("Quantiry not entered", TestSession.Shown.Last)
        grid.Rows(0).Cells("qty").Value = "25"
        ' A decimal quantity is accepted. stock_trans keeps three decimals, so it is read back as
        ' 3.500.
        grid.Rows(1).Cells("qty").Value = "3.5"
        f.btnsub.PerformClick()
        Dim tid = LastDonationTid()
        ' One stock_trans row per item with t_type 2 and account 512002, ordered by item_id.
        Assert.Equal(ids(0) & "|2|25.000|512002," & ids(1) & "|2|3.500|512002", String.Join(",", oDb.selectdata("select item_id,t_type,qty,acc_code from stock_trans where t_id=" & tid & " order by item_id").AsEnumerable.Select(Function(r) r(0) & "|" & r(1) & "|" & r(2) & "|" & r(3))))
        Assert.Equal("C1-D|11", String.Join("|", oDb.selectdata("select r_type,pay_mode from receipt_no where t_id=" & tid)(0).ItemArray))
        ' Series C1-D with pay_mode 11, and no t_details rows at all for the goods receipt.
        Assert.Equal(0, oDb.selectdata("select * from t_details where t_id=" & tid).Rows.Count)
    End Sub

    ''' <summary>enm_templeid gives each temple its paper; each temple's own layout fills it.</summary>
    <Fact>
    Public Sub EachTemplePrintsItsOwnDonationLayout()
        Dim f = MoneyForm("Layout " & Now.Ticks, "1501")
        f.btnsub.PerformClick()
        Dim tid = LastDonationTid()
        ' temple_id is global. The Finally block puts back the value found here, whatever each
        ' pass sets.
        Dim keep = temple_id
        Try
            ' Tries every enm_templeid value. Each temple must draw a page with more than 1500
            ' dark pixels anywhere on it.
            For Each t As Integer In [Enum].GetValues(GetType(enm_templeid))
                temple_id = t
                If t = enm_templeid.ralnotec Then
                    ' the one temple that previews first
                    Dim n = TestSession.Shown.Count
                    f.tbtid.Text = tid
                    f.btnduplicate.PerformClick()
                    Assert.Equal(n + 1, TestSession.Shown.Count)
                    Continue For
                End If
                Dim page = PrintedPage(f, tid)
                Assert.True(Ink(page, New Rectangle(0, 0, page.Width, page.Height)) > 1500, "temple " & t)
            Next
        Finally
            temple_id = keep
        End Try
    End Sub

    ''' <summary>A UPI gift posts to the bank picked; Select loads the bank and phone back.</summary>
    <Fact>
    Public Sub UpiDonationGoesToTheChosenBank()
        Dim ce As New class_entity With {.ent_name = "Bank " & Now.Ticks, .mob = "9400000003", .address = "Main road", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = 2, .dm_date = Now, .dm_type = 10001, .dm_status = 11}
        ' SaveEntities returns the new bank's id, which is used as cmb_bank's value.
        Dim bank As Integer = ce.SaveEntities()
        Dim f = MoneyForm("Upi " & Now.Ticks, "301")
        f.rbupi.Checked = True
        ' With the value "0" in the bank list, Save is refused and the last message asks for a
        ' phone number.
        f.cmb_bank.SelectedValue = "0"
        f.btnsub.PerformClick()
        Assert.Contains("Enter Phone Number", TestSession.Shown.Last)
        f.cmb_bank.SelectedValue = bank.ToString
        f.tbcard.Text = "9447000003"
        f.btnsub.PerformClick()
        Dim tid = LastDonationTid()
        ' Debit row: 301 on 102001 with the bank's id as sub_code. Credit row: 301 on 512002 with
        ' sub_code 0.
        Assert.Equal("301.00|102001|" & bank & "|1,301.00|512002|0|0", String.Join(",", oDb.selectdata("select amount,a_code,sub_code,debit from t_details where t_id=" & tid & " order by debit desc").AsEnumerable.Select(Function(r) r(0) & "|" & r(1) & "|" & r(2) & "|" & r(3))))
        ' pay_mode 6, with the phone number from tbcard stored as pay_ref.
        Assert.Equal("6|9447000003", String.Join("|", oDb.selectdata("select pay_mode,pay_ref from receipt_no where t_id=" & tid)(0).ItemArray))
        f.tbrpt.Text = Rpt(tid)
        f.Button1.PerformClick()
        ' Reloading by receipt number restores UPI, the bank and the phone number.
        Assert.True(f.rbupi.Checked)
        Assert.Equal(bank.ToString, f.cmb_bank.SelectedValue)
        Assert.Equal("9447000003", f.tbcard.Text)
    End Sub

    Private Shared Function AssetForm() As DonationAssets
        ' Shows the default DonationAssets and clicks its Button4 before each test uses it.
        Dim f = Brivaria.My.MyProject.Forms.DonationAssets
        f.Show()
        f.Button4.PerformClick()
        Return f
    End Function

    ''' <summary>One ADD: a silver lamp of the seeded type 113002 (Ornaments), named in the assets master.</summary>
    Private Shared Sub AddLamp(f As DonationAssets, qty As String)
        Dim lamp As String = "Lamp " & Now.Ticks
        ' Creates a new item name under asset type 113002 with unit Nos. Choosing account 113 and
        ' that type then fills txt_unit.
        Assert.True(New class_accounts().SaveAssetCodes(113002, lamp, "Nos"))
        f.cmb_don_ac_name.SelectedValue = 113
        f.cmb_assetType.SelectedValue = 113002
        Assert.Equal("Nos", f.txt_unit.Text)
        f.cmb_don_items.Text = lamp
        f.txt_item.Text = "Nilavilakku"
        f.txt_qty.Text = qty
        ' Button1 adds the lamp with the given quantity to grid_don_asset. A quantity like "two"
        ' is refused instead.
        f.Button1.PerformClick()
    End Sub

    <Fact>
    Public Sub PrintsTheAssetDonationReceiptFromItsPreviewFiveTimes()
        Dim f = AssetForm()
        AddLamp(f, "2")
        f.cmb_don_name.Text = "Asset donor " & Now.Ticks
        f.txt_don_address.Text = "Temple road"
        f.txt_don_mob.Text = "9447000003"
        Dim started = Now
        Dim printed = 0
        ' Counts only the pages drawn while PrintDocument1 uses printClass.PagePrintController, so
        ' pages drawn for the preview itself are not counted.
        Dim count As PrintPageEventHandler = Sub() If TypeOf f.PrintDocument1.PrintController Is printClass.PagePrintController Then printed += 1
        ' When the preview dialog's Load fires, the first button of its ToolBar is clicked five
        ' times through OnButtonClick. Each click prints the document once more.
        Dim bar = f.PrintPreviewDialog1.Controls.OfType(Of ToolBar).First
        Dim press As EventHandler = Sub()
                                        For i = 1 To 5
                                            bar.GetType.GetMethod("OnButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(0))})
                                        Next
                                    End Sub
        ' Both handlers are removed in Finally, so later uses of the form neither count pages nor
        ' click the toolbar.
        AddHandler f.PrintDocument1.PrintPage, count
        AddHandler f.PrintPreviewDialog1.Load, press
        Try
            f.btn_save.PerformClick()
        Finally
            RemoveHandler f.PrintPreviewDialog1.Load, press
            RemoveHandler f.PrintDocument1.PrintPage, count
            ' The next test starts from a new screen, without this donor's address.
            Brivaria.My.MyProject.Forms.DonationAssets = Nothing
        End Try
        Assert.Equal(5, printed)
        ' The output folder comes from the BRIVARIA_PDF environment variable, with a fixed folder
        ' used when that is not set.
        Dim pdf = If(Environment.GetEnvironmentVariable("BRIVARIA_PDF"), "/tmp/brivaria-pdf")
        ' Each print reaches the PDF printer as a file of its own.
        Dim landed = Function() IO.Directory.GetFiles(pdf, "*.pdf", IO.SearchOption.AllDirectories).Count(Function(p) IO.File.GetLastWriteTime(p) >= started.AddSeconds(-1) AndAlso New IO.FileInfo(p).Length > 1000)
        Dim waited = Stopwatch.StartNew
        ' Checks every 500 ms, for up to 60 seconds, until five files are there.
        While landed() < 5 AndAlso waited.Elapsed.TotalSeconds < 60
            Threading.Thread.Sleep(500)
        End While
        Assert.True(landed() >= 5)
    End Sub

    <Fact>
    Public Sub DonatesAFixedAssetWithItsReceipt()
        Dim f = AssetForm()
        f.btn_save.PerformClick()
        ' Saving an empty list is refused. A quantity that is not a number is refused without
        ' adding a row.
        Assert.Equal("Nothing to save", TestSession.Shown.Last)
        AddLamp(f, "two")
        Assert.Contains("Enter valid quantity", TestSession.Shown.Last)
        Assert.Equal(0, f.grid_don_asset.Rows.Count)
        AddLamp(f, "2")
        AddLamp(f, "1")
        Assert.Equal(2, f.grid_don_asset.Rows.Count)

        ' A new donor needs an address and a mobile number, and is then kept as a devotee
        Dim donor As String = "Asset donor " & Now.Ticks
        f.cmb_don_name.Text = donor
        f.btn_save.PerformClick()
        ' A new donor with no address is refused. The address and mobile are given before the next
        ' save.
        Assert.Contains("Please enter address", TestSession.Shown.Last)
        f.txt_don_address.Text = "Temple road"
        f.txt_don_mob.Text = "9447000002"
        ' The highest C1-D number before saving; the new receipt must be that plus 1.
        Dim last = CInt(oDb.selectdata("select coalesce(max(rpt_no),0) from receipt_no where r_type='C1-D'")(0)(0))
        f.btn_save.PerformClick()
        Dim tid = LastDonationTid()
        Dim d = oDb.selectdata("select dn.ent_id,mode,t_type,r_type,rpt_no from donations dn join t_master t on t.t_id=dn.t_id join receipt_no r on r.t_id=t.t_id where dn.t_id=" & tid)(0)
        ' Expects mode "A", t_type 7, series C1-D and the next number. The donor must be saved as
        ' an entity with ent_type 6.
        Assert.Equal("A|7|C1-D|" & (last + 1), d(1) & "|" & d(2) & "|" & d(3) & "|" & d(4))
        Assert.Equal(donor, oDb.selectdata("select ent_name from entities where ent_id=" & d(0))(0)(0))
        Assert.Equal(6, CInt(oDb.selectdata("select ent_type from entity_ent_type where ent_id=" & d(0))(0)(0)))
        ' Ordered by quantity descending, so the row for 2 comes before the row for 1. Both rows
        ' are under 113002, and the grid is empty again after saving.
        Assert.Equal("113002|Nilavilakku|2.000,113002|Nilavilakku|1.000", String.Join(",", oDb.selectdata("select acc_code,item,qty from asset_register where t_id=" & tid & " order by qty desc").AsEnumerable.Select(Function(r) r(0) & "|" & r(1) & "|" & r(2))))
        Assert.Equal(0, f.grid_don_asset.Rows.Count)

        ' SHOW lists it; a click loads it, SAVE refuses it, Print prints it and DELETE cancels it
        f.dt_from.Value = Today : f.dt_to.Value = Today
        f.tabdonview.SelectedTab = f.tab_view
        ' Button2 lists the day's asset donations. OnCellClick runs on column 3 of this t_id's
        ' row, with CurrentCell set to the same row.
        f.Button2.PerformClick()
        Dim row = f.gridassetdon.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("tid").Value = tid)
        f.gridassetdon.CurrentCell = row.Cells("devotee")
        f.gridassetdon.GetType.GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.gridassetdon, {New DataGridViewCellEventArgs(3, row.Index)})
        Assert.Equal(tid.ToString, f.txt_tid.Text)
        Assert.Equal(2, f.grid_don_asset.Rows.Count)
        ' A loaded donation cannot be saved again.
        f.btn_save.PerformClick()
        Assert.Equal("Please click CLEAR button and proceed", TestSession.Shown.Last)
        Dim keep = temple_id
        Dim pc As New PreviewPrintController, was = f.PrintDocument1.PrintController
        f.PrintDocument1.PrintController = pc
        Try
            ' The print runs with temple_id 20. The Finally block restores the temple and the
            ' controller even if printing throws.
            temple_id = 20
            f.Button5.PerformClick()
        Finally
            temple_id = keep
            f.PrintDocument1.PrintController = was
        End Try
        Dim page As Bitmap = pc.GetPreviewPageInfo()(0).Image
        Assert.True(Ink(page, New Rectangle(0, 0, page.Width, page.Height)) > 1500)
        ' After printing, txt_tid is empty, so the donation is listed and loaded again before
        ' Button3 takes its status to 91.
        Assert.Equal("", f.txt_tid.Text)
        f.tabdonview.SelectedTab = f.tab_view
        f.Button2.PerformClick()
        f.gridassetdon.CurrentCell = f.gridassetdon.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("tid").Value = tid).Cells("devotee")
        f.gridassetdon.GetType.GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.gridassetdon, {New DataGridViewCellEventArgs(3, f.gridassetdon.CurrentCell.RowIndex)})
        f.Button3.PerformClick()
        Assert.Equal(91, Status(tid))
    End Sub
End Class
