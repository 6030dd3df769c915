<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pass_change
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
        Me.tbcurpass = New System.Windows.Forms.TextBox()
        Me.tbnewpass = New System.Windows.Forms.TextBox()
        Me.btn_change = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Current Password"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "New Password"
        '
        'tbcurpass
        '
        Me.tbcurpass.Location = New System.Drawing.Point(200, 40)
        Me.tbcurpass.Name = "tbcurpass"
        Me.tbcurpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbcurpass.Size = New System.Drawing.Size(240, 26)
        Me.tbcurpass.TabIndex = 1
        '
        'tbnewpass
        '
        Me.tbnewpass.Location = New System.Drawing.Point(200, 85)
        Me.tbnewpass.Name = "tbnewpass"
        Me.tbnewpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbnewpass.Size = New System.Drawing.Size(240, 26)
        Me.tbnewpass.TabIndex = 3
        '
        'btn_change
        '
        Me.btn_change.BackColor = System.Drawing.Color.LightBlue
        Me.btn_change.Location = New System.Drawing.Point(200, 135)
        Me.btn_change.Name = "btn_change"
        Me.btn_change.Size = New System.Drawing.Size(240, 36)
        Me.btn_change.TabIndex = 4
        Me.btn_change.Text = "Change Password"
        Me.btn_change.UseVisualStyleBackColor = False
        '
        'Pass_change
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(500, 200)
        Me.Controls.Add(Me.btn_change)
        Me.Controls.Add(Me.tbnewpass)
        Me.Controls.Add(Me.tbcurpass)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Pass_change"
        Me.Text = "Change Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents tbcurpass As TextBox
    Friend WithEvents tbnewpass As TextBox
    Friend WithEvents btn_change As Button
End Class
