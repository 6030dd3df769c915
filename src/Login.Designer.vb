<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_cmt = New System.Windows.Forms.Label()
        Me.txt_user_name = New System.Windows.Forms.TextBox()
        Me.txt_password = New System.Windows.Forms.TextBox()
        Me.cmb_cmt = New System.Windows.Forms.ComboBox()
        Me.btn_login = New System.Windows.Forms.Button()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "User Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Password"
        '
        'lbl_cmt
        '
        Me.lbl_cmt.AutoSize = True
        Me.lbl_cmt.Location = New System.Drawing.Point(40, 133)
        Me.lbl_cmt.Name = "lbl_cmt"
        Me.lbl_cmt.Size = New System.Drawing.Size(82, 20)
        Me.lbl_cmt.TabIndex = 4
        Me.lbl_cmt.Text = "Committee"
        Me.lbl_cmt.Visible = False
        '
        'txt_user_name
        '
        Me.txt_user_name.Location = New System.Drawing.Point(160, 40)
        Me.txt_user_name.Name = "txt_user_name"
        Me.txt_user_name.Size = New System.Drawing.Size(240, 26)
        Me.txt_user_name.TabIndex = 1
        '
        'txt_password
        '
        Me.txt_password.Location = New System.Drawing.Point(160, 85)
        Me.txt_password.Name = "txt_password"
        Me.txt_password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_password.Size = New System.Drawing.Size(240, 26)
        Me.txt_password.TabIndex = 3
        '
        'cmb_cmt
        '
        Me.cmb_cmt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_cmt.Location = New System.Drawing.Point(160, 130)
        Me.cmb_cmt.Name = "cmb_cmt"
        Me.cmb_cmt.Size = New System.Drawing.Size(240, 28)
        Me.cmb_cmt.TabIndex = 5
        Me.cmb_cmt.Visible = False
        '
        'btn_login
        '
        Me.btn_login.BackColor = System.Drawing.Color.LightBlue
        Me.btn_login.Location = New System.Drawing.Point(160, 180)
        Me.btn_login.Name = "btn_login"
        Me.btn_login.Size = New System.Drawing.Size(115, 36)
        Me.btn_login.TabIndex = 6
        Me.btn_login.Text = "Login"
        Me.btn_login.UseVisualStyleBackColor = False
        '
        'btn_close
        '
        Me.btn_close.BackColor = System.Drawing.Color.LightBlue
        Me.btn_close.Location = New System.Drawing.Point(285, 180)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(115, 36)
        Me.btn_close.TabIndex = 7
        Me.btn_close.Text = "Close"
        Me.btn_close.UseVisualStyleBackColor = False
        '
        'Login
        '
        Me.AcceptButton = Me.btn_login
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(450, 250)
        Me.Controls.Add(Me.btn_close)
        Me.Controls.Add(Me.btn_login)
        Me.Controls.Add(Me.cmb_cmt)
        Me.Controls.Add(Me.txt_password)
        Me.Controls.Add(Me.txt_user_name)
        Me.Controls.Add(Me.lbl_cmt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Brivaria - Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lbl_cmt As Label
    Friend WithEvents txt_user_name As TextBox
    Friend WithEvents txt_password As TextBox
    Friend WithEvents cmb_cmt As ComboBox
    Friend WithEvents btn_login As Button
    Friend WithEvents btn_close As Button
End Class
