Imports System.Data

Namespace Cylaza.Mediware.CAS.Domain

    Public Class MenuBLL

        ''' <summary>The rights (CMENU_UNIQUEID) of a user in a module, of one menu type; all of them when menuUniqueId is empty.</summary>
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal menuType As String, ByVal menuUniqueId As String) As DataTable
            Return DataAccess.GetTable("SELECT CMENU_UNIQUEID FROM USER_RIGHTS WHERE HO_CODE = @hocode AND USC_CODE = @user AND MODULE_CODE = @module AND MENU_TYPE = @type AND (@menu = '' OR CMENU_UNIQUEID = @menu)",
                                       "hocode", hoCode, "user", userCode, "module", moduleCode, "type", menuType, "menu", menuUniqueId)
        End Function

    End Class

End Namespace
