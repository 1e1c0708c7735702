''' <summary>
''' An empty form class with no members of its own.
''' </summary>
Public Class frmVyberRoku

End Class
