Namespace Pelravia.Bank
    ''' <summary>
    ''' Holds only the user's id; Session_Start builds one from the SignInUserId appSetting.
    ''' </summary>
    Public Class UserInfo
        Public Property UserId As Integer
    End Class

    ' The signed-in session's values.
    Public Module SessionHelper
        Public Property User As UserInfo
            Get
                ' Gives Nothing until something has been stored under "User" in this session.
                Return CType(HttpContext.Current.Session("User"), UserInfo)
            End Get
            Set(ByVal value As UserInfo)
                HttpContext.Current.Session("User") = value
            End Set
        End Property

        Public Property SelectedAccountOrgElementId As Integer
            Get
                ' CInt of a missing entry gives 0, so a session whose user has no accounts reads 0
                ' here, because Session_Start sets it only when an Account row exists.
                Return CInt(HttpContext.Current.Session("SelectedAccountOrgElementId"))
            End Get
            Set(ByVal value As Integer)
                HttpContext.Current.Session("SelectedAccountOrgElementId") = value
            End Set
        End Property
    End Module
End Namespace
