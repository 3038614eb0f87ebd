' The menu down the side of HelpDesk.master.
Public Class VerticalMenu
    Inherits System.Web.UI.UserControl
End Class
