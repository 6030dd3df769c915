' Draws donation receipts onto a print Graphics surface, one fixed layout per institution, from
' the form's out table. Each layout reads column values from out's first row, so out must already
' hold the receipt rows when a layout runs. Each layout places text through printClass.WriteString
' and moves a local PageHeight value down the page as a y cursor. The layouts that print a
' sentence get the amount in words from RupeesAndPaiseInWords. GarnolixGalvetec prints separate
' fields instead, and the Gallalor and Zentario item branch prints no amount.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class donation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Receipt layout for Welnevel. The parameter is untyped, so e.Graphics is resolved late. The
    ''' date goes at y 100, the receipt number at y 145 and the body sentence at y 175 (75 + 30 + 60
    ''' + 10).
    ''' </summary>
    Private Sub DonationPrintForWelnevel(e)
        ' With e untyped, e.Graphics is found at run time, so any object with a Graphics property
        ' is accepted. A missing property only fails when this line runs.
        Using g As Graphics = e.Graphics
            Dim g_class = New class_general
            Dim prnCls = New printClass
            ' PageHeight is the running y cursor. PageWidth stays 0, so each x offset written as
            ' PageWidth + n is simply n.
            Dim PageHeight As Integer = 75
            Dim PageWidth As Integer = 0
            Dim FontNameBold As String = "bold"
            Dim FontNameNrml As String = "regular"
            Dim AlignRgt As String = "right"
            Dim AlignLft As String = "left"
            Dim MalayalamFont As String = "AnjaliOldLipi"
            PageHeight = PageHeight + 30
            ' ElementAtOrDefault(0) gives Nothing when out has no rows, and indexing that Nothing
            ' throws, so an empty table stops the print here. The y value is 105 + 40 = 145, below
            ' the date line at 100.
            prnCls.WriteString(g, PageWidth + 70, PageHeight + 40, 200, 20, MalayalamFont, 10, FontNameBold, AlignLft, "C1-B :" & out.AsEnumerable.ElementAtOrDefault(0)("rpt_no"), "black")
            ' The custom format puts day before month. In .NET custom date formats, "/" prints the
            ' current culture's date separator.
            prnCls.WriteString(g, PageWidth + 340, PageHeight - 5, 100, 20, MalayalamFont, 10, FontNameBold, AlignRgt, Format(out.AsEnumerable.ElementAtOrDefault(0)("t_date"), "dd/MM/yyyy"), "black")
            PageHeight = PageHeight + 60
            PageHeight = PageHeight + 10
            ' The figure prints the stored amount, and the words give the whole rupees followed by
            ' any paise. For example, 1500.50 has words for 1500 and 50 paise. An amount beyond the
            ' Int32 range throws here.
            prnCls.WriteString(g, 10, PageHeight, 500, 200, MalayalamFont, 10, FontNameNrml, AlignLft, "ശ്രീ/ശ്രീമതി " & out.AsEnumerable.ElementAtOrDefault(0)("ent_name") & " ൽ നിന്നും   രൂപ:" & out.AsEnumerable.ElementAtOrDefault(0)("amount") & " (" & RupeesAndPaiseInWords(g_class, CDec(out.AsEnumerable.ElementAtOrDefault(0)("amount"))) & " Only )" & out.AsEnumerable.ElementAtOrDefault(0)("description") & "ലേക്ക് സംഭാവനയായി കിട്ടി ബോധിച്ചു", "black")
            PageHeight = PageHeight + 15
        End Using
    End Sub
    ''' <summary>
    ''' Words for an amount: whole rupees, then paise when there is a fractional part.
    ''' </summary>
    Private Function RupeesAndPaiseInWords(g_class As class_general, amount As Decimal) As String
        ' Truncate drops the fraction toward zero, so 1500.75 gives 1500 and -3.4 gives -3.
        Dim rupees As Decimal = Decimal.Truncate(amount)
        ' Decimal.Round with no mode rounds halves to even, so 12.345 leaves 34.5 hundredths,
        ' which becomes 34 paise, while 12.355 leaves 35.5, which becomes 36. A negative amount
        ' gives negative paise.
        Dim paise As Integer = CInt(Decimal.Round((amount - rupees) * 100))
        ' The word text comes from class_general.NumberToText, called once for the whole rupees.
        Dim words As String = g_class.NumberToText(CInt(rupees))
        ' Paise words are added only for a positive paise value, so 1500.00 and negative fractions
        ' give rupee words only.
        If paise > 0 Then words = words & " and " & g_class.NumberToText(paise) & " Paise"
        Return words
    End Function
    ''' <summary>
    ''' Receipt layout for Telvenex. The receipt number and date share y 70, and the body starts at
    ''' y 150 (40 + 30 + 60 + 20).
    ''' </summary>
    Private Sub DonationPrintForTelvenex(e)
        ' The structure matches the Welnevel layout, with a higher start (40) and wider x offsets.
        Using g As Graphics = e.Graphics
            Dim g_class = New class_general
            Dim prnCls = New printClass
            Dim PageHeight As Integer = 40
            Dim PageWidth As Integer = 0
            Dim FontNameBold As String = "bold"
            Dim FontNameNrml As String = "regular"
            Dim AlignRgt As String = "right"
            Dim AlignLft As String = "left"
            Dim MalayalamFont As String = "AnjaliOldLipi"
            PageHeight = PageHeight + 30
            ' The receipt number and date both use y 70 unchanged, so they print on one line: the
            ' number at x 150 and the right-aligned date in the box from x 550.
            prnCls.WriteString(g, PageWidth + 150, PageHeight, 200, 20, MalayalamFont, 10, FontNameBold, AlignLft, "C1-B :" & out.AsEnumerable.ElementAtOrDefault(0)("rpt_no"), "black")
            ' This date box starts at x 550. A narrower page cuts it off first.
            prnCls.WriteString(g, PageWidth + 550, PageHeight, 100, 20, MalayalamFont, 10, FontNameBold, AlignRgt, Format(out.AsEnumerable.ElementAtOrDefault(0)("t_date"), "dd/MM/yyyy"), "black")
            PageHeight = PageHeight + 60
            PageHeight = PageHeight + 20
            ' The body repeats the Welnevel sentence, with the same words helper and the same
            ' Int32 limit on the rupees part.
            prnCls.WriteString(g, 10, PageHeight, 500, 200, MalayalamFont, 10, FontNameNrml, AlignLft, "ശ്രീ/ശ്രീമതി " & out.AsEnumerable.ElementAtOrDefault(0)("ent_name") & " ൽ നിന്നും   രൂപ:" & out.AsEnumerable.ElementAtOrDefault(0)("amount") & " (" & RupeesAndPaiseInWords(g_class, CDec(out.AsEnumerable.ElementAtOrDefault(0)("amount"))) & " Only )" & out.AsEnumerable.ElementAtOrDefault(0)("description") & "ലേക്ക് സംഭാവനയായി കിട്ടി ബോധിച്ചു", "black")
            PageHeight = PageHeight + 15
        End Using
    End Sub
    ''' <summary>
    ''' Receipt layout for GarnolixGalvetec (temple 16). It prints separate fields rather than one sentence, and it shows
    ''' no amount in words.
    ''' </summary>
    Private Sub DonationPrint_GarnolixGalvetec(e)
        Using g As Graphics = e.Graphics
            Dim prnCls = New printClass
            ' PageHeight drives the date, number, name and description rows: 110 after the first
            ' step, then 170.
            Dim PageHeight As Integer = 80
            ' PageHighet is a second, fixed y value of 330. It does not move with PageHeight, so
            ' the final amount line stays in place however the rows above shift.
            Dim PageHighet As Integer = 330
            Dim PageWidth As Integer = 0
            Dim FontNameBold As String = "bold"
            Dim FontNameNrml As String = "regular"
            Dim AlignRgt As String = "right"
            Dim AlignLft As String = "left"
            Dim MalayalamFont As String = "AnjaliOldLipi"
            PageHeight = PageHeight + 30
            ' The date is drawn at 100, 10 units above the cursor, and the receipt number with its
            ' "A :" prefix is drawn at 120.
            prnCls.WriteString(g, PageWidth + 375, PageHeight - 10, 100, 20, MalayalamFont, 10, FontNameBold, AlignRgt, Format(out.AsEnumerable.ElementAtOrDefault(0)("t_date"), "dd/MM/yyyy"), "black")
            prnCls.WriteString(g, PageWidth + 400, PageHeight + 10, 200, 20, MalayalamFont, 10, FontNameBold, AlignLft, "A :" & out.AsEnumerable.ElementAtOrDefault(0)("rpt_no"), "black")
            PageHeight = PageHeight + 60
            ' The name, the fixed label and the amount share y 170. The amount is right-aligned in
            ' the box starting at x 380.
            prnCls.WriteString(g, 20, PageHeight, 250, 25, MalayalamFont, 12, FontNameNrml, AlignLft, out.AsEnumerable.ElementAtOrDefault(0)("ent_name"), "black")
            prnCls.WriteString(g, PageWidth + 235, PageHeight, 225, 40, MalayalamFont, 12, FontNameNrml, AlignLft, "സംഭാവന", "black")
            prnCls.WriteString(g, PageWidth + 380, PageHeight, 100, 40, MalayalamFont, 12, FontNameNrml, AlignRgt, out.AsEnumerable.ElementAtOrDefault(0)("amount"), "black")
            ' The description goes 50 units below that row, at y 220, in a narrow 75-wide box.
            prnCls.WriteString(g, PageWidth + 50, PageHeight + 50, 75, 40, MalayalamFont, 12, FontNameNrml, AlignLft, out.AsEnumerable.ElementAtOrDefault(0)("description"), "black")
            PageHeight = PageHeight + 40
            ' The same amount is printed a second time at y 335 (330 + 5), lined up with the first
            ' amount at x 380.
            prnCls.WriteString(g, PageWidth + 380, PageHighet + 5, 100, 25, MalayalamFont, 12, FontNameNrml, AlignRgt, out.AsEnumerable.ElementAtOrDefault(0)("amount"), "black")
        End Using
    End Sub
    ''' <summary>
    ''' Receipt layout for Gallalor. The receipt type prefixes the number, and the body starts at y
    ''' 155 (75 + 30 + 60 − 10).
    ''' </summary>
    Private Sub DonationPrintForGallalor(e)
        Using g As Graphics = e.Graphics
            Dim g_class = New class_general
            Dim prnCls = New printClass
            Dim PageHeight As Integer = 75
            Dim PageWidth As Integer = 0
            Dim FontNameBold As String = "bold"
            Dim FontNameNrml As String = "regular"
            Dim AlignRgt As String = "right"
            Dim AlignLft As String = "left"
            Dim MalayalamFont As String = "AnjaliOldLipi"
            PageHeight = PageHeight + 30
            prnCls.WriteString(g, PageWidth + 135, PageHeight - 10, 200, 20, MalayalamFont, 10, FontNameBold, AlignLft, out.AsEnumerable.ElementAtOrDefault(0)("r_type") & ":" & out.AsEnumerable.ElementAtOrDefault(0)("rpt_no"), "black")
            prnCls.WriteString(g, PageWidth + 540, PageHeight - 12, 100, 20, MalayalamFont, 10, FontNameBold, AlignRgt, Format(out.AsEnumerable.ElementAtOrDefault(0)("t_date"), "dd/MM/yyyy"), "black")
            PageHeight = PageHeight + 60
            PageHeight = PageHeight - 10
            ' Mid counts from 1, so this tests the fourth character. An r_type shorter than four
            ' characters makes Mid return an empty string and takes the amount branch.
            If Mid(out.AsEnumerable.ElementAtOrDefault(0)("r_type"), 4, 1) = "D" Then
                prnCls.WriteString(g, 10, PageHeight, 500, 200, MalayalamFont, 10, FontNameNrml, AlignLft, "ശ്രീ/ശ്രീമതി " & out.AsEnumerable.ElementAtOrDefault(0)("ent_name") & "ൽ നിന്നും", "black")
                ' Every row of out becomes one item line. Only the name, description and amount
                ' still come from row 0.
                For i = 0 To out.Rows.Count - 1
                    ' Each item moves down 20 before drawing. With three rows, items land at y
                    ' 175, 195 and 215.
                    PageHeight = PageHeight + 20
                    prnCls.WriteString(g, 200, PageHeight, 300, 30, MalayalamFont, 10, FontNameNrml, AlignLft, out.AsEnumerable.ElementAtOrDefault(i)("item_name"), "black")
                    prnCls.WriteString(g, 500, PageHeight, 100, 30, MalayalamFont, 10, FontNameNrml, AlignLft, out.AsEnumerable.ElementAtOrDefault(i)("qty") & " - " & out.AsEnumerable.ElementAtOrDefault(i)("unit"), "black")
                Next
                ' The closing description sits 40 below the last item: 255 in the three-row case,
                ' or 195 when out holds a single row.
                PageHeight = PageHeight + 40
                prnCls.WriteString(g, 10, PageHeight, 500, 60, MalayalamFont, 10, FontNameNrml, AlignLft, out.AsEnumerable.ElementAtOrDefault(0)("description") & "  ലേക്ക് സംഭാവനയായി കിട്ടി ബോധിച്ചു", "black")
            Else
                ' The amount path prints the same sentence as the Welnevel and Telvenex layouts,
                ' starting at y 155.
                prnCls.WriteString(g, 10, PageHeight, 500, 200, MalayalamFont, 10, FontNameNrml, AlignLft, "ശ്രീ/ശ്രീമതി " & out.AsEnumerable.ElementAtOrDefault(0)("ent_name") & " ൽ നിന്നും   രൂപ:" & out.AsEnumerable.ElementAtOrDefault(0)("amount") & " (" & RupeesAndPaiseInWords(g_class, CDec(out.AsEnumerable.ElementAtOrDefault(0)("amount"))) & " Only )" & out.AsEnumerable.ElementAtOrDefault(0)("description") & "ലേക്ക് സംഭാവനയായി കിട്ടി ബോധിച്ചു", "black")
            End If
            PageHeight = PageHeight + 15

        End Using
    End Sub
    ''' <summary>
    ''' This is the same layout and offsets as the Gallalor receipt. A change to one does not carry
    ''' over to the other.
    ''' </summary>
    Private Sub DonationPrintForZentario(e)
        Using g As Graphics = e.Graphics
            Dim g_class = New class_general
            Dim prnCls = New printClass
            Dim PageHeight As Integer = 75
            Dim PageWidth As Integer = 0
            Dim FontNameBold As String = "bold"
            Dim FontNameNrml As String = "regular"
            Dim AlignRgt As String = "right"
            Dim AlignLft As String = "left"
            Dim MalayalamFont As String = "AnjaliOldLipi"
            PageHeight = PageHeight + 30
            ' The offsets match Gallalor exactly: the label at y 95, the date at 93, and the body
            ' from 155.
            prnCls.WriteString(g, PageWidth + 135, PageHeight - 10, 200, 20, MalayalamFont, 10, FontNameBold, AlignLft, out.AsEnumerable.ElementAtOrDefault(0)("r_type") & ":" & out.AsEnumerable.ElementAtOrDefault(0)("rpt_no"), "black")
            prnCls.WriteString(g, PageWidth + 540, PageHeight - 12, 100, 20, MalayalamFont, 10, FontNameBold, AlignRgt, Format(out.AsEnumerable.ElementAtOrDefault(0)("t_date"), "dd/MM/yyyy"), "black")
            PageHeight = PageHeight + 60
            PageHeight = PageHeight - 10
            ' A "D" in the fourth character of r_type switches to the item list, as in the
            ' Gallalor layout.
            If Mid(out.AsEnumerable.ElementAtOrDefault(0)("r_type"), 4, 1) = "D" Then
                prnCls.WriteString(g, 10, PageHeight, 500, 200, MalayalamFont, 10, FontNameNrml, AlignLft, "ശ്രീ/ശ്രീമതി " & out.AsEnumerable.ElementAtOrDefault(0)("ent_name") & "ൽ നിന്നും", "black")
                ' As in Gallalor, the loop reads every row of out. The 20-unit step decides how
                ' far the closing description drops: 40 plus 20 per row.
                For i = 0 To out.Rows.Count - 1
                    PageHeight = PageHeight + 20
                    prnCls.WriteString(g, 200, PageHeight, 300, 30, MalayalamFont, 10, FontNameNrml, AlignLft, out.AsEnumerable.ElementAtOrDefault(i)("item_name"), "black")
                    prnCls.WriteString(g, 500, PageHeight, 100, 30, MalayalamFont, 10, FontNameNrml, AlignLft, out.AsEnumerable.ElementAtOrDefault(i)("qty") & " - " & out.AsEnumerable.ElementAtOrDefault(i)("unit"), "black")
                Next
                PageHeight = PageHeight + 40
                prnCls.WriteString(g, 10, PageHeight, 500, 60, MalayalamFont, 10, FontNameNrml, AlignLft, out.AsEnumerable.ElementAtOrDefault(0)("description") & "  ലേക്ക് സംഭാവനയായി കിട്ടി ബോധിച്ചു", "black")
            Else
                ' This branch depends on CDec accepting the amount value and on its whole part
                ' fitting an Int32.
                prnCls.WriteString(g, 10, PageHeight, 500, 200, MalayalamFont, 10, FontNameNrml, AlignLft, "ശ്രീ/ശ്രീമതി " & out.AsEnumerable.ElementAtOrDefault(0)("ent_name") & " ൽ നിന്നും   രൂപ:" & out.AsEnumerable.ElementAtOrDefault(0)("amount") & " (" & RupeesAndPaiseInWords(g_class, CDec(out.AsEnumerable.ElementAtOrDefault(0)("amount"))) & " Only )" & out.AsEnumerable.ElementAtOrDefault(0)("description") & "ലേക്ക് സംഭാവനയായി കിട്ടി ബോധിച്ചു", "black")
            End If
            PageHeight = PageHeight + 15

        End Using
    End Sub
End Class
