Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    Public Class MenuBLL
        ''' <summary>The menu rights (CMENU_UNIQUEID) that a user holds in a module of a hospital.
        ''' userName, menuType and parentMenu keep the callers' form; the rights are keyed by hospital, user and module.</summary>
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal menuType As String, ByVal parentMenu As String) As DataTable
            Return DataAccess.GetTable("SELECT cmenu_uniqueid AS ""CMENU_UNIQUEID"" FROM user_menu WHERE ho_code = @ho AND user_code = @user AND module_code = @module",
                New NpgsqlParameter("ho", hoCode), New NpgsqlParameter("user", userCode), New NpgsqlParameter("module", moduleCode))
        End Function
    End Class
End Namespace
