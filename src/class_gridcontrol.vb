''' <summary>
''' A DataGridView that consumes the Enter key, with or without modifier keys, before the base
''' dialog-key handling sees it; all other keys pass through.
''' </summary>
Public Class class_gridcontrol
    Inherits DataGridView
    'Ignore the enter key
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData And Keys.KeyCode
            Case Keys.Enter
                Return True
        End Select
        Return MyBase.ProcessDialogKey(keyData)
    End Function
End Class
