' Builds collection reports over the date range in dtcollfrom and dtcollto and shows them in a
' print preview. Each button handler calls cashierwiseclose and hundiclose, sets the form-level
' Active key to name the report, resets the shared paging counters and totals, then loads a
' DataTable into out. It derives half and lastRow from that table, sets the paper size on
' PrintDocument1 and opens PrintPreviewDialog1. Loading and resetting must come before ShowDialog,
' because the preview renders the document as soon as it opens, using whatever state these fields
' hold.
Imports System.Drawing.Printing

Partial Public Class Report_collection
    Inherits System.Windows.Forms.Form

    Private Sub btn_donation_Click(sender As Object, e As EventArgs) Handles btn_donation.Click
        ' The checked option is handled only by the ALL button, so this report shows a message
        ' pointing there and stops before any state is changed.
        If chk_elnemex.Checked Then
            MsgBox("ആരതി റിപ്പോർട്ട് കിട്ടാൻ ALL എന്ന ബട്ടൺ അമർത്തുക")
            Exit Sub
        End If
        Call cashierwiseclose()
        Call hundiclose()

        Active = "donations"
        Dim printdoc As PrintDocument = New System.Drawing.Printing.PrintDocument()
        Dim PaperSize As New System.Drawing.Printing.PaperSize

        Dim col As New class_collection_reports
        ' Counters and totals are cleared on every click so that a second preview does not
        ' continue from the previous run's paging or sums.
        rowCount = 0
        pageCount = 1
        icount = 0
        ofdate = ""
        tot = 0
        vtot = 0
        ' The date filter is passed as a text fragment with both ends formatted yyyy-MM-dd, and
        ' between includes both the start and end dates.
        out = col.GetDonationDetails(" and t_date between '" & Format(dtcollfrom.Value, "yyyy-MM-dd") & "' and '" & Format(dtcollto.Value, "yyyy-MM-dd") & "'")

        dis = col.GetDiscount(Format(dtcollfrom.Value, "yyyy-MM-dd"), Format(dtcollto.Value, "yyyy-MM-dd"), 1, "611001")
        ' Math.Round uses banker's rounding, so 7 rows give 3.5 rounded to 4, plus 1 is 5, while 5
        ' rows give 2.5 rounded to 2, plus 1 is 3. An empty table gives half 1 and lastRow -1.
        half = Math.Round(out.Rows.Count / 2, 0) + 1
        lastRow = out.Rows.Count - 1

        ' Temple ids 12 and 8 get legal paper and every other id gets A4, whereas the other
        ' reports take the size from paper_size.
        If temple_id = 12 Then
            PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "legal")
        ElseIf temple_id = 8 Then
            PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "legal")
        Else
            PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, "A4")
        End If

        PrintPreviewDialog1.Document = PrintDocument1
        With Me.PrintDocument1
            ' The top margin and portrait orientation are reapplied on every click, after the
            ' paper size has been set.
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub btnAll_Click(sender As Object, e As EventArgs) Handles btnAll.Click
        ' Unlike the other reports, this one has no early exit, because the checkbox changes its
        ' data source instead of blocking it.
        Call cashierwiseclose()
        Call hundiclose()
        Active = "Offerings"
        offeringOnly = False
        Dim printdoc As PrintDocument = New System.Drawing.Printing.PrintDocument()
        Dim PaperSize As New System.Drawing.Printing.PaperSize

        Dim col As New class_collection_reports
        rowCount = 0
        pageCount = 1
        icount = 0
        ofdate = ""
        tot = 0
        vtot = 0
        ' The other source is used only when the checkbox is both enabled and checked. A checked
        ' but disabled box still falls through to the whole collection.
        If chk_elnemex.Enabled = True Then
            If chk_elnemex.Checked = True Then
                Dim ar As New class_Ararhi
                ' This call takes the raw DateTime values, not yyyy-MM-dd strings.
                out = ar.ElnemexCollectionFromOfferings(dtcollfrom.Value, dtcollto.Value)

            Else
                out = col.GetWholeCollection(Format(dtcollfrom.Value, "yyyy-MM-dd"), Format(dtcollto.Value, "yyyy-MM-dd"))
            End If
        Else
            out = col.GetWholeCollection(Format(dtcollfrom.Value, "yyyy-MM-dd"), Format(dtcollto.Value, "yyyy-MM-dd"))
        End If

        half = Math.Round(out.Rows.Count / 2, 0) + 1
        lastRow = out.Rows.Count - 1

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, paper_size)
        PrintPreviewDialog1.Document = PrintDocument1
        With Me.PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Here the close calls and the Active assignment run before the checkbox test, so they
        ' take effect even when the handler exits with the message.
        Call cashierwiseclose()
        Call hundiclose()
        Active = "OfferingsRptWIse"

        If chk_elnemex.Checked Then
            MsgBox("ആരതി റിപ്പോർട്ട് കിട്ടാൻ ALL എന്ന ബട്ടൺ അമർത്തുക")
            Exit Sub
        End If

        Dim printdoc As PrintDocument = New System.Drawing.Printing.PrintDocument()
        Dim PaperSize As New System.Drawing.Printing.PaperSize

        Dim col As New class_collection_reports
        rowCount = 0
        pageCount = 1
        icount = 0
        ofdate = ""
        tot = 0
        ' tot1 is reset only by the receipt-wise reports and is left untouched by the others.
        tot1 = 0
        vtot = 0

        out = col.GetRptwiseOfferings(Format(dtcollfrom.Value, "yyyy-MM-dd"), Format(dtcollto.Value, "yyyy-MM-dd"))
        half = Math.Round(out.Rows.Count / 2, 0) + 1
        lastRow = out.Rows.Count - 1

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, paper_size)
        PrintPreviewDialog1.Document = PrintDocument1
        With Me.PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Call cashierwiseclose()
        Call hundiclose()
        ' The close calls and Active are set before the checkbox test, so both still take effect
        ' when the handler exits early.
        Active = "OfferingsRptWIseDelete"
        If chk_elnemex.Checked Then
            MsgBox("ആരതി റിപ്പോർട്ട് കിട്ടാൻ ALL എന്ന ബട്ടൺ അമർത്തുക")
            Exit Sub
        End If

        Dim printdoc As PrintDocument = New System.Drawing.Printing.PrintDocument()
        Dim PaperSize As New System.Drawing.Printing.PaperSize

        Dim col As New class_collection_reports
        rowCount = 0
        pageCount = 1
        icount = 0
        ofdate = ""
        tot = 0
        tot1 = 0
        vtot = 0

        ' The same half and lastRow rule is applied to the deleted-offerings rows.
        out = col.GetDeletedOfferings(Format(dtcollfrom.Value, "yyyy-MM-dd"), Format(dtcollto.Value, "yyyy-MM-dd"))

        half = Math.Round(out.Rows.Count / 2, 0) + 1
        lastRow = out.Rows.Count - 1

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, paper_size)
        PrintPreviewDialog1.Document = PrintDocument1
        With Me.PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub gvhundi_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gvhundi.CellClick

    End Sub

    'Group Wise Collection Report
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Call cashierwiseclose()
        Call hundiclose()
        Active = "Groupwise"
        offeringOnly = False
        Dim printdoc As PrintDocument = New Printing.PrintDocument()
        Dim PaperSize As New Printing.PaperSize

        Dim col As New class_collection_reports
        rowCount = 0
        pageCount = 1
        icount = 0
        ofdate = ""
        tot = 0
        vtot = 0
        ' Like the elnemex source, this loader takes the DateTime values directly instead of
        ' formatted date strings.
        out = col.GetGroupWiseCollection(dtcollfrom.Value, dtcollto.Value)
        half = Math.Round(out.Rows.Count / 2, 0) + 1
        lastRow = out.Rows.Count - 1

        PrintDocument1.DefaultPageSettings.PaperSize = prnt.PapperSizeSetting(PrintDocument1, paper_size)
        PrintPreviewDialog1.Document = PrintDocument1
        With Me.PrintDocument1
            .DefaultPageSettings.Margins.Top = 0
            .DefaultPageSettings.Landscape = False
        End With
        PrintPreviewDialog1.ShowDialog()
    End Sub


End Class
