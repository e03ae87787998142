Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>The menu rights of a user.</summary>
    Public Class MenuBLL

        ''' <summary>The rights (CMENU_UNIQUEID) of the user in the hospital for one module's item type.</summary>
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal itemType As String, ByVal menuType As String, ByVal parentMenu As String) As DataTable
            Return GetTable("SELECT cmenu_uniqueid AS ""CMENU_UNIQUEID"" FROM user_menu WHERE mh_code = @ho AND us_code = @us AND item_type = @type",
                            "ho", hoCode, "us", userCode, "type", itemType)
        End Function

    End Class

    ''' <summary>The laundry module's business class; this page only constructs it.</summary>
    Public Class LaundryBLL
    End Class

End Namespace
