' Builds a per-offering commission summary for a chosen date range and prints it on A4 through a
' preview dialog. The constructor fixes the columns of the shared det table from the commission
' categories. Clicking Show fills det from the report rows, adds a totals row and opens the
' preview, which draws det through PrintDocument1_PrintPage. On load, the preview's print button
' is swapped so that printing goes through a print dialog. The fields tt and pageCount hold
' page-break state: the page handler advances them and resets them after the last row.
Imports System.Drawing.Printing
Public Class commission
    Dim rpt = ""
    Dim prn As New Printing.PrintDocument
    Dim prnt As New printClass()
    ''' <summary>
    ''' Category rows (category_id, category_name) are read again on each Show, and their row order
    ''' sets the order of the category columns on the printed page.
    ''' </summary>
    Dim Out As New Data.DataTable
    ''' <summary>
    ''' Raw report rows for the range. The grouping in btn_show_Click expects the rows of one off_id
    ''' to be consecutive.
    ''' </summary>
    Dim Out1 As New Data.DataTable
    ''' <summary>
    ''' Page number printed near the top of each page, reset to 1 after the last page.
    ''' </summary>
    Dim pageCount = 0
    ''' <summary>
    ''' Summary table printed by the page handler, with one row per offering and then a totals row.
    ''' Its columns are set once in the constructor.
    ''' </summary>
    Dim det As New Data.DataTable
    Dim ln = 0
    Dim page = 1
    ''' <summary>
    ''' Index of the next det row to print. It is kept across PrintPage calls so that a continued
    ''' page resumes where the last one stopped.
    ''' </summary>
    Dim tt As Integer = 0
    Dim cnt As Integer = 0
    Dim linecount = 0
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Adds one Double column per category, named by category_name, after the name and count
        ' columns. btn_show_Click writes into these columns by the same names.
        Dim clr As New class_report
        Dim c As DataTable = clr.GetCommissionEmployees()
        det.Columns.Add("വഴിപാട്", GetType(String))
        det.Columns.Add("എണ്ണം", GetType(Integer))
        For i = 0 To c.Rows.Count - 1
            Dim catogery = c.Rows(i).Item("category_name")
            det.Columns.Add(CStr(catogery), GetType(Double))
        Next
        c.Dispose()
    End Sub

    Private Sub commission_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Replaces the first toolbar item of the preview with a button that reuses its image but
        ' sends clicks to PrintPreview_PrintClick. Other dialog layouts are handled by
        ' printClass.ReplacePreviewPrintButton.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            Dim ToolStripButton1 As New ToolStripButton
            ToolStripButton1.Image = DirectCast(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
            ToolStripButton1.ToolTipText = "Print"
            ToolStripButton1.DisplayStyle = ToolStripItemDisplayStyle.Image
            AddHandler ToolStripButton1.Click, AddressOf PrintPreview_PrintClick
            DirectCast(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
            DirectCast(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, ToolStripButton1)
        Else
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If
        dt_from.Format = DateTimePickerFormat.Custom
        dt_to.Format = DateTimePickerFormat.Custom
        dt_from.CustomFormat = "dd-MM-yyyy"
        dt_to.CustomFormat = "dd-MM-yyyy"
        dt_from.Value = Now
        dt_to.Value = Now
        ' Both pickers are capped at the day before today.
        dt_from.MaxDate = DateAdd(DateInterval.Day, -1, dt_from.Value)
        dt_to.MaxDate = DateAdd(DateInterval.Day, -1, dt_to.Value)
    End Sub
    Private Sub btn_show_Click(sender As Object, e As EventArgs) Handles btn_show.Click
        Dim clr As New class_report
        Out1 = clr.CommissionReport(dt_from.Value, dt_to.Value)
        Out = clr.GetCommissionEmployees()
        Dim offer As Integer = 0
        Dim idx As Integer = -1
        ' Clearing the rows keeps the columns, so each Show click rebuilds the rows from scratch.
        det.Rows.Clear()
        ' First pass: a new det row starts whenever off_id differs from the previous row's. It
        ' takes the name and qty from the first row of that group. offer starts at 0, so the first
        ' group opens a row unless its off_id is 0.
        For k = 0 To Out1.Rows.Count - 1
            Dim off_id = Out1(k)("off_id")
            If offer <> Out1(k)("off_id") Then
                idx = idx + 1
                det.Rows.Add()
                det(idx)("വഴിപാട്") = Out1(k)("offering_name")
                det(idx)("എണ്ണം") = Out1(k)("qty")
                offer = Out1(k)("off_id")
            End If
        Next
        ' Appends the totals row after the offering rows. The number passed to Rows.Add lands in
        ' the first column and is replaced by the label at once.
        det.Rows.Add(idx + 1)("വഴിപാട്") = "ആകെ"
        idx = -1
        offer = 0
        Dim idx_k = det.Rows.Count - 1
        ' Second pass: walks the same groups again so that idx advances in step with the rows made
        ' above. For each report row it scans every category to find the one matching cat_id.
        For i = 0 To Out1.Rows.Count - 1
            For k = 0 To Out.Rows.Count - 1
                ' The group's qty goes into the totals row count only on the first category of a
                ' new group, so each offering is counted once however many report rows it has.
                If offer <> Out1(i)("off_id") Then
                    idx = idx + 1
                    offer = Out1(i)("off_id")
                    If IsDBNull(det.Rows(idx_k)("എണ്ണം")) Then
                        det(idx_k)("എണ്ണം") = Out1(i)("qty")
                    Else
                        det(idx_k)("എണ്ണം") = Out1(i)("qty") + det.Rows(idx_k)("എണ്ണം")
                    End If

                End If
                ' Report rows without a cat_id add nothing to any category column.
                If Not IsDBNull(Out1(i)("cat_id")) Then
                    If Out(k)("category_id") = Out1(i)("cat_id") Then
                        Dim cat_name = Out(k)("category_name")
                        Dim val = Out1(i)("commission")
                        Dim isCommission = CBool(Out1(i)("commission"))
                        ' For temple_id 8, 1 and 20 the amount is commission × qty. A zero
                        ' commission adds nothing.
                        If temple_id = 8 Then
                            If CBool(Out1(i)("commission")) Then
                                det(idx)(cat_name) = (Out1(i)("commission") * Out1(i)("qty"))
                                ' An empty totals cell takes the first amount directly, because
                                ' adding to DBNull would fail. Later amounts are summed onto it.
                                If IsDBNull(det.Rows(idx_k)(cat_name)) Then
                                    det(idx_k)(cat_name) = Out1(i)("commission") * Out1(i)("qty")
                                Else
                                    det(idx_k)(cat_name) = det.Rows(idx_k)(cat_name) + Out1(i)("commission") * Out1(i)("qty")
                                End If
                            End If
                        ElseIf temple_id = 1 Then
                            If CBool(Out1(i)("commission")) Then
                                det(idx)(cat_name) = (Out1(i)("commission") * Out1(i)("qty"))
                                If IsDBNull(det.Rows(idx_k)(cat_name)) Then
                                    det(idx_k)(cat_name) = Out1(i)("commission") * Out1(i)("qty")
                                Else
                                    det(idx_k)(cat_name) = det.Rows(idx_k)(cat_name) + Out1(i)("commission") * Out1(i)("qty")
                                End If
                            End If
                        ElseIf temple_id = 20 Then
                            If CBool(Out1(i)("commission")) Then
                                det(idx)(cat_name) = (Out1(i)("commission") * Out1(i)("qty"))
                                If IsDBNull(det.Rows(idx_k)(cat_name)) Then
                                    det(idx_k)(cat_name) = Out1(i)("commission") * Out1(i)("qty")
                                Else
                                    det(idx_k)(cat_name) = det.Rows(idx_k)(cat_name) + Out1(i)("commission") * Out1(i)("qty")
                                End If
                            End If
                        Else
                            If CBool(Out1(i)("commission")) Then
                                ' For any other temple_id the amount is also scaled by rate/100.
                                ' For example, commission 5, qty 3 and rate 200 give 5 × 3 × 200 /
                                ' 100 = 30.
                                det(idx)(cat_name) = Out1(i)("commission") * Out1(i)("qty") * Out1(i)("rate") / 100
                                If IsDBNull(det.Rows(idx_k)(cat_name)) Then
                                    det(idx_k)(cat_name) = Out1(i)("commission") * Out1(i)("qty") * Out1(i)("rate") / 100
                                Else
                                    det(idx_k)(cat_name) = det.Rows(idx_k)(cat_name) + Out1(i)("commission") * Out1(i)("qty") * Out1(i)("rate") / 100
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Next
        pageCount = 1
        ' A4 portrait. The preview then draws each page through PrintDocument1_PrintPage.
        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        PrintDocument1.DefaultPageSettings.Landscape = False
        PrintPreviewDialog1.Document = PrintDocument1
        prn = PrintDocument1
        prn.DefaultPageSettings.Margins.Top = 0
        prn.DefaultPageSettings.Margins.Top = 0
        PrintPreviewDialog1.ShowDialog()
    End Sub
    Private Sub PrintPreview_PrintClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            PrintDialog1.Document = PrintDocument1
            PrintDialog1.AllowSomePages = True
            ' Printing raises PrintPage again, starting from row tt, which the preview's last page
            ' has reset to 0.
            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
            End If
        Catch ex As Exception
            ' Any print failure is shown to the user in a message box.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Draws the table at fixed x positions: offering names from 20, counts at 310 and category
    ''' columns every 105 pixels from 400. Each det row uses 40 pixels of height: 20 for text and 20
    ''' after its underline.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim rptf As String = "AnjaliOldlipi"
        Using graph As Graphics = e.Graphics
            Dim left As Integer = 0
            Dim topm As Integer = 20
            Dim top As Integer = 10
            Dim right1 As Integer = 600
            Dim down1 As Integer = top + 100
            Dim lines As Integer
            ln = 1
            ' page is 1 from its initial value, so every page draws the heading block and column
            ' headers.
            If page = 1 Then
                prnt.WriteString(graph, 350, top, 150, 30, rptf, 10, "r", "left", pageCount, "black")
                prnt.Heading(graph, 40, top, 800, 30, 15, "Blue", Address)
                prnt.WriteString(graph, 0, top + 80, 800, 30, rptf, 12, "r", "center", "വഴിപാട് കൂറ്   " & Format(dt_from.Value, "dd-MM-yyyy") & "  മുതൽ  " & Format(dt_to.Value, "dd-MM-yyyy") & " വരെ", "black")
                top = top + 100
                prnt.Drline(graph, topm, top, topm + 600, top)
                top = top + 20
                prnt.WriteString(graph, topm, top, 300, 50, "AnjaliOldlipi", 10, "r", "center", "വഴിപാട്", "black")
                prnt.WriteString(graph, 210, top, 300, 50, "AnjaliOldlipi", 10, "r", "center", "എണ്ണം", "black")
                topm = 400
                For k = 0 To Out.Rows.Count - 1
                    prnt.WriteString(graph, topm, top, 100, 50, "AnjaliOldlipi", 10, "r", "center", Out(k)("category_name"), "black")
                    topm = topm + 105
                Next
                ' right1 marks the right end of the last category header and is the end point of
                ' every horizontal rule.
                right1 = topm - 5
                ' topm - topm sets the x origin back to 0 before it moves to the table's left edge
                ' at 20.
                topm = topm - topm
                top = top - 20
                topm = topm + 20
                prnt.Drline(graph, topm, top, right1, top)
                top = top + 60
                prnt.Drline(graph, topm, top, right1, top)
                topm = topm + 10
                top = top + 20
                cnt = Out.Rows.Count
                ' Prints from row tt onward. tt and lines advance together, so tt always points at
                ' the next unprinted row.
                For i = tt To det.Rows.Count - 1
                    ' After 22 rows on this page, closes the table with vertical rules and asks
                    ' for another page. lines is local, so it starts again at 0 on the next call.
                    If lines > 21 Then
                        prnt.Drline(graph, topm - 10, down1, topm - 10, top - 25)
                        prnt.Drline(graph, topm + 300, down1, topm + 300, top - 25)
                        topm = 395
                        ' Draws cnt + 1 vertical rules at 395, 500 and so on, which border each
                        ' category column on both sides.
                        For k = 0 To cnt
                            prnt.Drline(graph, topm, down1, topm, top - 25)
                            topm = topm + 105
                        Next
                        pageCount = pageCount + 1
                        e.HasMorePages = True
                        Return
                    Else
                        prnt.WriteString(graph, topm, top, 300, 20, "AnjaliOldlipi", 9, "r", "left", det(i)("വഴിപാട്"), "black")
                        left = topm + 300
                        If Not IsDBNull(det(i)("എണ്ണം")) Then
                            prnt.WriteString(graph, 310, top, 50, 20, "AnjaliOldlipi", 9, "r", "right", det(i)("എണ്ണം"), "black")
                        End If
                        left = left + 50
                        For k = 0 To cnt - 1
                            ' Empty category cells print nothing. Others print with two decimals
                            ' under their category, looked up by the name from Out.
                            If Not IsDBNull(det(i)(Out(k)("category_name"))) Then
                                prnt.WriteString(graph, left, top, 110, 20, "AnjaliOldlipi", 9, "r", "right", FormatNumber(det(i)(Out(k)("category_name")), 2), "black")
                            End If
                            left = left + 105
                        Next
                        top = top + 20
                        prnt.Drline(graph, topm - 10, top, right1, top)
                        top = top + 20

                        lines = lines + 1
                        tt = tt + 1
                    End If
                Next

                ' Vertical rules run from down1, the table top at 110, to just above the last
                ' row's baseline.
                prnt.Drline(graph, topm - 10, down1, topm - 10, top - 25)
                prnt.Drline(graph, topm + 300, down1, topm + 300, top - 25)
                topm = 395
                For k = 0 To cnt
                    prnt.Drline(graph, topm, down1, topm, top - 25)
                    topm = topm + 105
                Next
                Out.Dispose()
                ' Resets tt and pageCount so that the next preview or print starts at row 0 and
                ' page 1.
                tt = 0
                pageCount = 1
                e.HasMorePages = False
            End If
        End Using


    End Sub
End Class
