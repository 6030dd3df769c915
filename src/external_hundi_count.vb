' Records how many coins and notes came out of an external hundika box, saves the total as a cash
' transaction, lists saved collections between two dates, and prints a count schedule. The
' denomination grid is the working area: typing counts recomputes each row's amount and the total
' in tbtot, and Save posts that total against the hundika chosen in cmb_col_hundi. The holder and
' hundika combos look each other up through their change handlers, and a 10-character mobile
' number can fill both. Clicking a listed collection, or using the Check button, loads a saved
' count back into the grid and sets txtcoltid, which Save, printing and deletion then use.
' Printing loads rows into out and opens the preview, and PrintPage draws from out according to
' doc.
Imports System.Drawing.Printing

Public Class External_hundi_count
    ''' <summary>
    ''' Drawing helper shared by the print routines. Its Heading, WriteString, Drline and Footer
    ''' calls take the page Graphics and absolute coordinates.
    ''' </summary>
    Dim prnt As New printClass
    Dim prn As New Printing.PrintDocument
    ''' <summary>
    ''' PrintReceipt fills these rows and PrintPage reads them, so PrintReceipt must run first. A
    ''' later print from the preview's button redraws from the same rows.
    ''' </summary>
    Private out As DataTable
    ''' <summary>
    ''' Metal rows that ReceiptPrint lists under the "Receipt other than cash" line.
    ''' </summary>
    Private out2 As DataTable
    ''' <summary>
    ''' PrintReceipt sets this to 800 by 600 hundredths of an inch, which is 8 by 6 inches, and the
    ''' value is kept between prints.
    ''' </summary>
    Dim psz As New PaperSize
    ''' <summary>
    ''' Chooses the renderer in PrintDocument1_PrintPage: "rpt" draws ReceiptPrint, and every other
    ''' value draws PrintSchedule.
    ''' </summary>
    Dim doc As String = ""

    Private Sub External_hundi_count_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combo is editable and suggests completions from its own items, so typing a name
        ' picks from the holder list that fillhundiholders binds.
        cmb_col_name.DropDownStyle = ComboBoxStyle.DropDown
        cmb_col_name.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmb_col_name.AutoCompleteSource = AutoCompleteSource.ListItems

        ' The combos and the denomination rows must exist before any handler runs.
        ' fillgridcoldisplay here still sees the pickers' initial dates, because the from-date is
        ' set further down.
        fillhundiholders()
        fillhundika()
        FillDnominations()
        fillgridcoldisplay()
        fillCombohundiyr()

        ' Controls(1) is the preview's ToolStrip under .NET; under Mono printClass swaps its ToolBar button.
        If TypeOf PrintPreviewDialog1.Controls.Item(1) Is ToolStrip Then
        ' The new button reuses the preview toolbar's first image but sends clicks to
        ' PrintPreview_PrintClick instead of the built-in print action.
        Dim bn As ToolStripButton
        bn = New ToolStripButton()
        bn.Image = CType(PrintPreviewDialog1.Controls.Item(1), ToolStrip).ImageList.Images.Item(0)
        bn.ToolTipText = "Print"
        bn.DisplayStyle = ToolStripItemDisplayStyle.Image
        AddHandler bn.Click, AddressOf PrintPreview_PrintClick
        ' The original first item is removed and the new one inserted at index 0, so the toolbar
        ' keeps the same number and order of items.
        CType(PrintPreviewDialog1.Controls.Item(1), ToolStrip).Items.RemoveAt(0)
        CType(PrintPreviewDialog1.Controls.Item(1), ToolStrip).Items.Insert(0, bn)
        Else
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If
        ' With OriginAtMargins False, drawing starts at the top-left of the printable page rather
        ' than inside the margins, and the print routines' fixed coordinates are measured from
        ' there.
        PrintPreviewDialog1.Document = PrintDocument1
        PrintDocument1.OriginAtMargins = False
        ' The from-date starts at whatever GetAccountingYearOpening returns for the current date;
        ' the to-date keeps its designer value.
        dt_col_from.Value = GetAccountingYearOpening(Now())
        ' Custom pickers with no format of their own show the short date under .NET and nothing under Mono.
        dt_col_from.CustomFormat = "dd-MM-yyyy"
        dt_col_to.CustomFormat = "dd-MM-yyyy"

    End Sub


    Private Function Save() As Long
        'Returns 1 when incomplete or cancelled, 0 on error, otherwise the transaction id
        Dim msg As String = ""
        ' Both checks run before anything is shown, so a missing hundika and a zero total are
        ' reported together in one message box.
        If cmb_col_hundi.SelectedValue = 0 Then
            msg = "Select Hundika"
        End If
        ' tbtot holds the total that grid_col_CellValueChanged1 writes. Val of blank or
        ' non-numeric text is 0, so either counts as nothing to save.
        If tbtot.Text = "" Or Val(tbtot.Text) = 0 Then
            msg = msg & vbCrLf & "Nothing to Save"
        End If
        If msg <> "" Then
            MsgBox(msg)
            Return 1
        End If
        If MsgBox("Total Value is " & tbtot.Text & ". Are you sure to proceed...?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Return 1
        End If
        ' This is a cash transaction of type 5 with pay_ref 0. The id of a loaded collection is
        ' passed as old_tid; when nothing is loaded, old_tid is left unset.
        Dim t As New class_trans
        If txtcoltid.Text <> "" Then t.old_tid = Val(txtcoltid.Text)
        t.t_type = 5
        t.t_date = Now
        t.created_at = Now()
        t.pay_mod = payment_mode.cash
        t.pay_ref = 0
        t.description = "Exeternal hundika box collection"
        If txtcoltid.Text <> "" Then t.old_tid = Val(txtcoltid.Text)

        ' Two entries carry the same amount against accounts 101001 and 513002 and differ only in
        ' the last column (1 and 0). For a total of 1500, both rows hold 1500.
        t.arrayTrans.Rows.Add("101001", "0", Val(tbtot.Text), 1)
        t.arrayTrans.Rows.Add("513002", "0", Val(tbtot.Text), 0)

        ' SaveExternalHundi gets the chosen hundika id. A 0 result is returned as failure;
        ' otherwise t_id is read after the call and returned.
        If t.SaveExternalHundi(cmb_col_hundi.SelectedValue) = 0 Then
            Return 0
        End If
        Return t.t_id
    End Function

    ''' <summary>
    ''' Rebuilds the denomination grid from GetDenominations, one row per denomination in the order
    ''' returned, copying id, display text and value. cnt and amount stay empty until counts are
    ''' typed or loaded, and row ids are later matched against deno_id when a saved count is loaded.
    ''' </summary>
    Private Sub FillDnominations()
        Dim obj As New class_general
        Dim data As DataTable
        data = obj.GetDenominations

        grid_col.Rows.Clear()
        For r As Integer = 0 To data.Rows.Count - 1
            Dim n As Integer = grid_col.Rows.Add()
            grid_col.Rows(n).Cells("id").Value = data(r).Item("id")
            grid_col.Rows(n).Cells("deno").Value = data(r).Item("display")
            grid_col.Rows(n).Cells("value").Value = data(r).Item("value")
        Next
    End Sub

    Private Sub grid_col_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub cmb_col_name_SelectionChangeCommitted(sender As Object, e As EventArgs)
        Dim obj As New class_entity
        Dim dmobj As New class_dm
        Dim obj2 As New class_general
        If cmb_col_name.SelectedIndex > 0 Then
            Dim dt As DataTable
            dt = obj.GetEntities(" and ent_id=" & cmb_col_name.SelectedValue)
            If dt(0)("mob") <> "" Then txt_col_mob.Text = dt(0)("mob")
            Dim dtrpt As DataTable = dmobj.GetHundikaAlloted(" and eh.ent_id=" & cmb_col_name.SelectedValue & " and rpt_t_id>0 and booked_t_id=0")
            If dtrpt.Rows.Count > 0 Then
                obj2.fillCombo(cmb_col_hundi, dtrpt, "hundi_code", "hundi_id", 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists booked collections within the picked dates. The grid is cleared first, so an empty
    ''' result leaves it empty.
    ''' </summary>
    Private Sub fillgridcoldisplay()
        Dim t As New class_trans
        Dim dt As DataTable
        ' The dates are sent as yyyy-MM-dd text inside a between test, so collections on both end
        ' dates are included.
        dt = t.GetBookedExternalHundis(" and t_date between '" & Format(dt_col_from.Value, "yyyy-MM-dd") & " ' and '" & Format(dt_col_to.Value, "yyyy-MM-dd") & " '")

        grid_col_display.Rows.Clear()
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If
        For R As Integer = 0 To dt.Rows.Count - 1
            Dim n As Integer = grid_col_display.Rows.Add()
            ' col_sl is the running position, starting at 1. col_tid stores booked_t_id, which
            ' grid_col_display_CellClick passes to fillhundiDetails.
            grid_col_display.Rows(n).Cells("col_sl").Value = R + 1
            grid_col_display.Rows(n).Cells("col_ent_name").Value = dt(R).Item("ent_name")
            grid_col_display.Rows(n).Cells("col_hundi").Value = dt(R).Item("hundi_code")
            grid_col_display.Rows(n).Cells("col_amt").Value = dt(R).Item("amount")
            grid_col_display.Rows(n).Cells("col_tid").Value = dt(R).Item("booked_t_id")
        Next
    End Sub

    ''' <summary>
    ''' Loads the saved count for booked_t_id tid back into the form. If nothing comes back, it
    ''' returns before touching anything, so the grid and fields keep what they held.
    ''' </summary>
    Private Sub fillhundiDetails(ByVal tid As Long)
        Dim t As New class_trans
        Dim dt As DataTable
        dt = t.GetBookedHundiDetails(" and booked_t_id=" & tid)
        If dt.Rows.Count = 0 Then
            Exit Sub
        End If
        ' For each grid row, the inner loop blanks cnt and amount and then writes cnt when the
        ' row's id equals a detail row's deno_id, stopping at that match. Example: a grid row with
        ' id 3, against detail rows for deno_id 1 and 3, is blanked on the first pass and filled
        ' on the second; a row with no matching detail stays blank. Each write raises
        ' grid_col_CellValueChanged1, which recomputes the amounts and tbtot.
        For r1 As Integer = 0 To grid_col.Rows.Count - 1
            For c As Integer = 0 To dt.Rows.Count - 1
                grid_col.Rows(r1).Cells("cnt").Value = ""
                grid_col.Rows(r1).Cells("amount").Value = ""
                If grid_col.Rows(r1).Cells("id").Value = dt(c).Item("deno_id") Then
                    grid_col.Rows(r1).Cells("cnt").Value = dt(c).Item("cnt")
                    Exit For
                End If
            Next

        Next

        ' The header values come from the first detail row. Once txtcoltid is set, btn_col_save
        ' refuses to run and Save passes this id as old_tid.
        txtcoltid.Text = dt(0)("t_id")
        If IsDBNull(dt(0).Item("rpt_no")) = False Then txtOldrpt.Text = dt(0).Item("rpt_no")
        txt_col_mob.Text = dt(0)("mob")
        txt_address.Text = dt(0).Item("address")

        ' Both combos are rebound to one-entry dictionaries, so they show only this collection's
        ' holder and hundika; the hundika key is stored as a String. Rebinding raises the combos'
        ' change handlers, and clear later restores the full lists.
        Dim d As New Dictionary(Of Int32, String)
        Dim d2 As New Dictionary(Of String, String)

        d2.Add(dt(0)("hundi_id"), dt(0)("hundi_code"))
        d.Add(dt(0)("ent_id"), dt(0)("ent_name"))

        Me.cmb_col_name.DataSource = New BindingSource(d, Nothing)
        Me.cmb_col_hundi.DataSource = New BindingSource(d2, Nothing)
        cmb_col_hundi.DisplayMember = "Value"
        cmb_col_hundi.ValueMember = "Key"

        cmb_col_name.DisplayMember = "Value"
        cmb_col_name.ValueMember = "Key"

    End Sub

    ''' <summary>
    ''' Puts the form back into new-entry state. The full combo lists are rebound, and counts and
    ''' amounts are blanked, which through the grid handler sets tbtot to 0. txtcoltid is emptied,
    ''' so btn_col_save works again, and the lookup fields are cleared.
    ''' </summary>
    Private Sub clear()
        fillhundiholders()
        fillhundika()

        txtcoltid.Text = ""
        For R As Integer = 0 To grid_col.Rows.Count - 1
            grid_col.Rows(R).Cells("cnt").Value = ""
            grid_col.Rows(R).Cells("amount").Value = ""
        Next
        txt_col_mob.Text = ""
        ' 0 selects the "Select...." placeholder that fillhundika adds.
        cmb_col_hundi.SelectedValue = 0
        txt_address.Text = ""
        txtOldrpt.Text = ""
        txt_hno.Text = ""
    End Sub
    Private Sub btn_col_edit_Click(sender As Object, e As EventArgs)
        Save()
        fillgridcoldisplay()
        clear()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        clear()
    End Sub

    ''' <summary>
    ''' Binds the holder combo to the holders returned for booked_t_id 0 and rpt_t_id above 0,
    ''' preceded by key 0 "Select....". Throughout the form, key 0 means that nothing is selected.
    ''' </summary>
    Private Sub fillhundiholders()
        Dim obj As New class_entity
        Dim dtrpt As DataTable = obj.GetHundikaholders(" and eh.booked_t_id = 0  and rpt_t_id>0")


        Dim t As class_general
        t = New class_general()

        Dim d As New Dictionary(Of Int32, String)
        d.Add(0, "Select....")

        ' Each ent_id may appear only once in the result and must not be 0, because Dictionary.Add
        ' throws ArgumentException on a repeated key and the placeholder already uses 0.
        For r As Integer = 0 To dtrpt.Rows.Count - 1


            d.Add(dtrpt(r)("ent_id"), dtrpt(r).Item("ent_name"))
        Next

        Me.cmb_col_name.DataSource = New BindingSource(d, Nothing)
        cmb_col_name.DisplayMember = "value"
        cmb_col_name.ValueMember = "key"
        ' Selecting the placeholder raises SelectedValueChanged, and that handler returns at index
        ' 0.
        cmb_col_name.SelectedValue = 0


    End Sub

    ''' <summary>
    ''' Same pattern for hundikas: keyed by hundi_id and showing hundi_code, loaded from
    ''' GetHundikaCollected under the same booked_t_id and rpt_t_id filters. hundi_id values must be
    ''' unique and nonzero for the same reason.
    ''' </summary>
    Private Sub fillhundika()
        Dim obj As New class_entity
        Dim dtrpt As DataTable = obj.GetHundikaCollected(" and eh.booked_t_id = 0  and rpt_t_id>0")


        Dim t As class_general
        t = New class_general()
        Dim d As New Dictionary(Of Int32, String)
        d.Add(0, "Select....")

        For r As Integer = 0 To dtrpt.Rows.Count - 1
            d.Add(dtrpt(r)("hundi_id"), dtrpt(r).Item("hundi_code"))
        Next

        Me.cmb_col_hundi.DataSource = New BindingSource(d, Nothing)
        cmb_col_hundi.DisplayMember = "value"
        cmb_col_hundi.ValueMember = "key"
        cmb_col_hundi.SelectedValue = 0
    End Sub

    Private Sub btn_col_show_Click(sender As Object, e As EventArgs)
        fillgridcoldisplay()

    End Sub

    Private Sub btn_col_delete_Click(sender As Object, e As EventArgs)
        If txtcoltid.Text = "" Then
            MsgBox("Nothing to delete")
            Exit Sub
        End If
        If MsgBox("Are you sure to delete this ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        Dim t As New class_trans
        If t.DeleteExternalHundiCollection(Val(txtcoltid.Text)) = False Then
            MsgBox("Error")
        Else
            MsgBox("Success")
        End If
        clear()
        fillgridcoldisplay()
    End Sub

    ''' <summary>
    ''' Prepares PrintDocument1 and opens the preview, which raises PrintPage to draw from out. In
    ''' both branches the rows are fetched for the id in txtcoltid; tid only gates the empty check,
    ''' which fires when tid is 0 and nothing is loaded. The doc parameter chooses the orientation
    ''' and the empty-result exit, while the field doc chooses what PrintPage draws; both shown
    ''' callers set them to the same value.
    ''' </summary>
    Private Sub PrintReceipt(ByVal tid As Long, ByVal doc As String)
        Dim prn = New Printing.PrintDocument


        Dim obj As New class_vazhipadu
        Dim tobj As New class_trans
        Dim obj2 As New class_dm

        If tid = 0 Then
            If txtcoltid.Text = "" Then
                MsgBox("Select a transaction and try again")
                Exit Sub
            End If
        End If

        Me.PrintPreviewDialog1.Document = PrintDocument1
        prn = PrintDocument1

        PrintPreviewDialog1.Document = PrintDocument1

        prn = PrintDocument1
        ' 800 by 600 hundredths of an inch is an 8 by 6 inch page.
        psz.Height = 600
        psz.Width = 800
        prn.DefaultPageSettings.PaperSize = psz

        ' Only the "rpt" branch stops when no rows come back; the other branch opens the preview
        ' even when out is empty.
        If doc = "rpt" Then
            out = obj2.GetExternalHundiCountDetails(Val(txtcoltid.Text))
            Dim tobj2 As New class_trans
            If out.Rows.Count = 0 Then
                Exit Sub
            End If
            prn.DefaultPageSettings.Landscape = True
        Else
            out = obj2.GetExternalHundiCountDetails(Val(txtcoltid.Text))
            prn.DefaultPageSettings.Landscape = False

        End If
        prn.DefaultPageSettings.Margins.Top = 0

        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Handles the replaced preview button. It shows PrintDialog bound to PrintDocument1 with
    ''' page-range selection allowed and prints on OK, which raises PrintPage again using the same
    ''' out rows and doc. Any exception from the dialog or from printing is shown in a message box
    ''' instead of propagating.
    ''' </summary>
    Private Sub PrintPreview_PrintClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            PrintDialog1.Document = PrintDocument1
            PrintDialog1.AllowSomePages = True
            Dim dres As DialogResult
            dres = PrintDialog1.ShowDialog()
            If dres = System.Windows.Forms.DialogResult.OK Then
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the count schedule from out as three side-by-side tables: rows 0 to 7 at x 20, rows 8
    ''' to 15 at x 295, and rows 16 onward at x 570 as weights only. Money rows add cnt times value
    ''' over 100 to total, which is printed in figures and in words below the tables. It indexes
    ''' out(0) through out(15) directly, so out must hold at least 16 rows. e is late-bound and must
    ''' expose Graphics, as PrintPageEventArgs does.
    ''' </summary>
    Private Sub PrintSchedule(ByVal e As Object)
        Dim v_font As String = "AnjaliOldlipi"
        Dim new_line As Integer
        Dim start_pos As Integer
        Dim total As Double = 0
        Using g As Graphics = e.Graphics


            new_line = 60
            start_pos = 20
            Dim tdate As Date
            ' tdate ends as the t_date of the last row whose value is not null; if every row is
            ' null, it keeps Date's default value.
            For i As Integer = 0 To out.Rows.Count - 1
                If IsDBNull(out(i).Item("t_date")) = False Then
                    tdate = out(i).Item("t_date")
                End If
            Next
            Dim tobj As New class_trans
            Dim rptNo As String
            ' The receipt number is looked up from the loaded transaction id, not from out.
            rptNo = tobj.GetReceiptNo(txtcoltid.Text)

            prnt.Heading(g, 0, new_line - 40, 800, 30, 15, "Blue", Address())
            new_line += 30

            prnt.WriteString(g, start_pos, new_line, 800, 30, v_font, 15, "r", "center", "ഗൃഹ ഭണ്ഡാരം രശീതി", "black")
            new_line += 30
            prnt.Drline(g, start_pos, new_line, 780, new_line)
            new_line += 20
            prnt.WriteString(g, start_pos, new_line, 500, 60, v_font, 10, "r", "left", "Name: " & removeDoubleSpace(cmb_col_name.Text) & " , " & removeDoubleSpace(txt_address.Text), "black")
            prnt.WriteString(g, start_pos + 500, new_line, 200, 60, v_font, 10, "r", "right", "Receipt No. :" & rptNo, "black")
            new_line += 40
            prnt.WriteString(g, start_pos, new_line, 500, 60, v_font, 10, "r", "left", "Hundi No :" & cmb_col_hundi.Text, "black")

            prnt.WriteString(g, start_pos + 500, new_line, 200, 60, v_font, 10, "r", "right", "Counted on :" & tdate, "black")

            new_line += 20
            prnt.Drline(g, start_pos, new_line, 780, new_line)

            prnt.Drline(g, start_pos, new_line, start_pos, new_line + 60)
            prnt.Drline(g, start_pos + 50, new_line + 5, start_pos + 50, new_line + 30)
            prnt.Drline(g, start_pos + 150, new_line, start_pos + 150, new_line + 30)
            prnt.Drline(g, start_pos + 200, new_line, start_pos + 200, new_line + 30)
            prnt.Drline(g, start_pos + 275, new_line, start_pos + 275, new_line + 30)
            new_line += 10


            prnt.WriteString(g, start_pos, new_line, 50, 30, v_font, 8, "r", "center", "Sl No.", "black")
            prnt.WriteString(g, start_pos + 50, new_line, 100, 30, v_font, 8, "r", "center", "Denomination", "black")
            prnt.WriteString(g, start_pos + 150, new_line, 50, 30, v_font, 8, "r", "center", "Count", "black")
            prnt.WriteString(g, start_pos + 200, new_line, 75, 30, v_font, 8, "r", "center", "Amount", "black")
            ' v records the header line so the second table's header can be drawn at the same
            ' height.
            Dim v As Integer = new_line
            new_line += 15
            prnt.Drline(g, start_pos, new_line, 780, new_line)

            ' Each pass draws one row 25 units tall. new_line moves 10 down to the text line, the
            ' cell borders run from 10 above it to 15 below it, and then new_line moves 15 more to
            ' the row's bottom rule. Eight rows take 200 units.
            For R As Integer = 0 To 7
                new_line += 10
                prnt.Drline(g, start_pos, new_line - 10, start_pos, new_line + 15)
                prnt.Drline(g, start_pos + 50, new_line - 10, start_pos + 50, new_line + 15)
                prnt.Drline(g, start_pos + 150, new_line - 10, start_pos + 150, new_line + 15)
                prnt.Drline(g, start_pos + 200, new_line - 10, start_pos + 200, new_line + 15)
                prnt.Drline(g, start_pos + 275, new_line - 10, start_pos + 275, new_line + 15)

                prnt.WriteString(g, start_pos, new_line, 50, 30, v_font, 8, "r", "center", R + 1, "black")
                prnt.WriteString(g, start_pos + 50, new_line, 100, 30, v_font, 8, "r", "left", out(R)("display"), "black")

                ' A null count leaves the row with its label only. A deno_id above 0 marks a money
                ' row, whose amount is cnt times value over 100; for example, cnt 3 with value
                ' 50000 prints 1500. Any other row has its count written as grams in a column past
                ' Amount, and that count is not added to total.
                If IsDBNull(out(R)("cnt")) = False Then
                    If out(R)("deno_id") > 0 Then
                        prnt.WriteString(g, start_pos + 150, new_line, 50, 30, v_font, 8, "r", "center", FormatNumber(out(R)("cnt"), 0), "black")
                        prnt.WriteString(g, start_pos + 200, new_line, 75, 30, v_font, 8, "r", "right", out(R)("cnt") * out(R)("value") / 100, "black")
                        total += out(R)("cnt") * out(R)("value") / 100
                    Else
                        prnt.WriteString(g, start_pos + 275, new_line, 150, 30, v_font, 8, "r", "center", out(R)("cnt") & " Grams", "black")
                    End If
                End If

                new_line += 15
                prnt.Drline(g, start_pos, new_line, 570, new_line)
            Next
            ' The second table moves start_pos to 295 and returns new_line to v, then repeats the
            ' same row arithmetic for rows 8 to 15.
            start_pos = 295
            new_line = v
            prnt.Drline(g, start_pos + 50, new_line - 10, start_pos + 50, new_line + 30)
            prnt.Drline(g, start_pos + 150, new_line - 10, start_pos + 150, new_line + 30)
            prnt.Drline(g, start_pos + 200, new_line - 10, start_pos + 200, new_line + 30)
            prnt.Drline(g, start_pos + 275, new_line - 10, start_pos + 275, new_line + 30)
            prnt.WriteString(g, start_pos, new_line, 50, 30, v_font, 8, "r", "center", "Sl No.", "black")
            prnt.WriteString(g, start_pos + 50, new_line, 100, 30, v_font, 8, "r", "center", "Denomination", "black")
            prnt.WriteString(g, start_pos + 150, new_line, 50, 30, v_font, 8, "r", "center", "Count", "black")
            prnt.WriteString(g, start_pos + 200, new_line, 100, 30, v_font, 8, "r", "center", "Amount", "black")
            ' v2 keeps this header line so the third table can start level with it.
            Dim v2 As Integer = new_line

            new_line += 15

            For R As Integer = 8 To 15
                new_line += 10
                prnt.Drline(g, start_pos, new_line - -10, start_pos, new_line + 15)
                prnt.Drline(g, start_pos + 50, new_line - 10, start_pos + 50, new_line + 15)
                prnt.Drline(g, start_pos + 150, new_line - 10, start_pos + 150, new_line + 15)
                prnt.Drline(g, start_pos + 200, new_line - 10, start_pos + 200, new_line + 15)
                prnt.Drline(g, start_pos + 275, new_line - 10, start_pos + 275, new_line + 15)


                prnt.WriteString(g, start_pos, new_line, 50, 30, v_font, 8, "r", "center", R + 1, "black")
                prnt.WriteString(g, start_pos + 50, new_line, 100, 30, v_font, 8, "r", "left", out(R)("display"), "black")

                If IsDBNull(out(R)("cnt")) = False Then
                    If out(R)("deno_id") > 0 Then
                        prnt.WriteString(g, start_pos + 150, new_line, 50, 30, v_font, 8, "r", "center", FormatNumber(out(R)("cnt"), 0), "black")
                        prnt.WriteString(g, start_pos + 200, new_line, 75, 30, v_font, 8, "r", "right", out(R)("cnt") * out(R)("value") / 100, "black")
                        total += out(R)("cnt") * out(R)("value") / 100
                    Else
                        prnt.WriteString(g, start_pos + 275, new_line, 150, 30, v_font, 8, "r", "center", out(R)("cnt") & " Grams", "black")
                    End If

                End If

                new_line += 15
            Next
            ' The third table, at x 570, has no Amount column. Every row from 16 on prints its
            ' count as grams whatever its deno_id, so nothing in this table adds to total. If out
            ' has 16 rows or fewer, the loop body never runs.
            start_pos = 570
            new_line = v2
            prnt.Drline(g, start_pos + 50, new_line - 10, start_pos + 50, new_line + 30)
            prnt.Drline(g, start_pos + 150, new_line - 10, start_pos + 150, new_line + 30)
            prnt.Drline(g, start_pos + 210, new_line - 10, start_pos + 210, new_line + 30)
            prnt.WriteString(g, start_pos, new_line, 50, 30, v_font, 8, "r", "center", "Sl No.", "black")
            prnt.WriteString(g, start_pos + 50, new_line, 100, 30, v_font, 8, "r", "center", "Denomination", "black")
            prnt.WriteString(g, start_pos + 150, new_line, 50, 30, v_font, 8, "r", "center", "Count", "black")
            new_line += 15
            For R As Integer = 16 To out.Rows.Count - 1
                new_line += 10
                prnt.Drline(g, start_pos, new_line - 10, start_pos, new_line + 15)
                prnt.Drline(g, start_pos + 50, new_line - 10, start_pos + 50, new_line + 15)
                prnt.Drline(g, start_pos + 150, new_line - 10, start_pos + 150, new_line + 15)
                prnt.Drline(g, start_pos + 210, new_line - 10, start_pos + 210, new_line + 15)

                prnt.WriteString(g, start_pos, new_line, 50, 30, v_font, 8, "r", "center", R + 1, "black")
                prnt.WriteString(g, start_pos + 50, new_line, 100, 30, v_font, 8, "r", "left", out(R)("display"), "black")

                If IsDBNull(out(R)("cnt")) = False Then
                    prnt.WriteString(g, start_pos + 150, new_line, 50, 30, v_font, 8, "r", "center", out(R)("cnt") & " Grams", "black")
                End If

                new_line += 15
                prnt.Drline(g, 570, new_line, 780, new_line)
            Next

            ' The totals block starts below the third table, so its position depends on how many
            ' rows follow row 16.
            prnt.Drline(g, start_pos + 210, new_line - 10, start_pos + 210, new_line + 100)
            prnt.Drline(g, start_pos + 760, new_line, start_pos + 760, new_line + 60)
            new_line += 70
            prnt.WriteString(g, start_pos + 20, new_line, 70, 30, v_font, 10, "b", "left", "TOTAL", "black")
            ' total is a Double printed with ToString, so fractional sums such as 1.5 appear as
            ' they are.
            prnt.WriteString(g, start_pos + 70, new_line, 100, 30, v_font, 10, "b", "right", "Rs. " & total.ToString, "black")
            new_line += 30

            prnt.Drline(g, start_pos, new_line, 780, new_line)

            new_line += 20
            prnt.WriteString(g, 10, new_line, 500, 30, v_font, 10, "r", "left", " Rupees" + AmountInWords(total, Nothing, Nothing) + " only", "black")
            new_line += 20
            prnt.WriteString(g, 10, new_line, 500, 30, v_font, 8, "r", "left", "*** Value of metals are subject to purity", "black")
            new_line += 40

            prnt.WriteString(g, 10, new_line, 700, 30, v_font, 10, "r", "right", "General Convenor", "black")
            new_line += 30
            prnt.Footer(g, 20, new_line + 10)

        End Using
    End Sub
    Private Sub PrintSchedule_1(ByVal e As Object)
        Dim v_font As String = "AnjaliOldlipi"
        Dim new_line As Integer
        Dim start_pos As Integer

        Using g As Graphics = e.Graphics

            new_line = 30
            start_pos = 50
            Dim obj As New class_general
            prnt.Heading(g, 0, new_line, 400, 20, 10, "Blue", "")
            Dim t As New class_trans
            Dim dt As DataTable
            dt = t.GetBookedHundiDetails(" and booked_t_id=" & Val(txtcoltid.Text))
            If dt.Rows.Count = 0 Then
                Exit Sub
            End If
            new_line += 30
            prnt.WriteString(g, start_pos, new_line, 100, 30, v_font, 10, "r", "left", "Receipt No.", "Blue")

            prnt.WriteString(g, start_pos + 100, new_line, 300, 30, v_font, 10, "r", "left", dt(0).Item("r_type") + "-" + CStr(dt(0)("rpt_no")) + " -  Schedule", "black")

            new_line += 20

            prnt.WriteString(g, start_pos, new_line, 100, 30, v_font, 10, "r", "left", "Hundi No.", "Blue")
            prnt.WriteString(g, start_pos + 100, new_line, 100, 30, v_font, 10, "r", "left", dt(0)("hundi_code"), "black")

            new_line += 20

            prnt.WriteString(g, start_pos, new_line, 100, 30, v_font, 10, "r", "left", "Name", "Blue")
            prnt.WriteString(g, start_pos + 100, new_line, 300, 30, v_font, 10, "r", "left", dt(0).Item("ent_name"), "black")


            new_line += 20
            prnt.Drline(g, start_pos, new_line, 400, new_line)
            new_line += 10
            prnt.WriteString(g, start_pos, new_line, 150, 30, v_font, 10, "r", "left", "Denominations", "black")
            prnt.WriteString(g, start_pos + 150, new_line, 100, 30, v_font, 10, "r", "left", "Count", "black")
            prnt.WriteString(g, start_pos + 250, new_line, 100, 30, v_font, 10, "r", "left", "value", "black")
            new_line += 20
            prnt.Drline(g, start_pos, new_line, 400, new_line)
            new_line += 10
            Dim i As Integer = 0
            Dim j As Integer = 0
            For r As Integer = 0 To grid_col.Rows.Count - 1
                For C As Integer = 0 To dt.Rows.Count - 1
                    grid_col.Rows(r).Cells("cnt").Value = ""
                    grid_col.Rows(r).Cells("amount").Value = ""
                    If grid_col.Rows(r).Cells("id").Value = dt(C).Item("deno_id") Then
                        grid_col.Rows(r).Cells("cnt").Value = dt(C).Item("cnt")
                        Exit For
                    End If
                Next

                prnt.WriteString(g, start_pos, new_line, 150, 30, v_font, 9, "r", "left", grid_col.Rows(r).Cells("deno").Value, "black")

                If Val(grid_col.Rows(r).Cells("cnt").Value) < 1 Then
                    prnt.WriteString(g, start_pos + 150, new_line, 50, 30, v_font, 9, "r", "left", grid_col.Rows(r).Cells("cnt").Value, "black")
                ElseIf Val(grid_col.Rows(r).Cells("cnt").Value) > 0 Then
                    prnt.WriteString(g, start_pos + 150, new_line, 50, 30, v_font, 9, "r", "right", CInt(grid_col.Rows(r).Cells("cnt").Value), "black")
                    j = CInt(grid_col.Rows(r).Cells("cnt").Value) * CInt(grid_col.Rows(r).Cells("value").Value) / 100
                    i += j
                    prnt.WriteString(g, start_pos + 200, new_line, 100, 30, v_font, 9, "r", "right", j, "black")
                End If

                new_line += 25
            Next
            prnt.Drline(g, start_pos, new_line, 400, new_line)

            new_line += 10
            prnt.WriteString(g, start_pos, new_line, 100, 30, v_font, 10, "r", "left", "TOTAL ", "black")
            prnt.WriteString(g, start_pos + 200, new_line, 100, 30, v_font, 10, "r", "right", i, "black")
            new_line += 20
            prnt.WriteString(g, start_pos, new_line, 400, 30, v_font, 9, "r", "left", AmountInWords(i, Nothing, Nothing) & " only", "black")
            new_line += 20
            prnt.Drline(g, start_pos, new_line, 400, new_line)

            new_line += 30
            prnt.WriteString(g, start_pos, new_line, 150, 30, v_font, 10, "r", "left", "Secretary", "Blue")
            new_line += 20
            prnt.Footer(g, start_pos - 30, new_line + 20)
        End Using
    End Sub


    ''' <summary>
    ''' Draws a single receipt from out(0). The receipt number is r_type, a hyphen and rpt_no; the
    ''' date is formatted dd-MM-yyyy; then come the holder's name and address, the hundika code, and
    ''' the amount in figures and in words. The receiving user's name is fetched with GetUserName
    ''' for uid.
    ''' </summary>
    Private Sub ReceiptPrint(ByVal e As Object)
        Dim v_font As String = "AnjaliOldlipi"
        Dim new_line As Integer
        Dim start_pos As Integer

        Using g As Graphics = e.Graphics

            new_line = 30
            start_pos = 30
            Dim obj As New class_general
            prnt.Heading(g, 0, new_line, 750, 40, 13, "Blue", "")

            new_line += 30

            prnt.WriteString(g, 0, new_line, 750, 30, v_font, 12, "r", "center", "Hundika Collection Receipt", "Blue")

            new_line += 20

            prnt.Drline(g, start_pos, new_line, 700, new_line)
            new_line += 20

            prnt.WriteString(g, 300, new_line, 400, 30, v_font, 10, "r", "right", "Receipt No :  " + out(0).Item("r_type") + "-" + CStr(out(0)("rpt_no")), "black")
            new_line += 20

            prnt.WriteString(g, 300, new_line, 400, 30, v_font, 10, "r", "right", "Date : " & Format(out(0).Item("t_date"), "dd-MM-yyyy"), "black")
            new_line += 30

            prnt.WriteString(g, start_pos, new_line, 150, 30, v_font, 10, "r", "left", "Received from  :", "Blue")

            prnt.WriteString(g, start_pos + 100, new_line, 500, 30, v_font, 10, "r", "left", " Mr/Mrs " & removeDoubleSpace(out(0)("ent_name")) + ", " + removeDoubleSpace(out(0)("address")), "black")

            new_line += 20
            prnt.WriteString(g, start_pos, new_line, 150, 30, v_font, 10, "r", "left", "Account head: ", "Blue")
            prnt.WriteString(g, start_pos + 100, new_line, 500, 30, v_font, 10, "r", "left", "External hundika No." & removeDoubleSpace(out(0)("hundi_code")), "black")

            new_line += 20

            prnt.WriteString(g, start_pos, new_line, 150, 30, v_font, 10, "r", "left", "Amount: ", "Blue")
            prnt.WriteString(g, start_pos + 100, new_line, 500, 30, v_font, 10, "r", "left", out(0)("amount") & "(Rupees" & AmountInWords(out(0)("amount"), Nothing, Nothing) & " only)", "black")

            new_line += 20

            prnt.WriteString(g, start_pos, new_line, 150, 30, v_font, 10, "r", "left", "On account of: ", "Blue")
            prnt.WriteString(g, start_pos + 100, new_line, 500, 30, v_font, 10, "r", "left", "External hundika collection", "black")


            new_line += 30
            prnt.WriteString(g, start_pos, new_line, 200, 60, v_font, 10, "r", "left", "Receipt other than cash: ", "Blue")


            ' The rows of out2 are joined into one line, each as metal - qty - unit followed by "
            ' , ". The line is printed only when out2 has rows.
            Dim str As String = "Metal like("
            If out2.Rows.Count > 0 Then

                For r As Integer = 0 To out2.Rows.Count - 1

                    str += out2(r).Item("metal") + " - " + out2(r)("qty").ToString + " - " + out2(r).Item("unit") + " , "

                Next

                prnt.WriteString(g, start_pos + 150, new_line, 700, 60, v_font, 10, "r", "left", str + ")  valid only on verification of purity", "black")
            End If


            new_line += 40
            prnt.Drline(g, start_pos, new_line, 700, new_line)

            prnt.WriteString(g, start_pos + 500, new_line, 300, 30, v_font, 10, "r", "left", "Received By", "Blue")

            Dim uname As String
            Dim uobj = New class_user

            uname = uobj.GetUserName(uid)
            new_line += 50
            prnt.WriteString(g, start_pos, new_line, 150, 30, v_font, 10, "r", "left", "Secretary", "Blue")
            prnt.WriteString(g, start_pos + 500, new_line, 300, 30, v_font, 10, "r", "left", uname, "Blue")
            new_line += 20


            prnt.Footer(g, start_pos - 10, new_line + 20)

        End Using
    End Sub


    Private Sub btn_col_print2_Click(sender As Object, e As EventArgs)
        PrintReceipt(txtcoltid.Text, "schedule")
    End Sub

    Private Sub cmb_col_name_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_col_name.SelectedIndexChanged

    End Sub

    Private Sub cmb_col_hundi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_col_hundi.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Finds the holder for the chosen hundika among allotments with rpt_t_id above 0 and
    ''' booked_t_id 0, then selects that holder. Setting cmb_col_name raises that combo's own
    ''' SelectedValueChanged, which looks the hundika up again, so the two handlers trigger each
    ''' other. If no allotment matches, the combo goes back to the placeholder and clear2 blanks the
    ''' text fields.
    ''' </summary>
    Private Sub cmb_col_hundi_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_col_hundi.SelectedValueChanged
        ' Index 0 is skipped. In the full list that entry is the placeholder; in the one-entry
        ' list that fillhundiDetails binds, it is the loaded hundika, so loading a collection
        ' starts no lookup here.
        If cmb_col_hundi.SelectedIndex = 0 Then Exit Sub
        Dim obj As New class_dm
        If cmb_col_hundi.SelectedValue = 0 Then
            clear2()
            Exit Sub
        End If
        ' Placeholder 0 was handled above, so this query always has a real hundi_id to filter on.
        Dim dt As DataTable = obj.GetExternalHundiAllotDetails(" and rpt_t_id>0 and booked_t_id=0 and h.hundi_id= " & cmb_col_hundi.SelectedValue)
        If dt.Rows.Count = 0 Then
            cmb_col_hundi.SelectedValue = 0
            clear2()
            Exit Sub
        End If
        cmb_col_name.SelectedValue = dt(0).Item("entity_id")
    End Sub


    ''' <summary>
    ''' Looks the hundika up by its code as typed, doubling single quotes so the text stays a single
    ''' SQL literal. Unlike the other lookups, it does not filter on booked_t_id. It proceeds only
    ''' while SelectedText, the highlighted part of the edit text, is not empty.
    ''' </summary>
    Private Sub cmb_col_hundi_TextChanged(sender As Object, e As EventArgs) Handles cmb_col_hundi.TextChanged
        If cmb_col_hundi.SelectedIndex = 0 Then Exit Sub
        If cmb_col_hundi.SelectedText = "" Then Exit Sub
        Dim obj As New class_dm
        Dim dt As DataTable = obj.GetExternalHundiAllotDetails(" and rpt_t_id>0 and " & " h.hundi_code= '" & Replace(cmb_col_hundi.Text, "'", "''") & "'")
        If dt.Rows.Count = 0 Then
            cmb_col_name.SelectedValue = 0
            clear2()
            Exit Sub
        End If
        cmb_col_name.SelectedValue = dt(0).Item("entity_id")
        txt_address.Text = dt(0).Item("address")
        txt_col_mob.Text = dt(0).Item("mob")
    End Sub
    ''' <summary>
    ''' Blanks the address, the mobile number and the loaded id, but leaves the combos and the grid
    ''' as they are. Emptying txtcoltid lets btn_col_save run again.
    ''' </summary>
    Private Sub clear2()
        txt_address.Text = ""
        txt_col_mob.Text = ""
        txtcoltid.Text = ""
    End Sub

    ''' <summary>
    ''' Runs after any cell change, recomputes every row, and writes the grand total to tbtot for
    ''' Save to read. A row whose cnt is not numeric is skipped when blank, since an unset cell
    ''' holding Nothing also compares equal to an empty string; any other non-numeric text is
    ''' cleared from both cells.
    ''' </summary>
    Private Sub grid_col_CellValueChanged1(sender As Object, e As DataGridViewCellEventArgs) Handles grid_col.CellValueChanged
        ' total is Double, so fractional row amounts are summed without rounding.
        ' For example, count 3 of value 50 adds 1.5 to the total.
        Dim total As Double = 0
        For r As Integer = 0 To grid_col.Rows.Count - 1
            If IsNumeric(grid_col.Rows(r).Cells("cnt").Value) = False Then
                If grid_col.Rows(r).Cells("cnt").Value = "" Then Continue For
                If IsNumeric(grid_col.Rows(r).Cells("cnt").Value) = False Then
                    grid_col.Rows(r).Cells("cnt").Value = ""
                    grid_col.Rows(r).Cells("amount").Value = ""
                    Continue For
                End If
                grid_col.Rows(r).Cells("amount").Value = Val(grid_col.Rows(r).Cells("cnt").Value) * Val(grid_col.Rows(r).Cells("value").Value) / 100
                total += Val(grid_col.Rows(r).Cells("cnt").Value) * Val(grid_col.Rows(r).Cells("value").Value) / 100
                Continue For
            End If
            ' Rows with id 0 or below are left out of both the amount and the total.
            If grid_col.Rows(r).Cells("id").Value <= 0 Then
                Continue For
            End If
            ' A count of 0 is skipped, leaving that row's amount cell as it was.
            If grid_col.Rows(r).Cells("cnt").Value = 0 Then
                Continue For
            End If
            If IsNumeric(grid_col.Rows(r).Cells("cnt").Value) = False Then
                grid_col.Rows(r).Cells("cnt").Value = ""
                grid_col.Rows(r).Cells("amount").Value = ""
                Continue For
            End If
            ' Set only when it changes: Mono raises CellValueChanged for an equal value too.
            If Val(grid_col.Rows(r).Cells("amount").Value) <> Val(grid_col.Rows(r).Cells("cnt").Value) * Val(grid_col.Rows(r).Cells("value").Value) / 100 Then grid_col.Rows(r).Cells("amount").Value = Val(grid_col.Rows(r).Cells("cnt").Value) * Val(grid_col.Rows(r).Cells("value").Value) / 100
            ' Example: count 10 of value 500 adds 50, and count 3 of value 200 in another row adds
            ' 6, so tbtot becomes 56.
            total += Val(grid_col.Rows(r).Cells("cnt").Value) * Val(grid_col.Rows(r).Cells("value").Value) / 100
        Next
        ' The Double total is written as text, so a grid with no counts gives 0.
        tbtot.Text = total
    End Sub

    ''' <summary>
    ''' Handles new saves only: a loaded collection must be cleared first, so Save never gets an
    ''' old_tid from here. A Save result of 1 (incomplete or declined) exits silently, 0 shows
    ''' Error, and any other id refreshes the list and resets the form.
    ''' </summary>
    Private Sub btn_col_save_Click(sender As Object, e As EventArgs) Handles btn_col_save.Click
        If txtcoltid.Text <> "" Then
            MsgBox("Please press CLEAR button and retry")
            Exit Sub
        End If
        Dim c As Long = Save()
        If c = 1 Then Exit Sub
        If c = 0 Then
            MsgBox("Error")
            Exit Sub
        End If
        MsgBox("Success")
        fillgridcoldisplay()
        clear()
    End Sub

    ''' <summary>
    ''' Loads the collection in the clicked row, using the booked_t_id stored in its col_tid cell.
    ''' </summary>
    Private Sub grid_col_display_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_col_display.CellClick
        fillhundiDetails(grid_col_display.CurrentRow.Cells("col_tid").Value)

    End Sub

    Private Sub grid_col_display_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_col_display.CellContentClick

    End Sub

    ''' <summary>
    ''' Both print buttons set doc to "schedule" and pass the loaded id; PrintReceipt shows its
    ''' message when nothing is loaded.
    ''' </summary>
    Private Sub btn_col_print1_Click(sender As Object, e As EventArgs) Handles btn_col_print1.Click
        doc = "schedule"
        PrintReceipt(Val(txtcoltid.Text), doc)

    End Sub

    Private Sub btn_col_print2_Click_1(sender As Object, e As EventArgs) Handles btn_col_print2.Click
        doc = "schedule"

        PrintReceipt(Val(txtcoltid.Text), doc)
    End Sub

    ''' <summary>
    ''' Raised by the preview and by printing. It draws one page and leaves HasMorePages at its
    ''' default, so every document is a single page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If doc = "rpt" Then
            ReceiptPrint(e)
        Else
            PrintSchedule(e)
        End If

    End Sub

    Private Sub btn_col_show_Click_1(sender As Object, e As EventArgs) Handles btn_col_show.Click
        fillgridcoldisplay()
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when a collection is loaded, and Save then passes txtcoltid as
    ''' old_tid. With nothing loaded, this acts like a new save without the confirmation.
    ''' </summary>
    Private Sub btn_col_edit_Click_1(sender As Object, e As EventArgs) Handles btn_col_edit.Click

        If txtcoltid.Text <> "" Then
            If MsgBox("Are you sure to edit this transaction..?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        Dim c As Long = Save()
        If c = 1 Then Exit Sub
        If c = 0 Then
            MsgBox("Error")
            Exit Sub
        End If
        MsgBox("Success")
        fillgridcoldisplay()
        clear()
    End Sub

    ''' <summary>
    ''' Every key press resets the hundika, the holder and the address, and the lookup runs only
    ''' when the text is exactly 10 characters long. Typing a ninth digit just clears the selection;
    ''' the tenth searches allotments with rpt_t_id above 0 and booked_t_id 0.
    ''' </summary>
    Private Sub txt_col_mob_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_col_mob.KeyUp
        cmb_col_hundi.SelectedValue = 0
        txt_address.Text = ""
        cmb_col_name.SelectedValue = 0
        If Len(txt_col_mob.Text) <> 10 Then Exit Sub
        Dim obj As New class_dm
        Dim dt As DataTable = obj.GetExternalHundiAllotDetails(" and rpt_t_id>0 and booked_t_id=0 and e.mob= '" & Replace(txt_col_mob.Text, "'", "''") & "'")

        ' When nothing matches, a message is shown and the box is emptied, so the next key press
        ' starts over.
        If dt.Rows.Count = 0 Then
            cmb_col_hundi.SelectedValue = 0
            MsgBox("No hundika pending")
            txt_col_mob.Text = ""

            Exit Sub
        End If
        ' The save button is enabled or disabled according to booked_t_id of the first match.
        If dt(0).Item("booked_t_id") > 0 Then
            btn_col_save.Enabled = False
        Else
            btn_col_save.Enabled = True
        End If

        ' Setting the combos raises their change handlers, which may overwrite txt_col_mob and
        ' txt_address from their own lookups.
        txt_address.Text = dt(0).Item("address")
        cmb_col_hundi.SelectedValue = dt(0)("hundi_id")
        cmb_col_name.SelectedValue = dt(0)("ent_id")

    End Sub

    Private Sub txt_col_mob_TextChanged(sender As Object, e As EventArgs) Handles txt_col_mob.TextChanged

    End Sub

    Private Sub btn_clear_Click(sender As Object, e As EventArgs) Handles btn_clear.Click
        clear()
    End Sub

    Private Sub cmb_col_name_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_col_name.SelectedValueChanged
        Dim obj As New class_dm
        If cmb_col_name.SelectedIndex = 0 Then Exit Sub
        If cmb_col_name.SelectedValue = 0 Then
            cmb_col_hundi.SelectedValue = 0
            Exit Sub
        End If
        Dim dt As DataTable = obj.GetExternalHundiAllotDetails(" and rpt_t_id>0 and booked_t_id=0 and h.ent_id= " & cmb_col_name.SelectedValue)
        If dt.Rows.Count = 0 Then
            cmb_col_hundi.SelectedValue = 0
            Exit Sub
        End If
        cmb_col_hundi.SelectedValue = dt(0).Item("hundi_id")
        txt_address.Text = dt(0).Item("address")
        txt_col_mob.Text = dt(0).Item("mob")

    End Sub

    ''' <summary>
    ''' Deletes the loaded collection through DeleteExteranalHundiCount; with nothing loaded, Val
    ''' gives 0. Whatever the outcome, the combos and fields are reset, the form is cleared, and the
    ''' hundika list is reloaded.
    ''' </summary>
    Private Sub btn_col_delete_Click_1(sender As Object, e As EventArgs) Handles btn_col_delete.Click
        Dim t As New class_trans
        If t.DeleteExteranalHundiCount(Val(txtcoltid.Text)) = True Then
            MsgBox("Deleted...")
            fillgridcoldisplay()
        Else
            MsgBox("Error...")
        End If
        cmb_col_hundi.SelectedValue = 0
        cmb_col_name.SelectedValue = 0
        txt_address.Text = ""
        txtcoltid.Text = ""
        txt_col_mob.Text = ""
        clear()
        fillhundika()
    End Sub

    Private Sub grid_col_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_col.CellContentClick

    End Sub
    ''' <summary>
    ''' Appends year ids to cb_hundi_yr without clearing it first, so it is filled once, from Load.
    ''' The chosen year becomes part of the condition in btn_chk_Click.
    ''' </summary>
    Private Sub fillCombohundiyr()
        Dim t As New class_trans
        Dim dt As DataTable
        dt = t.GetHundiYr()
        For r As Integer = 0 To dt.Rows.Count - 1
            cb_hundi_yr.Items.Add(dt(r).Item("year_id"))
        Next
    End Sub
    ''' <summary>
    ''' Loads a count the same way as fillhundiDetails, but with a condition the caller builds. When
    ''' nothing comes back, it reports "Not yet counted" and resets the form instead of leaving it
    ''' as it was.
    ''' </summary>
    Private Sub fillhundiDetailsForPrint(ByVal condition As String)
        Dim tr As New class_trans
        Dim dt As DataTable
        dt = tr.GetBookedHundiDetails(condition)
        If dt.Rows.Count = 0 Then
            MsgBox("Not yet counted")
            clear()
            clear2()
            Exit Sub
        End If
        ' Same matching loop as in fillhundiDetails: each grid row is blanked and then receives
        ' the count of the detail row with the same deno_id, if there is one.
        For r1 As Integer = 0 To grid_col.Rows.Count - 1
            For c As Integer = 0 To dt.Rows.Count - 1
                grid_col.Rows(r1).Cells("cnt").Value = ""
                grid_col.Rows(r1).Cells("amount").Value = ""
                If grid_col.Rows(r1).Cells("id").Value = dt(c).Item("deno_id") Then
                    grid_col.Rows(r1).Cells("cnt").Value = dt(c).Item("cnt")
                    Exit For
                End If
            Next

        Next
        txtcoltid.Text = dt(0).Item("t_id")
        If IsDBNull(dt(0).Item("rpt_no")) = False Then txtOldrpt.Text = dt(0).Item("rpt_no")
        txt_col_mob.Text = dt(0).Item("mob")
        txt_address.Text = dt(0).Item("address")
        ' As in fillhundiDetails, the combos are narrowed to the loaded holder and hundika until
        ' clear restores the full lists.
        Dim d As New Dictionary(Of Int32, String)
        Dim d2 As New Dictionary(Of String, String)
        d2.Add(dt(0).Item("hundi_id"), dt(0)("hundi_code"))
        d.Add(dt(0)("ent_id"), dt(0)("ent_name"))
        Me.cmb_col_name.DataSource = New BindingSource(d, Nothing)
        Me.cmb_col_hundi.DataSource = New BindingSource(d2, Nothing)
        cmb_col_hundi.DisplayMember = "Value"
        cmb_col_hundi.ValueMember = "Key"
        cmb_col_name.DisplayMember = "Value"
        cmb_col_name.ValueMember = "Key"
    End Sub


    ''' <summary>
    ''' A hundi number is required. The condition uses Val on both fields, which reads leading
    ''' digits, so an empty year becomes 0.
    ''' </summary>
    Private Sub btn_chk_Click(sender As Object, e As EventArgs) Handles btn_chk.Click
        If txt_hno.Text = "" Then
            MsgBox("Select Hundi Number")
            Exit Sub
        End If

        fillhundiDetailsForPrint(" and eh.year_id=" & Val(cb_hundi_yr.Text) & " and hundi_num=" & Val(txt_hno.Text))

    End Sub

    ''' <summary>
    ''' Warns on every key released while no year is chosen, but does not stop the typing.
    ''' </summary>
    Private Sub txt_hno_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_hno.KeyUp
        If cb_hundi_yr.Text = "" Then
            MsgBox("Select Year")
        End If
    End Sub

    Private Sub txt_hno_TextChanged(sender As Object, e As EventArgs) Handles txt_hno.TextChanged

    End Sub

    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint

    End Sub
End Class
