''' <summary>
''' Embeds report forms inside this window: on load it places a side menu panel against the right
''' edge and sizes a content panel to fill the remaining width. Each menu button closes the three
''' report forms, then shows the chosen one as a child control sized to the content panel, so one
''' report fills that area at a time.
''' </summary>
Public Class Report
    Private Sub Report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps a 20-pixel right margin, e.g. window width 1000 and menu width 200 give X = 780.
        report_menu_panel.Location = New Point(Me.Width - (report_menu_panel.Width + 20), report_menu_panel.Location.Y)
        report_menu_panel.Height = Me.Height - 40

        report_form_panel.Width = Me.Width - report_menu_panel.Width - 40
        report_form_panel.Height = Me.Height - 40
        Dim btn As New Button
        global1.ActivateMenu(Me)

    End Sub
    Private Sub OpenReportForm(ByVal frm As Form)
        ' A form must stop being top-level before another control can hold it; Controls.Add fails
        ' otherwise.
        frm.TopLevel = False
        ' Clear only detaches the previous report, which is why each button handler closes the
        ' report forms first.
        report_form_panel.Controls.Clear()
        report_form_panel.Controls.Add(frm)

        frm.Width = report_form_panel.Width
        frm.Height = report_form_panel.Height
        frm.Show()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles mnu_9.Click
        Close_report_forms()
        OpenReportForm(My.Forms.Report_offerings)
    End Sub
    Private Sub Close_report_forms()
        My.Forms.Report_offerings.Close()
        My.Forms.Report_collection.Close()
        My.Forms.Report_cashbook.Close()
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles mnu_12.Click
        Close_report_forms()
        OpenReportForm(My.Forms.Report_collection)
    End Sub

    Private Sub mnu_14_Click(sender As Object, e As EventArgs) Handles mnu_14.Click
        Close_report_forms()
        OpenReportForm(My.Forms.Report_cashbook)
    End Sub
End Class
