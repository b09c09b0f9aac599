Namespace Cylaza.Mediware.CAS.Core
    ' The user's menu entries (user_menu).
    Public Class MenuBLL
        ' AppType, MenuType and ParentId are not used: this page only needs the user's menu ids and URLs.
        Public Function GetUserMenuData(HoCode As String, UserCode As String, UserName As String, AppType As String, MenuType As String, ParentId As String) As DataTable
            Return ClassDbFunctions.GetDataTable("SELECT cmenu_uniqueid, menuurl FROM user_menu WHERE hocode = @p0 AND usercode = @p1", HoCode, UserCode)
        End Function
    End Class
End Namespace
