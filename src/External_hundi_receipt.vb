' Windows form that records the collection of allotted external hundika boxes as temporary
' receipts and prints them. Holders with uncollected boxes (rpt_t_id=0) fill a combo. Choosing a
' holder, typing a ten-digit mobile number, or entering year and number (Button4) looks up the
' allotment and fills the box combo and text fields. Button1_Click saves a receipt through
' class_trans and then either prints it at once or keeps its id in txt_t_id for Button3_Click to
' print later. The grid lists unbooked temporary receipts with per-row Print and Delete, and every
' print goes through PrintReceipt, which fills out before PrintPage reads it.
Imports System.Drawing.Printing
Public Class External_hundi_receipt
    ''' <summary>
    ''' Shared drawing helper: supplies the paper size and every line and text primitive used in
    ''' PrintDocument1_PrintPage.
    ''' </summary>
    Private prnt As New printClass
    Private prn As New PrintDocument
    ''' <summary>
    ''' Holds the single receipt row that PrintReceipt loads and PrintPage draws from out(0);
    ''' FillgridRpt declares its own local out and leaves this field alone.
    ''' </summary>
    Private out As DataTable
    Private psz As New PaperSize
    Private Sub cmb_hundi_receipt_Click(sender As Object, e As EventArgs) Handles cmb_hundi_receipt.Click

    End Sub

    ''' <summary>
    ''' Index 0 is the "Select....." placeholder keyed 0, so only a real holder loads that entity's
    ''' mobile number and its uncollected boxes.
    ''' </summary>
    Private Sub cmb_hundi_receipt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_hundi_receipt.SelectedIndexChanged

        Dim ent As New class_entity
        Dim hnd As New class_dm
        Dim gen As New class_general
        If cmb_hundi_receipt.SelectedIndex > 0 Then
            Dim rs1 As DataTable = ent.GetEntities(" and e.ent_id=" & cmb_hundi_receipt.SelectedValue)
            ' Setting the mobile text raises txt_rpt_mob_TextChanged, which runs a second lookup
            ' filtered by this holder once the text is ten characters long.
            If rs1(0).Item("mob") <> "" Then
                txt_rpt_mob.Text = rs1(0).Item("mob")
            End If
            Dim rs2 As DataTable = hnd.GetHundikaAlloted(" and eh.ent_id=" & cmb_hundi_receipt.SelectedValue & " and rpt_t_id=0")
            If rs2.Rows.Count = 0 Then
                MsgBox("Please refresh the page and try")
                Exit Sub
            End If
            ' The first box id is kept before rebinding, because FillhundiNum resets SelectedValue
            ' to 0 at the end.
            Dim temp = rs2(0).Item("hundi_id")
            FillhundiNum(rs2)
            ' Selecting the box raises cmb_rpt_hundiNo_SelectedValueChanged, which splits its code
            ' into cmb_yr and txt_num.
            cmb_rpt_hundiNo.SelectedValue = temp
        End If
    End Sub

    ''' <summary>
    ''' Binds hundi_id as value and hundi_code as display text; an empty table leaves the previous
    ''' binding in place, and a repeated hundi_id makes Dictionary.Add throw.
    ''' </summary>
    Private Sub FillhundiNum(ByVal rs2 As DataTable)
        If rs2.Rows.Count <> 0 Then
            Dim dict = New Dictionary(Of Integer, String)
            For c As Int32 = 0 To rs2.Rows.Count - 1
                dict.Add(rs2(c).Item("hundi_id"), (rs2(c).Item("hundi_code")))
            Next
            cmb_rpt_hundiNo.DataSource = New BindingSource(dict, Nothing)
            cmb_rpt_hundiNo.DisplayMember = "Value"
            cmb_rpt_hundiNo.ValueMember = "Key"
            cmb_rpt_hundiNo.SelectedValue = 0
        End If
    End Sub

    ''' <summary>
    ''' Order: replace the preview's print button, bind the document, set up typing in the box
    ''' combo, then load holders, the grid, the counters and the years.
    ''' </summary>
    Private Sub External_hundi_receipt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Controls(1) is the preview's ToolStrip under .NET; under Mono printClass swaps its ToolBar button.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
        Dim newToolStripButton As ToolStripButton = New ToolStripButton()
        ' The new button reuses the first image of the ToolStrip's own ImageList as its icon.
        newToolStripButton.Image = TryCast(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
        newToolStripButton.ToolTipText = "Print"
        newToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image
        AddHandler newToolStripButton.Click, AddressOf PrintPreview_PrintClick
        ' Item 0 is swapped for the new button so that printing from the preview goes through
        ' PrintPreview_PrintClick and its PrintDialog.
        CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
        CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, newToolStripButton)
        Else
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If

        PrintPreviewDialog1.Document = PrintDocument1
        PrintDocument1.OriginAtMargins = False

        ' DropDown style with SuggestAppend over ListItems lets the user type part of a hundi code
        ' and pick from the bound codes.
        cmb_rpt_hundiNo.DropDownStyle = ComboBoxStyle.DropDown
        cmb_rpt_hundiNo.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmb_rpt_hundiNo.AutoCompleteSource = AutoCompleteSource.ListItems
        fillcomboholder()
        FillgridRpt()
        updateHundiCount()
        Fillyear()
    End Sub
    ''' <summary>
    ''' Fills the year combo from the stored year ids; with none stored, it offers only the current
    ''' year as four digits.
    ''' </summary>
    Private Sub Fillyear()
        Dim hnd As New class_dm
        Dim rs2 As DataTable = hnd.GetExternalHundiYearIds
        cmb_yr.Items.Clear()
        If rs2.Rows.Count = 0 Then
            cmb_yr.Items.Add(Format(Now, "yyyy"))
            Exit Sub
        End If
        For c = 0 To rs2.Rows.Count - 1
            cmb_yr.Items.Add(rs2(c).Item("year_id"))
        Next


        cmb_yr.SelectedText = rs2(0).Item("year_id")
    End Sub
    ''' <summary>
    ''' Lists only holders that still have a box with rpt_t_id=0, headed by the placeholder keyed 0
    ''' that every "no holder" check relies on.
    ''' </summary>
    Private Sub fillcomboholder()
        Dim ent As New class_entity
        Dim rs1 As DataTable = ent.GetHundikaholders(" and rpt_t_id=0")
        Dim gen As New class_general
        Dim mapping = New Dictionary(Of Integer, String)
        ' The old source is dropped first, so an empty result leaves the combo empty instead of
        ' stale.
        cmb_hundi_receipt.DataSource = Nothing
        If rs1.Rows.Count = 0 Then

        Else
            mapping.Add(0, "Select.....")
            For c As Int32 = 0 To rs1.Rows.Count - 1
                mapping.Add((rs1(c).Item("ent_id")), (rs1(c).Item("ent_name")))
            Next
            cmb_hundi_receipt.DataSource = New BindingSource(mapping, Nothing)
            cmb_hundi_receipt.DisplayMember = "Value"
            cmb_hundi_receipt.ValueMember = "Key"
            cmb_hundi_receipt.SelectedValue = 0


        End If

    End Sub

    ''' <summary>
    ''' A non-empty txt_t_id means a receipt was saved but not yet printed and cleared, so a second
    ''' save for the same box is refused.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim trans As New class_trans
        If txt_t_id.Text <> "" Then
            MsgBox("Already Received")
            Exit Sub
        End If
        trans.t_date = Now
        trans.t_status = 11
        trans.t_type = 6
        trans.description = "Receipt of hundiks box"

        ' With no selection SelectedValue is Nothing, which VB compares equal to 0, so that case
        ' is caught here as well.
        If cmb_rpt_hundiNo.SelectedValue = 0 Then
            MsgBox("Select Hundika")
            Return
        End If

        ' The displayed hundi code is passed, not the bound id; the returned transaction id is 0
        ' on failure.
        Dim x As Long = trans.SaveExternalHundiTempReceipt(cmb_rpt_hundiNo.Text)
        If x = 0 Then
            MsgBox("Error")
        Else
            ' On No, the lists are refreshed and the new id stays in txt_t_id until Button3_Click
            ' prints and clears it.
            If MsgBox("Do you want to print receipt", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                FillgridRpt()
                clear()
                fillcomboholder()
                updateHundiCount()
                ' PRINT prints it later; RECEIVE refuses the same box again meanwhile.
                txt_t_id.Text = x
                Return
            End If
            ' On Yes, the lists are refreshed before printing so the received box and holder drop
            ' out, and the fields are cleared afterwards.
            fillcomboholder()
            FillgridRpt()
            updateHundiCount()
            PrintReceipt(x)
            clear()

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from receipts whose booked_t_id is below 1, numbering rows from 1 and
    ''' storing the Print and Delete texts that CellContentClick matches.
    ''' </summary>
    Private Sub FillgridRpt()
        Dim trans As New class_trans
        Dim rs = grid_rpt_hundi
        rs.Rows.Clear()

        Dim out As DataTable = trans.GetHundiTempReceipts(" and eh.booked_t_id<1")


        If out.Rows.Count = 0 Then
            Return
        End If

        For c As Int32 = 0 To out.Rows.Count - 1
            Dim row = rs.Rows.Add()
            rs.Rows(row).Cells("sl").Value = c + 1
            ' The name and address are joined, so a holder with several boxes appears once per
            ' receipt row.
            rs.Rows(row).Cells("hundirptname").Value = out(c).Item("ent_name") + " - " & out(c).Item("address")
            rs.Rows(row).Cells("hundinum").Value = out(c).Item("hundi_code")
            rs.Rows(row).Cells("temprpt").Value = "Temp-" + out(c).Item("rpt_no").ToString
            rs.Rows(row).Cells("dt").Value = Format(out(c).Item("t_date"), "dd-MM-yyyy")
            rs.Rows(row).Cells("t_id").Value = out(c).Item("t_id")
            rs.Rows(row).Cells("print").Value = "Print"
            rs.Rows(row).Cells("del").Value = "Delete"

        Next

    End Sub

    ''' <summary>
    ''' The action depends on the clicked cell's text, so these literals must stay equal to those
    ''' written in FillgridRpt.
    ''' </summary>
    Private Sub grid_rpt_hundi_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_rpt_hundi.CellContentClick
        Dim trans As New class_trans
        If Object.Equals(grid_rpt_hundi.CurrentCell.Value, "Delete") Then
            If MsgBox("Do you want to delete " + grid_rpt_hundi.CurrentRow.Cells("hundirptname").Value + "," + grid_rpt_hundi.CurrentRow.Cells("hundinum").Value, MsgBoxStyle.YesNo) <> MsgBoxResult.No Then
                ' Val turns an empty t_id cell into 0 before the delete call.
                Dim tid As Long = Val(grid_rpt_hundi.CurrentRow.Cells("t_id").Value)

                If trans.DeleteExternalHundiReceipt(tid) = False Then
                    MsgBox("Error")
                Else
                    FillgridRpt()
                    MsgBox("Deleted")
                End If

            End If
        ElseIf Object.Equals(grid_rpt_hundi.CurrentCell.Value, "Print") Then
            Dim tid As Long = grid_rpt_hundi.CurrentRow.Cells("t_id").Value
            PrintReceipt(tid)
        End If
    End Sub

    Private Sub cmb_hundi_receipt_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_hundi_receipt.SelectedValueChanged

    End Sub

    Private Sub cmb_hundi_receipt_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmb_hundi_receipt.SelectionChangeCommitted

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Runs from the replaced preview toolbar button: it shows the print dialog on PrintDocument1
    ''' and reports any exception in a message box.
    ''' </summary>
    Private Sub PrintPreview_PrintClick(sender As Object, e As EventArgs)
        Try
            ' Show the dialog.
            PrintDialog1.Document = PrintDocument1
            PrintDialog1.AllowSomePages = True

            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
            End If

        Catch ex As Exception
            MsgBox("Printing failed: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the receipt row by t_id into out, sets A4 paper and a zero top margin, then opens the
    ''' preview, which raises PrintPage to draw it.
    ''' </summary>
    Private Sub PrintReceipt(ByVal tid As Long)
        Dim pdoc As PrintDocument = New PrintDocument()
        Dim vazhi As New class_vazhipadu
        Dim trans As New class_trans
        If CStr(tid) = "" Then
            MsgBox("Nothing to print")
            Exit Sub
        End If
        ' out must be filled before ShowDialog, because PrintPage reads out(0) for the receipt
        ' number, date, name and code.
        out = (trans.GetHundiTempReceipts(" and tp.t_id=" & tid))


        PrintPreviewDialog1.Document = PrintDocument1
        Dim prt As PrintDocument
        prt = PrintDocument1
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")

        PrintPreviewDialog1.Document = PrintDocument1
        PrintDocument1.DefaultPageSettings.Margins.Top = 0


        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Draws one receipt inside a box from x 30 to 750 and y 50 to 380, with origin as the running
    ''' y cursor.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Using g As Graphics = e.Graphics

            Dim itemfontstd As String = "AnjaliOldlipi"
            Dim origin As Integer = 50
            Dim bottom As Integer = 380
            Dim left As Integer = 30
            Dim gen As New class_general

            'outer line
            Dim mode As String = ""

            ' Worked trace: origin 50, heading at 55, title at 85, rule at 105, receipt number at
            ' 125, date at 145, received-from at 175, account head at 225, amount at 245,
            ' on-account-of at 265, rule at 295.
            prnt.Drline(g, left, origin, 750, origin)
            prnt.Drline(g, left, origin, left, bottom)
            prnt.Drline(g, 750, origin, 750, bottom)

            ' Heading
            origin = origin + 5
            prnt.Heading(g, 0, origin, 750, 40, 13, "Blue", "")

            origin = origin + 30
            prnt.WriteString(g, 0, origin, 750, 30, itemfontstd, 12, "r", "center", "Temporary Receipt", "Blue")

            origin = origin + 20
            prnt.Drline(g, left, origin, 750, origin)

            'Entity Name
            origin = origin + 20
            ' Receipt number and date are right-aligned in the 400-wide box starting at x 300.
            prnt.WriteString(g, 300, origin, 400, 30, itemfontstd, 10, "r", "right", "Receipt No : Temp/ " + CStr(out(0).Item("rpt_no")), "black")
            origin = origin + 20
            prnt.WriteString(g, 300, origin, 400, 30, itemfontstd, 10, "r", "right", "Date : " + Format(out(0).Item("t_date"), "dd-MM-yyyy"), "black")
            origin = origin + 30
            prnt.WriteString(g, left, origin, 150, 30, itemfontstd, 10, "r", "left", "Received from  :", "Blue")
            Dim ename As String = RemoveDoubleSpace(out(0).Item("ent_name"))
            prnt.WriteString(g, left + 100, origin, 500, 40, itemfontstd, 10, "r", "left", " Mr/Mrs " + ename, "black")
            ' This line gets a 50-unit step, larger than the others, because the name is given a
            ' 40-high box and may wrap.
            origin = origin + 50

            prnt.WriteString(g, left, origin, 150, 30, itemfontstd, 10, "r", "left", "Account head: ", "Blue")
            prnt.WriteString(g, left + 100, origin, 500, 30, itemfontstd, 10, "r", "left", "External hundika No. " + out(0).Item("hundi_code"), "black")
            origin = origin + 20

            prnt.WriteString(g, left, origin, 150, 30, itemfontstd, 10, "r", "left", "Amount: ", "Blue")
            prnt.WriteString(g, left + 100, origin, 500, 30, itemfontstd, 10, "r", "left", "Not counted", "black")
            origin = origin + 20
            prnt.WriteString(g, left, origin, 150, 30, itemfontstd, 10, "r", "left", "On account of: ", "Blue")
            prnt.WriteString(g, left + 100, origin, 500, 30, itemfontstd, 10, "r", "left", "Receipt of hundika box", "black")


            origin = origin + 30
            If mode <> "" Then
                prnt.WriteString(g, left, origin, 150, 30, itemfontstd, 10, "r", "left", "Mode of receipt: ", "Blue")
                prnt.WriteString(g, left + 100, origin, 600, 30, itemfontstd, 10, "r", "left", "Uncounted", "black")
                origin = origin + 40
            End If

            ' Continuing the trace, "Received By" goes at 300, then Secretary and the user name at
            ' 350. The bottom rule is fixed at 380, and the footer is drawn at 390.
            prnt.Drline(g, left, origin, 750, origin)



            origin = origin + 5
            prnt.WriteString(g, left + 500, origin, 300, 30, itemfontstd, 10, "r", "left", "Received By", "Blue")
            Dim us As New class_user
            ' The signature name is whatever class_user returns for uid.
            Dim user As String = us.GetUserName(uid)
            origin = origin + 50
            prnt.WriteString(g, left, origin, 150, 30, itemfontstd, 10, "r", "left", "Secretary", "Blue")
            prnt.WriteString(g, left + 500, origin, 300, 30, itemfontstd, 10, "r", "left", user, "Blue")

            prnt.Drline(g, left, bottom, 750, bottom)

            origin = origin + 20

            prnt.Footer(g, 20, origin + 20)

        End Using
    End Sub

    ''' <summary>
    ''' Prints the receipt that Button1_Click left in txt_t_id, then clears the fields, so the id is
    ''' printed from here only once.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If Val(txt_t_id.Text) = 0 Then
            MsgBox("Nothing to print")
            Exit Sub
        End If
        PrintReceipt(Val(txt_t_id.Text))
        clear()
    End Sub

    ''' <summary>
    ''' Resets only text fields; the combos keep their selection, and an empty txt_t_id lets
    ''' Button1_Click save again.
    ''' </summary>
    Private Sub clear()
        txt_rpt_mob.Text = ""
        txt_t_id.Text = ""
        txt_num.Text = ""
        txt_address.Text = ""
        txt_t_id.Text = ""
    End Sub

    Private Sub cmb_rpt_hundiNo_Leave(sender As Object, e As EventArgs) Handles cmb_rpt_hundiNo.Leave


    End Sub

    Private Sub cmb_rpt_hundiNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_rpt_hundiNo.SelectedIndexChanged


    End Sub

    Private Sub cmb_hundi_receipt_SizeChanged(sender As Object, e As EventArgs) Handles cmb_hundi_receipt.SizeChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the hundi code as year, hyphen, number, the same layout that
    ''' cmb_rpt_hundiNo_SelectedValueChanged splits apart.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim dm As New class_dm
        Dim coode As String = cmb_yr.Text + "-" + txt_num.Text
        ' Single quotes are doubled so the typed code stays inside the SQL string literal.
        Dim rs As DataTable = dm.GetExternalHundiAllotDetails(" and hundi_code= '" + coode.Replace("'", "''") + "'")

        If rs.Rows.Count = 0 Then
            MsgBox("Not a valid hundi number")
            cmb_hundi_receipt.SelectedValue = 0
            txt_address.Text = ""
            txt_rpt_mob.Text = ""
            txt_t_id.Text = ""
            Exit Sub
        ElseIf rs(0).Item("rpt_t_id") > 0 Then
            MsgBox("Already Collected")
            cmb_hundi_receipt.SelectedValue = 0
            txt_address.Text = ""
            txt_rpt_mob.Text = ""
            txt_t_id.Text = ""
            Exit Sub
        End If

        ' The holder is set first, because its SelectedIndexChanged handler rebinds the box combo;
        ' the box is selected only after that.
        cmb_hundi_receipt.SelectedValue = rs(0).Item("entity_id")
        cmb_rpt_hundiNo.SelectedValue = rs(0).Item("hundi_id")
        txt_rpt_mob.Text = rs(0).Item("mob")
        txt_address.Text = rs(0).Item("address")


    End Sub

    ''' <summary>
    ''' Shows three counts: all boxes for the current year, uncollected boxes from other years, and
    ''' uncollected boxes from this year, with the year compared as a four-digit string.
    ''' </summary>
    Private Sub updateHundiCount()
        Dim gen As New class_dm
        lbl_tot.Text = gen.GetHundicount(" and year_id= '" & Format(Now, "yyyy") & "'")
        lbl_b1.Text = gen.GetHundicount(" and year_id<> '" & Format(Now, "yyyy") & "' and rpt_t_id=0")
        lbl_b2.Text = gen.GetHundicount(" and year_id= '" & Format(Now, "yyyy") & "' and rpt_t_id=0")
    End Sub

    Private Sub txt_rpt_mob_TextChanged(sender As Object, e As EventArgs) Handles txt_rpt_mob.TextChanged
        Dim dm As New class_dm
        ' The lookup runs only at exactly ten characters, so partial typing does nothing.
        If Len(txt_rpt_mob.Text) = 10 Then
            ' When a holder is selected, the search is also filtered by that holder's ent_id.
            Dim flt As String = ""
            If cmb_hundi_receipt.SelectedIndex > 0 Then
                flt = " and h.ent_id=" & cmb_hundi_receipt.SelectedValue
            End If
            ' The query already limits results to uncollected boxes and doubles quotes in the
            ' typed number.
            Dim rs As DataTable = dm.GetExternalHundiAllotDetails(" and mob= '" & txt_rpt_mob.Text.Replace("'", "''") & "' and rpt_t_id=0" & flt)

            If rs.Rows.Count = 0 Then
                MsgBox("Phone Number not in list")
                cmb_hundi_receipt.SelectedValue = 0
                txt_address.Text = ""
                ' Clearing the text raises this handler again at length 0, which does nothing.
                txt_rpt_mob.Text = ""
                txt_t_id.Text = ""
                Exit Sub
            ElseIf rs(0).Item("rpt_t_id") > 0 Then
                MsgBox("Already Collected")
                cmb_hundi_receipt.SelectedValue = 0
                txt_address.Text = ""
                txt_rpt_mob.Text = ""
                txt_t_id.Text = ""
                Exit Sub
            End If

            ' Setting the holder rebinds the box combo, so the box, mobile, address, year and
            ' number are written afterwards.
            cmb_hundi_receipt.SelectedValue = rs(0).Item("entity_id")
            cmb_rpt_hundiNo.SelectedValue = rs(0).Item("hundi_id")
            txt_rpt_mob.Text = rs(0).Item("mob")
            txt_address.Text = rs(0).Item("address")
            cmb_yr.Text = rs(0).Item("year_id")
            txt_num.Text = rs(0).Item("hundi_num")
        End If
    End Sub

    ''' <summary>
    ''' Splits the displayed code at fixed places: characters 1 to 4 become the year and up to 10
    ''' characters from position 6 the number, skipping the hyphen; for example "1234-56" gives
    ''' "1234" and "56".
    ''' </summary>
    Private Sub cmb_rpt_hundiNo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_rpt_hundiNo.SelectedValueChanged
        If cmb_rpt_hundiNo.Text <> "" Then
            cmb_yr.Text = Mid(Trim(cmb_rpt_hundiNo.Text), 1, 4)
            txt_num.Text = Mid(Trim(cmb_rpt_hundiNo.Text), 6, 10)
        End If
    End Sub


    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub
End Class
