<%@ Control Inherits="HorizontalMenu" %>
<div>
    <a runat="server" href="~/MoneyNet.aspx">Help Desk</a>
</div>
