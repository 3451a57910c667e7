<%@ Page Language="VB" AutoEventWireup="false" %>
<html xmlns="http://www.w3.org/1999/xhtml">
<body>
    <asp:Label ID="lblwarten" runat="server" Font-Overline="False" Font-Size="Large" Font-Strikeout="False" ForeColor="RoyalBlue" Text="Bitte warten..."></asp:Label>
</body>
</html>
