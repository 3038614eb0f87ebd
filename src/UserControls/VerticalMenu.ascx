<%@ Control Inherits="VerticalMenu" %>
<ul>
    <li><a runat="server" href="~/MoneyNet.aspx">Money Net Transfer</a></li>
</ul>
