''' <summary>
''' Main window after login: it enables the user's menu buttons, shows the user and committee, and
''' hosts one screen at a time inside main_form_panel. A menu click passes the number after mnu_ in
''' the button's name to MenuForm, which picks a default form instance. closeMainForms runs first,
''' so the previous screen is closed before openfrm embeds the next one. Closing this window closes
''' every screen and brings back Login with its password cleared.
''' </summary>
Public Class Main
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Every mnu_ button starts disabled in the designer; ActivateMenu enables the user's menus.
        global1.ActivateMenu(Me)
        ' usr_name and cmt are the session globals set by Login.LogIn, so this form must only be
        ' shown after a successful login.
        lbl_user.Text = usr_name & " / " & cmt
        Me.Text = "Brivaria - " & cmt
    End Sub

    ''' <summary>
    ''' Shows frm borderless inside main_form_panel, as Report.OpenReportForm does.
    ''' </summary>
    Public Sub openfrm(ByVal frm As Form)
        ' Must precede the Add below, which throws for a top-level form.
        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        ' Removes whatever is hosted so only frm shows; callers run closeMainForms first, so this
        ' usually finds the panel empty.
        main_form_panel.Controls.Clear()
        main_form_panel.Controls.Add(frm)

        ' The size is copied once, when the form opens.
        frm.Width = main_form_panel.Width
        frm.Height = main_form_panel.Height
        frm.Show()
    End Sub

    ''' <summary>
    ''' Closing disposes a shown form, so its default instance is fresh when opened again.
    ''' </summary>
    Public Sub closeMainForms()
        Dim cg As New class_general
        cg.closeForm()
        ' ToList takes a copy because closing a hosted form removes it from the Controls
        ' collection being walked.
        For Each frm As Form In main_form_panel.Controls.OfType(Of Form).ToList
            frm.Close()
        Next
    End Sub

    Private Sub mnu_Click(sender As Object, e As EventArgs) Handles mnu_1.Click, mnu_2.Click, mnu_3.Click, mnu_4.Click, mnu_5.Click, mnu_6.Click, mnu_7.Click, mnu_8.Click, mnu_30.Click, mnu_31.Click, mnu_32.Click, mnu_33.Click, mnu_34.Click, mnu_21.Click, mnu_22.Click, mnu_23.Click, mnu_24.Click, mnu_25.Click, mnu_26.Click, mnu_27.Click, mnu_28.Click, mnu_29.Click, mnu_35.Click, mnu_36.Click, mnu_37.Click, mnu_38.Click, mnu_48.Click, mnu_39.Click, mnu_40.Click, mnu_41.Click, mnu_20.Click, mnu_42.Click, mnu_43.Click, mnu_10.Click, mnu_11.Click, mnu_13.Click, mnu_15.Click, mnu_16.Click, mnu_17.Click, mnu_18.Click, mnu_19.Click, mnu_44.Click, mnu_45.Click
        closeMainForms()
        ' Mid from position 5 skips the four characters of mnu_, so mnu_48 gives 48 and opens
        ' Loan; the string becomes the Integer parameter implicitly.
        openfrm(MenuForm(Mid(sender.Name, 5)))
    End Sub

    ''' <summary>
    ''' The screen of each menu id (sub_menu.mnu_id); 9, 12 and 14 are inside Report.
    ''' </summary>
    Private Function MenuForm(ByVal mnu_id As Integer) As Form
        ' A button needs its id both in the Handles list and here; mnu_45 has no case of its own,
        ' so it falls to frm_error_correct.
        Select Case mnu_id
            Case 1 : Return My.Forms.VazhipaduRpt
            Case 2 : Return My.Forms.donation
            Case 3 : Return My.Forms.Other_income
            Case 4 : Return My.Forms.Hundika
            Case 5 : Return My.Forms.Hundika_allot
            Case 6 : Return My.Forms.External_hundi_receipt
            Case 7 : Return My.Forms.External_hundi_count
            Case 8 : Return My.Forms.DonationAssets
            Case 30 : Return My.Forms.receipt_register
            Case 31 : Return My.Forms.receipt_collection_reg
            Case 32 : Return My.Forms.coupon_reg
            Case 33 : Return My.Forms.coupon_collection_reg
            Case 34 : Return My.Forms.member
            Case 21 : Return My.Forms.Entity
            Case 22 : Return My.Forms.vazhipadu_creation
            Case 23 : Return My.Forms.package_creation
            Case 24 : Return My.Forms.coa_updation
            Case 25 : Return My.Forms.Assets
            Case 26 : Return My.Forms.Stock_items
            Case 27 : Return My.Forms.subscription_master
            Case 28 : Return My.Forms.works_creation
            Case 29 : Return My.Forms.Ob_setup
            Case 35 : Return My.Forms.Bank_remit
            Case 36 : Return My.Forms.bank_withdraw
            Case 37 : Return My.Forms.Bill_payment
            Case 38 : Return My.Forms.fund_transfer
            Case 48 : Return My.Forms.Loan
            Case 39 : Return My.Forms.Opening_stock
            Case 40 : Return My.Forms.Purchase
            Case 41 : Return My.Forms.Stock_issue
            Case 20 : Return My.Forms.Stock_reg
            Case 42 : Return My.Forms.Asset_purchase
            Case 43 : Return My.Forms.asset_sales
            Case 10 : Return My.Forms.Report
            Case 11 : Return My.Forms.Report_Offerings_new
            Case 13 : Return My.Forms.Report_ledger
            Case 15 : Return My.Forms.annual_acc
            Case 16 : Return My.Forms.Report_hundika
            Case 17 : Return My.Forms.Report_receipt
            Case 18 : Return My.Forms.Report_FD_Register
            Case 19 : Return My.Forms.commission
            Case 44 : Return My.Forms.user
            Case Else : Return My.Forms.frm_error_correct
        End Select
    End Function

    Private Sub btn_pass_Click(sender As Object, e As EventArgs) Handles btn_pass.Click
        closeMainForms()
        ' Password change uses the same single-screen panel as the menus.
        openfrm(My.Forms.Pass_change)
    End Sub

    Private Sub btn_logout_Click(sender As Object, e As EventArgs) Handles btn_logout.Click
        ' Only closes; Main_FormClosed does the logout work.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Logging out closes the screens and goes back to the login.
    ''' </summary>
    Private Sub Main_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        closeMainForms()
        ' Only the password is cleared, so the user name stays filled in Login for the next
        ' sign-in.
        Login.txt_password.Text = ""
        Login.Show()
    End Sub
End Class
