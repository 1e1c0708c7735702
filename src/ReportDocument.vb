''' <summary>
''' Empty subclass of PrintDocument that adds nothing to the base printing behaviour.
''' </summary>
Public Class ReportDocument
    Inherits System.Drawing.Printing.PrintDocument
End Class
