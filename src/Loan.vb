Public Class Loan
End Class
