Namespace ASP
    ' Mono's HtmlSelect.OnDataBinding clears the options of the markup even when it has no data source,
    ' so each repeater row's cmbPeriodType lost its six options; the generated page builds this one instead.
    Public Class HtmlSelect
        Inherits System.Web.UI.HtmlControls.HtmlSelect

        Protected Overrides Sub OnDataBinding(ByVal e As EventArgs)
            If DataSource IsNot Nothing Then MyBase.OnDataBinding(e)
        End Sub
    End Class
End Namespace
