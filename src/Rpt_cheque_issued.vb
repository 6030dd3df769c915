''' <summary>
''' Declares an empty class with no members or event handlers.
''' </summary>
Public Class Rpt_cheque_issued

End Class
