Imports Brivaria
Imports Xunit

''' <summary>
''' Stock of materials: the opening stock, purchases, the day's issue and the stock register.
''' </summary>
<Collection("Brivaria")>
Public Class StockTests
    Public Sub New()
        TestSession.Begin()
        ' Each test starts a new session logged in as admin, with the seeded temple_id 2.
        Assert.True(New Login().LogIn("admin", "admin"))
    End Sub

    ''' <summary>Makes a material through the Stock items screen, as the admin does; returns its item_id.</summary>
    Private Shared Function NewMaterial(ByVal name As String) As Integer
        ' Fills the default Stock_items instance with a material, unit value "2", minimum 1,
        ' maximum 100 and reorder 5. The id is read back by the unique name.
        Dim f = Brivaria.My.MyProject.Forms.Stock_items
        f.Show()
        f.rad_mat.Checked = True
        f.txt_item.Text = name
        f.cmb_unit.SelectedValue = "2"
        f.txt_mini.Text = "1"
        f.txt_max.Text = "100"
        f.txt_reo.Text = "5"
        f.btn_add.PerformClick()
        f.Dispose()
        Return oDb.selectdata("select item_id from offering_materials where item_name='" & name & "'")(0)(0)
    End Function

    Private Shared Function RowOf(ByVal grid As DataGridView, ByVal col As String, ByVal id As Integer) As DataGridViewRow
        ' First throws when no row matches, which fails the test if the screen did not list the
        ' item. CInt of an empty cell gives 0, so blank rows never throw.
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(col).Value) = id)
    End Function

    Private Shared Function Qty(ByVal item_id As Integer, ByVal t_type As Integer) As Decimal
        ' Only transactions whose t_master status is 11 count, and coalesce turns no rows into 0.
        ' Once an edit moves the old purchase to status 21, rice reads 12 rather than 10 + 12 =
        ' 22.
        Return oDb.selectdata("select coalesce(sum(qty),0) from stock_trans st inner join t_master t on t.t_id=st.t_id where t_status=11 and item_id=" & item_id & " and st.t_type=" & t_type)(0)(0)
    End Function

    <Fact>
    Public Sub OpeningStockSavesAndASecondSaveReplacesIt()
        Dim rice = NewMaterial("Rice" & Now.Ticks), oil = NewMaterial("Oil" & Now.Ticks)
        Dim f = Brivaria.My.MyProject.Forms.Opening_stock
        f.Show()
        ' The opening stock screen already lists every material; only the quantities are typed in.
        RowOf(f.grid_cl_stock, "mat_id", rice).Cells("qty").Value = 40
        RowOf(f.grid_cl_stock, "mat_id", oil).Cells("qty").Value = 12.5
        f.btn_save.PerformClick()
        Assert.Equal("Saved....", TestSession.Shown.Last)
        Assert.Equal(40D, Qty(rice, 1000))
        Assert.Equal(12.5D, Qty(oil, 1000))
        Dim t_id = oDb.selectdata("select t_id, t_date from t_master where t_id=" & f.txt_t_id.Text)
        ' The opening stock transaction is dated on the account start date.
        Assert.Equal(GetAccountStartDate(), t_id(0)("t_date"))
        RowOf(f.grid_cl_stock, "mat_id", rice).Cells("qty").Value = 45
        f.btn_save.PerformClick()
        ' The second save keeps the same t_id and rice reads 45, not 40 + 45 = 85, so it replaces
        ' the first save rather than adding to it.
        Assert.Equal(t_id(0)("t_id").ToString, f.txt_t_id.Text)
        Assert.Equal(45D, Qty(rice, 1000))
        f.Dispose()
    End Sub
End Class

Partial Public Class StockTests
    Private Shared Sub Click(ByVal f As Form, ByVal handler As String, ByVal grid As DataGridView, ByVal row As DataGridViewRow, ByVal col As String)
        ' The grid handlers are private, so this moves the current cell as a real click would. It
        ' then finds the handler by name through reflection and invokes it with the grid as
        ' sender. A wrong name leaves GetMethod returning Nothing and the call fails.
        grid.CurrentCell = row.Cells(col)
        f.GetType.GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {grid, New DataGridViewCellEventArgs(row.Cells(col).ColumnIndex, row.Index)})
    End Sub

    Private Shared Sub AddLine(ByVal f As Purchase, ByVal item_id As Integer, ByVal q As String, ByVal amt As String)
        ' SelectedValue is set as a string; Button2 adds the line, and the total gathers the
        ' lines: 500 + 300 = 800.
        f.cmbItem.SelectedValue = item_id.ToString
        f.txtQty.Text = q
        f.txtAmt.Text = amt
        f.Button2.PerformClick()
    End Sub

    <Fact>
    Public Sub PurchaseSavesShowsEditsAndDeletes()
        Dim rice = NewMaterial("Rice" & Now.Ticks), oil = NewMaterial("Oil" & Now.Ticks)
        Dim inv As String = "INV" & Now.Ticks
        Dim f = Brivaria.My.MyProject.Forms.Purchase
        f.Show()
        AddLine(f, rice, "10", "500")
        AddLine(f, oil, "2", "300")
        Assert.Equal("800", f.txtTotal.Text)
        f.txtsupplier.Text = "Sree Stores"
        f.txtInvoice.Text = inv
        f.Button1.PerformClick()
        Assert.Equal("Success", TestSession.Shown.Last)
        Dim t_id As Long = oDb.selectdata("select t_id from purchase_master where invoice_no='" & inv & "'")(0)(0)
        ' Ordered by debit descending, so the two detail rows come in a fixed order; both carry
        ' the full 800.
        Dim det = oDb.selectdata("select a_code, debit, amount from t_details where t_id=" & t_id & " order by debit desc")
        Assert.Equal({"620001", "101001"}, {det(0)("a_code"), det(1)("a_code")})
        Assert.Equal({800D, 800D}, {CDec(det(0)("amount")), CDec(det(1)("amount"))})
        Assert.Equal(10D, Qty(rice, 20))
        Assert.Equal("Sree Stores", oDb.selectdata("select payee_name from voucher_details where t_id=" & t_id)(0)(0))
        ' After a save the screen has no lines, so even a new invoice is refused with "Nothing To
        ' save".
        f.txtsupplier.Text = "Sree Stores"
        f.txtInvoice.Text = "X" & inv
        f.Button1.PerformClick()
        Assert.Contains("Nothing To save", TestSession.Shown.Last)

        ' Button3 lists saved purchases. Clicking the invoice cell loads one back with its
        ' invoice, supplier and both lines.
        f.Button3.PerformClick()
        Click(f, "grid_mat_trans_CellContentClick", f.grid_mat_trans, RowOf(f.grid_mat_trans, "t_id", t_id), "invoice")
        Assert.Equal(inv, f.txtInvoice.Text)
        Assert.Equal("Sree Stores", f.txtsupplier.Text)
        Assert.Equal(2, f.grid_mat.Rows.Count)
        RowOf(f.grid_mat, "item_id", rice).Cells("qty").Value = 12
        ' Editing does not update in place. The old transaction's status becomes 21, and
        ' trans_edit_ref links it to a new t_id that keeps the invoice.
        f.Button4.PerformClick()
        Assert.Equal("Success", TestSession.Shown.Last)
        Assert.Equal(21, oDb.selectdata("select t_status from t_master where t_id=" & t_id)(0)(0))
        Dim new_id As Long = oDb.selectdata("select new_tid from trans_edit_ref where old_tid=" & t_id)(0)(0)
        Assert.Equal(12D, Qty(rice, 20))
        Assert.Equal(inv, oDb.selectdata("select invoice_no from purchase_master where t_id=" & new_id)(0)(0))

        f.Button3.PerformClick()
        Click(f, "grid_mat_trans_CellContentClick", f.grid_mat_trans, RowOf(f.grid_mat_trans, "t_id", new_id), "invoice")
        ' Button6 deletes the loaded transaction. Its status becomes 91, which drops rice out of
        ' Qty to 0.
        f.Button6.PerformClick()
        Assert.Equal("Deleted ", TestSession.Shown.Last)
        Assert.Equal(91, oDb.selectdata("select t_status from t_master where t_id=" & new_id)(0)(0))
        Assert.Equal(0D, Qty(rice, 20))
        f.Dispose()
    End Sub
End Class

Partial Public Class StockTests
    ''' <summary>
    ''' Opening stock 40.5, a purchase of 10 on 1 May, and an issue of 3 today (re-saved as 4, which
    ''' replaces it); the register and its print's opening show them from the year's first day and from 1 June.
    ''' </summary>
    <Fact>
    Public Sub IssueAndRegisterFollowTheStock()
        Dim rice = NewMaterial("Rice" & Now.Ticks)
        Dim os = Brivaria.My.MyProject.Forms.Opening_stock
        os.Show()
        RowOf(os.grid_cl_stock, "mat_id", rice).Cells("qty").Value = 40.5
        os.btn_save.PerformClick()
        os.Dispose()
        Dim p = Brivaria.My.MyProject.Forms.Purchase
        p.Show()
        AddLine(p, rice, "10", "500")
        ' The purchase is dated before the later register start used below, so it counts as a
        ' receipt from the year's first day and as opening stock from the later date.
        p.dtpurchase.Value = New Date(2026, 5, 1)
        p.txtsupplier.Text = "Sree Stores"
        p.txtInvoice.Text = "INV" & Now.Ticks
        p.Button1.PerformClick()
        p.Dispose()

        Dim f = Brivaria.My.MyProject.Forms.Stock_issue
        f.Show()
        f.Button1.PerformClick()
        ' The opening balance is 40.5 + 10 = 50.5. It stays 50.5 after today's issue is saved, so
        ' an issue does not count in its own day's opening.
        Assert.Equal(50.5D, CDec(RowOf(f.stock_grid, "mat_id", rice).Cells("ob").Value))
        RowOf(f.stock_grid, "mat_id", rice).Cells("issue").Value = 3
        f.btn_save.PerformClick()
        Assert.Equal("Success....", TestSession.Shown.Last)
        Dim t_id As Long = f.txt_tid.Text
        Assert.Equal(Today, oDb.selectdata("select issue_date from stock_issue_control where t_id=" & t_id)(0)(0))
        RowOf(f.stock_grid, "mat_id", rice).Cells("issue").Value = 4
        ' Re-saving keeps txt_tid. Issue type 9 then totals 4, not 3 + 4 = 7.
        f.btn_save.PerformClick()
        Assert.Equal(t_id.ToString, f.txt_tid.Text)
        Assert.Equal(4D, Qty(rice, 9))
        Assert.Equal(50.5D, CDec(RowOf(f.stock_grid, "mat_id", rice).Cells("ob").Value))
        f.Dispose()

        Dim r = Brivaria.My.MyProject.Forms.Stock_reg
        r.Show()
        r.dt1.Value = GetAccountStartDate()
        r.dt2.Value = Today
        r.Button1.PerformClick()
        Dim row = RowOf(r.mat_grid, "mat_id", rice)
        ' Balance = opening + receipt − issue: 40.5 + 10 − 4 = 46.5.
        Assert.Equal({40.5D, 10D, 4D, 46.5D}, {"ob", "receipt", "issue", "balance"}.Select(Function(c) CDec(row.Cells(c).Value)).ToArray)
        r.dt1.Value = New Date(2026, 6, 1)
        r.Button1.PerformClick()
        row = RowOf(r.mat_grid, "mat_id", rice)
        ' From the later date the purchase has moved into the opening, 50.5 + 0 − 4 = 46.5, so the
        ' balance does not change.
        Assert.Equal({50.5D, 0D, 4D, 46.5D}, {"ob", "receipt", "issue", "balance"}.Select(Function(c) CDec(row.Cells(c).Value)).ToArray)
        ' GetOpeingStock gives the same openings directly for both start dates.
        Assert.Equal(50.5, New class_trans().GetOpeingStock(r.dt1.Value, rice))
        Assert.Equal(40.5, New class_trans().GetOpeingStock(GetAccountStartDate(), rice))
        Dim shown = TestSession.Shown.Count
        ' Clicking the row's "shows" cell must raise exactly one message.
        Click(r, "mat_grid_CellClick", r.mat_grid, row, "shows")
        Assert.Equal(shown + 1, TestSession.Shown.Count)
        r.Dispose()
    End Sub
End Class

Partial Public Class StockTests
    ''' <summary>
    ''' A purchase without an invoice number is refused; temple 12 numbers its vouchers by the
    ''' calendar year (the seeded temple 2 by the financial year, as the purchase test shows).
    ''' </summary>
    <Fact>
    Public Sub PurchaseNeedsAnInvoiceAndTemple12VouchersByYear()
        Dim rice = NewMaterial("Rice" & Now.Ticks)
        Dim f = Brivaria.My.MyProject.Forms.Purchase
        f.Show()
        AddLine(f, rice, "5", "250")
        f.txtsupplier.Text = "Sree Stores"
        Dim before = oDb.selectdata("select count(*) from purchase_master")(0)(0)
        f.Button1.PerformClick()
        ' Without an invoice the save only shows the prompt; the purchase_master count proves
        ' nothing was written.
        Assert.Equal("Enter invoice number", TestSession.Shown.Last)
        Assert.Equal(before, oDb.selectdata("select count(*) from purchase_master")(0)(0))
        Dim inv As String = "INV" & Now.Ticks
        f.txtInvoice.Text = inv
        ' temple_id is a shared global. Finally restores the seeded 2 even if the save throws, so
        ' later tests are unaffected.
        temple_id = 12
        Try
            f.Button1.PerformClick()
        Finally
            temple_id = 2
        End Try
        ' For temple 12 the voucher year is the current calendar year in four digits.
        Assert.Equal(Format(Today, "yyyy"), oDb.selectdata("select voucher_yr from voucher_details v inner join purchase_master p on p.t_id=v.t_id where invoice_no='" & inv & "'")(0)(0))
        f.Dispose()
    End Sub
End Class
