<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report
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
        Me.report_menu_panel = New System.Windows.Forms.Panel()
        Me.mnu_12 = New System.Windows.Forms.Button()
        Me.mnu_9 = New System.Windows.Forms.Button()
        Me.report_form_panel = New System.Windows.Forms.Panel()
        Me.mnu_14 = New System.Windows.Forms.Button()
        Me.report_menu_panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'report_menu_panel
        '
        Me.report_menu_panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.report_menu_panel.Controls.Add(Me.mnu_14)
        Me.report_menu_panel.Controls.Add(Me.mnu_12)
        Me.report_menu_panel.Controls.Add(Me.mnu_9)
        Me.report_menu_panel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.report_menu_panel.Location = New System.Drawing.Point(1116, 31)
        Me.report_menu_panel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.report_menu_panel.Name = "report_menu_panel"
        Me.report_menu_panel.Size = New System.Drawing.Size(341, 553)
        Me.report_menu_panel.TabIndex = 0
        '
        'mnu_12
        '
        Me.mnu_12.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnu_12.Location = New System.Drawing.Point(45, 78)
        Me.mnu_12.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.mnu_12.Name = "mnu_12"
        Me.mnu_12.Size = New System.Drawing.Size(257, 32)
        Me.mnu_12.TabIndex = 1
        Me.mnu_12.Text = "Collection"
        Me.mnu_12.UseVisualStyleBackColor = False
        '
        'mnu_9
        '
        Me.mnu_9.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnu_9.Location = New System.Drawing.Point(45, 30)
        Me.mnu_9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.mnu_9.Name = "mnu_9"
        Me.mnu_9.Size = New System.Drawing.Size(257, 32)
        Me.mnu_9.TabIndex = 0
        Me.mnu_9.Text = "Offerings"
        Me.mnu_9.UseVisualStyleBackColor = False
        '
        'report_form_panel
        '
        Me.report_form_panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.report_form_panel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.report_form_panel.Location = New System.Drawing.Point(23, 31)
        Me.report_form_panel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.report_form_panel.Name = "report_form_panel"
        Me.report_form_panel.Size = New System.Drawing.Size(1035, 544)
        Me.report_form_panel.TabIndex = 1
        '
        'mnu_14
        '
        Me.mnu_14.BackColor = System.Drawing.Color.LightBlue
        Me.mnu_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnu_14.Location = New System.Drawing.Point(45, 126)
        Me.mnu_14.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.mnu_14.Name = "mnu_14"
        Me.mnu_14.Size = New System.Drawing.Size(257, 32)
        Me.mnu_14.TabIndex = 2
        Me.mnu_14.Text = "Cash book"
        Me.mnu_14.UseVisualStyleBackColor = False
        '
        'Report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(1380, 658)
        Me.Controls.Add(Me.report_form_panel)
        Me.Controls.Add(Me.report_menu_panel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "Report"
        Me.Text = "Report"
        Me.report_menu_panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents report_menu_panel As Panel
    Friend WithEvents mnu_9 As Button
    Friend WithEvents report_form_panel As Panel
    Friend WithEvents mnu_12 As Button
    Friend WithEvents mnu_14 As Button
End Class
