Partial Public Class donation
    Inherits System.Windows.Forms.Form

    Private Sub donation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Pages reach the printer through a bitmap; the preview swaps in its own controller.
        PrintDocument1.PrintController = New printClass.PagePrintController
        ' Mono's preview dialog has a ToolBar, not a ToolStrip, in that place.
        If TypeOf PrintPreviewDialog1.Controls(1) Is ToolStrip Then
        Dim PrintButton As ToolStripButton = New ToolStripButton()
        ' Assumes the preview dialog's second child control is its ToolStrip; any other control
        ' there makes this cast throw. The first toolbar image is reused so the new button matches
        ' the built-in look.
        PrintButton.Image = CType(PrintPreviewDialog1.Controls(1), ToolStrip).ImageList.Images(0)
        PrintButton.ToolTipText = "Print"
        PrintButton.DisplayStyle = ToolStripItemDisplayStyle.Image

        ' The handler is attached here so the custom button sends printing through
        ' PrintPreview_PrintClick instead of the dialog's default print action.
        AddHandler PrintButton.Click, AddressOf Me.PrintPreview_PrintClick
        CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0) 'For remove default print button in print preview
        'For add custom printbutton
        CType(PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, PrintButton)
        Else
            printClass.ReplacePreviewPrintButton(PrintPreviewDialog1, AddressOf Me.PrintPreview_PrintClick)
        End If
        PrintPreviewDialog1.Document = PrintDocument1
        ' With False, drawing coordinates in the print handler start at the printable area's
        ' corner, not at the page margins.
        PrintDocument1.OriginAtMargins = False


        dtpk_donation.Text = Format(Now, "dd-MM-yyyy")

        rbcash.Checked = True
        Dim obj As New class_general
        Dim vazhipadu As New class_vazhipadu
        obj.GetDonationTypes()
        obj.FillDonationTypes(cbdonation)
        cmbdontype.Items.Clear()
        fillDoncat()
        fillrptNo()
    End Sub
    Private Sub fillDoncat(Optional did As String = "0")

        '**********TO BIND DONATION TYPES WITH VALUE MEMBER TO A COMBOBOX*************
        Dim dictionary As New Dictionary(Of String, String)()
        ' Keys differ only by the "-B" and "-D" suffix, so Add never meets a duplicate. Key and
        ' value are equal, so the shown text is also the stored value.
        dictionary.Add(cmt_id & "-B", cmt_id & "-B")
        dictionary.Add(cmt_id & "-D", cmt_id & "-D")
        ' A BindingSource over a dictionary lists KeyValuePair items, which is why the members
        ' below are named "Key" and "Value".
        Me.cmbdontype.DataSource = New BindingSource(dictionary, Nothing)
        Me.cmbdontype.DisplayMember = "Value"
        Me.cmbdontype.ValueMember = "Key"
        ' The default "0" matches neither key, so by default no preset entry is chosen.
        Me.cmbdontype.SelectedValue = did

        '**********************************************************************************

    End Sub

End Class
