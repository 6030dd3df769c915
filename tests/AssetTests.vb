Imports Brivaria
Imports Xunit

''' <summary>
''' Fixed assets: purchases (t_type 22) into the asset register, and sales (t_type 24) with gain or loss.
''' </summary>
<Collection("Brivaria")>
Public Class AssetTests
    ''' <summary>
    ''' xUnit builds a new instance for every Fact, so each test starts its own session and logs in
    ''' as admin before any screen opens; the shared collection keeps these tests from running in
    ''' parallel over one database and one set of My.Forms screens.
    ''' </summary>
    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
    End Sub

    ''' <summary>A supplier (entity type 7), as the Entity screen saves one; returns its ent_id.</summary>
    Private Shared Function NewSupplier(ByVal name As String) As Integer
        ' Entity type 7 with fixed contact fields; the caller makes the name unique with
        ' Now.Ticks, and the returned ent_id is what the supplier or buyer combo is set to.
        Dim ce As New class_entity With {.ent_name = name, .mob = "9400000000", .address = "Market road", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = 7, .dm_date = Now, .dm_type = 10001, .dm_status = 11}
        Return ce.SaveEntities()
    End Function

    Private Shared Sub Click(ByVal f As Form, ByVal handler As String, ByVal grid As DataGridView, ByVal row As DataGridViewRow, ByVal col As String)
        ' Moving the current cell first leaves the grid as a real click would, matching the event
        ' arguments built below.
        grid.CurrentCell = row.Cells(col)
        ' The handler is private, so it is found by name with NonPublic and Instance; a misspelt
        ' name gives Nothing and Invoke then throws NullReferenceException, while an error inside
        ' the handler arrives wrapped in TargetInvocationException.
        f.GetType.GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {grid, New DataGridViewCellEventArgs(row.Cells(col).ColumnIndex, row.Index)})
    End Sub

    Private Shared Function RowOf(ByVal grid As DataGridView, ByVal col As String, ByVal id As Long) As DataGridViewRow
        ' First throws InvalidOperationException when no row holds the id, so a missing row fails
        ' here; CLng lets an Integer, Long or Decimal cell compare with the Long id.
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CLng(r.Cells(col).Value) = id)
    End Function

    Private Shared Sub AddLine(ByVal f As Asset_purchase, ByVal group As String, ByVal type As Integer, ByVal asset As String, ByVal item As String, ByVal q As String, ByVal amt As String)
        ' Group, then type within it, then asset by its text, in the order the screen is filled by
        ' hand; btn_add then takes the line from these fields.
        f.cmb_ac_name.SelectedValue = group
        f.cmb_sub_name.SelectedValue = type
        f.cmb_asset.SelectedItem = asset
        f.txt_item.Text = item
        f.txt_qty.Text = q
        f.txt_amt.Text = amt
        f.btn_add.PerformClick()
    End Sub

    Private Shared Function Details(ByVal t_id As Long) As String
        ' Debits sort before credits, then by account code, so a transaction always reads the same
        ' way, e.g. "111001 dr 5000 112001 dr 3000 101001 cr 8000".
        Dim dt = oDb.selectdata("select a_code, sub_code, debit, amount from t_details where t_id=" & t_id & " order by debit desc, a_code")
        ' The "0" format drops decimal places, which suits the whole amounts these tests compare.
        Return String.Join(" ", dt.Rows.Cast(Of DataRow).Select(Function(r) r("a_code") & If(r("debit") = 1, " dr ", " cr ") & CDec(r("amount")).ToString("0")))
    End Function

    <Fact>
    Public Sub AssetPurchaseSavesShowsEditsAndDeletes()
        ' Ticks taken once tag the supplier, asset names and invoice, so rows from earlier runs
        ' never match this test's queries.
        Dim tk = Now.Ticks, supplier = "Supplier" & tk
        Dim sup_id = NewSupplier(supplier)
        ' The asset codes must exist before AddLine picks them by name.
        Assert.True(New class_accounts().SaveAssetCodes(111001, "Chair" & tk, "Nos"))
        Assert.True(New class_accounts().SaveAssetCodes(112001, "Lamp" & tk, "Nos"))
        Dim f = Brivaria.My.MyProject.Forms.Asset_purchase
        f.Show()
        AddLine(f, "111", 111001, "Chair" & tk, "Plastic chair", "10", "5000")
        AddLine(f, "112", 112001, "Lamp" & tk, "Brass lamp", "2", "3000")
        ' 5000 + 3000; amounts are line totals, not unit prices, as the register below shows 10
        ' chairs valued 5000.
        Assert.Equal("8000", f.txt_tot.Text)
        f.cmb_supplier.SelectedValue = sup_id
        f.txt_invoice.Text = "A" & tk
        f.btn_save.PerformClick()
        Assert.Equal("Saved", TestSession.Shown.Last)
        ' The unique invoice number finds the transaction the screen created.
        Dim t_id As Long = oDb.selectdata("select t_id from purchase_master where invoice_no='A" & tk & "'")(0)(0)
        ' Each asset code is debited its line amount and cash 101001 credited the 8000 total, with
        ' the pay mode left as the screen opens.
        Assert.Equal("111001 dr 5000 112001 dr 3000 101001 cr 8000", Details(t_id))
        Dim reg = oDb.selectdata("select item, qty, value from asset_register where t_id=" & t_id & " order by item")
        Assert.Equal("Brass lamp 2 3000 Plastic chair 10 5000", String.Join(" ", reg.Rows.Cast(Of DataRow).Select(Function(r) r("item") & " " & CDec(r("qty")).ToString("0") & " " & CDec(r("value")).ToString("0"))))
        ' The voucher stores the supplier's name, not its id, as payee.
        Assert.Equal(supplier, oDb.selectdata("select payee_name from voucher_details where t_id=" & t_id)(0)(0))

        ' Button1 on the view tab fills grid_diaplay; clicking the row's invoice_no cell loads the
        ' purchase back.
        f.TabPurchase.SelectedTab = f.tab_view
        f.Button1.PerformClick()
        Click(f, "grid_diaplay_CellClick", f.grid_diaplay, RowOf(f.grid_diaplay, "t_id", t_id), "invoice_no")
        Assert.Equal(t_id.ToString, f.txt_tid.Text)
        Assert.Equal(2, f.grid_details.Rows.Count)
        Assert.Equal("8000", f.txt_tot.Text)
        ' Removing the lamp line and adding lamp 1 for 1500 leaves chair 10/5000 and lamp 1/1500,
        ' as the register check after the edit expects.
        Click(f, "grid_details_CellContentClick", f.grid_details, f.grid_details.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("asset_name").Value = "Brass lamp"), "line_remove")
        AddLine(f, "112", 112001, "Lamp" & tk, "Brass lamp", "1", "1500")
        ' Button2 saves the edit: the old transaction is kept with t_status 21, trans_edit_ref
        ' links it to the new one, and the register rows move to new_id.
        f.Button2.PerformClick()
        Assert.Equal("Saved", TestSession.Shown.Last)
        Assert.Equal(21, oDb.selectdata("select t_status from t_master where t_id=" & t_id)(0)(0))
        Dim new_id As Long = oDb.selectdata("select new_tid from trans_edit_ref where old_tid=" & t_id)(0)(0)
        reg = oDb.selectdata("select item, qty, value from asset_register where t_id=" & new_id & " order by item")
        Assert.Equal("Brass lamp 1 1500 Plastic chair 10 5000", String.Join(" ", reg.Rows.Cast(Of DataRow).Select(Function(r) r("item") & " " & CDec(r("qty")).ToString("0") & " " & CDec(r("value")).ToString("0"))))

        f.TabPurchase.SelectedTab = f.tab_view
        f.Button1.PerformClick()
        ' The list is refilled because the row to delete is now the new transaction, not t_id.
        Click(f, "grid_diaplay_CellClick", f.grid_diaplay, RowOf(f.grid_diaplay, "t_id", new_id), "invoice_no")
        ' Button3 deletes by marking the transaction with t_status 91 rather than removing it.
        f.Button3.PerformClick()
        Assert.Equal("Deleted", TestSession.Shown.Last)
        Assert.Equal(91, oDb.selectdata("select t_status from t_master where t_id=" & new_id)(0)(0))
        f.Dispose()
    End Sub

    ''' <summary>An online purchase pays from the chosen bank, is kept as online (5) and loads back so.</summary>
    <Fact>
    Public Sub OnlinePurchasePaysFromTheChosenBankAndLoadsBackAsOnline()
        Dim tk = Now.Ticks, supplier = "Supplier" & tk
        Dim sup_id = NewSupplier(supplier)
        ' Entity type 2 makes a bank for cmb_bank; its ent_id is the sub_code expected on the bank
        ' leg.
        Dim bank = New class_entity With {.ent_name = "Bank" & tk, .mob = "9400000001", .address = "Main road", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = 2, .dm_date = Now, .dm_type = 10001, .dm_status = 11}.SaveEntities()
        Assert.True(New class_accounts().SaveAssetCodes(111001, "Desk" & tk, "Nos"))
        Dim f = Brivaria.My.MyProject.Forms.Asset_purchase
        f.Show()
        AddLine(f, "111", 111001, "Desk" & tk, "Teak desk", "1", "4000")
        f.rd_online.Checked = True
        f.cmb_bank.SelectedValue = CStr(bank)
        f.txt_cheque.Text = "UTR" & tk
        f.cmb_supplier.SelectedValue = sup_id
        f.txt_invoice.Text = "B" & tk
        f.btn_save.PerformClick()
        Assert.Equal("Saved", TestSession.Shown.Last)
        Dim p = oDb.selectdata("select t_id, pay_mode from purchase_master where invoice_no='B" & tk & "'")(0)
        Assert.Equal(5, CInt(p("pay_mode")))
        ' The payment leg is on 102001 under the chosen bank's id, instead of the cash account
        ' 101001 used by the first purchase.
        Assert.Equal(CStr(bank), oDb.selectdata("select sub_code from t_details where a_code='102001' and t_id=" & p("t_id"))(0)(0))
        f.TabPurchase.SelectedTab = f.tab_view
        f.Button1.PerformClick()
        ' Loading the saved purchase back must restore rd_online and the supplier's name.
        Click(f, "grid_diaplay_CellClick", f.grid_diaplay, RowOf(f.grid_diaplay, "t_id", p("t_id")), "invoice_no")
        Assert.True(f.rd_online.Checked)
        Assert.Equal(supplier, f.cmb_supplier.Text)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Four chairs bought for 1000 (250 each): two sold for 600 book a gain of 100, one sold for
    ''' 200 a loss of 50; the sale list removes a sale.
    ''' </summary>
    <Fact>
    Public Sub AssetSaleBooksGainOrLossAndIsRemoved()
        Dim tk = Now.Ticks, buyer = "Buyer" & tk
        Dim buyer_id = NewSupplier(buyer)
        Assert.True(New class_accounts().SaveAssetCodes(111001, "Chair" & tk, "Nos"))
        Dim p = Brivaria.My.MyProject.Forms.Asset_purchase
        p.Show()
        ' Four chairs for a line total of 1000 cost 250 each; the sale postings below are worked
        ' from that cost.
        AddLine(p, "111", 111001, "Chair" & tk, "Teak chair" & tk, "4", "1000")
        p.cmb_supplier.SelectedValue = buyer_id
        p.txt_invoice.Text = "A" & tk
        p.btn_save.PerformClick()
        ' Disposing the purchase screen keeps its default instance from lingering into later
        ' tests.
        p.Dispose()
        Dim bought As Long = oDb.selectdata("select t_id from purchase_master where invoice_no='A" & tk & "'")(0)(0)

        Dim f = Brivaria.My.MyProject.Forms.asset_sales
        f.Show()
        ' sell fills the sale screen for one sale from the lot bought above and returns the sale's
        ' t_id; it runs twice on the same open screen, so each call chooses group, asset and lot
        ' again.
        Dim sell = Function(q As String, v As String) As Long
                       f.cmb_group.SelectedValue = 111L
                       f.cmb_asset.SelectedValue = 111001L
                       ' The lot is picked by aquired_id, which is the purchase's t_id.
                       Click(f, "grid_asset_CellClick", f.grid_asset, RowOf(f.grid_asset, "aquired_id", bought), "asset_name")
                       f.txt_s_qty.Text = q
                       f.txt_s_value.Text = v
                       f.cmb_buyer.SelectedValue = CLng(buyer_id)
                       f.rad_cash.Checked = True
                       f.txt_descri.Text = "Sale " & tk
                       f.Button1.PerformClick()
                       Assert.Equal("success", TestSession.Shown.Last)
                       ' Both sales share one description, so max(t_id) picks the one just saved,
                       ' relying on later transactions getting larger ids.
                       Return oDb.selectdata("select max(t_id) from t_master where t_type=24 and description='Sale " & tk & "'")(0)(0)
                   End Function
        Dim gain = sell("2", "600")
        ' 2 chairs cost 2 × 250 = 500 and sell for 600: cash is debited 600, the asset 111001
        ' credited its 500 cost and 525001 credited the 100 gain.
        Assert.Equal("101001 dr 600 111001 cr 500 525001 cr 100", Details(gain))
        ' A sale adds its own register row with a negative quantity, -2 here, under the sale's
        ' t_id.
        Assert.Equal(-2D, CDec(oDb.selectdata("select qty from asset_register where t_id=" & gain)(0)(0)))
        Assert.Equal(buyer, oDb.selectdata("select payee from other_income_details where t_id=" & gain)(0)(0))
        Assert.Equal("C1-C", oDb.selectdata("select r_type from receipt_no where t_id=" & gain)(0)(0))
        Dim loss = sell("1", "200")
        ' 1 chair costs 250 and sells for 200: cash is debited 200, 625001 debited the 50 loss and
        ' the asset credited 250.
        Assert.Equal("101001 dr 200 625001 dr 50 111001 cr 250", Details(loss))
        ' 4 bought − 2 − 1 sold leaves 1 in the lot.
        Assert.Equal(1D, CDec(New class_trans().GetAssetItemsForSale(" and aquired_id=" & bought)(0)("qty")))

        ' Clicking del on the loss sale's row in grid_show deletes it: status 91, and the chair
        ' returns, 1 + 1 = 2 in the lot.
        Click(f, "grid_show_CellClick", f.grid_show, RowOf(f.grid_show, "t_id", loss), "del")
        Assert.Equal("Deleted", TestSession.Shown.Last)
        Assert.Equal(91, oDb.selectdata("select t_status from t_master where t_id=" & loss)(0)(0))
        Assert.Equal(2D, CDec(New class_trans().GetAssetItemsForSale(" and aquired_id=" & bought)(0)("qty")))
        f.Dispose()
    End Sub
End Class

Partial Public Class AssetTests
    ''' <summary>A credit purchase needs a supplier, and a sale of more than the lot holds is refused.</summary>
    <Fact>
    Public Sub CreditPurchaseNeedsASupplierAndASaleNoMoreThanTheStock()
        Dim tk = Now.Ticks
        Dim sup_id = NewSupplier("Supplier" & tk)
        Assert.True(New class_accounts().SaveAssetCodes(113001, "Crown" & tk, "Nos"))
        Dim p = Brivaria.My.MyProject.Forms.Asset_purchase
        p.Show()
        AddLine(p, "113", 113001, "Crown" & tk, "Gold crown" & tk, "1", "50000")
        ' A credit purchase with no supplier chosen must be refused with "Select supplier" and
        ' write no purchase_master row.
        p.rd_credit.Checked = True
        p.txt_invoice.Text = "A" & tk
        p.btn_save.PerformClick()
        Assert.Equal("Select supplier", TestSession.Shown.Last)
        Assert.Equal(0, oDb.selectdata("select count(*) from purchase_master where invoice_no='A" & tk & "'")(0)(0))
        p.cmb_supplier.SelectedValue = sup_id
        ' With a supplier set the same screen saves, and the credit side goes to 201001 instead of
        ' cash.
        p.btn_save.PerformClick()
        Dim bought As Long = oDb.selectdata("select t_id from purchase_master where invoice_no='A" & tk & "'")(0)(0)
        Assert.Equal("113001 dr 50000 201001 cr 50000", Details(bought))
        p.Dispose()

        Dim f = Brivaria.My.MyProject.Forms.asset_sales
        f.Show()
        f.cmb_group.SelectedValue = 113L
        f.cmb_asset.SelectedValue = 113001L
        Click(f, "grid_asset_CellClick", f.grid_asset, RowOf(f.grid_asset, "aquired_id", bought), "asset_name")
        ' The lot holds 1 crown, so selling 2 must show the stock message and save no transaction
        ' with this description.
        f.txt_s_qty.Text = "2"
        f.txt_s_value.Text = "90000"
        f.cmb_buyer.SelectedValue = CLng(sup_id)
        f.rad_cash.Checked = True
        f.txt_descri.Text = "Sale " & tk
        f.Button1.PerformClick()
        Assert.Contains("വില്പന അളവ് സ്റ്റോക്കിനെക്കാൾ കൂടുതൽ", TestSession.Shown.Last)
        Assert.Equal(0, oDb.selectdata("select count(*) from t_master where description='Sale " & tk & "'")(0)(0))
        f.Dispose()
    End Sub
End Class
