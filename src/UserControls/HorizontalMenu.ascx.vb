' The menu across the top of HelpDesk.master.
Public Class HorizontalMenu
    Inherits System.Web.UI.UserControl
End Class
