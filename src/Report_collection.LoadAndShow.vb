' Sets up three print-preview dialogs and builds two collection reports: one per cashier and one
' for a single hundi. On load, each preview's first toolbar button is replaced by one wired to
' this form's own print handler, each dialog is bound to its document, and temple-specific
' controls are shown according to temple_id. btcoll reveals and fills the cashier picker, and
' btshow sends the request to whichever report's controls are visible. Both report paths load rows
' into the shared out table, reset pageCount, lastRow and icount, choose a paper size and open the
' preview modally.
Imports System.Drawing.Printing

Partial Public Class Report_collection
    Inherits System.Windows.Forms.Form

    Private Sub Report_collection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Custom pickers with no format of their own show the short date under .NET and nothing under Mono.
        dtcollfrom.CustomFormat = "dd-MM-yyyy"
        dtcollto.CustomFormat = "dd-MM-yyyy"


        ' Only PrintPreviewDialog1's second child is tested, yet this branch also casts
        ' Controls(1) of the other two dialogs to ToolStrip, so all three dialogs are taken to
        ' share that layout.
        If TypeOf Me.PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            Dim printPreviewToolStripButton As New ToolStripButton()
            Dim mainPrintPreviewToolStripButton As New ToolStripButton()
            Dim hundiPrintPreviewToolStripButton As New ToolStripButton()

            ' The image at index 0 of the toolbar's ImageList is reused, so the new button keeps
            ' the stock print button's look.
            printPreviewToolStripButton.Image = CType(Me.printCashwiseDialog.Controls(1), ToolStrip).ImageList.Images(0)
            printPreviewToolStripButton.ToolTipText = "Print"
            printPreviewToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image

            mainPrintPreviewToolStripButton.Image = CType(Me.PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
            mainPrintPreviewToolStripButton.ToolTipText = "Print"
            mainPrintPreviewToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image

            hundiPrintPreviewToolStripButton.Image = CType(Me.prntHundiDilog.Controls(1), ToolStrip).ImageList.Images(0)
            hundiPrintPreviewToolStripButton.ToolTipText = "Print"
            hundiPrintPreviewToolStripButton.DisplayStyle = ToolStripItemDisplayStyle.Image

            AddHandler printPreviewToolStripButton.Click, AddressOf PrintCashWise_PrintClick
            AddHandler mainPrintPreviewToolStripButton.Click, AddressOf Print_PrintClick
            AddHandler hundiPrintPreviewToolStripButton.Click, AddressOf PrintHundi_PrintClick

            ' RemoveAt(0) followed by Insert(0) puts the custom button in the stock print button's
            ' place, so pressing print runs this form's handler instead of the dialog's default
            ' printing.
            CType(Me.printCashwiseDialog.Controls(1), ToolStrip).Items.RemoveAt(0)
            CType(Me.printCashwiseDialog.Controls(1), ToolStrip).Items.Insert(0, printPreviewToolStripButton)
            CType(Me.PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
            CType(Me.PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, mainPrintPreviewToolStripButton)

            CType(Me.prntHundiDilog.Controls(1), ToolStrip).Items.RemoveAt(0)
            CType(Me.prntHundiDilog.Controls(1), ToolStrip).Items.Insert(0, hundiPrintPreviewToolStripButton)
        Else
            ' Without a ToolStrip at that position, the swap is handed to
            ' printClass.ReplacePreviewPrintButton with the same three handlers.
            printClass.ReplacePreviewPrintButton(Me.printCashwiseDialog, AddressOf PrintCashWise_PrintClick)
            printClass.ReplacePreviewPrintButton(Me.PrintPreviewDialog1, AddressOf Print_PrintClick)
            printClass.ReplacePreviewPrintButton(Me.prntHundiDilog, AddressOf PrintHundi_PrintClick)
        End If

        ' With OriginAtMargins False, drawing coordinates start at the printable area's corner
        ' rather than inside the margins.
        Me.printCashwiseDialog.Document = Me.printCashwiseDocument
        Me.printCashwiseDocument.OriginAtMargins = False


        Me.PrintDialog1.Document = Me.PrintDocument1
        PrintDocument1.OriginAtMargins = False

        Me.prntHundiDilog.Document = Me.prntHundiDoc
        prntHundiDoc.OriginAtMargins = False

        ' The elnemex option is shown and enabled only for temple 1 and temple 13.
        If temple_id = 1 Then
            chk_elnemex.Visible = True
            chk_elnemex.Enabled = True
        ElseIf temple_id = 13 Then
            chk_elnemex.Visible = True
            chk_elnemex.Enabled = True
        Else
            chk_elnemex.Visible = False
            chk_elnemex.Enabled = False
        End If

        ' Button4 exists only for temple 16; every other temple has it hidden and disabled.
        If temple_id = 16 Then
            Button4.Visible = True
            Button4.Enabled = True
        Else
            Button4.Enabled = False
            Button4.Visible = False
        End If

    End Sub

    Private Sub btcoll_Click(sender As Object, e As EventArgs) Handles btcoll.Click
        ' The elnemex report comes only through the ALL button, so a checked elnemex box stops the
        ' cashier-wise flow.
        If chk_elnemex.Checked = True Then
            MsgBox("ആരതി റിപ്പോർട്ട് കിട്ടാൻ ALL എന്ന ബട്ടൺ അമർത്തുക")
            Exit Sub
        End If
        ' The hundi grid is hidden first because btshow_Click picks its report by which controls
        ' are visible.
        hundiclose()
        Active = "CashierWise"
        Me.lblcash.Visible = True
        Me.cbcashier.Visible = True
        Me.btshow.Visible = True
        fillCshierCombo()
    End Sub

    Private Sub cashierwiseclose()
        Me.lblcash.Visible = False
        Me.cbcashier.Visible = False
        Me.btshow.Visible = False
    End Sub
    Private Sub hundiclose()
        Me.gvhundi.Visible = False
        Me.btshow.Visible = False
    End Sub
  
    ''' <summary>
    ''' Lists the employees who have collections between the two picker dates, sent as yyyy-MM-dd.
    ''' An empty result leaves the combo untouched. Otherwise it binds a dictionary whose first
    ''' entries are "0" for the placeholder and "1" for All, so the ValueMember Key is the cashier
    ''' id as a string.
    ''' </summary>
    Private Sub fillCshierCombo()

        Dim data As New class_collection_reports()
        Dim user1 As New class_general()
        Dim searchData As DataTable = data.GetCollectionEmployees(Format(dtcollfrom.Value, "yyyy-MM-dd"), Format(dtcollto.Value, "yyyy-MM-dd"))

        If searchData.Rows.Count > 0 Then
            cbcashier.DataSource = Nothing
            cbcashier.DisplayMember = ""
            cbcashier.ValueMember = ""
            Dim dic_bank1 As Dictionary(Of String, String)
            Dim count As Integer
            count = searchData.Rows.Count
            If count = 0 Then
                Exit Sub
            End If
            dic_bank1 = New Dictionary(Of String, String)()
            Dim ent As New class_entity()
            dic_bank1.Add("0", "Select.......")
            ' The integer 1 is converted to the string key "1" when it is added.
            dic_bank1.Add(1, "All")
            For i As Integer = 0 To searchData.Rows.Count - 1
                ' Dictionary keys must be unique. A u_id that repeats or equals "0" or "1", the keys
                ' already used by the placeholder and All, is not added again.
                If Not dic_bank1.ContainsKey(CStr(searchData(i)!u_id)) Then
                    dic_bank1.Add(searchData(i)!u_id, searchData(i)!ent_name)
                End If
            Next
            cbcashier.DataSource = New BindingSource(dic_bank1, Nothing)
            cbcashier.DisplayMember = "Value"
            cbcashier.ValueMember = "Key"
            cbcashier.SelectedValue = CStr(cbcashier.SelectedValue)
            searchData.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Each click rebuilds the list from the current dates, so a changed range is picked up before
    ''' a choice is made.
    ''' </summary>
    Private Sub cbcashier_Click(sender As Object, e As EventArgs) Handles cbcashier.Click
        fillCshierCombo()
    End Sub

    Private Sub cbcashier_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbcashier.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' If both the cashier controls and the hundi grid were visible, the cashier report would win.
    ''' </summary>
    Private Sub btshow_Click(sender As Object, e As EventArgs) Handles btshow.Click
        If cbcashier.Visible = True Then
            cashier = cbcashier.SelectedValue
            ShowCashierwise()

        ElseIf gvhundi.Visible = True Then
            ShowHundiReport()
        End If
    End Sub

    ''' <summary>
    ''' Exactly one row of gvhundi must have its "id" cell checked. The loop counts the checked rows
    ''' and keeps the tid and name of the last one. For example, with rows 2 and 5 checked, n
    ''' becomes 2 and the user is told to select only one.
    ''' </summary>
    Private Sub ShowHundiReport()
        Dim data As New class_collection_reports()
        Dim n, hid As Integer
        n = 0
        hid = 0
        For i As Integer = 0 To gvhundi.Rows.Count - 1
            If gvhundi.Rows(i).Cells("id").Value = True Then
                n = n + 1
                hid = gvhundi.Rows(i).Cells("tid").Value
                ' hundi_name joins the hundi and dt cells with " - " for use as the report title.
                hundi_name = (gvhundi.Rows(i).Cells("hundi").Value + " - " + gvhundi.Rows(i).Cells("dt").Value)
            End If
        Next
        If n > 1 Then
            MsgBox("Please select only one ")
            Exit Sub
        ElseIf n = 0 Then
            MsgBox("You have not selected anything")
            Exit Sub
        End If
        ' A filter fragment is appended to the query; hid 7 gives " and hc.t_id = 7".
        out = data.GetHundiForReport(" and hc.t_id = " & hid)
        Dim pd1 As New PrintDocument()
        Dim ps1 As New PaperSize
        ' Temples 12 and 8 print on legal paper; all others print on A4.
        If temple_id = 12 Then
            Me.prntHundiDoc.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(prntHundiDoc, "legal")
        ElseIf temple_id = 8 Then
            Me.prntHundiDoc.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(prntHundiDoc, "legal")
        Else
            Me.prntHundiDoc.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(prntHundiDoc, "A4")
        End If
        Me.prntHundiDilog.Document = Me.prntHundiDoc
        With Me.prntHundiDoc
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        ' The paging counters are reset before every preview. lastRow is the index of the final
        ' row, so 25 rows give 24.
        pageCount = 1
        lastRow = out.Rows.Count - 1
        icount = 0
        Me.prntHundiDilog.ShowDialog()
    End Sub


    ''' <summary>
    ''' Fetches collections for the date range and the selected cashier key converted to Integer.
    ''' The placeholder passes 0 and All passes 1 through the same call.
    ''' </summary>
    Private Sub ShowCashierwise()

        Dim data As New class_collection_reports()
        out = data.GetCollectionCasheirWise(Format(dtcollfrom.Value, "yyyy-MM-dd"), Format(dtcollto.Value, "yyyy-MM-dd"), CInt(cbcashier.SelectedValue))

        ' An empty result shows a message and opens no preview, leaving out holding the empty
        ' table.
        If out.Rows.Count = 0 Then
            MsgBox("No Data...")
            Exit Sub
        Else

            pageCount = 1
            lastRow = out.Rows.Count - 1
            icount = 0

            Dim pd1 As New PrintDocument()
            Dim ps1 As New PaperSize
            If temple_id = 12 Then
                Me.printCashwiseDocument.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(printCashwiseDocument, "legal")
            ElseIf temple_id = 8 Then
                Me.printCashwiseDocument.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(printCashwiseDocument, "legal")
            Else
                Me.printCashwiseDocument.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(printCashwiseDocument, "A4")
            End If
            Me.printCashwiseDialog.Document = Me.printCashwiseDocument
            With Me.printCashwiseDocument
                .DefaultPageSettings.Margins.Top = 0
                .DefaultPageSettings.Landscape = False
            End With
            ' ShowDialog is modal, so the preview stays open until it is closed before this method
            ' returns.
            Me.printCashwiseDialog.ShowDialog()
        End If


    End Sub

End Class
