Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' The menu rights of a user.
    ''' </summary>
    Public Class MenuBLL
        ''' <summary>
        ''' One row, with CMENU_UNIQUEID, for each right the user holds in the module at the hospital.
        ''' </summary>
        Public Function GetUserMenuData(ByVal strHoCode As String, ByVal strUserCode As String, ByVal strUserName As String, ByVal strModule As String, ByVal strMenuType As String, ByVal strMenu As String) As DataTable
            Return DataAccess.Table("SELECT cmenu_uniqueid FROM user_menu_right WHERE mh_code = @p0 AND user_code = @p1 AND cmenu_module = @p2", strHoCode, strUserCode, strModule)
        End Function
    End Class
End Namespace
