Namespace My

    Partial Friend Class MyApplication

        ' The screens write fees as "\" & amount and read them back with CDbl. Windows' ja-JP culture takes "\" as its
        ' ANSI yen sign; Mono's ja-JP (currency symbol "￥") has none, so under Mono "\" becomes the currency symbol.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            If Global.System.Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
            If Global.System.Globalization.CultureInfo.CurrentCulture.Name <> "ja-JP" Then Exit Sub
            Dim ci As Global.System.Globalization.CultureInfo = CType(Global.System.Globalization.CultureInfo.CurrentCulture.Clone(), Global.System.Globalization.CultureInfo)
            ci.NumberFormat.CurrencySymbol = "\"
            Global.System.Threading.Thread.CurrentThread.CurrentCulture = ci
        End Sub
    End Class
End Namespace
