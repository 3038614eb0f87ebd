' The master page of MoneyNet.aspx: its markup, HelpDesk.master, holds both menus and CPH_HelpDesk.
Public Class HelpDesk
    Inherits System.Web.UI.MasterPage
End Class
