' Draws a donation receipt onto a print page in one of two layouts, taking every printed value
' from the [out] table and placing text and one rule through printClass WriteString and Drline
' calls. Both layouts first turn pay_mode into a payment label. They then print the date, receipt
' number, heading, donor, amount or goods, description and the payment row, moving a running y
' downward between rows. Dralefen reads only row 0 of [out]. Dorleren lists every row for goods
' donations and pushes the payment row down when that list runs long.
Partial Public Class donation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dralefen layout. For example, the date and receipt number print at y = 89, the heading
    ''' at 117 and the donor line at 162.
    ''' </summary>
    Private Sub DonationPrint_Dralefen(e)
        Using g As Graphics = e.Graphics
            Dim p As New printClass
            Dim y As Integer = 80
            Dim x As Integer = 330

            Dim x1 As Integer = 0
            Dim bold As String = "bold"
            Dim regular As String = "regular"
            Dim right As String = "right"
            Dim left As String = "left"

            Dim SFont As String = "AnjaliOldLipi"
            y = y + 9                       'height of header
            Dim paymode As String = ""
            If IsDBNull([out](0).Item("pay_ref")) Then
            End If

            ' The chain builds the label printed after "By:". The reference-bearing modes append
            ' pay_ref, and a pay_mode matching none of these branches leaves the label empty, so
            ' only "By:" appears.
            If [out](0).Item("pay_mode") = payment_mode.cash Then
                paymode = "Cash"
            ElseIf [out](0).Item("pay_mode") = payment_mode.bank Then
                paymode = "Bank -Ref. No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.card Then
                paymode = "Card - Ref.No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.cheque Then
                paymode = "Cheque -  Cheque No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.online Then
                paymode = "Online - Ref.No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.upi Then
                paymode = "UPI - Ref.No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.goods Then
                paymode = "Goods"
            End If

            'print data
            p.WriteString(g, x1 + 530, y, 100, 20, SFont, 10, bold, right, Format([out](0).Item("t_date"), "dd/MM/yyyy"), "black")
            p.WriteString(g, x1 + 130, y, 100, 20, SFont, 10, bold, left, "A :" & [out](0).Item("rpt_no"), "black")
            ' The date and the receipt number printed above share y = 89; the heading below then
            ' sits 28 lower.
            y = y + 28
            p.WriteString(g, x1 + 235, y, 225, 40, SFont, 12, regular, left, "സംഭാവന", "black")
            p.Drline(g, x1 + 230, y + 20, x1 + 325, y + 20)
            y = y + 45
            p.WriteString(g, 20, y, 250, 25, SFont, 12, regular, left, [out](0).Item("ent_name"), "black")
            ' A goods donation prints row 0's qty at x 400 in place of the amount. Every other
            ' mode prints the amount right-aligned in the box starting at 545.
            If [out](0).Item("pay_mode") <> payment_mode.goods Then
                p.WriteString(g, x1 + 545, y, 100, 40, SFont, 12, regular, right, [out](0).Item("amount"), "black")
            Else
                p.WriteString(g, x1 + 400, y, 100, 40, SFont, 10, regular, left, [out](0).Item("qty"), "black")
            End If
            p.WriteString(g, x1 + 230, y, 230, 40, SFont, 12, regular, left, [out](0).Item("description"), "black")
            ' y reaches 202 here and is not read again. The payment row takes its vertical
            ' position from x instead, at x - 6 = 324, so it stays put however tall the
            ' description is.
            y = y + 40
            p.WriteString(g, x1 + 5, x - 6, 100, 25, SFont, 12, regular, right, "By:", "black")
            p.WriteString(g, x1 + 105, x - 6, 300, 25, SFont, 12, regular, left, paymode, "black")
            If [out](0).Item("pay_mode") <> payment_mode.goods Then
                p.WriteString(g, x1 + 545, x - 6, 100, 25, SFont, 12, regular, right, [out](0).Item("amount"), "black")
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Dorleren layout. The date sits at y - 20 = 69 and the receipt number at 74, both higher
    ''' than in Dralefen.
    ''' </summary>
    Private Sub DonationPrint_Dorleren(e)
        Using g As Graphics = e.Graphics
            Dim p As New printClass
            Dim y As Integer = 80
            ' x is used only as the vertical anchor of the payment row and the second amount, here
            ' 300 rather than the 330 used by Dralefen.
            Dim x As Integer = 300

            Dim x1 As Integer = 0
            Dim bold As String = "bold"
            Dim regular As String = "regular"
            Dim right As String = "right"
            Dim left As String = "left"

            Dim SFont As String = "AnjaliOldLipi"
            y = y + 9                       'height of header
            Dim paymode As String = ""
            If IsDBNull([out](0).Item("pay_ref")) Then
            End If

            ' The labels are identical to Dralefen's, including the empty label for an unmatched
            ' pay_mode.
            If [out](0).Item("pay_mode") = payment_mode.cash Then
                paymode = "Cash"
            ElseIf [out](0).Item("pay_mode") = payment_mode.bank Then
                paymode = "Bank -Ref. No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.card Then
                paymode = "Card - Ref.No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.cheque Then
                paymode = "Cheque -  Cheque No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.online Then
                paymode = "Online - Ref.No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.upi Then
                paymode = "UPI - Ref.No:" & [out](0).Item("pay_ref")
            ElseIf [out](0).Item("pay_mode") = payment_mode.goods Then
                paymode = "Goods"
            End If

            'print data
            p.WriteString(g, x1 + 520, y - 20, 100, 20, SFont, 10, bold, right, Format([out](0).Item("t_date"), "dd/MM/yyyy"), "black")
            p.WriteString(g, x1 + 140, y - 15, 100, 20, SFont, 10, bold, left, "A :" & [out](0).Item("rpt_no"), "black")
            y = y + 28
            p.WriteString(g, x1 + 235, y, 225, 40, SFont, 12, regular, left, "സംഭാവന", "black")
            p.Drline(g, x1 + 230, y + 20, x1 + 325, y + 20)
            ' The donor row drops 40 here rather than 45, landing at 157.
            y = y + 40
            p.WriteString(g, 20, y, 250, 25, SFont, 12, regular, left, [out](0).Item("ent_name"), "black")
            ' For goods, item_name, unit and qty print for every row of [out], 20 apart. For
            ' example, three rows print at 157, 177 and 197, leaving y at 217, where the
            ' description then prints. Other modes print only row 0's amount and keep y at 157.
            If [out](0).Item("pay_mode") = payment_mode.goods Then
                For i = 0 To [out].Rows.Count - 1
                    p.WriteString(g, x1 + 345, y, 100, 40, SFont, 12, regular, right, [out](i).Item("item_name"), "black")
                    p.WriteString(g, x1 + 450, y, 100, 40, SFont, 12, regular, right, [out](i).Item("unit"), "black")
                    p.WriteString(g, x1 + 545, y, 100, 40, SFont, 12, regular, right, [out](i).Item("qty"), "black")
                    y += 20
                Next
            Else
                p.WriteString(g, x1 + 545, y, 100, 40, SFont, 12, regular, right, [out](0).Item("amount"), "black")
            End If

            ' ent_name and description always come from row 0, whatever the row count.
            p.WriteString(g, x1 + 230, y, 230, 40, SFont, 12, regular, left, [out](0).Item("description"), "black")
            ' With seven goods rows, y is 317 after this step, so the Math.Max below moves the
            ' payment row from 280 down to 317. With no goods rows, y is only 177 and the row
            ' stays at 280.
            y += 20
            ' This sits at x - 20 = 280, or lower when the item rows and description reach past it.
            Dim payY As Integer = Math.Max(x - 20, y)
            p.WriteString(g, x1 + 5, payY, 100, 25, SFont, 12, regular, right, "By:", "black")
            p.WriteString(g, x1 + 105, payY, 300, 25, SFont, 12, regular, left, paymode, "black")
            If [out](0).Item("pay_mode") <> payment_mode.goods Then
                ' The second amount prints 30 below the payment line, at 310, whereas in
                ' Dralefen it shares the payment row.
                p.WriteString(g, x1 + 545, x + 10, 100, 25, SFont, 12, regular, right, [out](0).Item("amount"), "black")
            End If

        End Using
    End Sub

End Class
