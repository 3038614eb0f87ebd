Imports System.Web.UI

Partial Public Class MoneyNet
    Inherits Page
    Implements System.Web.SessionState.IRequiresSessionState


End Class
