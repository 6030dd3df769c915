' Prints a paged donation report from the rows of out1, and sets up the form's print preview and
' date range when the form loads. PrintDonations runs once per printed page, with e as the page
' event arguments used late-bound. It draws the heading and column grid, then prints rows from
' rowCount to lastRow, twenty to a page, adding each amount to tot. The fields rowCount, pageCount
' and tot carry state from one page call to the next and are reset only after the final page. The
' load handler routes the preview's print button through PrintDialog, so the same PrintDocument
' prints either way.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class annual_acc
    Inherits System.Windows.Forms.Form


    Private Sub PrintDonations(e As Object)
        Dim font As String = "AnjaliOldlipi"
        Using g As Graphics = e.Graphics

            ' Page number in the top right corner, then the address heading across the page.
            prnt.WriteString(g, 350, 10, 150, 30, font, 10, "r", "left", pageCount, "black")
            prnt.Heading(g, 40, 20, 700, 30, 15, "Blue", Address())
            Dim ik As Integer = 30
            Dim x1 As Integer = 180, x2 As Integer = 20

            'print column heading and address to all pages
            Dim i As Integer = 1
            ' ik is the running vertical position: 60 for the title, 90 for the grid top, 100 for
            ' the column labels, 130 for the rule below them and 140 for the first row.
            ik = ik + 30
            prnt.WriteString(g, x2, ik, 700, 30, font, 15, "r", "center", "സംഭാവന റിപ്പോർട്ട് " & Format(dtfrom.Value, "dd-MM-yyyy") & " To " & Format(dtto.Value, "dd-MM-yyyy"), "black")

            ik = ik + 30
            prnt.Drline(g, x2, ik, 780, ik)
            ' These vertical lines set the column edges at offsets 0, 100, 220, 420 and 650 from
            ' x2, with the right border at 780; the row loop redraws the same edges.
            prnt.Drline(g, x2, ik, x2, ik + 40)
            prnt.Drline(g, x2 + 100, ik, x2 + 100, ik + 40)
            prnt.Drline(g, x2 + 220, ik, x2 + 220, ik + 40)
            prnt.Drline(g, x2 + 420, ik, x2 + 420, ik + 40)
            prnt.Drline(g, x2 + 650, ik, x2 + 650, ik + 40)
            prnt.Drline(g, 780, ik, 780, ik + 40)

            ik = ik + 10

            prnt.WriteString(g, x2, ik, 100, 30, font, 10, "r", "center", "തിയ്യതി", "black")
            prnt.WriteString(g, x2 + 120, ik, 100, 30, font, 10, "r", "center", "രസീത്" & ChrW(&H200C) & " നമ്പർ", "black")
            prnt.WriteString(g, x2 + 200, ik, 250, 30, font, 10, "r", "center", "പേര്", "black")
            prnt.WriteString(g, x2 + 420, ik, 230, 30, font, 10, "r", "left", "തരം", "black")
            prnt.WriteString(g, x2 + 650, ik, 100, 30, font, 10, "r", "center", "തുക", "black")

            ik = ik + 30
            prnt.Drline(g, x2, ik, 780, ik)


            ik = ik + 10

            ' dsp holds the last printed date and starts with a value that no row date is expected
            ' to match, so the first row always prints its date.
            Dim dsp As String = "01-01-1990"
            'print detail

            For j As Object = rowCount To lastRow

                ' A date prints only when it differs from the row above, with a full-width rule;
                ' repeated dates leave the date cell blank and the rule starts after the date
                ' column.
                If dsp <> Format(out1(j)("t_date"), "dd-MM-yyyy") Then
                    prnt.WriteString(g, x2, ik, 100, 30, font, 10, "r", "left", Format(out1(j)("t_date"), "dd-MM-yyyy"), "black")
                    prnt.Drline(g, x2, ik - 10, 780, ik - 10)
                Else
                    prnt.Drline(g, x2 + 100, ik - 10, 780, ik - 10)
                End If
                dsp = Format(out1(j)("t_date"), "dd-MM-yyyy")

                prnt.WriteString(g, x2 + 120, ik, 100, 30, font, 10, "r", "left", out1(j)("r_type") + " - " + out1(j)("rpt_no").ToString, "black")
                prnt.WriteString(g, x2 + 220, ik, 200, 30, font, 10, "r", "left", out1(j)("ent_name"), "black")
                prnt.WriteString(g, x2 + 420, ik, 230, 30, font, 10, "r", "left", out1(j)("description"), "black")
                prnt.WriteString(g, x2 + 650, ik, 100, 30, font, 10, "r", "right", out1(j)("amount"), "black")

                prnt.Drline(g, x2, ik - 20, x2, ik + 40)
                prnt.Drline(g, x2 + 100, ik - 20, x2 + 100, ik + 40)
                prnt.Drline(g, x2 + 220, ik - 20, x2 + 220, ik + 40)
                prnt.Drline(g, x2 + 420, ik - 20, x2 + 420, ik + 40)
                prnt.Drline(g, x2 + 650, ik - 20, x2 + 650, ik + 40)
                prnt.Drline(g, 780, ik - 20, 780, ik + 40)

                ' Each row takes 50 units, so twenty rows move ik from 140 to 1140.
                ik = ik + 50

                tot = tot + out1(j)("amount")
                rowCount = rowCount + 1
                i = i + 1

                ' i starts at 1 and passes 20 after the twentieth row, which ends the page unless
                ' that row is lastRow.
                If j < lastRow And i > 20 Then
                    rowCount = j + 1
                    If noprint = False Then
                        ' Records the page number, the next starting row and the running totals
                        ' for this page.
                        Orpt1.CollRptArr.Rows.Add(pageCount, rowCount, vtot, dis, tot)

                    End If
                    pageCount = pageCount + 1
                    ' Returning here skips the resets at the end, so the next call resumes at
                    ' rowCount with tot still summed.
                    e.HasMorePages = True
                    prnt.Drline(g, x2, ik - 10, 780, ik - 10)
                    Return
                End If
            Next

            prnt.Drline(g, x2, ik - 10, 780, ik - 10)

            ' The grand total prints only when the range reaches the last row of out1.
            If lastRow = out1.Rows.Count - 1 Then
                prnt.Drline(g, x2, ik - 10, x2, ik + 30)
                prnt.Drline(g, 780, x1 - 10, 780, ik + 30)
                prnt.WriteString(g, x2 + 380, ik, 200, 30, font, 12, "b", "left", "", "black")
                prnt.WriteString(g, x2 + 380, ik, 200, 30, font, 12, "b", "left", "ആകെ", "black")
                prnt.WriteString(g, x2 + 600, ik, 150, 30, font, 12, "b", "right", FormatNumber(tot, 2), "black")
                ik = ik + 30
                prnt.Drline(g, x2, ik, 780, ik)
            End If

            e.HasMorePages = False

        End Using
        ' Reached only after the final page, so a new print job starts from row 0 with zero
        ' totals.
        vtot = 0
        tot = 0
        rowCount = 0

    End Sub


    Private Sub annual_acc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This swaps the preview toolbar's first button for one with the same image. The new
        ' button opens PrintDialog before printing. Controls(1) is the preview
        ' ToolStrip under .NET; under Mono printClass swaps its ToolBar button.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
            ' The replacement button takes the first image from the preview toolbar's ImageList,
            ' so it looks like the button it replaces.
            Dim readPreviewIcon As New ToolStripButton With {.Image = CType(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0), .ToolTipText = "Print", .DisplayStyle = ToolStripItemDisplayStyle.Image}
            AddHandler readPreviewIcon.Click, AddressOf PrintPreview_PrintClick
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
            CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, readPreviewIcon)
        Else
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf PrintPreview_PrintClick)
        End If

        PrintPreviewDialog1.Document = PrintDocument1
        ' With OriginAtMargins off, drawing coordinates are measured from the page's printable
        ' top-left corner, not from the margins.
        PrintDocument1.OriginAtMargins = False
        FinYearCombo(cmb_monthcal)
        dtfrom.Format = DateTimePickerFormat.Custom
        dtto.Format = DateTimePickerFormat.Custom
        dtfrom.CustomFormat = "dd-MM-yyyy"
        dtto.CustomFormat = "dd-MM-yyyy"
        ' The range defaults to the start of the financial year that contains today, up to today.
        dtfrom.Value = GetFinancialYearStart(Now)
        dtto.Value = Now
        ' Checking rddt fires rddt_CheckedChanged, which shows the date pickers; rdyr stays
        ' hidden.
        rddt.Checked = True
        rdyr.Visible = False
    End Sub

    ''' <summary>
    ''' Only rddt is wired here, but clearing it when the other radio button is chosen raises the
    ''' same event, so the ElseIf branch covers the year mode.
    ''' </summary>
    Private Sub rddt_CheckedChanged(sender As Object, e As EventArgs) Handles rddt.CheckedChanged
        If rddt.Checked = True Then
            cmb_monthcal.Visible = False
            cmb_monthcal.Enabled = False
            dtfrom.Visible = True
            dtto.Visible = True
            dtfrom.Enabled = True
            dtto.Enabled = True
            Me.Label1.Text = "Select Date"

        ElseIf rdyr.Checked = True Then
            cmb_monthcal.Visible = True
            cmb_monthcal.Enabled = True
            dtfrom.Enabled = False
            dtto.Enabled = False
            dtfrom.Visible = False
            dtto.Visible = False
            Me.Label1.Text = "Select Financial Year"
        End If
    End Sub

    Private Sub PrintPreview_PrintClick(sender As Object, e As EventArgs)
        Try
            PrintDialog1.Document = PrintDocument1
            ' Lets the user choose a page range in the dialog.
            PrintDialog1.AllowSomePages = True

            If (PrintDialog1.ShowDialog() = DialogResult.OK) Then
                PrintDialog1.Document = PrintDocument1
                PrintDialog1.Document.Print()
            End If

        Catch ex As Exception
            ' Print errors are shown to the user, not raised to the caller.
            MessageBox.Show(ex.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
