''' <summary>
''' Form without members; FrmMain shows it in place of its own window to administrative users who
''' are not Administrator.
''' </summary>
Public Class FormSupport

End Class
