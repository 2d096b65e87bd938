Public Class PermissionManager

    Public Shared Function IsAdmin(ByRef User As PrireRel.Framework.User) As Boolean
        Return User.Roles.Contains("LORVAFENAdmin")
    End Function

    Public Shared Function IsAccountant(ByRef User As PrireRel.Framework.User) As Boolean
        ' LORVAFENAdmin also passes, so admins count as accountants without holding the accounting
        ' role.
        Return User.Roles.Contains("LORVAFENAccounting") Or User.Roles.Contains("LORVAFENAdmin")
    End Function

    Public Shared Function IsNonAdminDentist(ByRef User As PrireRel.Framework.User) As Boolean
        ' A user holding both LORVAFENAdmin and LORVAFENDentist gets False.
        Return Not User.Roles.Contains("LORVAFENAdmin") AndAlso User.Roles.Contains("LORVAFENDentist")
    End Function

    Public Shared Function IsAvailabilityEditor(ByVal User As PrireRel.Framework.User) As Boolean
        Return User.Roles.Contains("LORVAFENAvailabilityEditor")
    End Function

End Class
