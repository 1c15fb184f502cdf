Partial Public Class HelpDesk
    Inherits System.Web.UI.MasterPage
End Class
