''' <summary>
''' Closed with Entity, user and VazhipaduRpt by class_general.closeForm; the code gives it no
''' controls, so it stays an empty borderless window like Trans.
''' </summary>
Public Class Admin
End Class
