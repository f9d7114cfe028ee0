<%@ Page Language="C#" AutoEventWireup="false" CodeBehind="WebForm1.aspx.vb" Inherits="WebApplication10.WebForm1" %>
<!DOCTYPE html>
<html>
<head><title>Contact</title></head>
<body>
<form id="form1" runat="server">
<asp:Label ID="Label1" runat="server" Text="Name" />
<asp:TextBox ID="txtFirstName" runat="server" placeholder="First name" />
<asp:TextBox ID="txtLastname" runat="server" placeholder="Last name" /><br />
<asp:Label ID="Label3" runat="server" Text="Contact" />
<asp:TextBox ID="txtEmail" runat="server" placeholder="E-mail" />
<asp:TextBox ID="txtPhone" runat="server" placeholder="Phone" />
<asp:TextBox ID="txtStreetAddr" runat="server" placeholder="Street" />
<asp:TextBox ID="txtCity" runat="server" placeholder="City" />
<asp:TextBox ID="txtState" runat="server" placeholder="State" />
<asp:TextBox ID="txtZip" runat="server" placeholder="Zip" /><br />
<asp:Button ID="Button1" runat="server" Text="Send" />
</form>
</body>
</html>
