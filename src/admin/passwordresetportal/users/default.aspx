<%@ Page Language="C#" AutoEventWireup="false" Inherits="admin_passwordresetportal_users_default" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Password Reset Portal Users</title>
</head>
<body>
    <form id="form1" runat="server">
        <h2>Password Reset Portal Users</h2>
        <asp:GridView ID="UsersGrid" runat="server" AutoGenerateColumns="false" DataKeyNames="UserID,FirstName,Surname">
            <Columns>
                <asp:ButtonField DataTextField="UserID" HeaderText="User ID" CommandName="OpenUser" ButtonType="Link" />
                <asp:BoundField DataField="FirstName" HeaderText="First Name" />
                <asp:BoundField DataField="Surname" HeaderText="Surname" />
            </Columns>
        </asp:GridView>
    </form>
</body>
</html>
