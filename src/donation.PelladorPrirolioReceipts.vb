' Two print routines draw a donation receipt onto a Graphics surface taken late-bound from e. They
' read every value from the first row of out, and from every row when the payment mode is goods.
' Both follow the same sequence: build a payment-mode label, print the date and receipt number at
' the top, then a heading with an underline, the name, either goods rows or the amount, the
' description, the payment line, and for non-goods a second amount near the bottom. They differ
' only in drawing offsets. y acts as a running vertical cursor, while yrec anchors the lower
' block, so a change to one layout usually needs matching in the other.
Partial Public Class donation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Layout for the Pellador receipt. e is taken as Object, so e.Graphics is resolved late-bound
    ''' at run time.
    ''' </summary>
    Private Sub DonationPrint_Pellador(ByVal e As Object)

        ' Because e is an Object, a missing Graphics member surfaces only when this line runs, not
        ' at compile time.
        Using grfx As Graphics = e.Graphics
            Dim P As New printClass
            Dim y As Integer
            Dim yrec As Integer
            ' y ends up at 89 after the later +9, so the date is drawn at y-20=69 and the receipt
            ' number at y-35=54.
            y = 80
            yrec = 300
            Dim x As Integer
            x = 0
            Dim Bold As String
            Bold = "bold"
            Dim regular As String
            regular = "regular"
            Dim right As String
            right = "right"
            Dim left As String
            left = "left"
            Dim anjali As String
            anjali = "AnjaliOldLipi"
            y = y + 9
            Dim i As Integer

            Dim pmode As String
            pmode = ""
            IsDBNull(out(0)("pay_ref"))
            ' pay_mode is tested against each payment_mode member in turn, and pay_ref is appended
            ' as is for the modes that show a reference. A mode matching none of the branches
            ' leaves pmode empty, so the By: line prints blank text.
            If (out(0)("pay_mode") = payment_mode.cash) Then
                pmode = "Cash"
            ElseIf (out(0)("pay_mode") = payment_mode.bank) Then
                pmode = "Bank -Ref. No:" & out(0)("pay_ref")
            ElseIf (out(0)("pay_mode") = payment_mode.card) Then
                pmode = "Card - Ref.No:" & out(0)("pay_ref")
            ElseIf (out(0)("pay_mode") = payment_mode.cheque) Then
                pmode = "Cheque -  Cheque No:" & out(0)("pay_ref")
            ElseIf (out(0)("pay_mode") = payment_mode.online) Then
                pmode = "Online - Ref.No:" & out(0)("pay_ref")
            ElseIf (out(0)("pay_mode") = payment_mode.upi) Then
                pmode = "UPI - Ref.No:" & out(0)("pay_ref")
            ElseIf (out(0)("pay_mode") = payment_mode.goods) Then
                pmode = "Goods"
            End If

            P.WriteString(grfx, x + 520, y - 20, 100, 20, anjali, 10, Bold, right, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            P.WriteString(grfx, x + 140, y - 35, 100, 20, anjali, 10, Bold, left, "A :" & out(0)("rpt_no"), "black")

            ' The heading is drawn at y=117, with its underline 20 lower at 137, spanning x 230 to
            ' 325.
            y = y + 28
            P.WriteString(grfx, x + 235, y, 225, 40, anjali, 12, regular, left, "സംഭാവന", "black")
            P.Drline(grfx, x + 230, y + 20, x + 325, y + 20)
            ' The name row is at y=157, and the goods rows or the amount share this baseline.
            y = y + 40
            P.WriteString(grfx, 20, y, 250, 25, anjali, 12, regular, left, out(0)("ent_name"), "black")
            ' Goods receipts list one table row per line, each 20 lower: three items are drawn at
            ' 157, 177 and 197 and leave y at 217. Other modes print only the first row's amount.
            If out(0)("pay_mode") = payment_mode.goods Then
                For i = 0 To out.Rows.Count - 1
                    P.WriteString(grfx, x + 345, y, 100, 40, anjali, 12, regular, right, out(i)("item_name"), "black")
                    P.WriteString(grfx, x + 450, y, 100, 40, anjali, 12, regular, right, out(i)("unit"), "black")
                    P.WriteString(grfx, x + 545, y, 100, 40, anjali, 12, regular, right, out(i)("qty"), "black")
                    y = y + 20
                Next
            Else
                P.WriteString(grfx, x + 560, y, 100, 40, anjali, 12, regular, right, out(0)("amount"), "black")

            End If

            ' The description is drawn at the current y, so after goods rows it lands below the
            ' last item. For other modes it shares the name row.
            P.WriteString(grfx, x + 230, y, 230, 40, anjali, 12, regular, left, out(0)("description"), "black")

            y = y + 20
            ' The payment line sits at yrec - 20 (280), or lower when the item rows and description
            ' reach past it.
            Dim payY As Integer = Math.Max(yrec - 20, y)
            P.WriteString(grfx, x + 5, payY, 100, 25, anjali, 12, regular, right, "By:", "black")
            P.WriteString(grfx, x + 105, payY, 300, 25, anjali, 12, regular, left, pmode, "black")

            ' For non-goods, y is always 177 here, so payY stays at 280 and this amount sits at
            ' the fixed yrec+10=310, just below it.
            If (out(0)("pay_mode") <> payment_mode.goods) Then
                P.WriteString(grfx, x + 560, yrec + 10, 100, 25, anjali, 12, regular, right, out(0)("amount"), "black")

            End If

        End Using
    End Sub

    ''' <summary>
    ''' Same content as the Pellador layout, with different offsets: date at x+320, heading 35
    ''' lower, amount column at 545, lower amount at yrec+40.
    ''' </summary>
    Private Sub DonationPrint_Prirolio(ByVal e As Object)

        ' The same late-bound Graphics access as the Pellador layout applies here.
        Using grfx As Graphics = e.Graphics
            Dim P As New printClass
            Dim y As Integer
            Dim yrec As Integer
            y = 80
            yrec = 300
            Dim x As Integer
            x = 0
            Dim Bold As String
            Bold = "bold"
            Dim regular As String
            regular = "regular"
            Dim right As String
            right = "right"
            Dim left As String
            left = "left"
            Dim anjali As String
            anjali = "AnjaliOldLipi"
            y = y + 9
            Dim i As Integer

            Dim pmode As String
            pmode = ""
            IsDBNull(out(0)("pay_ref"))
            If (out(0)("pay_mode") = payment_mode.cash) Then
                pmode = "Cash"
            ElseIf (out(0)("pay_mode") = payment_mode.bank) Then
                pmode = "Bank -Ref. No:" & out(0)("pay_ref")
            ElseIf (out(0)("pay_mode") = payment_mode.card) Then
                pmode = "Card - Ref.No:" & out(0)("pay_ref")
            ElseIf (out(0)("pay_mode") = payment_mode.cheque) Then
                pmode = "Cheque -  Cheque No:" & out(0)("pay_ref")
            ElseIf (out(0)("pay_mode") = payment_mode.online) Then
                pmode = "Online - Ref.No:" & out(0)("pay_ref")
            ElseIf (out(0)("pay_mode") = payment_mode.upi) Then
                pmode = "UPI - Ref.No:" & out(0)("pay_ref")
            ElseIf (out(0)("pay_mode") = payment_mode.goods) Then
                pmode = "Goods"
            End If

            P.WriteString(grfx, x + 320, y - 20, 100, 20, anjali, 10, Bold, right, Format(out(0)("t_date"), "dd/MM/yyyy"), "black")
            ' Unlike the Pellador layout, the receipt number shares the date's row at y-20=69.
            P.WriteString(grfx, x + 150, y - 20, 100, 20, anjali, 10, Bold, left, "A :" & out(0)("rpt_no"), "black")

            ' The heading is drawn at 124, the underline at 144 and the name row at 164.
            y = y + 35
            P.WriteString(grfx, x + 235, y, 225, 40, anjali, 12, regular, left, "സംഭാവന", "black")
            P.Drline(grfx, x + 230, y + 20, x + 325, y + 20)
            y = y + 40
            P.WriteString(grfx, 20, y, 250, 25, anjali, 12, regular, left, out(0)("ent_name"), "black")
            If out(0)("pay_mode") = payment_mode.goods Then
                ' Every row is drawn, so three items end with y at 164+60, plus the later 20,
                ' giving 244.
                For i = 0 To out.Rows.Count - 1
                    P.WriteString(grfx, x + 345, y, 100, 40, anjali, 12, regular, right, out(i)("item_name"), "black")
                    P.WriteString(grfx, x + 450, y, 100, 40, anjali, 12, regular, right, out(i)("unit"), "black")
                    P.WriteString(grfx, x + 545, y, 100, 40, anjali, 12, regular, right, out(i)("qty"), "black")
                    y = y + 20
                Next
            Else
                P.WriteString(grfx, x + 545, y, 100, 40, anjali, 12, regular, right, out(0)("amount"), "black")

            End If

            P.WriteString(grfx, x + 230, y, 230, 40, anjali, 12, regular, left, out(0)("description"), "black")

            y = y + 20
            ' With goods, payY moves below 280 only from five rows on (164+100+20=284). Pellador
            ' needs six rows (157+120+20=297).
            Dim payY As Integer = Math.Max(yrec - 20, y)
            P.WriteString(grfx, x + 5, payY, 100, 25, anjali, 12, regular, right, "By:", "black")
            P.WriteString(grfx, x + 105, payY, 300, 25, anjali, 12, regular, left, pmode, "black")

            If (out(0)("pay_mode") <> payment_mode.goods) Then
                ' The lower amount is drawn at yrec+40=340, 30 lower than in the Pellador layout.
                P.WriteString(grfx, x + 545, yrec + 40, 100, 25, anjali, 12, regular, right, out(0)("amount"), "black")

            End If

        End Using
    End Sub
End Class
