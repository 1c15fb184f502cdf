Option Strict On
Option Explicit On

Namespace ASP
Public Class global_asax
    Inherits Global.Global_asax
End Class
End Namespace
