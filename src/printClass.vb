''' <summary>
''' Supplies the drawing steps of printed reports: text boxes, rules, headings and footers in one
''' fixed font, a printer paper-size lookup by name, and a controller that sends each page through a
''' bitmap. A PrintPage handler draws through these helpers on the Graphics it is given. With
''' PagePrintController on the document, that Graphics belongs to a doubled-scale bitmap that
''' OnEndPage copies to the printer. ReplacePreviewPrintButton gives Mono's preview dialog a Print
''' button that prints through that controller. Temple-specific text and sizes come from the shared
''' temple_id, cmt, TempleNameMalayalam and Address.
''' </summary>
Public Class printClass

    ''' <summary>
    ''' Under Mono the print preview has a ToolBar where .NET has a ToolStrip: its first (Print)
    ''' button is replaced by one that calls onPrint, as the forms do with the ToolStrip.
    ''' </summary>
    Public Shared Sub ReplacePreviewPrintButton(dlg As PrintPreviewDialog, onPrint As EventHandler)
        ' First throws when the dialog holds no ToolBar, so this only works on a dialog built with
        ' one, as under Mono.
        Dim bar As ToolBar = dlg.Controls.OfType(Of ToolBar)().First()
        ' Mono's Buttons.Insert leaves a new button without its toolbar (no size, no image), so the
        ' first button stays and only its action changes: the dialog ignores a Tag of -1.
        Dim btn As ToolBarButton = bar.Buttons(0)
        btn.Tag = -1
        ' The handler is added on every call, so calling this twice on one dialog makes a Print
        ' click run onPrint twice. Clicks on other buttons return at once and keep their usual
        ' action.
        AddHandler bar.ButtonClick, Sub(s, e)
                                        If e.Button IsNot btn Then Return
                                        Dim preview As Printing.PrintController = dlg.Document.PrintController
                                        ' If onPrint throws, the restore below is skipped and the
                                        ' document keeps the PagePrintController.
                                        dlg.Document.PrintController = New PagePrintController
                                        onPrint(s, e)
                                        ' The next preview of the document renders through the preview's controller again.
                                        dlg.Document.PrintController = preview
                                    End Sub
    End Sub

    ''' <summary>
    ''' Prints on the printer through a bitmap per page, the one way pages reach the printer:
    ''' the forms that print straight set it on their document, and the preview's Print button
    ''' sets it for its print. Under Mono the printer's Graphics places text in points and drops
    ''' text drawn in a box, the preview leaves its own controller on the document, and disposing
    ''' e.Graphics, as the PrintPage routines do, frees the printer's drawing context.
    ''' </summary>
    Public Class PagePrintController
        Inherits Printing.StandardPrintController
        ''' <summary>
        ''' The current page's bitmap, made in OnStartPage and disposed in OnEndPage.
        ''' </summary>
        Private page As Bitmap
        ''' <summary>
        ''' The printer's Graphics from the base class, kept from OnStartPage for OnEndPage.
        ''' </summary>
        Private printer As Graphics

        Public Overrides Function OnStartPage(document As Printing.PrintDocument, e As Printing.PrintPageEventArgs) As Graphics
            printer = MyBase.OnStartPage(document, e)
            ' Twice the page's hundredths of an inch either way up (Mono keeps PageBounds upright for
            ' a landscape page), with fonts sized at 100 dpi and drawn doubled.
            Dim side As Integer = Math.Max(e.PageBounds.Width, e.PageBounds.Height)
            ' Example: A4 bounds of 827 by 1169 give side 1169 and a 2338-pixel square bitmap. It
            ' covers the page in either orientation, and whatever lies past the paper is not
            ' printed.
            page = New Bitmap(side * 2, side * 2)
            page.SetResolution(100, 100)
            Dim g As Graphics = Graphics.FromImage(page)
            ' A new Bitmap starts transparent, so it is painted white to print as an opaque page.
            g.Clear(Color.White)
            g.ScaleTransform(2, 2)
            ' The PrintPage handler receives this bitmap Graphics as e.Graphics, so its drawing
            ' lands on the bitmap and a Dispose there never touches the printer's context held in
            ' printer.
            Return g
        End Function

        Public Overrides Sub OnEndPage(document As Printing.PrintDocument, e As Printing.PrintPageEventArgs)
            ' Halving the size maps the 200-pixels-per-inch bitmap back to page units: the 2338
            ' square of the A4 example is drawn as 1169 by 1169 hundredths of an inch. The copy
            ' has to happen before the base ends the printer page.
            printer.DrawImage(page, 0, 0, page.Width \ 2, page.Height \ 2)
            page.Dispose()
            MyBase.OnEndPage(document, e)
        End Sub
    End Class

    Public Sub Drline(oGraphics As Drawing.Graphics, x As Integer, y As Integer, x1 As Integer, y1 As Integer)
        oGraphics.DrawLine(Pens.Black, x, y, x1, y1)

    End Sub

    Public Sub WriteString(ByVal oGraphics As Drawing.Graphics, ByVal recx As Integer, ByVal recy As Integer,
                    ByVal recw As Integer, ByVal rech As Integer, ByVal fname As String, ByVal fsize As Integer,
                    ByVal fstyle As String, ByVal stralign As String, ByVal strtowrite As String, Optional ByVal clr As String = "black")
        Dim oDrawingRectangle As New Drawing.Rectangle(recx, recy, recw, rech)
        Dim font As Font
        ' temple_id 2 and 10 always get bold text, whatever fstyle says. Elsewhere only b gives
        ' bold, and any other fstyle gives regular.
        If temple_id = 2 Then
            font = New Font("AnjaliOldLipi", fsize, FontStyle.Bold, GraphicsUnit.Point)

        ElseIf temple_id = 10 Then
            font = New Font("AnjaliOldLipi", fsize, FontStyle.Bold, GraphicsUnit.Point)
        Else

            If fstyle = "b" Then
                font = New Font("AnjaliOldLipi", fsize, FontStyle.Bold, GraphicsUnit.Point)
            Else
                font = New Font("AnjaliOldLipi", fsize, FontStyle.Regular, GraphicsUnit.Point)

            End If
        End If

        Dim oStringFormat As New StringFormat()
        ' Any stralign other than left, center or right falls back to left alignment.
        If stralign = "left" Then
            oStringFormat.Alignment = StringAlignment.Near
        ElseIf stralign = "center" Then
            oStringFormat.Alignment = StringAlignment.Center
        ElseIf stralign = "right" Then
            oStringFormat.Alignment = StringAlignment.Far
        Else
            oStringFormat.Alignment = StringAlignment.Near
        End If

        ' Only Blue and Red pick those colours; the default black and any other value draw in
        ' black. The text wraps within the rectangle, and whatever overflows it is clipped.
        If clr = "Blue" Then
            oGraphics.DrawString(strtowrite, font, Brushes.Blue, oDrawingRectangle, oStringFormat)
        ElseIf clr = "Red" Then
            oGraphics.DrawString(strtowrite, font, Brushes.Red, oDrawingRectangle, oStringFormat)
        Else
            oGraphics.DrawString(strtowrite, font, Brushes.Black, oDrawingRectangle, oStringFormat)
        End If
        font.Dispose()
        oStringFormat.Dispose()
    End Sub

    ''' <summary>
    ''' PrintDocument1 is typed Object, so PrinterSettings is resolved by late binding at run time.
    ''' </summary>
    Public Function PapperSizeSetting(ByVal PrintDocument1 As Object, ByVal ps As String) As System.Drawing.Printing.PaperSize
        Dim m_Envelopeprevkind As System.Drawing.Printing.PaperKind
        ' envelope maps to A6Rotated and custom to C65Envelope. Any other ps leaves the kind at
        ' its default, Custom, so the loop then returns the first size whose Kind is Custom.
        If ps = "A4" Then
            m_Envelopeprevkind = System.Drawing.Printing.PaperKind.A4
        ElseIf ps = "legal" Then
            m_Envelopeprevkind = System.Drawing.Printing.PaperKind.Legal
        ElseIf ps = "A5" Then
            m_Envelopeprevkind = System.Drawing.Printing.PaperKind.A5
        ElseIf ps = "A3" Then
            m_Envelopeprevkind = System.Drawing.Printing.PaperKind.A3
        ElseIf ps = "letter" Then
            m_Envelopeprevkind = System.Drawing.Printing.PaperKind.Letter
        ElseIf ps = "envelope" Then
            m_Envelopeprevkind = System.Drawing.Printing.PaperKind.A6Rotated
        ElseIf ps = "custom" Then
            m_Envelopeprevkind = System.Drawing.Printing.PaperKind.C65Envelope
        End If
        Dim m_Envelopepreview As New System.Drawing.Printing.PaperSize
        Dim i As Integer
        ' The first size matching by Kind or by name wins. If none does, the PaperSize from the
        ' parameterless constructor is returned rather than one of the printer's.
        For i = 0 To PrintDocument1.PrinterSettings.PaperSizes.Count - 1
            ' Mono lists CUPS sizes such as A4 with Kind Custom: their name is matched too.
            If PrintDocument1.PrinterSettings.PaperSizes(i).Kind = m_Envelopeprevkind OrElse PrintDocument1.PrinterSettings.PaperSizes(i).PaperName = m_Envelopeprevkind.ToString Then
                m_Envelopepreview = PrintDocument1.PrinterSettings.PaperSizes(i)
                Exit For
            End If
        Next
        Return m_Envelopepreview
    End Function

    Public Function Heading(ByVal oGraphics As Drawing.Graphics, x As Integer, y As Integer, w As Integer, h As Integer, fs As Integer, Optional clr As String = "Black", Optional address As String = "") As Rectangle
        Dim rect As System.Drawing.Rectangle
        Dim oDrawingRectangle As New Drawing.Rectangle(x, y, w, h)
        Dim oStringFormat As New StringFormat()
        oStringFormat.Alignment = StringAlignment.Center

        ' Sizes above 18 points are clamped to 18 for the title line only; the later lines use
        ' fixed sizes.
        If fs > 18 Then
            fs = 18
        End If
        Dim font As New Font("AnjaliOldLipi", fs, FontStyle.Bold, GraphicsUnit.Point)
        ' Only Black and Blue draw anything; any other clr, Red included, leaves all three lines
        ' blank.
        If clr = "Black" Then
            oGraphics.DrawString(TempleNameMalayalam(), font, Brushes.Black, oDrawingRectangle, oStringFormat)
        ElseIf clr = "Blue" Then
            oGraphics.DrawString(TempleNameMalayalam(), font, Brushes.Blue, oDrawingRectangle, oStringFormat)
        End If
        font.Dispose()

        ' The address line is 12 points for temple_id 8 and 8 points elsewhere.
        If temple_id = 8 Then
            fs = 12
        Else
            fs = 8
        End If

        font = New Font("AnjaliOldLipi", fs, FontStyle.Bold, GraphicsUnit.Point)
        ' All three boxes share height h and sit at fixed offsets, so with y of 20 the lines start
        ' at 20, 50 and 70 whatever the font sizes.
        oDrawingRectangle = New Drawing.Rectangle(x, y + 30, w, h)
        oStringFormat.Alignment = StringAlignment.Center
        If clr = "Black" Then
            oGraphics.DrawString(address, font, Brushes.Black, oDrawingRectangle, oStringFormat)
        ElseIf clr = "Blue" Then
            oGraphics.DrawString(address, font, Brushes.Blue, oDrawingRectangle, oStringFormat)
        End If
        font.Dispose()

        fs = 10
        font = New Font("AnjaliOldLipi", fs, FontStyle.Bold, GraphicsUnit.Point)
        oDrawingRectangle = New Drawing.Rectangle(x, y + 50, w, h)
        oStringFormat.Alignment = StringAlignment.Center
        If clr = "Black" Then
            oGraphics.DrawString(cmt, font, Brushes.Black, oDrawingRectangle, oStringFormat)
        ElseIf clr = "Blue" Then
            oGraphics.DrawString(cmt, font, Brushes.Blue, oDrawingRectangle, oStringFormat)
        End If
        font.Dispose()
    End Function

    Public Function SubHeading(ByVal oGraphics As Drawing.Graphics, x As Integer, y As Integer, w As Integer,
                               h As Integer, fs As Integer, SubHead As String, Optional clr As String = "Black") As Rectangle
        Dim rect As System.Drawing.Rectangle

        Dim oDrawingRectangle As New Drawing.Rectangle(x, y, w, h)
        Dim oStringFormat As New StringFormat()
        oStringFormat.Alignment = StringAlignment.Center

        If fs > 18 Then
            fs = 18
        End If
        Dim font As New Font("AnjaliOldLipi", fs, FontStyle.Regular, GraphicsUnit.Point)

        ' Red is honoured here for the SubHead line, but the address and cmt lines below draw only
        ' for Black or Blue.
        If clr = "Black" Then
            oGraphics.DrawString(SubHead, font, Brushes.Black, oDrawingRectangle, oStringFormat)
        ElseIf clr = "Blue" Then
            oGraphics.DrawString(SubHead, font, Brushes.Blue, oDrawingRectangle, oStringFormat)
        ElseIf clr = "Red" Then
            oGraphics.DrawString(SubHead, font, Brushes.Red, oDrawingRectangle, oStringFormat)
        End If
        font.Dispose()

        If temple_id = 8 Then
            fs = 12
        Else
            fs = 8
        End If

        font = New Font("AnjaliOldLipi", fs, FontStyle.Bold, GraphicsUnit.Point)
        oDrawingRectangle = New Drawing.Rectangle(x, y + 30, w, h)
        oStringFormat.Alignment = StringAlignment.Center
        If clr = "Black" Then
            ' The address comes from Address(), not from a parameter as in Heading.
            oGraphics.DrawString(Address(), font, Brushes.Black, oDrawingRectangle, oStringFormat)
        ElseIf clr = "Blue" Then
            oGraphics.DrawString(Address(), font, Brushes.Blue, oDrawingRectangle, oStringFormat)
        End If
        font.Dispose()
        fs = 10
        font = New Font("AnjaliOldLipi", fs, FontStyle.Bold, GraphicsUnit.Point)
        oDrawingRectangle = New Drawing.Rectangle(x, y + 50, w, h)
        oStringFormat.Alignment = StringAlignment.Center
        If clr = "Black" Then
            oGraphics.DrawString(cmt, font, Brushes.Black, oDrawingRectangle, oStringFormat)
        ElseIf clr = "Blue" Then
            oGraphics.DrawString(cmt, font, Brushes.Blue, oDrawingRectangle, oStringFormat)
        End If
        font.Dispose()
    End Function
    Public Function Bill_Heading(oGraphics As Graphics, x As Integer, y As Integer, w As Integer, h As Integer, fs As Integer, Optional clr As String = "Black") As Rectangle
        Dim rect As System.Drawing.Rectangle
        Dim oDrawingRectangle As New Drawing.Rectangle(x, y, w, h)
        Dim oStringFormat As New StringFormat()
        oStringFormat.Alignment = StringAlignment.Center

        Dim temp As String = ""
        If fs > 18 Then
            fs = 18
        End If
        ' Only temple_id 2 and 8 have a name here. For any other temple the string stays empty and
        ' nothing is drawn.
        If temple_id = 2 Then
            temp = "Example Shrine One"
        ElseIf temple_id = 8 Then
            temp = "Example Shrine Two"
        End If
        Dim font As New Font("AnjaliOldLipi", fs, FontStyle.Bold, GraphicsUnit.Point)

        If clr = "Black" Then
            oGraphics.DrawString(temp, font, Brushes.Black, oDrawingRectangle, oStringFormat)
        ElseIf clr = "Blue" Then
            oGraphics.DrawString(temp, font, Brushes.Blue, oDrawingRectangle, oStringFormat)
        End If
        font.Dispose()

    End Function
    Public Sub Footer(oGraphics As System.Drawing.Graphics, x As Integer, y As Integer)
        Dim oDrawingRectangle As New Drawing.Rectangle(x, y, 800, 30)
        Dim oStringFormat As New StringFormat()
        oStringFormat.Alignment = StringAlignment.Near
        Dim font As New Font("AnjaliOldLipi", 8, FontStyle.Italic, GraphicsUnit.Point)
        ' Now is read on each call, so each page carries the time it was drawn. The box is a fixed
        ' 800 by 30 regardless of the page.
        oGraphics.DrawString("Printed on " + Format(Now, "dd-MM-yyyy H:mm:ss") + "   Powered by Sample Software,Exampletown,Ph:555-0100", font, Brushes.Black, oDrawingRectangle, oStringFormat)
        font.Dispose()

    End Sub

    Public Function Footer2(oGraphics As System.Drawing.Graphics, x As Integer, y As Integer, w As Integer, h As Integer, fs As Integer) As Rectangle
        Dim rect As System.Drawing.Rectangle
        Dim oDrawingRectangle1 As New Drawing.Rectangle(x, y, w, h)

        Dim font As New Font("AnjaliOldLipi", fs, FontStyle.Bold, GraphicsUnit.Point)
        Dim oStringFormat As New StringFormat()
        oStringFormat.Alignment = StringAlignment.Far
        ' temple_id 1 gets its own right-aligned signature caption; every other temple shares the
        ' second one.
        Select Case temple_id
            Case 1
                oGraphics.DrawString("Clerk/Secretary", font, Brushes.Black, oDrawingRectangle1, oStringFormat)

            Case Else

                oGraphics.DrawString("Clerk/Executive Officer", font, Brushes.Black, oDrawingRectangle1, oStringFormat)
        End Select
        font.Dispose()

    End Function

    Public Function footer1(ByVal oGraphics As Drawing.Graphics, x As Integer, y As Integer, w As Integer, h As Integer, fs As Integer) As Rectangle
        Dim rect As System.Drawing.Rectangle
        Dim print As New printClass
        Dim oDrawingRectangle As New Drawing.Rectangle(x, y - 10, w + 100, h)
        Dim font As New Font("AnjaliOldLipi", fs, FontStyle.Regular, GraphicsUnit.Point)
        Dim oStringFormat As New StringFormat()
        oStringFormat.Alignment = StringAlignment.Far
        ' The rule runs from the left edge to x + 500, 20 units above y, and the text box starts
        ' 10 above y and is 100 wider than w. With x 50 and y 1100, the rule lies at 1080 from 0
        ' to 550 and the text box top is at 1090.
        oGraphics.DrawLine(Pens.Black, 0, y - 20, x + 500, y - 20)
        ' The time uses a 12-hour clock with AM/PM, unlike Footer's 24-hour H.
        oGraphics.DrawString("BRIVARIA-" & DateTime.Now.ToString("dd/MM/yyyy-hh:mm tt"), font, Brushes.Black, oDrawingRectangle, oStringFormat)
        font.Dispose()
    End Function

End Class
