''' <summary>
''' Formulář oznamující uživateli doběh nějaké delší operace.
''' </summary>
Public Class frmWaiting

End Class
