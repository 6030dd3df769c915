<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.main_menu_tab = New System.Windows.Forms.TabControl()
        Me.tab_counter = New System.Windows.Forms.TabPage()
        Me.mnu_1 = New System.Windows.Forms.Button()
        Me.mnu_2 = New System.Windows.Forms.Button()
        Me.mnu_3 = New System.Windows.Forms.Button()
        Me.mnu_4 = New System.Windows.Forms.Button()
        Me.mnu_5 = New System.Windows.Forms.Button()
        Me.mnu_6 = New System.Windows.Forms.Button()
        Me.mnu_7 = New System.Windows.Forms.Button()
        Me.mnu_8 = New System.Windows.Forms.Button()
        Me.mnu_30 = New System.Windows.Forms.Button()
        Me.mnu_31 = New System.Windows.Forms.Button()
        Me.mnu_32 = New System.Windows.Forms.Button()
        Me.mnu_33 = New System.Windows.Forms.Button()
        Me.mnu_34 = New System.Windows.Forms.Button()
        Me.tab_masters = New System.Windows.Forms.TabPage()
        Me.mnu_21 = New System.Windows.Forms.Button()
        Me.mnu_22 = New System.Windows.Forms.Button()
        Me.mnu_23 = New System.Windows.Forms.Button()
        Me.mnu_24 = New System.Windows.Forms.Button()
        Me.mnu_25 = New System.Windows.Forms.Button()
        Me.mnu_26 = New System.Windows.Forms.Button()
        Me.mnu_27 = New System.Windows.Forms.Button()
        Me.mnu_28 = New System.Windows.Forms.Button()
        Me.mnu_29 = New System.Windows.Forms.Button()
        Me.tab_accounts = New System.Windows.Forms.TabPage()
        Me.mnu_35 = New System.Windows.Forms.Button()
        Me.mnu_36 = New System.Windows.Forms.Button()
        Me.mnu_37 = New System.Windows.Forms.Button()
        Me.mnu_38 = New System.Windows.Forms.Button()
        Me.mnu_48 = New System.Windows.Forms.Button()
        Me.tab_stock = New System.Windows.Forms.TabPage()
        Me.mnu_39 = New System.Windows.Forms.Button()
        Me.mnu_40 = New System.Windows.Forms.Button()
        Me.mnu_41 = New System.Windows.Forms.Button()
        Me.mnu_20 = New System.Windows.Forms.Button()
        Me.tab_assets = New System.Windows.Forms.TabPage()
        Me.mnu_42 = New System.Windows.Forms.Button()
        Me.mnu_43 = New System.Windows.Forms.Button()
        Me.tab_reports = New System.Windows.Forms.TabPage()
        Me.mnu_10 = New System.Windows.Forms.Button()
        Me.mnu_11 = New System.Windows.Forms.Button()
        Me.mnu_13 = New System.Windows.Forms.Button()
        Me.mnu_15 = New System.Windows.Forms.Button()
        Me.mnu_16 = New System.Windows.Forms.Button()
        Me.mnu_17 = New System.Windows.Forms.Button()
        Me.mnu_18 = New System.Windows.Forms.Button()
        Me.mnu_19 = New System.Windows.Forms.Button()
        Me.tab_admin = New System.Windows.Forms.TabPage()
        Me.mnu_44 = New System.Windows.Forms.Button()
        Me.mnu_45 = New System.Windows.Forms.Button()
        Me.btn_pass = New System.Windows.Forms.Button()
        Me.btn_logout = New System.Windows.Forms.Button()
        Me.lbl_user = New System.Windows.Forms.Label()
        Me.main_form_panel = New System.Windows.Forms.Panel()
        Me.main_menu_tab.SuspendLayout()
        Me.tab_counter.SuspendLayout()
        Me.tab_masters.SuspendLayout()
        Me.tab_accounts.SuspendLayout()
        Me.tab_stock.SuspendLayout()
        Me.tab_assets.SuspendLayout()
        Me.tab_reports.SuspendLayout()
        Me.tab_admin.SuspendLayout()
        Me.SuspendLayout()
        '
        'main_menu_tab
        '
        Me.main_menu_tab.Controls.Add(Me.tab_counter)
        Me.main_menu_tab.Controls.Add(Me.tab_masters)
        Me.main_menu_tab.Controls.Add(Me.tab_accounts)
        Me.main_menu_tab.Controls.Add(Me.tab_stock)
        Me.main_menu_tab.Controls.Add(Me.tab_assets)
        Me.main_menu_tab.Controls.Add(Me.tab_reports)
        Me.main_menu_tab.Controls.Add(Me.tab_admin)
        Me.main_menu_tab.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.main_menu_tab.Location = New System.Drawing.Point(8, 4)
        Me.main_menu_tab.Name = "main_menu_tab"
        Me.main_menu_tab.SelectedIndex = 0
        Me.main_menu_tab.Size = New System.Drawing.Size(1140, 112)
        Me.main_menu_tab.TabIndex = 0
        '
        'tab_counter
        '
        Me.tab_counter.BackColor = System.Drawing.Color.PowderBlue
        Me.tab_counter.Controls.Add(Me.mnu_1)
        Me.tab_counter.Controls.Add(Me.mnu_2)
        Me.tab_counter.Controls.Add(Me.mnu_3)
        Me.tab_counter.Controls.Add(Me.mnu_4)
        Me.tab_counter.Controls.Add(Me.mnu_5)
        Me.tab_counter.Controls.Add(Me.mnu_6)
        Me.tab_counter.Controls.Add(Me.mnu_7)
        Me.tab_counter.Controls.Add(Me.mnu_8)
        Me.tab_counter.Controls.Add(Me.mnu_30)
        Me.tab_counter.Controls.Add(Me.mnu_31)
        Me.tab_counter.Controls.Add(Me.mnu_32)
        Me.tab_counter.Controls.Add(Me.mnu_33)
        Me.tab_counter.Controls.Add(Me.mnu_34)
        Me.tab_counter.Name = "tab_counter"
        Me.tab_counter.Size = New System.Drawing.Size(1132, 81)
        Me.tab_counter.Text = "Counter"
        '
        'mnu_1
        '
        Me.mnu_1.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_1.Enabled = False
        Me.mnu_1.Location = New System.Drawing.Point(4, 3)
        Me.mnu_1.Name = "mnu_1"
        Me.mnu_1.Size = New System.Drawing.Size(156, 34)
        Me.mnu_1.TabIndex = 0
        Me.mnu_1.Text = "Offerings"
        Me.mnu_1.UseVisualStyleBackColor = False
        '
        'mnu_2
        '
        Me.mnu_2.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_2.Enabled = False
        Me.mnu_2.Location = New System.Drawing.Point(164, 3)
        Me.mnu_2.Name = "mnu_2"
        Me.mnu_2.Size = New System.Drawing.Size(156, 34)
        Me.mnu_2.TabIndex = 1
        Me.mnu_2.Text = "Donation"
        Me.mnu_2.UseVisualStyleBackColor = False
        '
        'mnu_3
        '
        Me.mnu_3.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_3.Enabled = False
        Me.mnu_3.Location = New System.Drawing.Point(324, 3)
        Me.mnu_3.Name = "mnu_3"
        Me.mnu_3.Size = New System.Drawing.Size(156, 34)
        Me.mnu_3.TabIndex = 2
        Me.mnu_3.Text = "Other income"
        Me.mnu_3.UseVisualStyleBackColor = False
        '
        'mnu_4
        '
        Me.mnu_4.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_4.Enabled = False
        Me.mnu_4.Location = New System.Drawing.Point(484, 3)
        Me.mnu_4.Name = "mnu_4"
        Me.mnu_4.Size = New System.Drawing.Size(156, 34)
        Me.mnu_4.TabIndex = 3
        Me.mnu_4.Text = "Hundika"
        Me.mnu_4.UseVisualStyleBackColor = False
        '
        'mnu_5
        '
        Me.mnu_5.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_5.Enabled = False
        Me.mnu_5.Location = New System.Drawing.Point(644, 3)
        Me.mnu_5.Name = "mnu_5"
        Me.mnu_5.Size = New System.Drawing.Size(156, 34)
        Me.mnu_5.TabIndex = 4
        Me.mnu_5.Text = "Hundi allot"
        Me.mnu_5.UseVisualStyleBackColor = False
        '
        'mnu_6
        '
        Me.mnu_6.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_6.Enabled = False
        Me.mnu_6.Location = New System.Drawing.Point(804, 3)
        Me.mnu_6.Name = "mnu_6"
        Me.mnu_6.Size = New System.Drawing.Size(156, 34)
        Me.mnu_6.TabIndex = 5
        Me.mnu_6.Text = "Hundi receipt"
        Me.mnu_6.UseVisualStyleBackColor = False
        '
        'mnu_7
        '
        Me.mnu_7.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_7.Enabled = False
        Me.mnu_7.Location = New System.Drawing.Point(964, 3)
        Me.mnu_7.Name = "mnu_7"
        Me.mnu_7.Size = New System.Drawing.Size(156, 34)
        Me.mnu_7.TabIndex = 6
        Me.mnu_7.Text = "Hundi count"
        Me.mnu_7.UseVisualStyleBackColor = False
        '
        'mnu_8
        '
        Me.mnu_8.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_8.Enabled = False
        Me.mnu_8.Location = New System.Drawing.Point(4, 41)
        Me.mnu_8.Name = "mnu_8"
        Me.mnu_8.Size = New System.Drawing.Size(156, 34)
        Me.mnu_8.TabIndex = 7
        Me.mnu_8.Text = "Asset donation"
        Me.mnu_8.UseVisualStyleBackColor = False
        '
        'mnu_30
        '
        Me.mnu_30.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_30.Enabled = False
        Me.mnu_30.Location = New System.Drawing.Point(164, 41)
        Me.mnu_30.Name = "mnu_30"
        Me.mnu_30.Size = New System.Drawing.Size(156, 34)
        Me.mnu_30.TabIndex = 8
        Me.mnu_30.Text = "Receipt books"
        Me.mnu_30.UseVisualStyleBackColor = False
        '
        'mnu_31
        '
        Me.mnu_31.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_31.Enabled = False
        Me.mnu_31.Location = New System.Drawing.Point(324, 41)
        Me.mnu_31.Name = "mnu_31"
        Me.mnu_31.Size = New System.Drawing.Size(156, 34)
        Me.mnu_31.TabIndex = 9
        Me.mnu_31.Text = "Receipt collection"
        Me.mnu_31.UseVisualStyleBackColor = False
        '
        'mnu_32
        '
        Me.mnu_32.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_32.Enabled = False
        Me.mnu_32.Location = New System.Drawing.Point(484, 41)
        Me.mnu_32.Name = "mnu_32"
        Me.mnu_32.Size = New System.Drawing.Size(156, 34)
        Me.mnu_32.TabIndex = 10
        Me.mnu_32.Text = "Coupons"
        Me.mnu_32.UseVisualStyleBackColor = False
        '
        'mnu_33
        '
        Me.mnu_33.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_33.Enabled = False
        Me.mnu_33.Location = New System.Drawing.Point(644, 41)
        Me.mnu_33.Name = "mnu_33"
        Me.mnu_33.Size = New System.Drawing.Size(156, 34)
        Me.mnu_33.TabIndex = 11
        Me.mnu_33.Text = "Coupon collection"
        Me.mnu_33.UseVisualStyleBackColor = False
        '
        'mnu_34
        '
        Me.mnu_34.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_34.Enabled = False
        Me.mnu_34.Location = New System.Drawing.Point(804, 41)
        Me.mnu_34.Name = "mnu_34"
        Me.mnu_34.Size = New System.Drawing.Size(156, 34)
        Me.mnu_34.TabIndex = 12
        Me.mnu_34.Text = "Members"
        Me.mnu_34.UseVisualStyleBackColor = False
        '
        'tab_masters
        '
        Me.tab_masters.BackColor = System.Drawing.Color.PowderBlue
        Me.tab_masters.Controls.Add(Me.mnu_21)
        Me.tab_masters.Controls.Add(Me.mnu_22)
        Me.tab_masters.Controls.Add(Me.mnu_23)
        Me.tab_masters.Controls.Add(Me.mnu_24)
        Me.tab_masters.Controls.Add(Me.mnu_25)
        Me.tab_masters.Controls.Add(Me.mnu_26)
        Me.tab_masters.Controls.Add(Me.mnu_27)
        Me.tab_masters.Controls.Add(Me.mnu_28)
        Me.tab_masters.Controls.Add(Me.mnu_29)
        Me.tab_masters.Name = "tab_masters"
        Me.tab_masters.Size = New System.Drawing.Size(1132, 81)
        Me.tab_masters.Text = "Masters"
        '
        'mnu_21
        '
        Me.mnu_21.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_21.Enabled = False
        Me.mnu_21.Location = New System.Drawing.Point(4, 3)
        Me.mnu_21.Name = "mnu_21"
        Me.mnu_21.Size = New System.Drawing.Size(156, 34)
        Me.mnu_21.TabIndex = 0
        Me.mnu_21.Text = "Entity"
        Me.mnu_21.UseVisualStyleBackColor = False
        '
        'mnu_22
        '
        Me.mnu_22.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_22.Enabled = False
        Me.mnu_22.Location = New System.Drawing.Point(164, 3)
        Me.mnu_22.Name = "mnu_22"
        Me.mnu_22.Size = New System.Drawing.Size(156, 34)
        Me.mnu_22.TabIndex = 1
        Me.mnu_22.Text = "Offering master"
        Me.mnu_22.UseVisualStyleBackColor = False
        '
        'mnu_23
        '
        Me.mnu_23.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_23.Enabled = False
        Me.mnu_23.Location = New System.Drawing.Point(324, 3)
        Me.mnu_23.Name = "mnu_23"
        Me.mnu_23.Size = New System.Drawing.Size(156, 34)
        Me.mnu_23.TabIndex = 2
        Me.mnu_23.Text = "Packages"
        Me.mnu_23.UseVisualStyleBackColor = False
        '
        'mnu_24
        '
        Me.mnu_24.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_24.Enabled = False
        Me.mnu_24.Location = New System.Drawing.Point(484, 3)
        Me.mnu_24.Name = "mnu_24"
        Me.mnu_24.Size = New System.Drawing.Size(156, 34)
        Me.mnu_24.TabIndex = 3
        Me.mnu_24.Text = "Chart of accounts"
        Me.mnu_24.UseVisualStyleBackColor = False
        '
        'mnu_25
        '
        Me.mnu_25.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_25.Enabled = False
        Me.mnu_25.Location = New System.Drawing.Point(644, 3)
        Me.mnu_25.Name = "mnu_25"
        Me.mnu_25.Size = New System.Drawing.Size(156, 34)
        Me.mnu_25.TabIndex = 4
        Me.mnu_25.Text = "Asset master"
        Me.mnu_25.UseVisualStyleBackColor = False
        '
        'mnu_26
        '
        Me.mnu_26.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_26.Enabled = False
        Me.mnu_26.Location = New System.Drawing.Point(804, 3)
        Me.mnu_26.Name = "mnu_26"
        Me.mnu_26.Size = New System.Drawing.Size(156, 34)
        Me.mnu_26.TabIndex = 5
        Me.mnu_26.Text = "Stock items"
        Me.mnu_26.UseVisualStyleBackColor = False
        '
        'mnu_27
        '
        Me.mnu_27.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_27.Enabled = False
        Me.mnu_27.Location = New System.Drawing.Point(964, 3)
        Me.mnu_27.Name = "mnu_27"
        Me.mnu_27.Size = New System.Drawing.Size(156, 34)
        Me.mnu_27.TabIndex = 6
        Me.mnu_27.Text = "Subscription"
        Me.mnu_27.UseVisualStyleBackColor = False
        '
        'mnu_28
        '
        Me.mnu_28.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_28.Enabled = False
        Me.mnu_28.Location = New System.Drawing.Point(4, 41)
        Me.mnu_28.Name = "mnu_28"
        Me.mnu_28.Size = New System.Drawing.Size(156, 34)
        Me.mnu_28.TabIndex = 7
        Me.mnu_28.Text = "Works"
        Me.mnu_28.UseVisualStyleBackColor = False
        '
        'mnu_29
        '
        Me.mnu_29.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_29.Enabled = False
        Me.mnu_29.Location = New System.Drawing.Point(164, 41)
        Me.mnu_29.Name = "mnu_29"
        Me.mnu_29.Size = New System.Drawing.Size(156, 34)
        Me.mnu_29.TabIndex = 8
        Me.mnu_29.Text = "Opening balance"
        Me.mnu_29.UseVisualStyleBackColor = False
        '
        'tab_accounts
        '
        Me.tab_accounts.BackColor = System.Drawing.Color.PowderBlue
        Me.tab_accounts.Controls.Add(Me.mnu_35)
        Me.tab_accounts.Controls.Add(Me.mnu_36)
        Me.tab_accounts.Controls.Add(Me.mnu_37)
        Me.tab_accounts.Controls.Add(Me.mnu_38)
        Me.tab_accounts.Controls.Add(Me.mnu_48)
        Me.tab_accounts.Name = "tab_accounts"
        Me.tab_accounts.Size = New System.Drawing.Size(1132, 81)
        Me.tab_accounts.Text = "Accounts"
        '
        'mnu_35
        '
        Me.mnu_35.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_35.Enabled = False
        Me.mnu_35.Location = New System.Drawing.Point(4, 3)
        Me.mnu_35.Name = "mnu_35"
        Me.mnu_35.Size = New System.Drawing.Size(156, 34)
        Me.mnu_35.TabIndex = 0
        Me.mnu_35.Text = "Bank remittance"
        Me.mnu_35.UseVisualStyleBackColor = False
        '
        'mnu_36
        '
        Me.mnu_36.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_36.Enabled = False
        Me.mnu_36.Location = New System.Drawing.Point(164, 3)
        Me.mnu_36.Name = "mnu_36"
        Me.mnu_36.Size = New System.Drawing.Size(156, 34)
        Me.mnu_36.TabIndex = 1
        Me.mnu_36.Text = "Bank withdrawal"
        Me.mnu_36.UseVisualStyleBackColor = False
        '
        'mnu_37
        '
        Me.mnu_37.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_37.Enabled = False
        Me.mnu_37.Location = New System.Drawing.Point(324, 3)
        Me.mnu_37.Name = "mnu_37"
        Me.mnu_37.Size = New System.Drawing.Size(156, 34)
        Me.mnu_37.TabIndex = 2
        Me.mnu_37.Text = "Bill payment"
        Me.mnu_37.UseVisualStyleBackColor = False
        '
        'mnu_38
        '
        Me.mnu_38.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_38.Enabled = False
        Me.mnu_38.Location = New System.Drawing.Point(484, 3)
        Me.mnu_38.Name = "mnu_38"
        Me.mnu_38.Size = New System.Drawing.Size(156, 34)
        Me.mnu_38.TabIndex = 3
        Me.mnu_38.Text = "Fund transfer"
        Me.mnu_38.UseVisualStyleBackColor = False
        '
        'mnu_48
        '
        Me.mnu_48.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_48.Enabled = False
        Me.mnu_48.Location = New System.Drawing.Point(644, 3)
        Me.mnu_48.Name = "mnu_48"
        Me.mnu_48.Size = New System.Drawing.Size(156, 34)
        Me.mnu_48.TabIndex = 4
        Me.mnu_48.Text = "Loan"
        Me.mnu_48.UseVisualStyleBackColor = False
        '
        'tab_stock
        '
        Me.tab_stock.BackColor = System.Drawing.Color.PowderBlue
        Me.tab_stock.Controls.Add(Me.mnu_39)
        Me.tab_stock.Controls.Add(Me.mnu_40)
        Me.tab_stock.Controls.Add(Me.mnu_41)
        Me.tab_stock.Controls.Add(Me.mnu_20)
        Me.tab_stock.Name = "tab_stock"
        Me.tab_stock.Size = New System.Drawing.Size(1132, 81)
        Me.tab_stock.Text = "Stock"
        '
        'mnu_39
        '
        Me.mnu_39.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_39.Enabled = False
        Me.mnu_39.Location = New System.Drawing.Point(4, 3)
        Me.mnu_39.Name = "mnu_39"
        Me.mnu_39.Size = New System.Drawing.Size(156, 34)
        Me.mnu_39.TabIndex = 0
        Me.mnu_39.Text = "Opening stock"
        Me.mnu_39.UseVisualStyleBackColor = False
        '
        'mnu_40
        '
        Me.mnu_40.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_40.Enabled = False
        Me.mnu_40.Location = New System.Drawing.Point(164, 3)
        Me.mnu_40.Name = "mnu_40"
        Me.mnu_40.Size = New System.Drawing.Size(156, 34)
        Me.mnu_40.TabIndex = 1
        Me.mnu_40.Text = "Purchase"
        Me.mnu_40.UseVisualStyleBackColor = False
        '
        'mnu_41
        '
        Me.mnu_41.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_41.Enabled = False
        Me.mnu_41.Location = New System.Drawing.Point(324, 3)
        Me.mnu_41.Name = "mnu_41"
        Me.mnu_41.Size = New System.Drawing.Size(156, 34)
        Me.mnu_41.TabIndex = 2
        Me.mnu_41.Text = "Stock issue"
        Me.mnu_41.UseVisualStyleBackColor = False
        '
        'mnu_20
        '
        Me.mnu_20.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_20.Enabled = False
        Me.mnu_20.Location = New System.Drawing.Point(484, 3)
        Me.mnu_20.Name = "mnu_20"
        Me.mnu_20.Size = New System.Drawing.Size(156, 34)
        Me.mnu_20.TabIndex = 3
        Me.mnu_20.Text = "Stock register"
        Me.mnu_20.UseVisualStyleBackColor = False
        '
        'tab_assets
        '
        Me.tab_assets.BackColor = System.Drawing.Color.PowderBlue
        Me.tab_assets.Controls.Add(Me.mnu_42)
        Me.tab_assets.Controls.Add(Me.mnu_43)
        Me.tab_assets.Name = "tab_assets"
        Me.tab_assets.Size = New System.Drawing.Size(1132, 81)
        Me.tab_assets.Text = "Assets"
        '
        'mnu_42
        '
        Me.mnu_42.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_42.Enabled = False
        Me.mnu_42.Location = New System.Drawing.Point(4, 3)
        Me.mnu_42.Name = "mnu_42"
        Me.mnu_42.Size = New System.Drawing.Size(156, 34)
        Me.mnu_42.TabIndex = 0
        Me.mnu_42.Text = "Asset purchase"
        Me.mnu_42.UseVisualStyleBackColor = False
        '
        'mnu_43
        '
        Me.mnu_43.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_43.Enabled = False
        Me.mnu_43.Location = New System.Drawing.Point(164, 3)
        Me.mnu_43.Name = "mnu_43"
        Me.mnu_43.Size = New System.Drawing.Size(156, 34)
        Me.mnu_43.TabIndex = 1
        Me.mnu_43.Text = "Asset sale"
        Me.mnu_43.UseVisualStyleBackColor = False
        '
        'tab_reports
        '
        Me.tab_reports.BackColor = System.Drawing.Color.PowderBlue
        Me.tab_reports.Controls.Add(Me.mnu_10)
        Me.tab_reports.Controls.Add(Me.mnu_11)
        Me.tab_reports.Controls.Add(Me.mnu_13)
        Me.tab_reports.Controls.Add(Me.mnu_15)
        Me.tab_reports.Controls.Add(Me.mnu_16)
        Me.tab_reports.Controls.Add(Me.mnu_17)
        Me.tab_reports.Controls.Add(Me.mnu_18)
        Me.tab_reports.Controls.Add(Me.mnu_19)
        Me.tab_reports.Name = "tab_reports"
        Me.tab_reports.Size = New System.Drawing.Size(1132, 81)
        Me.tab_reports.Text = "Reports"
        '
        'mnu_10
        '
        Me.mnu_10.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_10.Enabled = False
        Me.mnu_10.Location = New System.Drawing.Point(4, 3)
        Me.mnu_10.Name = "mnu_10"
        Me.mnu_10.Size = New System.Drawing.Size(156, 34)
        Me.mnu_10.TabIndex = 0
        Me.mnu_10.Text = "Reports"
        Me.mnu_10.UseVisualStyleBackColor = False
        '
        'mnu_11
        '
        Me.mnu_11.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_11.Enabled = False
        Me.mnu_11.Location = New System.Drawing.Point(164, 3)
        Me.mnu_11.Name = "mnu_11"
        Me.mnu_11.Size = New System.Drawing.Size(156, 34)
        Me.mnu_11.TabIndex = 1
        Me.mnu_11.Text = "Daily offerings"
        Me.mnu_11.UseVisualStyleBackColor = False
        '
        'mnu_13
        '
        Me.mnu_13.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_13.Enabled = False
        Me.mnu_13.Location = New System.Drawing.Point(324, 3)
        Me.mnu_13.Name = "mnu_13"
        Me.mnu_13.Size = New System.Drawing.Size(156, 34)
        Me.mnu_13.TabIndex = 2
        Me.mnu_13.Text = "Ledger"
        Me.mnu_13.UseVisualStyleBackColor = False
        '
        'mnu_15
        '
        Me.mnu_15.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_15.Enabled = False
        Me.mnu_15.Location = New System.Drawing.Point(484, 3)
        Me.mnu_15.Name = "mnu_15"
        Me.mnu_15.Size = New System.Drawing.Size(156, 34)
        Me.mnu_15.TabIndex = 3
        Me.mnu_15.Text = "Annual accounts"
        Me.mnu_15.UseVisualStyleBackColor = False
        '
        'mnu_16
        '
        Me.mnu_16.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_16.Enabled = False
        Me.mnu_16.Location = New System.Drawing.Point(644, 3)
        Me.mnu_16.Name = "mnu_16"
        Me.mnu_16.Size = New System.Drawing.Size(156, 34)
        Me.mnu_16.TabIndex = 4
        Me.mnu_16.Text = "Hundi report"
        Me.mnu_16.UseVisualStyleBackColor = False
        '
        'mnu_17
        '
        Me.mnu_17.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_17.Enabled = False
        Me.mnu_17.Location = New System.Drawing.Point(804, 3)
        Me.mnu_17.Name = "mnu_17"
        Me.mnu_17.Size = New System.Drawing.Size(156, 34)
        Me.mnu_17.TabIndex = 5
        Me.mnu_17.Text = "Receipt report"
        Me.mnu_17.UseVisualStyleBackColor = False
        '
        'mnu_18
        '
        Me.mnu_18.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_18.Enabled = False
        Me.mnu_18.Location = New System.Drawing.Point(964, 3)
        Me.mnu_18.Name = "mnu_18"
        Me.mnu_18.Size = New System.Drawing.Size(156, 34)
        Me.mnu_18.TabIndex = 6
        Me.mnu_18.Text = "FD register"
        Me.mnu_18.UseVisualStyleBackColor = False
        '
        'mnu_19
        '
        Me.mnu_19.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_19.Enabled = False
        Me.mnu_19.Location = New System.Drawing.Point(4, 41)
        Me.mnu_19.Name = "mnu_19"
        Me.mnu_19.Size = New System.Drawing.Size(156, 34)
        Me.mnu_19.TabIndex = 7
        Me.mnu_19.Text = "Commission"
        Me.mnu_19.UseVisualStyleBackColor = False
        '
        'tab_admin
        '
        Me.tab_admin.BackColor = System.Drawing.Color.PowderBlue
        Me.tab_admin.Controls.Add(Me.mnu_44)
        Me.tab_admin.Controls.Add(Me.mnu_45)
        Me.tab_admin.Name = "tab_admin"
        Me.tab_admin.Size = New System.Drawing.Size(1132, 81)
        Me.tab_admin.Text = "Admin"
        '
        'mnu_44
        '
        Me.mnu_44.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_44.Enabled = False
        Me.mnu_44.Location = New System.Drawing.Point(4, 3)
        Me.mnu_44.Name = "mnu_44"
        Me.mnu_44.Size = New System.Drawing.Size(156, 34)
        Me.mnu_44.TabIndex = 0
        Me.mnu_44.Text = "Users"
        Me.mnu_44.UseVisualStyleBackColor = False
        '
        'mnu_45
        '
        Me.mnu_45.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_45.Enabled = False
        Me.mnu_45.Location = New System.Drawing.Point(164, 3)
        Me.mnu_45.Name = "mnu_45"
        Me.mnu_45.Size = New System.Drawing.Size(156, 34)
        Me.mnu_45.TabIndex = 1
        Me.mnu_45.Text = "Error correction"
        Me.mnu_45.UseVisualStyleBackColor = False
        '
        'btn_pass
        '
        Me.btn_pass.BackColor = System.Drawing.Color.LightBlue
        Me.btn_pass.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_pass.Location = New System.Drawing.Point(1160, 70)
        Me.btn_pass.Name = "btn_pass"
        Me.btn_pass.Size = New System.Drawing.Size(170, 34)
        Me.btn_pass.TabIndex = 1
        Me.btn_pass.Text = "Change password"
        Me.btn_pass.UseVisualStyleBackColor = False
        '
        'btn_logout
        '
        Me.btn_logout.BackColor = System.Drawing.Color.LightBlue
        Me.btn_logout.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_logout.Location = New System.Drawing.Point(1340, 70)
        Me.btn_logout.Name = "btn_logout"
        Me.btn_logout.Size = New System.Drawing.Size(120, 34)
        Me.btn_logout.TabIndex = 2
        Me.btn_logout.Text = "Log out"
        Me.btn_logout.UseVisualStyleBackColor = False
        '
        'lbl_user
        '
        Me.lbl_user.AutoSize = True
        Me.lbl_user.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_user.Location = New System.Drawing.Point(1160, 30)
        Me.lbl_user.Name = "lbl_user"
        Me.lbl_user.Size = New System.Drawing.Size(0, 20)
        Me.lbl_user.TabIndex = 3
        '
        'main_form_panel
        '
        Me.main_form_panel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.main_form_panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.main_form_panel.Location = New System.Drawing.Point(8, 120)
        Me.main_form_panel.Name = "main_form_panel"
        Me.main_form_panel.Size = New System.Drawing.Size(1884, 900)
        Me.main_form_panel.TabIndex = 4
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1900, 1028)
        Me.Controls.Add(Me.main_form_panel)
        Me.Controls.Add(Me.lbl_user)
        Me.Controls.Add(Me.btn_logout)
        Me.Controls.Add(Me.btn_pass)
        Me.Controls.Add(Me.main_menu_tab)
        Me.Name = "Main"
        Me.Text = "Brivaria"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.main_menu_tab.ResumeLayout(False)
        Me.tab_counter.ResumeLayout(False)
        Me.tab_masters.ResumeLayout(False)
        Me.tab_accounts.ResumeLayout(False)
        Me.tab_stock.ResumeLayout(False)
        Me.tab_assets.ResumeLayout(False)
        Me.tab_reports.ResumeLayout(False)
        Me.tab_admin.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents main_menu_tab As TabControl
    Friend WithEvents tab_counter As TabPage
    Friend WithEvents mnu_1 As Button
    Friend WithEvents mnu_2 As Button
    Friend WithEvents mnu_3 As Button
    Friend WithEvents mnu_4 As Button
    Friend WithEvents mnu_5 As Button
    Friend WithEvents mnu_6 As Button
    Friend WithEvents mnu_7 As Button
    Friend WithEvents mnu_8 As Button
    Friend WithEvents mnu_30 As Button
    Friend WithEvents mnu_31 As Button
    Friend WithEvents mnu_32 As Button
    Friend WithEvents mnu_33 As Button
    Friend WithEvents mnu_34 As Button
    Friend WithEvents tab_masters As TabPage
    Friend WithEvents mnu_21 As Button
    Friend WithEvents mnu_22 As Button
    Friend WithEvents mnu_23 As Button
    Friend WithEvents mnu_24 As Button
    Friend WithEvents mnu_25 As Button
    Friend WithEvents mnu_26 As Button
    Friend WithEvents mnu_27 As Button
    Friend WithEvents mnu_28 As Button
    Friend WithEvents mnu_29 As Button
    Friend WithEvents tab_accounts As TabPage
    Friend WithEvents mnu_35 As Button
    Friend WithEvents mnu_36 As Button
    Friend WithEvents mnu_37 As Button
    Friend WithEvents mnu_38 As Button
    Friend WithEvents mnu_48 As Button
    Friend WithEvents tab_stock As TabPage
    Friend WithEvents mnu_39 As Button
    Friend WithEvents mnu_40 As Button
    Friend WithEvents mnu_41 As Button
    Friend WithEvents mnu_20 As Button
    Friend WithEvents tab_assets As TabPage
    Friend WithEvents mnu_42 As Button
    Friend WithEvents mnu_43 As Button
    Friend WithEvents tab_reports As TabPage
    Friend WithEvents mnu_10 As Button
    Friend WithEvents mnu_11 As Button
    Friend WithEvents mnu_13 As Button
    Friend WithEvents mnu_15 As Button
    Friend WithEvents mnu_16 As Button
    Friend WithEvents mnu_17 As Button
    Friend WithEvents mnu_18 As Button
    Friend WithEvents mnu_19 As Button
    Friend WithEvents tab_admin As TabPage
    Friend WithEvents mnu_44 As Button
    Friend WithEvents mnu_45 As Button
    Friend WithEvents btn_pass As Button
    Friend WithEvents btn_logout As Button
    Friend WithEvents lbl_user As Label
    Friend WithEvents main_form_panel As Panel
End Class
