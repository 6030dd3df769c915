Imports System.Drawing.Printing

''' <summary>Other income receipts (series -C): a payer typed or picked from the payee list.</summary>
<Collection("Brivaria")>
Public Class OtherIncomeTests
    Public Sub New()
        TestSession.Begin()
        Assert.True(New Login().LogIn("admin", "admin"))
    End Sub

    Private Shared Function NewEntity(type_id As Integer) As Integer
        ' The ticks make the name unique. dm_status 11 is set explicitly on this entity.
        Dim ce As New class_entity With {.ent_name = "Entity " & Now.Ticks, .mob = "9400000001", .address = "Temple road", .district_id = 308, .post = "", .pin = "", .email = "", .entity_type_id = type_id, .dm_date = Now, .dm_type = 10001, .dm_status = 11}
        Return ce.SaveEntities()
    End Function

    Private Shared Function LastIncomeTid() As Long
        ' The newest other-income t_id. Tests call this right after a save to get that save's
        ' transaction.
        Return oDb.selectdata("select max(t_id) from other_income_details")(0)(0)
    End Function

    Private Shared Function IncomeForm(amount As String) As Other_income
        Dim f = Brivaria.My.MyProject.Forms.Other_income
        f.Show()
        ' Clearing first drops anything left from an earlier test on the same form. Head 524 and
        ' account 524002 are then chosen, and the description is made unique.
        f.btnclear.PerformClick()
        f.cbmainac.SelectedValue = "524"
        f.cbincome.SelectedValue = "524002"
        f.tbamt.Text = amount
        f.tbdescri.Text = "Subscription " & Now.Ticks
        Return f
    End Function

    Private Shared Sub ClickRow(f As Other_income, tid As Long)
        f.btnShow.PerformClick()
        ' btnShow refreshes the list so a receipt saved just before is present; First throws if
        ' the t_id is missing.
        Dim row = f.gridOtherIncome.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("tid").Value = tid)
        f.gridOtherIncome.CurrentCell = row.Cells("ent_name")
        ' OnCellClick is protected, so it is called by reflection with column 2 and the row's
        ' index. This raises CellClick as a real click would.
        f.gridOtherIncome.GetType.GetMethod("OnCellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.gridOtherIncome, {New DataGridViewCellEventArgs(2, row.Index)})
    End Sub

    <Fact>
    Public Sub SavesOtherIncomeAndPrintsItsReceipt()
        Dim f = IncomeForm("")
        f.btnsave.PerformClick()
        Assert.Contains("Amount Column Should be Numeric", TestSession.Shown.Last)
        Dim payer As String = "Payer " & Now.Ticks
        f.tbname.Text = payer
        f.tbamt.Text = "1000"
        ' The last number in the C1-C series before saving; COALESCE gives 0 when there is none,
        ' so the first receipt would be 1.
        Dim last = CInt(oDb.selectdata("select coalesce(max(rpt_no),0) from receipt_no where r_type='C1-C'")(0)(0))
        Dim n = TestSession.Shown.Count
        f.btnsave.PerformClick()
        Dim tid = LastIncomeTid()
        Assert.Equal(payer, oDb.selectdata("select payee from other_income_details where t_id=" & tid)(0)(0))
        ' Debit line first: 1000 to 101001 with sub_code 0, then the credit to 524002. Each line
        ' is joined as amount|a_code|sub_code|debit, lines separated by commas.
        Assert.Equal("1000.00|101001|0|1,1000.00|524002|0|0", String.Join(",", oDb.selectdata("select amount,a_code,sub_code,debit from t_details where t_id=" & tid & " order by debit desc").AsEnumerable.Select(Function(r) r(0) & "|" & r(1) & "|" & r(2) & "|" & r(3))))
        Dim r0 = oDb.selectdata("select r_type,rpt_no,pay_mode,t_type from receipt_no r join t_master t on t.t_id=r.t_id where r.t_id=" & tid)(0)
        ' The receipt takes the next number in C1-C, with pay_mode 1 and t_type 4.
        Assert.Equal("C1-C|" & (last + 1) & "|1|4", r0(0) & "|" & r0(1) & "|" & r0(2) & "|" & r0(3))
        ' the print question, then the seeded temple's preview
        Assert.Equal(n + 2, TestSession.Shown.Count)

        ' DUPLICATE of a loaded receipt prints it again: a temple printing straight gets a filled page
        ClickRow(f, tid)
        ' temple_id and the print controller are restored in Finally, so a failing print cannot
        ' leak the changed temple into later tests.
        Dim keep = temple_id
        ' PreviewPrintController renders the pages to images instead of a printer, so the page can
        ' be inspected.
        Dim pc As New PreviewPrintController, was = f.PrintDocument1.PrintController
        f.PrintDocument1.PrintController = pc
        Try
            temple_id = 20
            f.btnprnt.PerformClick()
        Finally
            temple_id = keep
            f.PrintDocument1.PrintController = was
        End Try
        Dim page As Bitmap = pc.GetPreviewPageInfo()(0).Image
        Assert.Equal(New Size(800, 400), page.Size)
        Dim ink As Integer = 0
        ' Samples every second pixel both ways: 400 × 200 = 80000 samples of the 800 × 400 page.
        ' Over 300 dark samples shows the page was filled.
        For x = 0 To page.Width - 1 Step 2
            For y = 0 To page.Height - 1 Step 2
                If page.GetPixel(x, y).GetBrightness < 0.5 Then ink += 1
            Next
        Next
        Assert.True(ink > 300)
    End Sub

    ''' <summary>A payer picked from the list and a bank receipt; the receipt is then edited and deleted.</summary>
    <Fact>
    Public Sub PickedPayerByBankEditedAndDeleted()
        Dim payee = NewEntity(3)
        Dim bank = NewEntity(2)
        Dim f = IncomeForm("500")
        f.btn_payee.PerformClick()
        f.cmb_payee.SelectedValue = payee.ToString
        f.rbbank.Checked = True
        f.btnsave.PerformClick()
        Assert.Contains("Please Select Bank", TestSession.Shown.Last)
        ' OnClick is protected; calling it raises the combo's Click event, as a user's click
        ' before choosing a bank would.
        f.cbbank.GetType.GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.cbbank, {EventArgs.Empty})
        f.cbbank.SelectedValue = bank.ToString
        f.tbtype.Text = "NEFT" & Now.Ticks
        f.btnsave.PerformClick()
        Dim tid = LastIncomeTid()
        ' A bank receipt debits 102001 with the bank as sub_code, and credits 524002 with the
        ' picked payee as sub_code.
        Assert.Equal("500.00|102001|" & bank & "|1,500.00|524002|" & payee & "|0", String.Join(",", oDb.selectdata("select amount,a_code,sub_code,debit from t_details where t_id=" & tid & " order by debit desc").AsEnumerable.Select(Function(r) r(0) & "|" & r(1) & "|" & r(2) & "|" & r(3))))
        f.btn_payee.PerformClick()

        ' A click loads it for EDIT with the payee and bank it was saved with
        ClickRow(f, tid)
        Assert.Equal("EDIT", f.btnsave.Text)
        Assert.True(f.rbbank.Checked)
        Assert.Equal(payee.ToString, f.cmb_payee.SelectedValue)
        Assert.Equal(bank.ToString, f.cbbank.SelectedValue)
        f.tbamt.Text = "550"
        f.btnsave.PerformClick()
        Dim newtid = LastIncomeTid()
        ' The edit writes a new transaction with the same receipt number and the new amount, and
        ' leaves the old one at t_status 21.
        Assert.Equal(21, CInt(oDb.selectdata("select t_status from t_master where t_id=" & tid)(0)(0)))
        Assert.Equal(oDb.selectdata("select rpt_no from receipt_no where t_id=" & tid)(0)(0), oDb.selectdata("select rpt_no from receipt_no where t_id=" & newtid)(0)(0))
        Assert.Equal(550D, CDec(oDb.selectdata("select amount from t_details where debit=0 and t_id=" & newtid)(0)(0)))

        ' DELETE goes through the delete form; the list drops the receipt
        ClickRow(f, newtid)
        ' Delete asks for a reason on the delete form. Confirming sets t_status 91, and the row
        ' drops out of the list.
        f.btndelete.PerformClick()
        Dim d = Brivaria.My.MyProject.Forms.delete
        d.txt_reason.Text = "Wrong head"
        d.Button1.PerformClick()
        Assert.Equal(91, CInt(oDb.selectdata("select t_status from t_master where t_id=" & newtid)(0)(0)))
        Assert.False(f.gridOtherIncome.Rows.Cast(Of DataGridViewRow).Any(Function(r) r.Cells("tid").Value = newtid))
    End Sub
End Class
