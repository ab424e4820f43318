''' <summary>
''' Form with no members of its own; FrmMain shows it as an owned window.
''' </summary>
Public Class FormSettings

End Class
