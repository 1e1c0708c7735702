Namespace My

    Partial Friend Class MyApplication

        ' Mono's cs-CZ has an empty NaN symbol, so IsNumeric("") is True and CDbl("") gives NaN;
        ' with "NaN" an empty field fails the program's number checks again.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim culture As Globalization.CultureInfo = CType(Globalization.CultureInfo.CurrentCulture.Clone(), Globalization.CultureInfo)
            culture.NumberFormat.NaNSymbol = "NaN"
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Sub
    End Class

End Namespace
