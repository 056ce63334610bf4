<%@ Page Title="Anmeldung" MasterPageFile="~/Maincontainer.Master" AutoEventWireup="false" CodeBehind="Login.aspx.vb" Inherits="WebServiceZeiterfassung.Login" %>
<asp:Content ContentPlaceHolderID="LoginContent" runat="server">
    <h2>Anmeldung</h2>
    <p>Benutzername: <asp:TextBox ID="UserName" runat="server" /></p>
    <p>Passwort: <asp:TextBox ID="Password" runat="server" TextMode="Password" /></p>
    <p><asp:CheckBox ID="RememberMe" runat="server" Text="Angemeldet bleiben" /></p>
    <p><asp:Button ID="LoginButton" runat="server" Text="Anmelden" />
    <asp:Label ID="InvalidCredentialsMessage" runat="server" ForeColor="Red" Text="Benutzername oder Passwort ist falsch." Visible="false" /></p>
</asp:Content>
