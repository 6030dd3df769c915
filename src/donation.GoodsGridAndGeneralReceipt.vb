' Draws donation receipts onto a print page and manages the goods grid where donated items are
' entered, inside the donation form. Both print routines take header fields from the first row of
' out, and take item lines from every row of out. The integer x advances after each printed line
' and serves as the running line position, while y stays fixed as the left offset. In the grid,
' itemgridfill binds the item list as id-to-name pairs. ItemPicked commits the chosen id,
' grid_don_CellValueChanged fills item_id, serial number and unit from it, and
' grid_don_CellFormatting shows the name for the stored id. validateGrid collects messages for
' incomplete rows.
Partial Public Class donation
    Inherits System.Windows.Forms.Form

    Private Sub DonationPrintForTeldadex(ByVal e As Object)
        Using g As Graphics = e.Graphics
            Dim cg As New class_general
            Dim pc As New printClass

            Dim x As Integer = 75
            Dim y As Integer = 0
            Dim bold As String = "bold"
            Dim reg As String = "regular"
            Dim right As String = "right"
            Dim left As String = "left"
            Dim font As String = "AnjaliOldLipi"

            ' x moves from 75 to 105, so the receipt number and date print at line position 95.
            x = x + 30

            pc.WriteString(g, y + 135, x - 10, 200, 20, font, 10, bold, left, out(0).Item("r_type") & ":" & out(0).Item("rpt_no"), "black")
            pc.WriteString(g, y + 540, x - 12, 100, 20, font, 10, bold, right, Format(out(0).Item("t_date"), "dd/MM/yyyy"), "black")

            x = x + 60

            ' The net step is +50, so the donor line lands at 155.
            x = x - 10
            ' The fourth character of r_type picks the layout: "D" lists every row of out as an
            ' item with quantity and unit, and anything else prints a single amount line.
            If Mid(out(0).Item("r_type"), 4, 1) = "D" Then

                pc.WriteString(g, 10, x, 500, 200, font, 10, reg, left, "ശ്രീ/ശ്രീമതി " & out(0).Item("ent_name") & "ൽ നിന്നും", "black")
                For i = 0 To out.Rows.Count - 1
                    ' Each item moves down 20 before printing, so the first item sits at 175 and
                    ' the second at 195.
                    x = x + 20
                    pc.WriteString(g, 200, x, 300, 30, font, 10, reg, left, out(i).Item("item_name"), "black")
                    pc.WriteString(g, 500, x, 100, 30, font, 10, reg, left, out(i).Item("qty") & " - " & out(i).Item("unit"), "black")
                Next
                x = x + 40
                pc.WriteString(g, 10, x, 500, 60, font, 10, reg, left, out(0).Item("description") & "  ലേക്ക് സംഭാവനയായി കിട്ടി ബോധിച്ചു", "black")
            Else

                ' The amount is converted to Decimal and put into words by RupeesAndPaiseInWords
                ' together with the class_general instance.
                pc.WriteString(g, 10, x, 500, 200, font, 10, reg, left, "ശ്രീ/ശ്രീമതി " & out(0).Item("ent_name") & " ൽ നിന്നും   രൂപ:" & out(0).Item("amount") & " (" & RupeesAndPaiseInWords(cg, CDec(out(0).Item("amount"))) & " Only )" & out(0).Item("description") & "ലേക്ക് സംഭാവനയായി കിട്ടി ബോധിച്ചു", "black")
            End If

            x = x + 15

        End Using
    End Sub
    Private Sub DonationGeneralPrint(ByVal e As Object)
        Using g As Graphics = e.Graphics


            Dim pc As New printClass

            Dim x As Integer = 90
            Dim y As Integer = 30
            Dim bold As String = "bold"
            Dim reg As String = "regular"
            Dim right As String = "right"
            Dim left As String = "left"
            Dim center As String = "center"
            Dim font As String = "AnjaliOldLipi"


            ' If pay_mode matches none of the listed payment_mode values, PayMode stays empty and
            ' nothing follows the amount words.
            Dim PayMode As String = ""

            If out(0).Item("pay_mode") = payment_mode.card Then
                PayMode = "By Card no. " + out(0).Item("pay_ref")

            ElseIf out(0).Item("pay_mode") = payment_mode.bank Then


                PayMode = "Through bank with ref No. " + out(0).Item("pay_ref")
            ElseIf out(0).Item("pay_mode") = payment_mode.cheque Then

                PayMode = "By cheque no. " + out(0).Item("pay_ref") + "  (This receipt is valid only on realisation of the cheque)"
            ElseIf out(0).Item("pay_mode") = payment_mode.online Then

                PayMode = "Through online ref no. " + out(0).Item("pay_ref")
            ElseIf out(0).Item("pay_mode") = payment_mode.upi Then

                PayMode = "Through UPI with ref no. " + out(0).Item("pay_ref")

            ElseIf out(0).Item("pay_mode") = payment_mode.cash Then
                PayMode = " By cash"
            End If

            ' With x = 90 these draw horizontal rules at 80 and 190, two verticals from 80 down to
            ' 400 at the left offset and at 750, and a bottom rule at 400.
            pc.Drline(g, y, x - 10, 750, x - 10)
            pc.Drline(g, y, x + 100, 750, x + 100)
            pc.Drline(g, y, x - 10, y, 400)
            pc.Drline(g, 750, x - 10, 750, 400)
            pc.Drline(g, y, 400, 750, 400)
            pc.Heading(g, 0, x, 750, 40, 13, "Blue", "")


            x = x + 60
            ' ChrW(&H200C) is a zero-width non-joiner, appended so the final Malayalam consonant
            ' renders in its standalone form. The title prints at 150.
            pc.WriteString(g, y, x, 750, 20, font, 16, bold, center, "സംഭാവന രശീത്" & ChrW(&H200C), "black")
            x = x + 20

            pc.WriteString(g, y, x, 200, 20, font, 12, bold, left, ("രശീത്" & ChrW(&H200C) & " നമ്പർ: ") + out(0).Item("r_type") & ":" & out(0).Item("rpt_no"), "black")
            pc.WriteString(g, y + 520, x, 300, 25, font, 12, reg, left, "തീയതി : " + Format(out(0).Item("t_date"), "dd/MM/yyyy"), "black")

            ' The labels then step down by 30: name at 200, account at 230, amount or items from
            ' 260.
            x = x + 30
            pc.WriteString(g, y, x, 100, 40, font, 12, reg, left, "പേര് ", "black")
            pc.WriteString(g, y + 100, x, 300, 40, font, 12, reg, left, ": " + out(0).Item("ent_name"), "black")

            x = x + 30
            pc.WriteString(g, y, x, 100, 40, font, 12, reg, left, "അക്കൗണ്ട്" & ChrW(&H200C), "black")
            pc.WriteString(g, y + 100, x, 300, 40, font, 12, reg, left, ": " + out(0).Item("acc_name"), "black")


            x = x + 30
            ' A DBNull amount marks a goods receipt, so the items are listed in place of the
            ' amount.
            If Not IsDBNull(out(0).Item("amount")) Then


                pc.WriteString(g, y, x, 100, 40, font, 12, reg, left, "തുക", "black")
                pc.WriteString(g, y + 100, x, 600, 60, font, 12, reg, left, ": " + out(0).Item("amount").ToString + "  (  Rupees  " + AmountInWords(out(0).Item("amount"), Nothing, Nothing) + " only) " + PayMode, "black")
                x = x + 50

            Else
                ' Each item row adds 20, so with two items at 260 and 280 the remarks label lands
                ' at 300.
                For i = 0 To out.Rows.Count - 1
                    pc.WriteString(g, y + 200, x, 200, 25, font, 12, reg, right, out(i).Item("item_name"), "black")
                    pc.WriteString(g, y + 400, x, 100, 25, font, 12, reg, right, out(i).Item("unit"), "black")
                    pc.WriteString(g, y + 530, x, 200, 25, font, 12, reg, right, out(i).Item("qty"), "black")
                    x = x + 20
                Next
            End If
            pc.WriteString(g, y, x, 100, 40, font, 12, reg, left, "റിമാർക്ക്" & ChrW(&H200C) & " ", "black")
            pc.WriteString(g, y + 100, x, 600, 40, font, 12, reg, left, ": " + out(0).Item("description"), "black")

            x = x + 50


            ' A full-width rule is drawn 50 below the remarks, and the signature labels follow
            ' beneath it.
            pc.Drline(g, y, x, 750, x)
            x = x + 5

            pc.WriteString(g, y + 500, x, 300, 30, font, 10, "r", "left", "Received By", "Blue")

            Dim uname = New class_user
            ' The name of the user identified by uid is looked up on every print, and it is
            ' written under "Received By".
            Dim username As String = uname.GetUserName(uid)

            x = x + 50
            pc.WriteString(g, y, x, 150, 30, font, 10, "r", "left", "Secretary", "Blue")
            pc.WriteString(g, y + 500, x, 300, 30, font, 10, "r", "left", username, "Blue")
            x = x + 20

            ' The footer is placed 20 below the last position reached, so its height follows the
            ' number of item lines.
            pc.Footer(g, 20, x + 20)
        End Using
    End Sub

    Private Sub tbtid_TextChanged(sender As Object, e As EventArgs) Handles tbtid.TextChanged

    End Sub

    Private Sub itemgridfill()
        Dim trans As New class_trans
        Dim col As New DataGridViewComboBoxColumn

        col = CType(grid_don.Columns("item_name"), DataGridViewComboBoxColumn)

        ' The Malayalam font is set so item names in the combo cells render readably.
        col.DefaultCellStyle.Font = New Font("AnjaliOldLipi", 11, FontStyle.Regular, GraphicsUnit.Point)

        Dim st As New Dictionary(Of String, String)

        Dim dt3 = trans.GetMaterialsDetails("")
        If dt3.Rows.Count > 0 Then
            For i = 0 To dt3.Rows.Count - 1

                ' Dictionary.Add throws on a repeated key, so item_id values from the query must
                ' be unique. An empty result leaves the column without a list.
                st.Add(dt3(i).Item("item_id"), dt3(i).Item("item_name"))
            Next
            col.DataSource = New BindingSource(st, Nothing)
            col.DisplayMember = "Value"
            col.ValueMember = "Key"
            ' Mono hands the column's list only to rows added after this: the empty new-entry row
            ' already stands, so it gets the list here.
            With CType(grid_don.Rows(grid_don.NewRowIndex).Cells("item_name"), DataGridViewComboBoxCell)
                .DataSource = col.DataSource : .DisplayMember = "Value" : .ValueMember = "Key"
            End With

        End If
        dt3.Dispose()

    End Sub
    ' Mono keeps a picked item's name, not its key, in the cell, and in the new-entry row raises
    ' CellValueChanged before the row is added: the key is written once the pick is committed,
    ' and the cell shows the name for it.
    Private Sub grid_don_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles grid_don.EditingControlShowing
        Dim cb = TryCast(e.Control, ComboBox)
        If cb Is Nothing Then Exit Sub
        ' Removing before adding keeps exactly one subscription even when the grid hands back the
        ' same ComboBox for a later edit.
        RemoveHandler cb.SelectionChangeCommitted, AddressOf ItemPicked
        AddHandler cb.SelectionChangeCommitted, AddressOf ItemPicked
    End Sub
    Private Sub ItemPicked(sender As Object, e As EventArgs)
        Dim r As Integer = grid_don.CurrentCell.RowIndex, c As Integer = grid_don.CurrentCell.ColumnIndex
        ' CellValueChanged is detached during EndEdit so committing the displayed name does not
        ' run the unit lookup with it. The handler is reattached so that the key write below fires
        ' it.
        RemoveHandler grid_don.CellValueChanged, AddressOf grid_don_CellValueChanged
        grid_don.EndEdit()
        AddHandler grid_don.CellValueChanged, AddressOf grid_don_CellValueChanged
        ' Reselecting the remembered cell makes the write land on the picked cell, and makes
        ' CurrentRow the picked row for grid_don_CellValueChanged, whatever cell EndEdit left
        ' current.
        grid_don.CurrentCell = grid_don.Rows(r).Cells(c)
        grid_don.CurrentCell.Value = CType(sender, ComboBox).SelectedValue
    End Sub
    Private Sub grid_don_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grid_don.CellFormatting
        Dim cell = TryCast(grid_don.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewComboBoxCell)
        If cell Is Nothing OrElse cell.DataSource Is Nothing Then Exit Sub
        ' The bound list is scanned for the pair whose key equals the cell value, and the matching
        ' name is shown. A value with no match is displayed unchanged.
        For Each kv As KeyValuePair(Of String, String) In CType(cell.DataSource, BindingSource)
            If kv.Key = CStr(e.Value) Then e.Value = kv.Value : e.FormattingApplied = True
        Next
    End Sub
    Private Sub grid_don_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_don.CellContentClick

    End Sub

    Private Sub grid_don_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grid_don.CellValueChanged

        ' The count includes the new-entry row, so this is true once at least one real row exists.
        If grid_don.Rows.Count > 1 Then

            ' Column index 1 is the one treated as the item pick. The chosen id is copied from
            ' item_name into item_id.
            If e.ColumnIndex = 1 Then
                grid_don.CurrentRow.Cells("item_id").Value = grid_don.CurrentRow.Cells("item_name").Value
                ' Writes the row's own 1-based position, for example 2 for the second row.
                grid_don.CurrentRow.Cells("sl_no").Value = grid_don.CurrentRow.Index + 1
                Dim trans As New class_trans
                ' The unit is fetched by appending the chosen id to the materials query filter,
                ' and the first returned row supplies it.
                Dim dt = trans.GetMaterialsDetails(" and item_id=" & grid_don.CurrentRow.Cells("item_name").Value)
                grid_don.CurrentRow.Cells("unit").Value = dt(0).Item("unit")

            End If
        End If

    End Sub
    Private Function validateGrid() As String
        validateGrid = ""

        ' Stopping at Count - 2 skips the trailing new-entry row. For example, with 3 rows only
        ' rows 0 and 1 are checked.
        For i = 0 To grid_don.Rows().Count - 2

            ' Only the first missing field per row is reported. Every failing row appends its own
            ' line, so a message can repeat, and an empty result means no problem was found.
            If CStr(grid_don.Rows(i).Cells("item_id").Value) = "" Then

                validateGrid = validateGrid + vbCrLf + "Item not selected for some rows"
            ElseIf CStr(grid_don.Rows(i).Cells("qty").Value) = "" Then
                validateGrid = validateGrid + vbCrLf + "Quantiry not entered  for some Items"
            End If

        Next

        ' Fewer than 2 rows means only the new-entry row exists, so no item was entered.
        If grid_don.Rows.Count < 2 Then
            validateGrid = validateGrid + vbCrLf + " No Items Selected"
        End If
    End Function

    Private Sub tbrpt_TextChanged(sender As Object, e As EventArgs) Handles tbrpt.TextChanged

    End Sub

    Private Sub cmbdontype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbdontype.SelectedIndexChanged

    End Sub
    Private Sub PrintPreview_PrintClick(sender As Object, e As EventArgs)
        Try

            ' The document is attached before the dialog opens so the printer and page-range
            ' choices are applied to PrintDocument1.
            PrintDialog1.Document = PrintDocument1
            PrintDialog1.AllowSomePages = True
            If (PrintDialog1.ShowDialog() = DialogResult.OK) Then

                PrintDialog1.Document = PrintDocument1

                ' Print raises PrintDocument1's page events to draw the output. Any exception from
                ' the dialog or printing is shown in a message box rather than propagated.
                PrintDialog1.Document.Print()

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Class
