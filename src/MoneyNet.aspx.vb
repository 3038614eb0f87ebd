Imports System.Web.UI

Partial Public Class MoneyNet
    Inherits Page
    Implements System.Web.SessionState.IRequiresSessionState

    Private Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Runs on every load, postbacks included, so each request starts with uxMoneyNetView
        ' active.
        uxHelpDeskMV.SetActiveView(uxMoneyNetView)
    End Sub

End Class
